''' <summary>
''' Lists the files an import could not process, one per line from S, and lets the user choose a
''' folder to move them to. Move Files sets bMoveBadFiles and sMoveBadFilesPath for
''' frmMAIN.MoveBadFiles; closing the dialog any other way leaves bMoveBadFiles False.
''' </summary>
Public Class frmBadFiles

    Private Sub frmBadFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        bMoveBadFiles = False
        txtBadFiles.Text = S
        txtMovePath.Text = sMoveBadFilesPath

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        FolderBrowserDialog1.SelectedPath = txtMovePath.Text
        If FolderBrowserDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtMovePath.Text = FolderBrowserDialog1.SelectedPath

    End Sub

    Private Sub cmdMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMove.Click

        txtMovePath.Text = Trim(txtMovePath.Text)

        If System.IO.Directory.Exists(txtMovePath.Text) = False Then
            MsgBox("Chosen folder does not exist.  Select again.", MsgBoxStyle.Critical, "Human Error")
            Exit Sub
        End If

        sMoveBadFilesPath = txtMovePath.Text
        bMoveBadFiles = True
        Me.Close()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
