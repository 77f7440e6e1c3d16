<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formNewTable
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTableName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFieldDayName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtFieldMonthName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFieldPhraseName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbFieldPhraseType = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnESC = New System.Windows.Forms.Button
        Me.txtProjectName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome tabella"
        '
        'txtTableName
        '
        Me.txtTableName.Location = New System.Drawing.Point(137, 11)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(180, 20)
        Me.txtTableName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nome campo Giorno"
        '
        'txtFieldDayName
        '
        Me.txtFieldDayName.Location = New System.Drawing.Point(137, 37)
        Me.txtFieldDayName.Name = "txtFieldDayName"
        Me.txtFieldDayName.Size = New System.Drawing.Size(180, 20)
        Me.txtFieldDayName.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nome campo Mese"
        '
        'txtFieldMonthName
        '
        Me.txtFieldMonthName.Location = New System.Drawing.Point(137, 63)
        Me.txtFieldMonthName.Name = "txtFieldMonthName"
        Me.txtFieldMonthName.Size = New System.Drawing.Size(180, 20)
        Me.txtFieldMonthName.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Nome campo Frase"
        '
        'txtFieldPhraseName
        '
        Me.txtFieldPhraseName.Location = New System.Drawing.Point(137, 89)
        Me.txtFieldPhraseName.Name = "txtFieldPhraseName"
        Me.txtFieldPhraseName.Size = New System.Drawing.Size(180, 20)
        Me.txtFieldPhraseName.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Tipo campo Frase"
        '
        'cmbFieldPhraseType
        '
        Me.cmbFieldPhraseType.FormattingEnabled = True
        Me.cmbFieldPhraseType.Location = New System.Drawing.Point(137, 115)
        Me.cmbFieldPhraseType.Name = "cmbFieldPhraseType"
        Me.cmbFieldPhraseType.Size = New System.Drawing.Size(180, 21)
        Me.cmbFieldPhraseType.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(15, 177)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 27)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnESC
        '
        Me.btnESC.Location = New System.Drawing.Point(129, 177)
        Me.btnESC.Name = "btnESC"
        Me.btnESC.Size = New System.Drawing.Size(108, 27)
        Me.btnESC.TabIndex = 8
        Me.btnESC.Text = "Annulla"
        Me.btnESC.UseVisualStyleBackColor = True
        '
        'txtProjectName
        '
        Me.txtProjectName.Location = New System.Drawing.Point(137, 142)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(180, 20)
        Me.txtProjectName.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Nome progetto"
        '
        'formNewTable
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 216)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtProjectName)
        Me.Controls.Add(Me.btnESC)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cmbFieldPhraseType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFieldPhraseName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFieldMonthName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFieldDayName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTableName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "formNewTable"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuovo Progetto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTableName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFieldDayName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFieldMonthName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFieldPhraseName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbFieldPhraseType As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnESC As System.Windows.Forms.Button
    Friend WithEvents txtProjectName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
