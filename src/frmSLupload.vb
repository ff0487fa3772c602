' Lets a user log in to an online song-list account and upload the loaded song table to the server
' in batches. The load handler fills the login fields from saved settings. The login click checks
' the credentials through WS and unlocks the upload button. The upload click then checks the song
' limit and the account name, clears the old records letter by letter, and sends the rows as SQL
' value chunks. A shared Cancelled flag, which the cancel-upload button sets, is read inside both
' loops. The loops call Application.DoEvents so that the button click can be handled during them.
Imports SongListGenerator.com.Calletix

Public Class frmSLupload

    Dim WS As New com.Calletix.WebServices
    Dim SWS As New com.pritetro.WebServicesSoapClient
    Dim Email As String
    Dim Password As String
    Dim AccountName As String
    Dim Cancelled As Boolean = False


    Private Sub frmSLupload_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtEmail.Text = My.Settings.SLLoginEmail
        ' The saved password is restored only when the save-password option was checked on the
        ' last login.
        cbSavePassword.Checked = My.Settings.SLLoginSavePassword
        If My.Settings.SLLoginSavePassword Then txtPassword.Text = My.Settings.SLLoginPassword

        txtEmail.Enabled = True
        txtPassword.Enabled = True
        cmdLogin.Enabled = True

        gbSLAccountName.Visible = False
        gbProgress.Visible = False
        ' Upload stays disabled until cmdLogin_Click has passed both credential checks and filled
        ' AccountName.
        cmdUpload.Enabled = False
        cmdCancel.Enabled = True
        cmdPurchaseSubscription.Enabled = True


    End Sub

    Private Sub cmdLogin_Click(sender As Object, e As EventArgs) Handles cmdLogin.Click

        txtEmail.Text = Trim(LCase(txtEmail.Text))
        txtPassword.Text = Trim(txtPassword.Text)
        Email = txtEmail.Text
        Password = txtPassword.Text

        If Email = "" Or Password = "" Then
            MsgBox("You must enter your login email and password.", vbCritical, "Human Error")
            Exit Sub
        End If

        My.Settings.SLLoginSavePassword = cbSavePassword.Checked
        My.Settings.SLLoginEmail = Email
        ' The password is written to settings only when the checkbox is ticked; otherwise any
        ' earlier saved value is left as it was.
        If My.Settings.SLLoginSavePassword Then My.Settings.SLLoginPassword = Password

        Cursor = Cursors.WaitCursor
        ' The email check runs before the login check, so the user gets a separate message for an
        ' unknown address and for a wrong password.
        If Not WS.SL_IsEmailValid(Email) Then
            Cursor = Cursors.Default
            MsgBox("Invalid Email address.  The email address was not found in the customer database.", vbCritical, "Human Error")
            Exit Sub
        End If

        If Not WS.SL_IsLoginValid(Email, Password) Then
            Cursor = Cursors.Default
            MsgBox("Incorrect Login password.", vbCritical, "Human Error")
            Exit Sub
        End If

        ' Locking the credential fields keeps Email and Password fixed for the later upload calls,
        ' which resend them.
        txtEmail.Enabled = False
        txtPassword.Enabled = False
        cmdLogin.Enabled = False

        gbSLAccountName.Visible = True
        txtSLAccountName.Text = WS.SL_GetAccountName(Email, Password)
        AccountName = txtSLAccountName.Text
        txtSL_ExpDate.Text = WS.SL_GetAccountExpDate(Email, Password).ToShortDateString
        Cursor = Cursors.Default

        cmdUpload.Enabled = True

    End Sub

    Private Sub cmdUpload_Click(sender As Object, e As EventArgs) Handles cmdUpload.Click

        Dim customer_id As Integer
        Dim valid_characters As String
        Dim chunk_size As Integer
        Dim counter As Integer
        Dim chunk_string As String
        Dim upload_result As String
        Dim upload_limit As Integer

        ' The size limit is checked first, before any account-name prompt or server change, so a
        ' list that is too large exits with nothing changed.
        SWS.InnerChannel.OperationTimeout = New TimeSpan(0, 0, 10)     ' 10 SECOND TIMEOUT
        upload_limit = SWS.SongCountLimit(AccountName, Password)
        If dtFiles.Rows.Count > upload_limit Then
            MsgBox("Current upload limit is " & upload_limit.ToString("###,###") & " songs, and your list exceeds that.", vbExclamation)
            Exit Sub
        End If

        progressMain.Style = ProgressBarStyle.Marquee

        ' An empty account name means one has not been chosen yet; the user must pick one, and the
        ' server must accept it, before the upload goes on.
        If Trim(txtSLAccountName.Text) = "" Then

            Dim temp As String
            temp = InputBox("You have not yet picked a name for your PriteTro account.  Please enter one now. " &
                          "The name must consist of only letters and numbers (with no spaces).  This will be what " &
                          "your singers will enter when visiting PriteTro so pick something that is easily " &
                          "remembered (for example 'JoesKaraoke' or 'BobSmith')", "Select an account name")
            temp = ConvertStringToAllAlphaNumericAndNoSpaces(temp)              ' JOE'S KARAOKE --> JOESKARAOKE
            ' A cancelled input box, or input with no letters or digits, gives an empty string and
            ' ends the upload quietly.
            If Trim(temp) = "" Then Exit Sub

            gbProgress.Visible = True
            lblProgress.Text = "Updating servers with new account name...please wait"
            If Not WS.SL_SetAccountName(Email, Password, temp) Then
                MsgBox("There was a problem creating the new account name.  It may already be in use.  Please try a different name.")
                gbProgress.Visible = False
                Exit Sub
            End If

            txtSLAccountName.Text = temp

        End If

        AccountName = txtSLAccountName.Text

        If WS.SL_IsAccountExpired(Email, Password) Then
            MsgBox("Subscription expired or non-existent")
            Exit Sub
        End If

        cmdCancel.Enabled = False
        cmdPurchaseSubscription.Enabled = False
        cmdUpload.Enabled = False
        Application.DoEvents()

        lblProgress.Text = "Retreiving Account Information..."
        lblProgress.Refresh()
        cmdCancelUpload.Enabled = False
        gbProgress.Visible = True
        Application.DoEvents()

        SWS.InnerChannel.OperationTimeout = New TimeSpan(0, 0, 10)     ' 10 SECOND TIMEOUT
        customer_id = SWS.CustomerIDfromSLAccountName(AccountName, Password)
        ' An id below 1 is treated as a failed lookup. The id is needed because every uploaded
        ' tuple and every chunk call carries it.
        If customer_id < 1 Then
            MsgBox("There was problem retreiving customer information from cloud")
            cmdCancel.Enabled = True
            Exit Sub
        End If

        cmdCancelUpload.Enabled = True
        lblProgress.Text = "Deleting previous records..."
        lblProgress.Refresh()

        ' The longer 30-second timeout covers the clear calls and the chunk uploads, which can run
        ' longer than the earlier lookups.
        SWS.InnerChannel.OperationTimeout = New TimeSpan(0, 0, 30)     ' 30 SECOND TIMEOUT
        valid_characters = "ABCDEFGHIJKLMNOPQRSTUVWXYZ "
        progressMain.Value = 0
        progressMain.Maximum = valid_characters.Length
        progressMain.Style = ProgressBarStyle.Continuous

        ' Old records are cleared in 27 passes, one for each letter and one for the trailing
        ' space, which Trim turns into an empty string. The progress bar moves one step per pass.
        For X = 1 To valid_characters.Length
            If Cancelled Then Exit For
            progressMain.Value = X
            progressMain.Refresh()
            Application.DoEvents()
            ' A cancel during clearing still leads on to the upload loop, which sees Cancelled at
            ' once and exits.
            SWS.ClearExistingSQLBookPart(AccountName, Password, Trim(Mid(valid_characters, X, 1)))
        Next

        ' Rows are joined into groups of 1000 tuples, with commas between them and a semicolon at
        ' the end. For example, 2500 rows are sent as three calls of 1000, 1000 and 500 tuples.
        chunk_size = 1000
        counter = 0
        chunk_string = ""
        progressMain.Value = 0
        progressMain.Maximum = dtFiles.Rows.Count
        For X = 0 To dtFiles.Rows.Count - 1
            If Cancelled Then Exit For
            ' Each tuple is (customer_id, N'title', N'artist', N'disc'). The fields are cut to 50,
            ' 50 and 20 characters before CleanSQLString, and the N prefix marks each literal as a
            ' Unicode string.
            chunk_string &= "(" & customer_id & ",N" & CleanSQLString(Truncate(dtFiles(X).Title, 50)) & ",N" & _
                CleanSQLString(Truncate(dtFiles(X).Artist, 50)) & ",N" & CleanSQLString(Truncate(dtFiles(X).DiscID, 20)) & ")"
            counter += 1
            ' The X test flushes the last partial chunk; without it, up to 999 trailing rows would
            ' never be sent.
            If counter = chunk_size Or X = dtFiles.Rows.Count - 1 Then
                chunk_string &= ";"     ' END VALUE STRING WITH A SEMICOLON 
                Try
                    upload_result = SWS.UploadSQLValuesChunk_V3(customer_id, Password, chunk_string)
                Catch ex As Exception
                    MsgBox("Error:  " & ex.Message)
                    Cancelled = True
                    Exit For
                End Try
                ' Any non-empty reply is a server-side error. Yes drops that chunk and goes on
                ' with the next one; No leaves the form open with only Cancel enabled.
                If upload_result <> "" Then
                    If MsgBox("Error on receiving end.  Would you like to continue?" & vbNewLine & vbNewLine & "Error message:" & vbNewLine & vbNewLine & upload_result, _
                              vbYesNo Or vbExclamation) = MsgBoxResult.No Then
                        cmdCancel.Enabled = True
                        Exit Sub
                    End If
                    upload_result = ""
                End If

                chunk_string = ""
                counter = 0
                lblProgress.Text = "Please Wait.  Uploading songs...   " & (X + 1).ToString & " uploaded."
                lblProgress.Refresh()
                progressMain.Value = X
                progressMain.Refresh()
                Application.DoEvents()
            Else
                chunk_string &= ","
            End If
        Next

        lblProgress.Text = "Refreshing data cache on server..."
        lblProgress.Refresh()
        ' A failed cache refresh only changes the label; the upload itself is still reported as
        ' done.
        Try
            SWS.RefreshAccountObject(AccountName, Password)
            lblProgress.Text = "Upload process completed"
            lblProgress.Refresh()
        Catch ex As Exception
            lblProgress.Text = "Cache update not completed"
            lblProgress.Refresh()
        End Try

        Cursor = Cursors.Default
        If Cancelled Then
            MsgBox("Upload Cancelled" & vbNewLine & vbNewLine & X & " songs uploaded", vbInformation)
        Else
            MsgBox("Upload Complete" & vbNewLine & vbNewLine & X & " songs uploaded", vbInformation)
        End If

        ' The flag is reset so that a later upload in the same form instance does not stop at
        ' once.
        Cancelled = False
        Me.Close()

    End Sub

    Private Sub cmdPurchaseSubscription_Click(sender As Object, e As EventArgs) Handles cmdPurchaseSubscription.Click

        ' TAKE USER TO BROWSER SO THEY CAN PURCHASE A SUBSCRIPTION

        OpenInDesktop("http://calletix.com/products.aspx#pritetro")

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub CmdCancelUpload_Click(sender As Object, e As EventArgs) Handles cmdCancelUpload.Click
        Cancelled = True
    End Sub

    Friend Shared Function ConvertStringToAllAlphaNumericAndNoSpaces(ByVal StringToConvert As String) As String

        'THIS FUNCTION CONVERTS A STRING TO ALL ALPHANUMERIC CHARACTERS AND REMOVES ANY SPACES

        Dim TempString As String = ""

        For count As Integer = 1 To StringToConvert.Length
            ' Each character is tested with Char.IsLetterOrDigit, so "Joe's Karaoke!" becomes
            ' "JoesKaraoke". Letters outside ASCII also pass this test.
            If Char.IsLetterOrDigit(CChar(Mid(StringToConvert, count, 1))) Then
                TempString = TempString & Mid(StringToConvert, count, 1)
            End If
        Next count

        Return TempString

    End Function
End Class
