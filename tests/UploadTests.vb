''' <summary>
''' Songs > Upload to PriteTro.com: the login through the Calletix account operations and the upload
''' through the PriteTro service, both on the stand-in server.
''' </summary>
Public Class UploadTests
    Implements IDisposable

    ''' <summary>
    ''' Pipe-separated account record; the {0:yyyy-MM-dd} slot is filled by String.Format with the
    ''' expiry date (Today plus 30 days in the test). The empty fourth field leaves the account
    ''' without a name, so the upload asks for one.
    ''' </summary>
    Const Paid As String = "7|pat@example.com|secret||{0:yyyy-MM-dd}"
    ''' <summary>
    ''' Same layout, but the date is in the past and the name field is already set.
    ''' </summary>
    Const Expired As String = "8|joe@example.com|karaoke|JoesKaraoke|2020-01-31"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the class after each test, so every test starts without a main form.
        CloseMain()
    End Sub

    ''' <summary>
    ''' Opens a list of three songs, answers the next message boxes with OK, then opens the upload
    ''' dialog, logs in with email and password and runs act.
    ''' </summary>
    Private Sub Upload(server As StandIn, messageBoxes As Integer, email As String, password As String, act As Action(Of frmSLupload))
        Dim slg = Path.Combine(TempDir(), "list.slg")
        Dim t As New dsFiles.FilesDataTable
        t.Rows.Add("ABBA", "Waterloo", "SC1001", Nothing)
        t.Rows.Add("Queen", "Don't Stop Me Now", "SC1002", Nothing)
        ' Empty song code: it comes back as a trailing tab in the stored song line.
        t.Rows.Add("Blur", "2 + 2 = 5", "", Nothing)
        t.WriteXml(slg)
        Dim f = ShowMain(slg)
        ' Must come after ShowMain.
        server.Use()
        ' The count is the number of boxes the scenario raises: one upload or expiry result, or
        ' three login errors.
        For i = 1 To messageBoxes
            AnswerMsgBox("OK")
        Next
        ' BeginInvoke delays the body until the dialog's message loop runs. The endpoint is
        ' redirected before the Login click, and before any Upload click inside act.
        WhenShown("frmSLupload", Sub(u) u.BeginInvoke(Sub()
                                                       server.Endpoint(u)
                                                       Dim up = CType(u, frmSLupload)
                                                       up.txtEmail.Text = email
                                                       up.txtPassword.Text = password
                                                       ClickButton(u, "Login")
                                                       act(up)
                                                       ' Closing the dialog is what lets the upload
                                                       ' button's handler finish.
                                                       u.Close()
                                                   End Sub))
        f.cmdUploadToPriteTro.PerformClick()
        ' Drops the default instance, so the next test gets a new dialog.
        My.Forms.frmSLupload = Nothing
    End Sub

    <Fact>
    Public Sub UploadWithPaidAccountAsksNameAndStoresSongs()
        Dim name As String = Nothing, expires As String = Nothing
        Using server As New StandIn(String.Format(Paid, Today.AddDays(30)))
            ' The padded, mixed-case email still logs in; the later upload to account 7 shows
            ' this.
            Upload(server, 1, " Pat@Example.com ", "secret", Sub(u)
                                                                 name = u.txtSLAccountName.Text
                                                                 expires = u.txtSL_ExpDate.Text
                                                                 ' Registered before the Upload click, because the
                                                                 ' name prompt opens during that click.
                                                                 WhenShown("Select an account name", Sub(ib)
                                                                                                          ib.Controls.OfType(Of TextBox).First().Text = "Pat's Karaoke"
                                                                                                          ClickButton(ib, "OK")
                                                                                                      End Sub)
                                                                 ClickButton(u, "Upload")
                                                             End Sub)
            ' The account record had no name, so the field starts empty.
            Assert.Equal("", name)
            Assert.Equal(Today.AddDays(30).ToShortDateString, expires)
            Assert.Equal("Upload Complete" & vbNewLine & vbNewLine & "3 songs uploaded", Messages.Single())
            ' The typed "Pat's Karaoke" is stored without its apostrophe and space, and the record
            ' keeps id, email and password.
            Assert.Contains("7|pat@example.com|secret|PatsKaraoke|", File.ReadAllText(Path.Combine(server.Dir, "Accounts.txt")))
            ' Each line holds title, artist and code, tab-separated, in list order.
            Assert.Equal({"Waterloo" & vbTab & "ABBA" & vbTab & "SC1001", "Don't Stop Me Now" & vbTab & "Queen" & vbTab & "SC1002", "2 + 2 = 5" & vbTab & "Blur" & vbTab},
                         File.ReadAllLines(Path.Combine(server.Dir, "Songs_7.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub ExpiredSubscriptionStopsUpload()
        Dim name As String = Nothing
        Using server As New StandIn(Expired)
            Upload(server, 1, "joe@example.com", "karaoke", Sub(u)
                                                                 ' The stored name is shown after login even though
                                                                 ' the subscription has expired.
                                                                 name = u.txtSLAccountName.Text
                                                                 ClickButton(u, "Upload")
                                                             End Sub)
            Assert.Equal("JoesKaraoke", name)
            Assert.Equal("Subscription expired or non-existent", Messages.Single())
            ' The expiry check stops the upload before any song file for account 8 is written.
            Assert.False(File.Exists(Path.Combine(server.Dir, "Songs_8.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub LoginErrors()
        Using server As New StandIn(Expired)
            ' The empty email makes the first Login fail, the unknown email the second, and the
            ' wrong password the third: three boxes.
            Upload(server, 3, "", "karaoke", Sub(u)
                                                 u.txtEmail.Text = "nobody@example.com"
                                                 ClickButton(u, "Login")
                                                 u.txtEmail.Text = "joe@example.com"
                                                 u.txtPassword.Text = "wrong"
                                                 ClickButton(u, "Login")
                                             End Sub)
            ' The messages arrive in the order of the three attempts.
            Assert.Equal({"You must enter your login email and password.",
                          "Invalid Email address.  The email address was not found in the customer database.",
                          "Incorrect Login password."}, Messages)
        End Using
    End Sub
End Class
