Imports System.IO
Imports System.ComponentModel

Public Class formMain
    ''' <summary>
    ''' Path of the generated .sql file for the current project. It is set by
    ''' NuovoSQLToolStripMenuItem_Click or OpenTheProject and stays empty until one of them runs.
    ''' BGW_DoWork, VisualizzaSQLToolStripMenuItem_Click and StartInserting all read it.
    ''' </summary>
    Dim SQLFileName As String = ""
    ''' <summary>
    ''' Holds the last INSERT statement built by AddPhrase and read by BGW_DoWork on the worker
    ''' thread. AddPhrase refuses to run while BGW is busy, so this value is not replaced while a
    ''' write is in progress.
    ''' </summary>
    Dim SQL As String = ""
    Dim Project As projects
    Dim ProjectFileTypeDescription As String = "File progetto Phrase4Date MySQL Generator"
    ''' <summary>
    ''' Set by txtText_KeyPress when ".", "!" or "?" is typed, and cleared by the next printable key
    ''' or by AddPhrase. It makes the next lowercase letter become uppercase.
    ''' </summary>
    Dim DotMemory As Boolean = False ' ricorda se ho trovato un punto
    Dim BR As String = Environment.NewLine
    Dim BGWIsBusy As Boolean = False ' ipotetica variabile che dice se il BGW sta lavorando
    ''' <summary>
    ''' Win32 user32 call that reports the state of a virtual key at call time. txtText_KeyUp uses
    ''' it to detect the F9–F12 shortcuts.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Keys) As Short

    ''' <summary>
    ''' Startup runs in this order: create the projects folder, register the project file type with
    ''' Windows, fix the picker to 1980, then open a project passed on the command line.
    ''' </summary>
    Private Sub formMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myRegistry As Microsoft.Win32.RegistryKey

        ' Index 0 is always the executable path, so a project file path, such as one passed by the
        ' "%1" in the registered open command, arrives at index 1.
        Dim args As String() = Environment.GetCommandLineArgs()

        ' MyPath contiene il path in cui è contenuto questo programma
        MyPath = My.Application.Info.DirectoryPath
        Me.Text = Application.ProductName

        ' se non esiste la cartella projects la creo
        If Directory.Exists(MyPath & "\projects") = False Then Directory.CreateDirectory(MyPath & "\projects")

        ' Maps the project extension to the "Phrase4Date_MySQL_Generator.Project" ProgID under
        ' HKEY_CLASSES_ROOT. The content and perceived types are written only when the extension
        ' key is first created. Opening the key for writing needs registry access rights; without
        ' them these calls throw.
        myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(ExtProject, True)
        If myRegistry Is Nothing Then
            Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(ExtProject).Close()
            myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(ExtProject, True)
            myRegistry.SetValue("", "Phrase4Date_MySQL_Generator.Project", Microsoft.Win32.RegistryValueKind.String)
            myRegistry.SetValue("Content Type", "text/xml", Microsoft.Win32.RegistryValueKind.String)
            myRegistry.SetValue("Perceived Type", "text", Microsoft.Win32.RegistryValueKind.String)
            myRegistry.Close()
        Else
            myRegistry.Close()
        End If

        ' Creates the ProgID key with its description and an empty shell\open\command key, but
        ' only if the command key is missing.
        myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project\shell\open\command")
        If myRegistry Is Nothing Then
            Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Phrase4Date_MySQL_Generator.Project").Close()
            myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project", True)
            myRegistry.SetValue("", ProjectFileTypeDescription, Microsoft.Win32.RegistryValueKind.String)
            myRegistry.Close()
            Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Phrase4Date_MySQL_Generator.Project\shell").Close()
            Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Phrase4Date_MySQL_Generator.Project\shell\open").Close()
            myRegistry = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Phrase4Date_MySQL_Generator.Project\shell\open\command")
        End If
        myRegistry.Close()
        ' Rewritten on every start so the association always points at the folder the program is
        ' currently running from. For example, with MyPath C:\P4D the value becomes
        ' "C:\P4D\Phrase4Date_MySQL_Generator.exe" "%1".
        myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project\shell\open\command", True)
        myRegistry.SetValue("", """" & MyPath & "\Phrase4Date_MySQL_Generator.exe"" ""%1""")
        myRegistry.Close()

        ' Same pattern as the command key: create DefaultIcon if it is missing, then overwrite its
        ' value on every start so the icon comes from the current executable.
        myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project\DefaultIcon")
        If myRegistry Is Nothing Then
            Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Phrase4Date_MySQL_Generator.Project").Close()
            myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project", True)
            myRegistry.SetValue("", ProjectFileTypeDescription, Microsoft.Win32.RegistryValueKind.String)
            myRegistry.Close()
            myRegistry = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("Phrase4Date_MySQL_Generator.Project\DefaultIcon")
        End If
        myRegistry.Close()
        myRegistry = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Phrase4Date_MySQL_Generator.Project\DefaultIcon", True)
        myRegistry.SetValue("", """" & MyPath & "\Phrase4Date_MySQL_Generator.exe""")
        myRegistry.Close()


        ' Only the year 1980 can be picked. Because 1980 is a leap year, the range covers all 366
        ' day/month pairs, including 29 February. Day and month are the only parts written to SQL.
        date4Text.MinDate = New Date(1980, 1, 1)
        date4Text.MaxDate = New Date(1980, 12, 31)
        date4Text.ShowUpDown = False


        ' A project opened here calls StartInserting, which sets NewSQL to True unless that
        ' project is already complete.
        If args.GetUpperBound(0) > 0 Then OpenTheProject(args(1))

        ' se devo creare un nuovo SQL
        If NewSQL = True Then
            ' Reached when a project was opened from the command line and still has dates left to
            ' fill. The editor is cleared and the Script menu becomes available.
            txtText.Text = ""
            txtText.Focus()
            ScriptToolStripMenuItem.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. It first copies the current .sql file to a .bak file next to it,
    ''' overwriting any older backup, then writes the statement held in the SQL field. If either
    ''' step throws, the exception does not reach the UI; RunWorkerCompleted still runs and
    ''' re-enables the button.
    ''' </summary>
    Private Sub BGW_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW.DoWork
        ' salvataggio del file sql
        File.Copy(SQLFileName, SQLFileName & ".bak", True)
        WriteLineToFile(SQLFileName, SQL)
    End Sub

    ''' <summary>
    ''' Back on the UI thread: restores the Add button that AddPhrase disabled and relabelled, so a
    ''' new phrase can be added only after the write has finished.
    ''' </summary>
    Private Sub BGW_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW.RunWorkerCompleted
        btnAdd.Text = "Aggiungi [F12]"
        btnAdd.Enabled = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddPhrase()
    End Sub

    ''' <summary>
    ''' Turns the typed phrase into one INSERT for the date shown in the picker, hands it to BGW,
    ''' then moves the picker to the next day. Calls made while BGW is still writing are ignored
    ''' without any message. This includes calls from the F-key shortcuts and from
    ''' SaveLastPhraseAndProject.
    ''' </summary>
    Private Sub AddPhrase()
        Dim text As String = ""

        ' Leaves the button state untouched, because the pending RunWorkerCompleted will restore
        ' it.
        If BGW.IsBusy Then Exit Sub

        ' Disabled until RunWorkerCompleted fires. The empty-text branch below also restores it by
        ' hand, since no write is started on that path.
        btnAdd.Enabled = False
        btnAdd.Text = "Sto salvando"

        ' ===== SE NON HO SCRITTO NULLA ===== 
        If txtText.TextLength = 0 Then
            MessageBox.Show("Nessuna frase inserita", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnAdd.Text = "Aggiungi [F12]"
            btnAdd.Enabled = True
            txtText.Focus()
            Exit Sub
        End If

        ' Each phrase starts with no pending capital-after-dot, so a dot at the end of the
        ' previous phrase does not affect the next one.
        DotMemory = False


        If chkHTMLEntities.Checked = True Then
            ' se ho selezionato HTML
            ' costruzione della frase da aggiungere con le conversioni di entità HTML
            text = HTMLSpecialEntities(txtText.Text, chkHtml.Checked)
        Else
            ' Only the non-HTML path trims whitespace here.
            text = txtText.Text.Trim
        End If
        ' Escaping runs after the optional entity conversion and before the final dot, so the
        ' added "." is never escaped.
        text = EscapeSQL(text)

        ' A dot is added only when the phrase does not already end in ".", "!" or "?". For
        ' example, "Buongiorno" becomes "Buongiorno." but "Ciao!" stays as it is.
        If chkDot.Checked = True And Not text.EndsWith(".") And Not text.EndsWith("!") And Not text.EndsWith("?") Then text = text & "."

        ' Values are positional, so they must follow the column order of the CREATE TABLE: day,
        ' month, phrase. For example, 15 March with "Ciao." gives INSERT INTO t VALUES
        ' (15,3,'Ciao.');.
        SQL = "INSERT INTO " & Project.projectTableName & " VALUES (" & date4Text.Value.Day & "," & date4Text.Value.Month & ",'" & text & "');"
        ' Clearing the box also means SaveLastPhraseAndProject sees no unsaved text on the
        ' final-day path below.
        txtText.Text = ""

        ' CONTROLLO SE HO FINITO
        If date4Text.Value = New DateTime(1980, 12, 31) Then
            ' 31 December is the last date, so after this write the project is marked complete.
            ' The value 32 in projectLastDay is the marker that StartInserting checks on later
            ' opens.
            BGW.RunWorkerAsync()
            MessageBox.Show("Inserimento terminato", "Fine", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' 32 cannot be a real day, so it is safe to use as the "complete" marker.
            Project.projectLastDay = 32
            SaveLastPhraseAndProject()
            txtText.Text = "Inserimento completo"
            GroupBox1.Enabled = False
            Exit Sub
        End If


        ' SALVO E CAMBIO GIORNO
        ' Start the asyncronous operation.
        BGW.RunWorkerAsync()

        'salvataggio su project
        date4Text.Value = date4Text.Value.AddDays(1)
        ' The next date is stored only in memory. It reaches the project file when
        ' SaveLastPhraseAndProject runs, on open or on close. For example, 28 Feb → 29 Feb → 1
        ' Mar, because 1980 is a leap year.
        Project.projectLastDay = date4Text.Value.Day
        Project.projectLastMonth = date4Text.Value.Month

        txtText.Focus()
    End Sub

    ''' <summary>
    ''' The HTML-format option only applies when entity conversion is on, so it is enabled only
    ''' together with it.
    ''' </summary>
    Private Sub chkHTMLEntities_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHTMLEntities.CheckedChanged
        If chkHTMLEntities.Checked = True Then
            chkHtml.Enabled = True
        Else
            chkHtml.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets NewSQL to False, then shows formNewTable. Only if the dialog sets NewSQL back to True
    ''' does it build a new project from the shared field and table values, save it, write a fresh
    ''' .sql header and begin inserting from 1 January.
    ''' </summary>
    Private Sub NuovoSQLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoSQLToolStripMenuItem.Click

        NewSQL = False

        ' richiamo il form "preparatore" dell'sql in cui scegliere il nome e la struttura della tabella
        formNewTable.ShowDialog()

        If NewSQL = True Then
            ' andare avanti solo se il form ha settato NewSQL a True
            Project = New projects()

            ' These values come from shared variables that are read here, after formNewTable has
            ' closed.
            Project.projectFieldDayName = FieldDay
            Project.projectFieldMonthName = FieldMonth
            Project.projectFieldPhraseName = FieldPhrase
            Project.projectFieldPhraseType = FieldPhraseType
            Project.projectLastDay = 1
            Project.projectLastMonth = 1
            Project.projectTableName = TableName
            Project.projectName = Trim(ProjectName)

            ' The project file and the .sql file share the name produced by
            ' ValidFileName(ProjectName, …), differing only in extension. OpenTheProject depends
            ' on this to find the .sql file from the project path.
            Project.Save(MyPath & "\projects\" & ValidFileName(ProjectName, ExtProject))

            '=================== STAMPO L'SQL IN UN FILE ===================
            SetTxtPhraseMaxLength()
            SQLFileName = MyPath & "\projects\" & ValidFileName(ProjectName, ExtSQL)
            ' Creating the file and closing it at once leaves an empty file, replacing any older
            ' one of the same name, before the header is written.
            File.Create(SQLFileName).Close()

            ' This local variable hides the SQL field, so building the header does not disturb the
            ' statement that BGW_DoWork writes.
            Dim SQL As String = ""
            SQL = "-- Generato da " & Application.ProductName & " ver." & Application.ProductVersion & BR
            SQL = SQL & "-- By Talsarex Talnetec - www.evranor.example" & BR
            SQL = SQL & "-- File: " & SQLFileName & BR
            SQL = SQL & "--" & BR & BR
            ' The DROP TABLE makes running the script start the table from scratch.
            SQL = SQL & "DROP TABLE IF EXISTS " & TableName & ";" & BR
            ' Day and month are small unsigned integers, enough for 1–31 and 1–12. The phrase
            ' column type follows the option chosen in the new-table dialog, matching the
            ' MaxLength set by SetTxtPhraseMaxLength.
            SQL = SQL & "CREATE TABLE IF NOT EXISTS " & TableName & " (" & BR & FieldDay & " TINYINT(2)UNSIGNED NOT NULL," & BR & FieldMonth & " TINYINT(2)UNSIGNED NOT NULL," & BR & FieldPhrase & " "
            Select Case FieldPhraseType
                Case FieldType.Text
                    SQL = SQL & "TEXT NOT NULL,"
                Case FieldType.VarChar100
                    SQL = SQL & "VARCHAR(100) NOT NULL,"
                Case FieldType.VarChar255
                    SQL = SQL & "VARCHAR(255) NOT NULL,"
                Case FieldType.VarChar50
                    SQL = SQL & "VARCHAR(50) NOT NULL,"
            End Select
            SQL = SQL & BR
            ' A composite key on (day, month) allows one phrase per calendar date, which matches
            ' AddPhrase advancing exactly one day per insert.
            SQL = SQL & "PRIMARY KEY(" & FieldDay & "," & FieldMonth & ")"
            SQL = SQL & BR & ") ENGINE=MYISAM;" & BR
            WriteLineToFile(SQLFileName, SQL)

            '=================== PASSA ALL'INSERIMENTO DELLE FRASI ===================
            StartInserting()

            ScriptToolStripMenuItem.Enabled = True
        End If 'newsql=true
    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while a project is active. After saving, it keeps pumping UI
    ''' messages until BGW finishes, so the last phrase is written to the .sql file before the
    ''' process exits.
    ''' </summary>
    Private Sub formMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If NewSQL Then
            If MessageBox.Show("Sei sicuro di voler uscire?", "Attenzione", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                SaveLastPhraseAndProject()
                ' DoEvents lets RunWorkerCompleted run on the UI thread while the form waits.
                Do While BGW.IsBusy
                    Application.DoEvents()
                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless a project is active. It offers to insert any text still in the box, then
    ''' copies the four option checkboxes into the project and saves it, together with the last day
    ''' and month set by AddPhrase.
    ''' </summary>
    Private Sub SaveLastPhraseAndProject()
        If NewSQL Then
            ' solo se ho attivato newSQL (o se ho aperto un progetto) potrò salvare il lavoro
            ' salvataggio ultima frase scritta
            If txtText.TextLength > 0 Then
                ' se ho scritto qualcosa e non ho ancora inserito la frase, me lo faccio notare
                Do While BGW.IsBusy
                    ' AddPhrase exits silently while BGW is busy, so the wait is needed for a
                    ' "Yes" answer to actually insert the phrase.
                    Application.DoEvents()
                Loop
                If MessageBox.Show("Vuoi salvare l'ultima frase che hai scritto e che non hai inserito?", "Salvataggio", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then AddPhrase()
            End If

            ' salvataggio delle impostazioni nel progetto
            Project.projectAddDot = chkDot.Checked
            ' The options are written to the project only here, on open, exit or completion.
            Project.projectHTMLEntities = chkHTMLEntities.Checked
            Project.projectHTMLFormat = chkHtml.Checked
            Project.projectToUpperAfterDot = chkUpperAfterDot.Checked
            Project.Save(MyPath & "\projects\" & ValidFileName(ProjectName, ExtProject))
        End If
    End Sub

    ''' <summary>
    ''' Saves the current project first, so switching projects does not lose its position or
    ''' options.
    ''' </summary>
    Private Sub ApriProgettoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriProgettoToolStripMenuItem.Click
        SaveLastPhraseAndProject()
        OFD.Title = "Apri progetto"
        OFD.FileName = ""
        OFD.CheckFileExists = True
        OFD.CheckPathExists = True
        OFD.DefaultExt = ExtProject
        OFD.Filter = ProjectFileTypeDescription & " *" & ExtProject & "|*" & ExtProject
        OFD.InitialDirectory = MyPath & "\projects"
        OFD.Multiselect = False
        OFD.ShowDialog()

        ' Cancelling the dialog leaves FileName empty, so this check also covers the cancel case.
        If File.Exists(OFD.FileName) Then
            ' se esiste, apro il progetto
            OpenTheProject(OFD.FileName)
            ScriptToolStripMenuItem.Enabled = True
        End If ' file.exists
    End Sub

    ''' <summary>
    ''' Loads a project file and rebuilds the form from it: the project name, the matching .sql
    ''' path, the phrase column type, the option checkboxes and the text length limit. It then
    ''' resumes insertion at the saved date.
    ''' </summary>
    Private Sub OpenTheProject(ByVal PFN As String)
        ' apertura progetto best version
        If Not File.Exists(PFN) Then
            MessageBox.Show("Il file non esiste!", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The object returned by Load replaces the freshly created instance.
        Project = New projects
        Project = Project.Load(PFN)
        ProjectName = Project.projectName
        ' The .sql path comes from the project file name, not from projectName. For example,
        ' projects\quotes plus the project extension gives MyPath\projects\quotes with ExtSQL
        ' appended.
        SQLFileName = MyPath & "\projects\" & Path.GetFileNameWithoutExtension(PFN) & ExtSQL
        FieldPhraseType = Project.projectFieldPhraseType

        ' reimposto lo stato dei controlli
        chkDot.Checked = Project.projectAddDot
        ' These are set before SetTxtPhraseMaxLength, which may then clear and lock
        ' chkHTMLEntities for VARCHAR columns.
        chkHTMLEntities.Checked = Project.projectHTMLEntities
        chkHtml.Checked = Project.projectHTMLFormat
        chkUpperAfterDot.Checked = Project.projectToUpperAfterDot

        ' setto la lunghezza massima del textbox
        SetTxtPhraseMaxLength()

        'dichiaro attivata newsql per far funzionare il campo data
        ' e passo ad amministrare l'inserimento delle frasi
        StartInserting()
    End Sub

    ''' <summary>
    ''' Shows the table and file names, then either locks the editor when the project is complete
    ''' (projectLastDay = 32) or sets NewSQL, enables the editor and places the picker on the saved
    ''' day and month in 1980. New Date throws if the saved pair is not a valid 1980 date.
    ''' </summary>
    Private Sub StartInserting()
        txtTableName.Text = Project.projectTableName
        StlbProjectname.Text = "\projects\" & Path.GetFileName(SQLFileName)

        ' Returning before NewSQL is set means a completed project does not trigger the exit
        ' prompt or later saves.
        If Project.projectLastDay = 32 Then
            txtText.Text = "Inserimento completo"
            GroupBox1.Enabled = False
            Exit Sub
        End If

        ' se non ho ancora inserito il 31 dicembre posso cominciare
        NewSQL = True
        ' The picker value is set on the following line so insertion resumes at the first date not
        ' yet filled.
        GroupBox1.Enabled = True

        ' imposto giorno e mese iniziali non come Valore ma come Impostazione attuale del datetime picker
        date4Text.Value = New Date(1980, Project.projectLastMonth, Project.projectLastDay)
        txtText.Text = ""
        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Matches the text box limit to the phrase column type. TEXT gets 65535, which is MySQL's
    ''' limit for TEXT in bytes. Each VARCHAR case uses its declared length and also turns HTML
    ''' entity conversion off and locks it. The Text case leaves the Enabled state of
    ''' chkHTMLEntities as it is.
    ''' </summary>
    Private Sub SetTxtPhraseMaxLength()
        Select Case FieldPhraseType
            Case FieldType.Text
                txtText.MaxLength = 65535
            Case FieldType.VarChar100
                chkHTMLEntities.Checked = False
                chkHTMLEntities.Enabled = False
                txtText.MaxLength = 100
            Case FieldType.VarChar255
                chkHTMLEntities.Checked = False
                chkHTMLEntities.Enabled = False
                txtText.MaxLength = 255
            Case FieldType.VarChar50
                chkHTMLEntities.Checked = False
                chkHTMLEntities.Enabled = False
                txtText.MaxLength = 50
        End Select
    End Sub

    ''' <summary>
    ''' Only active when the upper-after-dot option is checked. It changes the typed character in
    ''' place by assigning e.KeyChar, so the text box receives the uppercase letter instead.
    ''' </summary>
    Private Sub txtText_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtText.KeyPress
        ' ====== funzioni automatiche usate per velocizzare la scrittura del testo ======
        If chkUpperAfterDot.Checked = True Then
            ' Character codes 97–122 are the lowercase letters a–z; subtracting 32 gives the
            ' matching uppercase letter A–Z.
            Dim kp As Int16 = Asc(e.KeyChar)
            ' ======= PRIMA FUNZIONE: TUTTO COMINCIA OVVIAMENTE CON LA MAIUSCOLA =======
            If txtText.TextLength = 0 And kp >= 97 And kp <= 122 Then
                ' Applies only when the box is empty, so the first letter of each phrase becomes
                ' uppercase. For example, "b" gives code 98, minus 32 is 66, which is "B".
                kp = kp - 32
                e.KeyChar = Chr(kp)
                Exit Sub ' ATTENZIONE
            End If

            ' ======= SECONDA FUNZIONE: LA PRIMA LETTERA DOPO UN PUNTO DEVE ESSERE MAIUSCOLA =======
            If kp = 33 Or kp = 46 Or kp = 63 Then 'contengono  !  . e ? 
                ' Codes 33, 46 and 63 are "!", "." and "?"; the flag waits for the next letter.
                DotMemory = True
                Exit Sub
            End If

            ' qui ho trovato un punto prima
            If DotMemory = True Then
                ' Spaces, control keys such as Backspace (code 8), and DEL (127) keep the flag.
                ' For example, after "fine.", typing " c" gives " C".
                If kp <= 32 Or kp = 127 Then Exit Sub
                ' Any other character clears the flag, so "3.5" or ".x" only capitalize a letter
                ' that comes straight after the dot and any spaces.
                If kp >= 97 And kp <= 122 Then
                    ' se ho trovato una lettere minuscola dopo il punto
                    kp = kp - 32
                    DotMemory = False
                    e.KeyChar = Chr(kp)
                Else
                    ' se quella lettera minuscola non la trovo sub dopo il punto, la ignoro
                    DotMemory = False
                End If
            End If
        End If ' chkUpperAfterDot.Checked
    End Sub

    Private Sub txtText_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtText.KeyUp
        ' Pressing F9, F10, F11 or F12 while typing in the box follows the same path as the Add
        ' button.
        If GetAsyncKeyState(Keys.F12) > 0 Or GetAsyncKeyState(Keys.F11) > 0 Or GetAsyncKeyState(Keys.F10) > 0 Or GetAsyncKeyState(Keys.F9) > 0 Then AddPhrase()
    End Sub

    ''' <summary>
    ''' Builds a standalone PHP include that connects to MySQL with editable placeholder
    ''' credentials, queries the phrase for today's day and month using the project's table and
    ''' column names, and prints it. The script is saved in the projects folder with the .inc.php
    ''' extension.
    ''' </summary>
    Private Sub GeneraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneraToolStripMenuItem.Click
        Dim fName As String
        Dim code As String = ""
        code = code & "<?" & BR
        code = code & "// Script generato da " & Application.ProductName & " ver. " & Application.ProductVersion & BR
        code = code & "// By Talsarex Talnetec" & BR
        code = code & "// www.evranor.example" & BR & BR
        code = code & "// Modifica queste variabili per connetterti al database" & BR
        code = code & "$P4D_DB_HOST=""localhost"";" & vbTab & vbTab & "// host che ospita il database. Es.: 127.0.0.1" & BR
        code = code & "$P4D_DB_USER=""root"";" & vbTab & vbTab & vbTab & "// nome utente per accesso al database" & BR
        code = code & "$P4D_DB_PASS="""";" & vbTab & vbTab & vbTab & vbTab & "// password per accesso al database" & BR
        code = code & "$P4D_DB_NAME=""test"";" & vbTab & vbTab & vbTab & "// nome del database" & BR & BR
        code = code & "// Da qui in poi puoi lasciare così com'è" & BR
        code = code & "// variabili per la tabella" & BR
        code = code & "$P4D_TABLE_NAME=""" & Project.projectTableName & """;" & vbTab & "// nome tabella" & BR
        code = code & "$P4D_TABLE_DAY=""" & Project.projectFieldDayName & """;" & vbTab & vbTab & "// colonna giorno" & BR
        code = code & "$P4D_TABLE_MONTH=""" & Project.projectFieldMonthName & """;" & vbTab & vbTab & "// colonna del mese" & BR
        code = code & "$P4D_TABLE_PHRASE=""" & Project.projectFieldPhraseName & """;" & vbTab & vbTab & "// colonna con la frase" & BR & BR

        code = code & "// mi collego all'host database" & BR
        ' PHP's date("n") and date("j") give the month and day without leading zeros, matching the
        ' unsigned integer columns.
        code = code & "$p4dc=@mysql_connect($P4D_DB_HOST,$P4D_DB_USER,$P4D_DB_PASS) or die(""Impossibile connettersi all'host specificato"");" & BR & BR
        code = code & "// seleziono il database" & BR
        code = code & "mysql_select_db($P4D_DB_NAME,$p4dc) or die (""Impossibile connettersi al database specificato"");" & BR & BR
        code = code & "// giorno e mese attuali" & BR
        code = code & "$mese=date(""n""); // mese senza lo zero: da 1 a 12" & BR
        code = code & "$giorno=date(""j""); // giorno del mese senza lo zero: da 1 a 31" & BR & BR
        code = code & "// costruisco la query che mi permette di estrarre la frase di oggi" & BR
        code = code & "$query=""SELECT "".$P4D_TABLE_PHRASE."" FROM "".$P4D_TABLE_NAME."" WHERE "".$P4D_TABLE_DAY.""="".$giorno."" AND "".$P4D_TABLE_MONTH.""="".$mese;" & BR & BR
        code = code & "// eseguo la query" & BR
        code = code & "$result=mysql_query($query,$p4dc);" & BR
        code = code & "$frase=mysql_fetch_object($result);" & BR
        code = code & "echo $frase->$P4D_TABLE_PHRASE;" & BR & BR
        code = code & "// chiudo la connessione al database" & BR
        code = code & "@mysql_close();" & BR & BR
        code = code & "?>"

        ' ValidFileName is applied to the name here, as it is for the project and .sql files.
        fName = MyPath & "\projects\" & ValidFileName(Project.projectName, ".inc.php")
        Try
            File.WriteAllText(fName, code)
        Catch
            MessageBox.Show("Si è verificato un errore durante la creazione dello script", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' After a successful write, offers to open the script with the program Windows associates
        ' with .php files.
        If File.Exists(fName) Then
            If MessageBox.Show("Script PHP creato. Ricordati di modificare le variabili per la connessione al database." & vbCrLf & "Vuoi visualizzare lo script adesso?", "Ok", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Process.Start(fName)
            End If
        Else
            MessageBox.Show("Si è verificato un errore durante la creazione dello script", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub VisualizzaSQLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaSQLToolStripMenuItem.Click
        If File.Exists(SQLFileName) Then
            Process.Start(SQLFileName)
        Else
            MessageBox.Show("File non trovato: " & vbCrLf & SQLFileName, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Same query as the standalone script, but it uses WordPress's global $wpdb connection, so no
    ''' connection settings are written. The table must be in the same database that WordPress uses.
    ''' </summary>
    Private Sub GeneraPHPPerWordpressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneraPHPPerWordpressToolStripMenuItem.Click
        Dim Filename As String
        Dim code As String = ""

        code = code & "<?" & BR
        code = code & "// Script generato da " & Application.ProductName & " ver. " & Application.ProductVersion & BR
        code = code & "// By Talsarex Talnetec" & BR
        code = code & "// www.evranor.example" & BR & BR
        code = code & "// variabili per la tabella" & BR
        code = code & "$P4D_TABLE_NAME=""" & Project.projectTableName & """;" & vbTab & "// nome tabella" & BR
        code = code & "$P4D_TABLE_DAY=""" & Project.projectFieldDayName & """;" & vbTab & vbTab & "// colonna giorno" & BR
        code = code & "$P4D_TABLE_MONTH=""" & Project.projectFieldMonthName & """;" & vbTab & vbTab & "// colonna del mese" & BR
        code = code & "$P4D_TABLE_PHRASE=""" & Project.projectFieldPhraseName & """;" & vbTab & vbTab & "// colonna con la frase" & BR & BR

        code = code & "// giorno e mese attuali" & BR
        code = code & "$mese=date(""n""); // mese senza lo zero: da 1 a 12" & BR
        code = code & "$giorno=date(""j""); // giorno del mese senza lo zero: da 1 a 31" & BR & BR

        code = code & "// costruisco la query che mi permette di estrarre la frase di oggi" & BR
        code = code & "$query=""SELECT "".$P4D_TABLE_PHRASE."" FROM "".$P4D_TABLE_NAME."" WHERE "".$P4D_TABLE_DAY.""="".$giorno."" AND "".$P4D_TABLE_MONTH.""="".$mese;" & BR & BR

        code = code & "// eseguo la query per wordpress" & BR
        code = code & "$frase=$wpdb->get_row($query);" & BR
        code = code & "echo $frase->$P4D_TABLE_PHRASE;" & BR & BR
        code = code & "?>"

        ' This path uses projectName directly with a ".php" extension, not ValidFileName.
        Filename = MyPath & "/projects/" & Project.projectName & ".php"
        Try
            File.WriteAllText(Filename, code)
        Catch
            MessageBox.Show("Si è verificato un errore durante la creazione dello script", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        ' controllo se il file è stato creato
        If File.Exists(Filename) Then
            If MessageBox.Show("Script PHP per wordpress creato. " & vbCrLf & "Ti ricordo che tale script funzionerà soltanto" & vbCrLf & "se hai eseguito l'SQL nello stesso database in cui è stato installato wordpress." & vbCrLf & "Vuoi visualizzare lo script adesso?", "Ok", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                Process.Start(Filename)
            End If
        Else
            MessageBox.Show("Si è verificato un errore durante la creazione dello script", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    Private Sub ApriCartellaProgettiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriCartellaProgettiToolStripMenuItem.Click
        ' Opens the projects folder, created at startup, in the Windows shell.
        Process.Start(MyPath & "\projects")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        formAbout.ShowDialog()
    End Sub

    Private Sub ManualeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualeToolStripMenuItem.Click
        ' The manual is looked up next to the executable and opened with the default PDF viewer.
        If File.Exists(MyPath & "\manuale.pdf") Then
            Process.Start(MyPath & "\manuale.pdf")
        Else
            MessageBox.Show("manuale.pdf non trovato", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
End Class
