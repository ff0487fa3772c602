Imports System.Reflection

''' <summary>
''' Starts the stand-in server of stubs/Server on a free port with its own data folder (Dir), and
''' points the program's Calletix setting at it; Endpoint points a form's PriteTro client there.
''' </summary>
Friend Class StandIn
    Implements IDisposable

    Public ReadOnly Dir As String = TempDir()
    Public ReadOnly Url As String
    Private ReadOnly Proc As New Process

    Sub New(accounts As String, Optional version As String = "4.0.0")
        File.WriteAllText(Path.Combine(Dir, "Accounts.txt"), accounts)
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Url = "http://127.0.0.1:" & CType(l.LocalEndpoint, Net.IPEndPoint).Port & "/"
        l.Stop()
        SetVersion(version)
        Dim exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Server", "bin", "Debug", "net48", "StandInServer.exe"))
        Proc.StartInfo = New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", exe, New Uri(Url).Port, Dir)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim ready As New Threading.ManualResetEvent(False)
        AddHandler Proc.OutputDataReceived, Sub(s, e) ready.Set()
        Proc.Start()
        Proc.BeginOutputReadLine()
        ready.WaitOne(20000)
        Use()
    End Sub

    ''' <summary>Points the Calletix setting at this server (again after ShowMain, which may reset it).</summary>
    Sub Use()
        My.Settings("Song_List_Generator_com_privitrasystems_www_WebServices") = Url & "webservices/webservices.asmx"
        ' Mono's System.Web, at its first use by the Calletix proxy, swaps the configuration system
        ' for one that reads the entry program's config, here the test runner's: put the test
        ' assembly's config back, where the PriteTro client finds its endpoint.
        Dim first As New SongListGenerator.com.Calletix.WebServices
        Dim manager = GetType(Configuration.ConfigurationManager)
        manager.GetField("configSystem", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, Activator.CreateInstance(manager.Assembly.GetType("System.Configuration.ClientConfigurationSystem"), True))
    End Sub

    Sub SetVersion(version As String)
        File.WriteAllText(Path.Combine(Dir, "VersionInfo.xml"), "<VersionInfo ProductID=""SLG4""><VersionString>" & version &
                          "</VersionString><DownloadURL>" & Url & "</DownloadURL><UpdateInfo>Faster books.</UpdateInfo></VersionInfo>")
    End Sub

    ''' <summary>Points the form's PriteTro client at this server.</summary>
    Sub Endpoint(f As Form)
        Dim client = f.GetType.GetField("SWS", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
        client.Endpoint.Address = Activator.CreateInstance(client.Endpoint.Address.GetType(), Url & "pritetro/webservices.asmx")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.Kill()
        Proc.WaitForExit()
    End Sub
End Class

''' <summary>
''' The Calletix web service at the start: the update check and the licence activation.
''' </summary>
Public Class WebServiceTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMain()
    End Sub

    <Fact>
    Public Sub UpdateOfferedOnlyForNewerVersion()
        Prepare()
        Using server As New StandIn("", "99.1")
            AnswerMsgBox("No")
            WhenShown("frmMAIN", Sub(f) f.Close())
            modMain.Main()
            Assert.Equal(1, Messages.Count)
            Assert.Contains("new version (99.1)", Messages(0))
            Assert.Contains("Faster books.", Messages(0))

            server.SetVersion(GetType(frmMAIN).Assembly.GetName().Version.ToString)
            Messages.Clear()
            AnswerMsgBox("No")
            VersionCheck()
            Assert.Empty(Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ActivationRefusedKeepsTrialMode()
        Dim f = ShowMain(), dialog As Form = Nothing
        Using server As New StandIn("")
            WhenShown("frmActivate", Sub(a) a.BeginInvoke(Sub()
                                                          dialog = a
                                                          CType(a, frmActivate).txtKey.Text = " SLG4-0000-1111 "
                                                          ClickButton(a, "Activate")
                                                          a.Close()
                                                      End Sub))
            AnswerMsgBox("OK")
            f.cmdActivate.PerformClick()
            dialog.Dispose()
        End Using

        Assert.Equal(1, Messages.Count)
        Assert.Contains("Activation refused: the license key 'SLG4-0000-1111'", Messages(0))
        Assert.False(Licensed)
        Assert.False(File.Exists(LicenseKeyPath))
    End Sub
End Class
