''' <summary>
''' Module-wide state shared by the forms: default table and field names, the phrase column type,
''' paths and file extensions, plus helpers that escape text for HTML or SQL, build file names and
''' append lines to a file.
''' </summary>
Module variabili

    Public Enum FieldType As Short
        VarChar50
        VarChar100
        VarChar255
        Text
    End Enum
    Public NewSQL As Boolean = False
    Public FieldDay As String = "giorno"
    Public FieldMonth As String = "mese"
    Public FieldPhrase As String = "frase"
    Public FieldPhraseType As FieldType = FieldType.Text
    Public TableName As String = "phrase4date"
    ''' <summary>
    ''' Fields initialize in declaration order, so ProjectName takes "phrase4date".
    ''' </summary>
    Public ProjectName As String = TableName
    Public MyPath As String = ""
    Public ExtProject As String = ".p4d"
    Public ExtSQL As String = ".sql"

    Public Function HTMLSpecialEntities(ByVal text As String, Optional ByVal html As Boolean = False) As String

        text = text.Trim
        ' Ampersands go first so the ones added by later entities aren't escaped again: "città &
        ' mare" becomes "citt&agrave; &amp; mare". With html True, ampersands, quotes and angle
        ' brackets stay as markup.
        If Not html Then text = Replace(text, "&", "&amp;")
        text = Replace(text, "à", "&agrave;")
        text = Replace(text, "è", "&egrave;")
        text = Replace(text, "ì", "&igrave;")
        text = Replace(text, "ò", "&ograve;")
        text = Replace(text, "ù", "&ugrave;")
        If Not html Then
            text = Replace(text, """", "&quot;")
            text = Replace(text, "<", "&lt;")
            text = Replace(text, ">", "&gt;")
        End If
        Return (text)

    End Function

    Public Function ValidFileName(ByVal name As String, Optional ByVal ext As String = ".txt")

        name = name.Trim.ToLower
        name = Replace(name, " ", "_")
        name = Replace(name, "\", "_")
        name = Replace(name, "/", "_")
        ' " My Project" with ext "p4d" gives "my_project.p4d".
        For Each c As Char In ":*?""<>|"
            name = Replace(name, c, "_")
        Next
        If Not ext.StartsWith(".") Then ext = "." & ext

        Return (name & ext)

    End Function

    Public Function EscapeSQL(ByVal text As String) As String

        ' Backslashes are doubled first so the ones added by later steps stay single. "l'ora_50%"
        ' becomes "l''ora_50%".
        text = Replace(text, "\", "\\")
        text = Replace(text, """", "\""")
        text = Replace(text, "'", "''")
        ' Only the full Environment.NewLine sequence is converted; a lone line feed passes through
        ' unchanged.
        text = Replace(text, Environment.NewLine, "\r\n")

        Return (text)

    End Function

    Public Sub WriteLineToFile(ByVal FileName As String, ByVal text As String)

        ' AppendText creates the file if needed, and each call opens and closes it again.
        Dim xFile As IO.TextWriter = IO.File.AppendText(FileName)
        xFile.WriteLine(text)
        xFile.Close()

    End Sub

End Module
