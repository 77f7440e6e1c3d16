' Holds one project's table, field and formatting settings as public fields and stores them as XML
' with XmlSerializer. Save writes this instance, while Load returns a new deserialized instance
' instead of filling this one.
Imports System.IO
Imports System.Xml.Serialization

Public Class projects


    Public projectTableName As String = ""
    Public projectFieldDayName As String = ""
    Public projectFieldMonthName As String = ""
    Public projectFieldPhraseName As String = ""
    Public projectFieldPhraseType As Int16 = 0
    Public projectLastDay As Int32 = 1
    Public projectLastMonth As Int32 = 1
    Public projectName As String = ""
    Public projectHTMLEntities As Boolean = True
    Public projectHTMLFormat As Boolean = False
    Public projectAddDot As Boolean = True
    Public projectToUpperAfterDot As Boolean = True

    Public Sub Save(ByVal File As String)

        ' FileMode.Create overwrites an existing file; Finally closes the stream even if
        ' serialization throws.
        Dim fs As FileStream = New FileStream(File, FileMode.Create)
        Dim xs As XmlSerializer = New XmlSerializer(Me.GetType())
        Try
            xs.Serialize(fs, Me)
        Finally
            fs.Close()
        End Try

    End Sub

    Public Function Load(ByVal File As String)

        Dim obj As projects
        ' The file is opened outside the Try, so a missing file raises from here; only
        ' deserialization errors become a Nothing result.
        Dim fs As FileStream = New FileStream(File, FileMode.Open)
        Dim xs As XmlSerializer = New XmlSerializer(Me.GetType())

        Try
            obj = CType(xs.Deserialize(fs), projects)

        Catch
            obj = Nothing

        End Try

        fs.Close()
        Return (obj)

    End Function


End Class
