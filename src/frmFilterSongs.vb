''' <summary>
''' Asks which songs to remove: the field to search and the text it must contain. They go into
''' sSearchField and sSearchText for frmMAIN.RemoveFiles; Cancelled stays True unless Remove is
''' clicked, so closing the dialog any other way removes nothing.
''' </summary>
Public Class frmFilterSongs

    Private Sub frmFilterSongs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cancelled = True
        cboField.SelectedItem = sSearchField
        txtFilterText.Text = sSearchText

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        txtFilterText.Text = Trim(txtFilterText.Text)

        If txtFilterText.Text = "" Then
            MsgBox("You must enter the text to search for.", MsgBoxStyle.Critical, "Human Error")
            Exit Sub
        End If

        sSearchField = CStr(cboField.SelectedItem)
        sSearchText = txtFilterText.Text
        Cancelled = False
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Cancelled = True
        Me.Close()

    End Sub
End Class
