''' <summary>One test a job, through formMain as the program starts it.</summary>
Public Class JobTests

    <Fact>
    Sub StartMakesProjectsFolderAndAssociationAndHoldsTheDateTo1980()
        ' Removing both registry keys and the projects folder first means the checks after the
        ' form closes see only what starting formMain wrote; the False argument lets
        ' DeleteSubKeyTree pass when a key is already absent.
        Registry.ClassesRoot.DeleteSubKeyTree(".p4d", False)
        Registry.ClassesRoot.DeleteSubKeyTree("Phrase4Date_MySQL_Generator.Project", False)
        If Directory.Exists(Projects) Then Directory.Delete(Projects, True)
        ' The form is built here rather than through WithMain, because WithMain accepts any box on
        ' Load, while this test needs the exact text of the one box that appears.
        OnUIThread(Sub()
                       Dim main As New formMain
                       ' With the folder gone, the file opened on Load is missing, so exactly one
                       ' box is expected; Answer closes it with OK.
                       Assert.Equal({"Il file non esiste!"}, Answer(AddressOf main.Show))
                       Assert.Equal("Phrase4Date_MySQL_Generator", main.Text)
                       ' The picker is held to the single year 1980, a leap year, so every day and
                       ' month pair, 29 February included, can be picked.
                       Assert.Equal(New Date(1980, 1, 1), main.date4Text.MinDate)
                       Assert.Equal(New Date(1980, 12, 31), main.date4Text.MaxDate)
                       main.Dispose()
                   End Sub)
        ' These checks run after OnUIThread has returned and the form is disposed, so they test
        ' what start-up left on disk and in the registry.
        Assert.True(Directory.Exists(Projects))
        Assert.True(File.Exists(Path.Combine(MyPath, "manuale.pdf")))
        Assert.Equal("Phrase4Date_MySQL_Generator.Project", Registry.ClassesRoot.OpenSubKey(".p4d").GetValue(""))
        Dim exe = """" & MyPath & "\Phrase4Date_MySQL_Generator.exe"""
        ' The command is the quoted executable path followed by a quoted %1, through which the
        ' shell passes an opened .p4d file as the first argument.
        Assert.Equal(exe & " ""%1""", Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project\shell\open\command").GetValue(""))
        Assert.Equal(exe, Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project\DefaultIcon").GetValue(""))
    End Sub

    ''' <summary>
    ''' Each row pairs the index that Fill puts in the phrase-type combo with the column type
    ''' expected in CREATE TABLE and the MaxLength expected on the phrase box; for example, index 3
    ''' gives TEXT and 65535.
    ''' </summary>
    <Theory>
    <InlineData(0, "VARCHAR(50)", 50)>
    <InlineData(1, "VARCHAR(100)", 100)>
    <InlineData(2, "VARCHAR(255)", 255)>
    <InlineData(3, "TEXT", 65535)>
    Sub NewProjectWritesProjectAndTableAndSetsThePhraseLength(type As Integer, column As String, length As Integer)
        WithMain(Sub(main)
                     ' An empty list means the dialog was accepted with no message box; "g m f" is
                     ' split on spaces into the day, month and phrase column names.
                     Assert.Empty(NewProject(main, "nuovo", "tabella", type, "g m f"))
                     Assert.Equal("tabella", ReadProject("nuovo").projectTableName)
                     Dim sql = File.ReadAllText(Path.Combine(Projects, "nuovo.sql"))
                     Dim br = Environment.NewLine
                     ' The script is matched as one block joined with Environment.NewLine, so
                     ' statement order, line breaks and the missing space before UNSIGNED must all
                     ' match; day and month together form the primary key.
                     Assert.Contains("DROP TABLE IF EXISTS tabella;" & br & "CREATE TABLE IF NOT EXISTS tabella (" & br &
                                     "g TINYINT(2)UNSIGNED NOT NULL," & br & "m TINYINT(2)UNSIGNED NOT NULL," & br &
                                     "f " & column & " NOT NULL," & br & "PRIMARY KEY(g,m)" & br & ") ENGINE=MYISAM;", sql)
                     Assert.Equal(length, main.txtText.MaxLength)
                     ' The HTML entities option is enabled only when the phrase type is Text.
                     Assert.Equal(type = FieldType.Text, main.chkHTMLEntities.Enabled)
                     Assert.Equal("tabella", main.txtTableName.Text)
                     Assert.True(main.GroupBox1.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Sub NewProjectRefusesAnEmptyFieldAndANameThatExists()
        WithMain(Sub(main)
                     ' Making "esiste" first gives the second attempt a name already taken, and
                     ' deleting nuova.p4d lets the last assert show that the first attempt wrote
                     ' nothing.
                     NewProject(main, "esiste")
                     File.Delete(Path.Combine(Projects, "nuova.p4d"))
                     Dim texts = Answer(AddressOf main.NuovoSQLToolStripMenuItem.PerformClick,
                                        Sub(f)
                                            ' The same dialog is filled and submitted twice; each
                                            ' refusal opens a message box that Answer closes with
                                            ' OK, since only this one answer was passed.
                                            Dim dialog As formNewTable = f
                                            Fill(dialog, "", "nuova")
                                            dialog.btnOK.PerformClick()
                                            Fill(dialog, "altra", "esiste")
                                            dialog.btnOK.PerformClick()
                                            ' Escape closes the dialog with no project made, so
                                            ' NewSQL stays False and the existing project keeps
                                            ' its default table name.
                                            dialog.btnESC.PerformClick()
                                        End Sub)
                     ' Exactly two boxes are expected, in this order: the empty table field first,
                     ' the taken name second.
                     Assert.Equal({"Compilare tutti i campi", "Nome progetto già esistente. Scegliere un nome diverso"}, texts)
                     Assert.False(NewSQL)
                     Assert.False(File.Exists(Path.Combine(Projects, "nuova.p4d")))
                     Assert.Equal("phrase4date", ReadProject("esiste").projectTableName)
                 End Sub)
    End Sub

    <Fact>
    Sub AddAppendsTheInsertWithTheTextOptionsAndMovesTheDateOn()
        WithMain(Sub(main)
                     NewProject(main, "frasi")
                     ' An empty phrase gives a box and no INSERT and leaves the date alone, so the
                     ' next phrase still gets day 1.
                     Assert.Equal({"Nessuna frase inserita"}, Add(main, ""))
                     ' With the default options the phrase is trimmed, the quote doubled, the
                     ' backslash doubled, è and the angle brackets turned into entities, and a dot
                     ' appended.
                     Add(main, " l'ora_50% è <b>\ ")
                     ' With chkHtml checked the tags in the next phrase stay as written while è
                     ' still becomes an entity.
                     main.chkHtml.Checked = True
                     Add(main, "<i>già</i>!")
                     main.chkHTMLEntities.Checked = False
                     main.chkDot.Checked = False
                     ' With entities and the dot off, è and & stay as typed, each double quote
                     ' gets a backslash and the line break becomes \r\n.
                     Add(main, "è & ""x""" & Environment.NewLine & "y")
                     Assert.Equal({"INSERT INTO phrase4date VALUES (1,1,'l''ora_50% &egrave; &lt;b&gt;\\.');",
                                   "INSERT INTO phrase4date VALUES (2,1,'<i>gi&agrave;</i>!');",
                                   "INSERT INTO phrase4date VALUES (3,1,'è & \""x\""\r\ny');"}, Inserts("frasi"))
                     ' Three INSERTs move the date from 1 January to 4 January, one day each.
                     Assert.Equal(New Date(1980, 1, 4), main.date4Text.Value)
                     Dim sql = Path.Combine(Projects, "frasi.sql")
                     ' The .bak holds the script without its last line, that is, as it stood
                     ' before the third INSERT was appended.
                     Assert.Equal(File.ReadAllLines(sql).Reverse().Skip(1).Reverse(), File.ReadAllLines(sql & ".bak"))
                 End Sub)
    End Sub

    <Fact>
    Sub PhraseFor31DecemberEndsTheWork()
        WithMain(Sub(main)
                     NewProject(main, "fine")
                     ' Setting the picker to the last day the picker allows makes this Add the
                     ' final one.
                     main.date4Text.Value = New Date(1980, 12, 31)
                     Assert.Equal({"Inserimento terminato"}, Add(main, "Ultima"))
                     Assert.Equal({"INSERT INTO phrase4date VALUES (31,12,'Ultima.');"}, Inserts("fine"))
                     Assert.Equal("Inserimento completo", main.txtText.Text)
                     Assert.False(main.GroupBox1.Enabled)
                     ' Day 32 is what a finished project stores; the open test below relies on
                     ' this.
                     Assert.Equal(32, ReadProject("fine").projectLastDay)
                 End Sub)
    End Sub

    <Fact>
    Sub TypingCapitalizesAndF12AddsThePhrase()
        WithMain(Sub(main)
                     NewProject(main, "tasti")
                     For Each key In "ciao. mondo! come va?  bene 1. x"
                         ' Raising KeyPress does not type anything, so the character the handlers
                         ' leave is appended by hand; every letter after ". ", "! " or "? " comes
                         ' out upper case, even after two spaces or a digit.
                         main.txtText.AppendText(Press(main.txtText, key))
                     Next
                     Assert.Equal("Ciao. Mondo! Come va?  Bene 1. X", main.txtText.Text)
                     ' A KeyUp for any key other than F12 must not add the phrase.
                     Raise(main.txtText, "OnKeyUp", New KeyEventArgs(Keys.A))
                     Assert.Empty(Inserts("tasti"))
                     PressKey(&HFFC9) ' XK_F12
                     ' The F12 KeyUp adds the phrase, and the save runs on BGW, so WaitForSave
                     ' must come before the file is read; the dot is appended because the text
                     ' ends in X.
                     Raise(main.txtText, "OnKeyUp", New KeyEventArgs(Keys.F12))
                     WaitForSave(main)
                     Assert.Equal({"INSERT INTO phrase4date VALUES (1,1,'Ciao. Mondo! Come va?  Bene 1. X.');"}, Inserts("tasti"))
                 End Sub)
    End Sub

    <Fact>
    Sub OpenProjectRestoresTableOptionsAndDay()
        ' The projects are written straight to disk; day 5 and month 3 must come back as 5 March
        ' 1980.
        Dim saved As New projects With {.projectName = "aperto", .projectTableName = "aperta", .projectLastDay = 5, .projectLastMonth = 3,
                                        .projectAddDot = False, .projectFieldPhraseType = FieldType.VarChar50}
        saved.Save(Path.Combine(Projects, "aperto.p4d"))
        saved.projectName = "finito"
        saved.projectLastDay = 32
        saved.Save(Path.Combine(Projects, "finito.p4d"))
        WithMain(Sub(main)
                     Dim open = Sub(name As String) Answer(AddressOf main.ApriProgettoToolStripMenuItem.PerformClick,
                                                           Sub(dialog)
                                                               ' OFD.FileName is set before the box closes with
                                                               ' Cancel, and the asserts below expect that file to
                                                               ' be loaded.
                                                               main.OFD.FileName = Path.Combine(Projects, name & ".p4d")
                                                               dialog.DialogResult = DialogResult.Cancel
                                                           End Sub)
                     open("aperto")
                     Assert.Equal("aperta", main.txtTableName.Text)
                     Assert.Equal(New Date(1980, 3, 5), main.date4Text.Value)
                     Assert.False(main.chkDot.Checked)
                     ' VarChar50 gives MaxLength 50, as in the theory's first row.
                     Assert.Equal(50, main.txtText.MaxLength)
                     Assert.True(main.ScriptToolStripMenuItem.Enabled)
                     open("finito")
                     Assert.Equal("Inserimento completo", main.txtText.Text)
                     Assert.False(main.GroupBox1.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Sub LeavingAsksAndSavesTheLastPhraseAndTheOptions()
        WithMain(Sub(main)
                     NewProject(main, "uscita")
                     main.chkDot.Checked = False
                     main.txtText.Text = "non aggiunta"
                     ' Answering No to the exit question keeps the form shown.
                     Assert.Equal({"Sei sicuro di voler uscire?"}, Answer(AddressOf main.EsciToolStripMenuItem.PerformClick, Reply(DialogResult.No)))
                     Assert.True(main.Visible)
                     ' Close asks the same question and then, since the box holds a phrase not
                     ' added, a second one; Yes to both closes the form and writes the phrase.
                     Assert.Equal({"Sei sicuro di voler uscire?", "Vuoi salvare l'ultima frase che hai scritto e che non hai inserito?"},
                                  Answer(AddressOf main.Close, Reply(DialogResult.Yes), Reply(DialogResult.Yes)))
                     Assert.True(main.IsDisposed)
                     Assert.False(main.BGW.IsBusy)
                     Assert.False(ReadProject("uscita").projectAddDot)
                     ' No dot is appended because chkDot was cleared, and ReadProject above shows
                     ' that option stored in the .p4d.
                     Assert.Equal({"INSERT INTO phrase4date VALUES (1,1,'non aggiunta');"}, Inserts("uscita"))
                 End Sub)
    End Sub

    <Fact>
    Sub ScriptMenuWritesPhpScriptsWithTheTableAndColumns()
        WithMain(Sub(main)
                     NewProject(main, "script", "citazioni", FieldType.Text, "gg mm testo")
                     ' Each menu shows one box, answered No; only the start of its text is
                     ' checked.
                     Dim texts = Answer(AddressOf main.GeneraToolStripMenuItem.PerformClick, Reply(DialogResult.No))
                     texts.AddRange(Answer(AddressOf main.GeneraPHPPerWordpressToolStripMenuItem.PerformClick, Reply(DialogResult.No)))
                     Assert.StartsWith("Script PHP creato.", texts(0))
                     Assert.StartsWith("Script PHP per wordpress creato.", texts(1))
                     For Each script In {"script.inc.php", "script.php"}
                         Dim php = File.ReadAllText(Path.Combine(Projects, script))
                         ' Both files must define each $P4D_ variable with the table and column
                         ' names given to NewProject.
                         For Each name In {"TABLE_NAME=""citazioni""", "TABLE_DAY=""gg""", "TABLE_MONTH=""mm""", "TABLE_PHRASE=""testo"""}
                             Assert.Contains("$P4D_" & name & ";", php)
                         Next
                     Next
                     Assert.Contains("$frase=$wpdb->get_row($query);", File.ReadAllText(Path.Combine(Projects, "script.php")))
                 End Sub)
    End Sub

    <Fact>
    Sub ViewSqlWhenTheFileIsGoneSaysSo()
        WithMain(Sub(main)
                     NewProject(main, "vista")
                     File.Delete(Path.Combine(Projects, "vista.sql"))
                     ' Single fails unless exactly one box appears.
                     Assert.StartsWith("File non trovato", Answer(AddressOf main.VisualizzaSQLToolStripMenuItem.PerformClick).Single())
                 End Sub)
    End Sub

    <Fact>
    Sub AboutShowsNameAndVersionAndClosesOnAClick()
        WithMain(Sub(main)
                     Dim about As formAbout = Nothing
                     Answer(AddressOf main.AboutToolStripMenuItem.PerformClick,
                            Sub(f)
                                ' The form is kept so that it can be checked after Answer returns;
                                ' a click on the picture must close it.
                                about = f
                                Raise(about.PictureBox1, "OnClick", EventArgs.Empty)
                            End Sub)
                     Assert.False(about.Visible)
                     ' ToString(3) keeps three parts of the version, e.g. 1.2.3 from 1.2.3.4.
                     Assert.Equal("Phrase4Date_MySQL_Generator ver." & GetType(formMain).Assembly.GetName().Version.ToString(3), about.lblTitle.Text)
                     Assert.Equal("© Mario Rossi", about.lblC.Text)
                     Assert.Equal(New Drawing.Size(256, 256), about.PictureBox1.Image.Size)
                 End Sub)
    End Sub

End Class
