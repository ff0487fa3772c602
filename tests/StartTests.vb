''' <summary>
''' The program's start: Sub Main, the main window's Load and closing.
''' </summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMain()
    End Sub

    <Fact>
    Public Sub MainShowsSplashAndEmptyList()
        ' Prepare is used instead of ShowMain because Main creates and shows the main window
        ' itself.
        Prepare()
        Dim total As String = Nothing, rows As Integer = -1, version As String = Nothing
        ' The values are read while the window is shown, and closing the window then lets Main
        ' return.
        WhenShown("frmMAIN", Sub(f)
                                 total = My.Forms.frmMAIN.lblTotal.Text
                                 rows = My.Forms.frmMAIN.ugTitles.Rows.Count
                                 version = My.Forms.frmSplash.lblVersion.Text
                                 f.Close()
                             End Sub)
        modMain.Main()
        Assert.Equal("0", total)
        Assert.Equal(0, rows)
        Assert.StartsWith("version ", version)
    End Sub

    <Fact>
    Public Sub SlgArgumentIsOpened()
        Dim slg = Path.Combine(TempDir(), "list.slg")
        Dim t As New dsFiles.FilesDataTable
        t.Rows.Add("ABBA", "Waterloo", "SC1001", Nothing)
        t.Rows.Add("Queen", "Bicycle", "", Nothing)
        t.WriteXml(slg)

        Dim f = ShowMain(slg)

        Assert.Equal("2", f.lblTotal.Text)
        ' Waterloo heads the grid because ABBA sorts before Queen.
        Assert.Equal("Waterloo", f.ugTitles.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub OldConfigIsReadOnceAndClosingSavesSettings()
        Dim cfg = Path.Combine(TempDir(), "Config.txt")
        ' The old config is comma-separated and quoted: the import path, two texts and the title
        ' format number.
        File.WriteAllText(cfg, """C:\Karaoke"",""Left text"",""Right text"",6")
        modUpgradeOldConfig.ConfigPath = cfg

        Dim f = ShowMain()

        Assert.Equal("C:\Karaoke", My.Settings.ImportPath)
        Assert.Equal(6, My.Settings.ImportTitleFormat)
        Assert.True(My.Settings.OldConfigFileLoaded)
        ' The old file is deleted once it has been read, so it is read only once.
        Assert.False(File.Exists(cfg))

        f.cmdSortTAD.PerformClick()
        ' Closing saves the settings, and GridSortFilter keeps the last sort chosen.
        f.Close()
        Assert.Equal("Title, Artist, DiscID", SavedSetting("GridSortFilter"))
        Assert.Equal("False", SavedSetting("WindowMaximized"))
    End Sub

    <Fact>
    Public Sub FirstStartSavesDefaultsForTheNextStart()
        Dim data = TempDir()
        ' The built program runs under Mono with XDG_DATA_HOME pointed at an empty temp folder,
        ' where its user.config is written.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SongListGenerator.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("XDG_DATA_HOME") = data
        Using program = Process.Start(start)
            ' This polls up to 100 times at 200 ms intervals, about 20 seconds, for the settings
            ' file to appear.
            For i = 1 To 100
                If Directory.GetFiles(data, "user.config", SearchOption.AllDirectories).Any() Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Threading.Thread.Sleep(1000)
            ' The program is killed rather than closed, so the file checked is the one written at
            ' the first start.
            program.Kill()
        End Using
        Assert.Equal("Artist, Title, DiscID", SavedSetting("GridSortFilter", data))
        Assert.Equal("SC ZM SF LG DK", SavedSetting("BookVersionsPreferred", data))
    End Sub
End Class
