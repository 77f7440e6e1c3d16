<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMain
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTableName = New System.Windows.Forms.TextBox()
        Me.date4Text = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEsc = New System.Windows.Forms.Button()
        Me.chkHtml = New System.Windows.Forms.CheckBox()
        Me.chkHTMLEntities = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoSQLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriProgettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneraPHPPerWordpressToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaSQLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriCartellaProgettiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkUpperAfterDot = New System.Windows.Forms.CheckBox()
        Me.chkDot = New System.Windows.Forms.CheckBox()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StlbProjectname = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BGW = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome tabella"
        '
        'txtTableName
        '
        Me.txtTableName.BackColor = System.Drawing.Color.White
        Me.txtTableName.Location = New System.Drawing.Point(90, 36)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.ReadOnly = True
        Me.txtTableName.Size = New System.Drawing.Size(225, 20)
        Me.txtTableName.TabIndex = 1
        '
        'date4Text
        '
        Me.date4Text.CustomFormat = "dd MMMM"
        Me.date4Text.Enabled = False
        Me.date4Text.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.date4Text.Location = New System.Drawing.Point(151, 12)
        Me.date4Text.Name = "date4Text"
        Me.date4Text.Size = New System.Drawing.Size(147, 20)
        Me.date4Text.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Frase da associare al giorno"
        '
        'txtText
        '
        Me.txtText.Location = New System.Drawing.Point(9, 38)
        Me.txtText.Multiline = True
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(321, 167)
        Me.txtText.TabIndex = 3
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(9, 211)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(85, 24)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Text = "Aggiungi [F12]"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEsc
        '
        Me.btnEsc.Location = New System.Drawing.Point(100, 211)
        Me.btnEsc.Name = "btnEsc"
        Me.btnEsc.Size = New System.Drawing.Size(85, 24)
        Me.btnEsc.TabIndex = 9
        Me.btnEsc.Text = "Esci"
        Me.btnEsc.UseVisualStyleBackColor = True
        '
        'chkHtml
        '
        Me.chkHtml.AutoSize = True
        Me.chkHtml.Location = New System.Drawing.Point(6, 42)
        Me.chkHtml.Name = "chkHtml"
        Me.chkHtml.Size = New System.Drawing.Size(135, 17)
        Me.chkHtml.TabIndex = 5
        Me.chkHtml.Text = "Testo in formato HTML"
        Me.chkHtml.UseVisualStyleBackColor = True
        '
        'chkHTMLEntities
        '
        Me.chkHTMLEntities.AutoSize = True
        Me.chkHTMLEntities.Checked = True
        Me.chkHTMLEntities.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHTMLEntities.Location = New System.Drawing.Point(6, 19)
        Me.chkHTMLEntities.Name = "chkHTMLEntities"
        Me.chkHTMLEntities.Size = New System.Drawing.Size(138, 17)
        Me.chkHTMLEntities.TabIndex = 4
        Me.chkHTMLEntities.Text = "Converti le entità HTML"
        Me.chkHTMLEntities.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ScriptToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(600, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoSQLToolStripMenuItem, Me.ApriProgettoToolStripMenuItem, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NuovoSQLToolStripMenuItem
        '
        Me.NuovoSQLToolStripMenuItem.Name = "NuovoSQLToolStripMenuItem"
        Me.NuovoSQLToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.NuovoSQLToolStripMenuItem.Text = "&Nuovo progetto"
        '
        'ApriProgettoToolStripMenuItem
        '
        Me.ApriProgettoToolStripMenuItem.Name = "ApriProgettoToolStripMenuItem"
        Me.ApriProgettoToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ApriProgettoToolStripMenuItem.Text = "&Apri progetto"
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.EsciToolStripMenuItem.Text = "&Esci"
        '
        'ScriptToolStripMenuItem
        '
        Me.ScriptToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraToolStripMenuItem, Me.GeneraPHPPerWordpressToolStripMenuItem, Me.VisualizzaSQLToolStripMenuItem, Me.ApriCartellaProgettiToolStripMenuItem})
        Me.ScriptToolStripMenuItem.Enabled = False
        Me.ScriptToolStripMenuItem.Name = "ScriptToolStripMenuItem"
        Me.ScriptToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ScriptToolStripMenuItem.Text = "Script"
        '
        'GeneraToolStripMenuItem
        '
        Me.GeneraToolStripMenuItem.Name = "GeneraToolStripMenuItem"
        Me.GeneraToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.GeneraToolStripMenuItem.Text = "Genera PHP"
        '
        'GeneraPHPPerWordpressToolStripMenuItem
        '
        Me.GeneraPHPPerWordpressToolStripMenuItem.Name = "GeneraPHPPerWordpressToolStripMenuItem"
        Me.GeneraPHPPerWordpressToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.GeneraPHPPerWordpressToolStripMenuItem.Text = "Genera PHP per Wordpress"
        '
        'VisualizzaSQLToolStripMenuItem
        '
        Me.VisualizzaSQLToolStripMenuItem.Name = "VisualizzaSQLToolStripMenuItem"
        Me.VisualizzaSQLToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.VisualizzaSQLToolStripMenuItem.Text = "Visualizza SQL"
        '
        'ApriCartellaProgettiToolStripMenuItem
        '
        Me.ApriCartellaProgettiToolStripMenuItem.Name = "ApriCartellaProgettiToolStripMenuItem"
        Me.ApriCartellaProgettiToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ApriCartellaProgettiToolStripMenuItem.Text = "Apri cartella progetti"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualeToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AboutToolStripMenuItem.Text = "Informazioni su"
        '
        'ManualeToolStripMenuItem
        '
        Me.ManualeToolStripMenuItem.Name = "ManualeToolStripMenuItem"
        Me.ManualeToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ManualeToolStripMenuItem.Text = "Manuale"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.date4Text)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnEsc)
        Me.GroupBox1.Controls.Add(Me.txtText)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(578, 243)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'chkUpperAfterDot
        '
        Me.chkUpperAfterDot.AutoSize = True
        Me.chkUpperAfterDot.Checked = True
        Me.chkUpperAfterDot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUpperAfterDot.Location = New System.Drawing.Point(6, 88)
        Me.chkUpperAfterDot.Name = "chkUpperAfterDot"
        Me.chkUpperAfterDot.Size = New System.Drawing.Size(218, 17)
        Me.chkUpperAfterDot.TabIndex = 7
        Me.chkUpperAfterDot.Text = "Correggi maiuscola dopo punti e ad inizio"
        Me.chkUpperAfterDot.UseVisualStyleBackColor = True
        '
        'chkDot
        '
        Me.chkDot.AutoSize = True
        Me.chkDot.Checked = True
        Me.chkDot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDot.Location = New System.Drawing.Point(6, 65)
        Me.chkDot.Name = "chkDot"
        Me.chkDot.Size = New System.Drawing.Size(185, 17)
        Me.chkDot.TabIndex = 6
        Me.chkDot.Text = "Aggiungi punto alla fine se manca"
        Me.chkDot.UseVisualStyleBackColor = True
        '
        'OFD
        '
        Me.OFD.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StlbProjectname})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 319)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(600, 22)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StlbProjectname
        '
        Me.StlbProjectname.Name = "StlbProjectname"
        Me.StlbProjectname.Size = New System.Drawing.Size(0, 17)
        '
        'Timer1
        '
        '
        'BGW
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkUpperAfterDot)
        Me.GroupBox2.Controls.Add(Me.chkHTMLEntities)
        Me.GroupBox2.Controls.Add(Me.chkDot)
        Me.GroupBox2.Controls.Add(Me.chkHtml)
        Me.GroupBox2.Location = New System.Drawing.Point(336, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(230, 115)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opzioni testo"
        '
        'formMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 341)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtTableName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "formMain"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "formMain"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTableName As System.Windows.Forms.TextBox
    Friend WithEvents date4Text As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEsc As System.Windows.Forms.Button
    Friend WithEvents chkHtml As System.Windows.Forms.CheckBox
    Friend WithEvents chkHTMLEntities As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoSQLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriProgettoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StlbProjectname As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneraPHPPerWordpressToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkDot As System.Windows.Forms.CheckBox
    Friend WithEvents VisualizzaSQLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkUpperAfterDot As System.Windows.Forms.CheckBox
    Friend WithEvents BGW As System.ComponentModel.BackgroundWorker
    Friend WithEvents ApriCartellaProgettiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox


End Class
