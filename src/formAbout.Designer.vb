<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formAbout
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
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.lblTitle = New System.Windows.Forms.Label()
    Me.link = New System.Windows.Forms.LinkLabel()
    Me.lblC = New System.Windows.Forms.Label()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = My.Resources.Resources.icona
    Me.PictureBox1.Location = New System.Drawing.Point(-1, -2)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(256, 256)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.PictureBox1.TabIndex = 0
    Me.PictureBox1.TabStop = False
    '
    'lblTitle
    '
    Me.lblTitle.Location = New System.Drawing.Point(-3, 257)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(258, 18)
    Me.lblTitle.TabIndex = 1
    Me.lblTitle.Text = "lblTitle"
    Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'link
    '
    Me.link.AutoSize = True
    Me.link.Location = New System.Drawing.Point(74, 294)
    Me.link.Name = "link"
    Me.link.Size = New System.Drawing.Size(109, 13)
    Me.link.TabIndex = 2
    Me.link.TabStop = True
    Me.link.Text = "www.author-site.example"
    '
    'lblC
    '
    Me.lblC.Location = New System.Drawing.Point(-2, 276)
    Me.lblC.Name = "lblC"
    Me.lblC.Size = New System.Drawing.Size(258, 18)
    Me.lblC.TabIndex = 3
    Me.lblC.Text = "lblC"
    Me.lblC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'formAbout
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(255, 316)
    Me.Controls.Add(Me.lblC)
    Me.Controls.Add(Me.link)
    Me.Controls.Add(Me.lblTitle)
    Me.Controls.Add(Me.PictureBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Name = "formAbout"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "formAbout"
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents PictureBox1 As PictureBox
  Friend WithEvents lblTitle As Label
  Friend WithEvents link As LinkLabel
  Friend WithEvents lblC As Label
End Class
