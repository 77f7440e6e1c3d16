''' <summary>The rules that the jobs rest on, where no job's test takes their path.</summary>
Public Class RuleTests

    <Fact>
    Sub ValidFileNameLowersAndReplacesSpacesAndSlashesAndDotsTheExtension()
        ' Outer spaces are trimmed, inner spaces and both slashes become underscores, and the
        ' result is lower case.
        Assert.Equal("my_table_a_b.p4d", ValidFileName(" My Table/a\b ", ".p4d"))
        ' An extension given without a dot gets one.
        Assert.Equal("x.sql", ValidFileName("x", "sql"))
        Assert.Equal("a_b_c_.p4d", ValidFileName("a:b?c*", ".p4d"))
    End Sub

    <Fact>
    Sub LoadOfAFileThatIsNotAProjectGivesNothing()
        Dim notProject = Path.GetTempFileName()
        File.WriteAllText(notProject, "<html/>")
        ' XML that is not a project makes Load return Nothing instead of throwing.
        Assert.Null(New projects().Load(notProject))
    End Sub

    <Fact>
    Sub NewProjectFieldsTakeOnlyLetters()
        OnUIThread(Sub()
                       Using dialog As New formNewTable
                           For Each box In {dialog.txtTableName, dialog.txtFieldDayName, dialog.txtFieldMonthName, dialog.txtFieldPhraseName, dialog.txtProjectName}
                               ' Each refused key comes back as Chr(0); @ [ ` { lie just outside
                               ' A–Z and a–z, so only the four letters pass, and the digit, space
                               ' and à are refused too.
                               Dim kept = String.Concat("@AZ[`az{1 à".Select(Function(key) Press(box, key)))
                               Assert.Equal(Chr(0) & "AZ" & Chr(0) & Chr(0) & "az" & New String(Chr(0), 4), kept)
                               ' Backspace passes, so a typed letter can still be deleted.
                               Assert.Equal(Chr(8), Press(box, Chr(8)))
                           Next
                       End Using
                   End Sub)
    End Sub

End Class
