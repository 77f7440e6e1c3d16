''' <summary>
''' Fills the title label with product name and version when loaded, closes when the form, its
''' picture or either label is clicked, and opens a web page for the product when the link is
''' clicked.
''' </summary>
Public Class formAbout

  Private Sub formAbout_Click(sender As Object, e As EventArgs) Handles Me.Click
    Me.Close()

  End Sub

  Private Sub formAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    lblTitle.Text = Application.ProductName & " ver." & Application.ProductVersion
    lblC.Text = "© Mario Rossi"

  End Sub

  Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
    Me.Close()

  End Sub

  Private Sub lblTitle_Click(sender As Object, e As EventArgs) Handles lblTitle.Click
    Me.Close()

  End Sub

  Private Sub lblC_Click(sender As Object, e As EventArgs) Handles lblC.Click
    Me.Close()

  End Sub

  Private Sub link_Click(sender As Object, e As EventArgs) Handles link.Click
    ' The product name is appended unencoded after "?=", so spaces or symbols in it go into the
    ' query as they are.
    System.Diagnostics.Process.Start("http://www.author-site.example/?=" & Application.ProductName)

  End Sub

End Class
