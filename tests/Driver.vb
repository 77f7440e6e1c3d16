''' <summary>
''' Drives the program's forms as a user would: all tests run on one thread of their own (under Mono,
''' Windows Forms posts the BackgroundWorker's completion to the thread that made the first control),
''' modal boxes are answered from a timer, and keys go through the controls' own events.
''' </summary>
Friend Module Driver

    Public ReadOnly Projects As String = Path.Combine(Path.GetDirectoryName(GetType(formMain).Assembly.Location), "projects")

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (display As IntPtr, keysym As Long) As Byte
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (display As IntPtr) As Integer
    Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (display As IntPtr, keycode As Integer, press As Boolean, delay As Long) As Integer

    Private ReadOnly uiWork As Concurrent.BlockingCollection(Of Action) = StartUIThread()

    Private Function StartUIThread() As Concurrent.BlockingCollection(Of Action)
        Dim work As New Concurrent.BlockingCollection(Of Action)
        Dim ui As New Thread(Sub()
                                 For Each job In work.GetConsumingEnumerable()
                                     job()
                                 Next
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Return work
    End Function

    Sub OnUIThread(body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            uiWork.Add(Sub()
                           Try
                               body()
                           Catch ex As Exception
                               failure = ex
                           End Try
                           done.Set()
                       End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Runs body with a new formMain shown; its Load opens args(1), a test-host argument, and that box is answered.</summary>
    Sub WithMain(body As Action(Of formMain))
        OnUIThread(Sub()
                       NewSQL = False
                       Dim main As New formMain
                       Answer(AddressOf main.Show)
                       Try
                           body(main)
                       Finally
                           NewSQL = False
                           main.Dispose()
                       End Try
                   End Sub)
    End Sub

    ''' <summary>
    ''' Runs action; the n-th modal form that opens meanwhile goes to answers(n), or is closed with OK.
    ''' Returns the texts of the message boxes.
    ''' </summary>
    Function Answer(action As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim texts As New List(Of String), open As New List(Of Form), count = 0, timedOut = False
        Dim started = Date.Now
        Dim ticker As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler ticker.Tick,
            Sub()
                open.RemoveAll(Function(f) Not f.Visible)
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not open.Contains(x)).ToList()
                    open.Add(f)
                    Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
                    If text IsNot Nothing Then texts.Add(text)
                    f.BeginInvoke(If(count < answers.Length, answers(count), Reply(DialogResult.OK)), f)
                    count += 1
                Next
                If (Date.Now - started).TotalSeconds > 20 Then
                    timedOut = True
                    open.ForEach(Sub(f) f.DialogResult = DialogResult.Cancel)
                End If
            End Sub
        ticker.Start()
        Try
            action()
        Finally
            ticker.Dispose()
        End Try
        If timedOut Then Throw New TimeoutException("A modal box was left open: " & String.Join(" | ", texts))
        Return texts
    End Function

    Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Sub Fill(dialog As formNewTable, table As String, project As String, Optional type As FieldType = FieldType.Text, Optional columns As String = "giorno mese frase")
        Dim names = columns.Split(" "c)
        dialog.txtTableName.Text = table
        dialog.txtFieldDayName.Text = names(0)
        dialog.txtFieldMonthName.Text = names(1)
        dialog.txtFieldPhraseName.Text = names(2)
        dialog.cmbFieldPhraseType.SelectedIndex = type
        dialog.txtProjectName.Text = project
    End Sub

    ''' <summary>File > Nuovo progetto, and OK in the dialog with these fields; files left by an earlier run go first.</summary>
    Function NewProject(main As formMain, project As String, Optional table As String = "phrase4date", Optional type As FieldType = FieldType.Text, Optional columns As String = "giorno mese frase") As List(Of String)
        For Each old In Directory.GetFiles(Projects, project & ".*")
            File.Delete(old)
        Next
        Return Answer(AddressOf main.NuovoSQLToolStripMenuItem.PerformClick,
                      Sub(f)
                          Fill(f, table, project, type, columns)
                          DirectCast(f, formNewTable).btnOK.PerformClick()
                      End Sub)
    End Function

    ''' <summary>Writes text in the phrase box, clicks Aggiungi and waits for the .sql to be written.</summary>
    Function Add(main As formMain, text As String) As List(Of String)
        main.txtText.Text = text
        Dim texts = Answer(AddressOf main.btnAdd.PerformClick)
        WaitForSave(main)
        Return texts
    End Function

    Sub WaitForSave(main As formMain)
        Do While main.BGW.IsBusy
            Application.DoEvents()
        Loop
    End Sub

    Function ReadProject(name As String) As projects
        Return New projects().Load(Path.Combine(Projects, name & ".p4d"))
    End Function

    Function Inserts(name As String) As String()
        Return File.ReadAllLines(Path.Combine(Projects, name & ".sql")).Where(Function(l) l.StartsWith("INSERT")).ToArray()
    End Function

    ''' <summary>Calls a control's protected On... method, as the control does when the event comes.</summary>
    Sub Raise(target As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>The character that a key press leaves after the KeyPress handlers.</summary>
    Function Press(target As Control, key As Char) As Char
        Dim e As New KeyPressEventArgs(key)
        Raise(target, "OnKeyPress", e)
        Return e.KeyChar
    End Function

    ''' <summary>Presses and releases a key (an X keysym) on the display, as the keyboard does.</summary>
    Sub PressKey(keysym As Long)
        Dim display = XOpenDisplay(IntPtr.Zero)
        Dim code = XKeysymToKeycode(display, keysym)
        XTestFakeKeyEvent(display, code, True, 0)
        XTestFakeKeyEvent(display, code, False, 0)
        XCloseDisplay(display)
        Thread.Sleep(300)
    End Sub

End Module
