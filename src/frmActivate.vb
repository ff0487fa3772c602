''' <summary>
''' Sends the licence key with this computer's details to the activation server and shows its
''' answer. Only an accepted key is stored, and KeyCheckV3 then decides Licensed.
''' </summary>
Public Class frmActivate

    Private Sub cmdActivate_Click(sender As Object, e As EventArgs) Handles cmdActivate.Click

        Dim WS As New com.Calletix.WebServices
        Dim Info As New com.Calletix.objActivateLicenseV3
        Dim Result As com.Calletix.ReturnMessageV3

        ' The trimmed key is written back to the box, so the text sent to the server and later
        ' saved matches what the user sees.
        txtKey.Text = Trim(txtKey.Text)
        If txtKey.Text = "" Then
            MsgBox("Please enter your license key.", vbExclamation, "Activate")
            Exit Sub
        End If

        Info.KeyName = txtKey.Text
        Info.ProductID = ProductID
        Info.ComputerName = My.Computer.Name
        Info.OSFullName = My.Computer.Info.OSFullName
        Info.OSPlatform = My.Computer.Info.OSPlatform
        Info.OSVersion = My.Computer.Info.OSVersion
        ' Integer division by 1048576 turns bytes into whole megabytes and drops the remainder;
        ' for example, 8589934592 bytes gives 8192.
        Info.TotalPhysicalMemoryMB = CLng(My.Computer.Info.TotalPhysicalMemory \ 1048576UL)

        Cursor = Cursors.WaitCursor
        Try
            Result = WS.ActivateLicenseV3(Info)
        Catch ex As Exception
            MsgBox("The activation server could not be reached." & vbNewLine & vbNewLine & ex.Message, vbExclamation, "Activate")
            Exit Sub
        Finally
            ' Finally restores the cursor on every path, including the Exit Sub in the Catch.
            Cursor = Cursors.Default
        End Try

        If Not Result.Succeeded Then
            MsgBox(Result.Message, vbExclamation, "Activation Refused")
            Exit Sub
        End If

        IO.File.WriteAllText(LicenseKeyPath, Info.KeyName)
        ' KeyCheckV3 runs only after the accepted key is on disk.
        KeyCheckV3()
        MsgBox(Result.Message, vbInformation, "Activated")
        Me.Close()

    End Sub

End Class
