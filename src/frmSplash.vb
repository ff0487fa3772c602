Public Class frmSplash
    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Shows the product version in the bottom-right label on load.
        lblVersion.Text = "version " & Application.ProductVersion
    End Sub

End Class
