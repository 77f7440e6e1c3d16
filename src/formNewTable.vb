' Dialog that edits the module-level names used to build a new table and project. Load copies the
' current globals into the text boxes. OK validates them, writes the trimmed, lowercased values
' back to the globals, rejects a project whose file already exists, and sets NewSQL before
' closing. Cancel closes without touching the globals or NewSQL.
Imports System.Windows.Forms

Public Class formNewTable

    Private Sub formNewTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.cmbFieldPhraseType.Items.Add("Varchar(50)")
        Me.cmbFieldPhraseType.Items.Add("Varchar(100)")
        Me.cmbFieldPhraseType.Items.Add("Varchar(255)")
        Me.cmbFieldPhraseType.Items.Add("Text")
        ' The items follow the FieldType order, so the selected index maps straight to an enum value.
        Me.cmbFieldPhraseType.SelectedIndex = FieldType.Text
        Me.txtTableName.Text = TableName
        Me.txtFieldDayName.Text = FieldDay
        Me.txtFieldMonthName.Text = FieldMonth
        Me.txtFieldPhraseName.Text = FieldPhrase
        ' The project box starts out equal to the table name global, not to the ProjectName
        ' global.
        Me.txtProjectName.Text = TableName

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If Me.txtFieldDayName.TextLength = 0 _
            Or Me.txtFieldMonthName.TextLength = 0 _
            Or Me.txtFieldPhraseName.TextLength = 0 _
            Or Me.txtProjectName.TextLength = 0 _
            Or Me.txtTableName.TextLength = 0 Then
            MessageBox.Show("Compilare tutti i campi", "Attenzione", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The globals are assigned before the duplicate check, so they keep these values even when
        ' that check exits early.
        TableName = Me.txtTableName.Text.Trim.ToLower
        FieldDay = Me.txtFieldDayName.Text.Trim.ToLower
        FieldMonth = Me.txtFieldMonthName.Text.Trim.ToLower
        FieldPhrase = Me.txtFieldPhraseName.Text.Trim.ToLower
        FieldPhraseType = Me.cmbFieldPhraseType.SelectedIndex
        ProjectName = Me.txtProjectName.Text.Trim.ToLower

        ' For project "frasi" the path checked is MyPath & "\projects\frasi.p4d". ValidFileName
        ' turns any remaining spaces or reserved characters into underscores.
        If System.IO.File.Exists(MyPath & "\projects\" & ValidFileName(ProjectName, ExtProject)) Then

            MessageBox.Show("Nome progetto già esistente. Scegliere un nome diverso", "Attenzione", MessageBoxButtons.OK, _
                       MessageBoxIcon.Warning)
            Me.txtProjectName.Focus()
            Exit Sub
        End If

        NewSQL = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Only character codes 65–90 and 97–122 (ASCII letters) and codes 8 and 24 pass; any other key
    ''' is replaced by Chr(0). A typed underscore, code 95, falls in the 91–96 gap and is dropped,
    ''' as are digits and spaces.
    ''' </summary>
    Private Sub OnlyLetters_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtTableName.KeyPress, txtFieldDayName.KeyPress, txtFieldMonthName.KeyPress, _
        txtFieldPhraseName.KeyPress, txtProjectName.KeyPress

        Dim c As Int16

        c = Asc(e.KeyChar)
        If c < 65 And c <> 24 And c <> 8 Then c = 0
        If c > 90 And c < 97 Then c = 0
        If c > 122 Then c = 0
        e.KeyChar = Chr(c)

    End Sub

    Private Sub btnESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnESC.Click

        Me.Close()

    End Sub

    Private Sub cmbFieldPhraseType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbFieldPhraseType.KeyPress
        ' Typed characters are discarded, so the value can only change by picking an item.
        e.Handled = True

    End Sub

End Class
