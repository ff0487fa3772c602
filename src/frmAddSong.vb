''' <summary>
''' Adds songs typed by the user to dtFiles, one per Add click, until the dialog is closed. The
''' caller rebinds the grid afterwards.
''' </summary>
Public Class frmAddSong

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        txtArtist.Text = Trim(txtArtist.Text)
        txtTitle.Text = Trim(txtTitle.Text)
        txtDiscID.Text = Trim(txtDiscID.Text)

        If txtTitle.Text = "" Then
            MsgBox("You must enter a title.", MsgBoxStyle.Critical, "Human Error")
            Exit Sub
        End If

        ' Versions is left empty, as an import leaves it, for FindVersions to fill.
        dtFiles.Rows.Add(txtArtist.Text, txtTitle.Text, txtDiscID.Text, Nothing)

        ' Clears the boxes so the next song can be typed in the same visit.
        txtArtist.Text = ""
        txtTitle.Text = ""
        txtDiscID.Text = ""
        txtArtist.Focus()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
