' Each test builds files in a fresh temporary folder, arms answers for the dialogs and message
' boxes it expects, and only then clicks the main window's Import. The order matters because the
' import dialog runs modally inside that click and is filled by the support module's timer. Import
' bundles that sequence: it sets the folder and format first and runs the optional action last, so
' the action can override them. Rows flattens every row of dtFiles into pipe-joined text, so a
' whole expected list fits in one array. Two private helpers of frmMAIN are reached by reflection
' and run directly.
Imports System.Reflection

''' <summary>
''' Songs ▸ Import: frmImportTitles, frmMAIN.ImportTitles and the failed-files dialog and move.
''' </summary>
Public Class ImportTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so no test leaves its
    ''' main window or dialogs behind for the next one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMain()
    End Sub

    ''' <summary>Writes an empty file for each name (a path relative to dir).</summary>
    Private Function MakeFiles(dir As String, ParamArray names() As String) As String
        For Each n In names
            ' The parent folder is created first so that a name with a subfolder, such as the .kar
            ' under sub, can be written; creating a folder that already exists does nothing.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(dir, n)))
            ' The files are empty because the name-based formats read only the file name.
            File.WriteAllBytes(Path.Combine(dir, n), {})
        Next
        Return dir
    End Function

    ''' <summary>Runs Songs ▸ Import on folder in the given format; more sets further options.</summary>
    Private Sub Import(folder As String, format As TitleFormat, Optional more As Action(Of frmImportTitles) = Nothing)
        WhenShown("frmImportTitles", Sub(f)
                                         Dim d = CType(f, frmImportTitles)
                                         d.lblPath.Text = folder
                                         ' The format's enum value is used as the dropdown index,
                                         ' so the enum's order must match the order of the list.
                                         d.ddlType.SelectedIndex = format
                                         ' The extra options run after path and format are set, so
                                         ' they can change any field before Import is pressed.
                                         If more IsNot Nothing Then more(d)
                                         ClickButton(d, "Import")
                                     End Sub)
        ' This blocks until the dialog closes; the handler armed above is what fills the dialog
        ' and presses its Import.
        My.Forms.frmMAIN.cmdImport.PerformClick()
    End Sub

    ''' <summary>dtFiles' rows as Artist|Title|DiscID|Versions.</summary>
    Private Function Rows() As String()
        ' Every column is joined, Versions included, so an empty Versions cell leaves nothing
        ' after the last bar, as in "ABBA|Waterloo|CB2002|".
        Return dtFiles.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>An MP3 of silent MPEG-1 Layer III frames, with the given tags when title is set.</summary>
    Private Sub WriteMp3(file As String, Optional title As String = Nothing, Optional artist As String = "", Optional album As String = "")
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90
        Using s = IO.File.Create(file)
            ' One buffer, with its first three bytes set and the rest zero, is written twenty
            ' times.
            For i = 1 To 20 : s.Write(frame, 0, frame.Length) : Next
        End Using
        ' An untagged file is left as it is; the tag import counts it among the failed files, as
        ' the second test shows.
        If title Is Nothing Then Exit Sub
        Using t = TagLib.File.Create(file)
            ' Performers takes an array, so the artist becomes its single entry.
            t.Tag.Title = title : t.Tag.Performers = {artist} : t.Tag.Album = album
            t.Save()
        End Using
    End Sub

    <Fact>
    Public Sub ImportReadsNamesInFoldersAndComputesVersions()
        ' Disc IDs are upper-cased and the underscores in the zip name act as spaces. The .cdg
        ' beside the .mp3 and the .txt add no rows, the .kar in the subfolder is found, and Queen
        ' Bicycle.wma, with no delimiter, is the one failure.
        Dim dir = MakeFiles(TempDir(), "sc1001 - abba - waterloo.mp3", "SC1001 - abba - waterloo.cdg", "cb2002_-_ABBA_-_Waterloo.zip",
                            "SC9 - notes - list.txt", "Queen Bicycle.wma", Path.Combine("sub", "sc1003 - mcfly - all about you.kar"))
        Dim f = ShowMain()
        ' The failure count is asked first; answering No declines the list of failed files, so
        ' frmBadFiles never opens.
        AnswerMsgBox("No")
        Import(dir, TitleFormat.MP3G_Standard)

        ' Waterloo from SC1001 and CB2002 is one song, ignoring case, so its versions are the
        ' prefixes CB and SC in sorted order, shown on only one of its rows; lower-case names are
        ' capitalized, mcfly becoming McFly.
        Assert.Equal({"ABBA|Waterloo|CB2002|", "Abba|Waterloo|SC1001|CB SC", "McFly|All About You|SC1003|SC"}, Rows())
        Assert.Equal("3", f.lblTotal.Text)
        Assert.Equal(3, f.ugTitles.Rows.Count)
        Assert.Contains("1 files failed", Messages.Single())
    End Sub

    <Fact>
    Public Sub ImportReadsMp3TagsAndKmaBytes()
        Dim dir = MakeFiles(TempDir(), "other.wma")
        ' The album tag becomes the disc ID, so x.mp3 yields SC8001 with versions SC.
        WriteMp3(Path.Combine(dir, "x.mp3"), "Dancing Queen", "ABBA", "SC8001")
        WriteMp3(Path.Combine(dir, "untagged.mp3"))
        ' This is a zero-filled 160-byte file with two ASCII strings at fixed offsets; the import
        ' is expected to read them as artist and title, and to take the disc ID KX100 from the
        ' file name.
        Dim kma(159) As Byte
        Text.Encoding.ASCII.GetBytes("Queen").CopyTo(kma, 28)
        Text.Encoding.ASCII.GetBytes("Bicycle Race").CopyTo(kma, 92)
        File.WriteAllBytes(Path.Combine(dir, "kx100.kma"), kma)
        ShowMain()

        AnswerMsgBox("No")
        Import(dir, TitleFormat.MP3_IDTag)
        Assert.Equal({"ABBA|Dancing Queen|SC8001|SC"}, Rows())
        ' When reading tags, other.wma, untagged.mp3 and kx100.kma are the three failures.
        Assert.Contains("3 files failed", Messages.Single())

        ' Unchecking the clear option keeps the tagged row and appends the KMA row after it.
        Import(dir, TitleFormat.KMA_File, Sub(d) d.cbClearCurrentList.Checked = False)
        Assert.Equal({"ABBA|Dancing Queen|SC8001|SC", "Queen|Bicycle Race|KX100|KX"}, Rows())
    End Sub

    <Fact>
    Public Sub ImportByTagsTakesSongWithoutAlbum()
        Dim dir = TempDir()
        WriteMp3(Path.Combine(dir, "a.mp3"), "Waterloo", "ABBA", "SC1")
        WriteMp3(Path.Combine(dir, "b.mp3"), "Bicycle Race", "Queen")
        ShowMain()
        Import(dir, TitleFormat.MP3_IDTag)
        ' Without an album the disc ID stays empty, and the versions column shows DJ.
        Assert.Equal({"ABBA|Waterloo|SC1|SC", "Queen|Bicycle Race||DJ"}, Rows())
    End Sub

    <Fact>
    Public Sub FailedFilesAreListedAndMovedWithTheirCdg()
        Dim dir = MakeFiles(TempDir(), "ABBA - Waterloo.mp3", "badname.mp3", "badname.cdg", "worse.kar")
        Dim dest = TempDir()
        Dim listed As String = Nothing
        ShowMain()
        ' Yes to the failure question opens frmBadFiles; both handlers are pending at once, and
        ' each one matches only its own form.
        AnswerMsgBox("Yes")
        WhenShown("frmBadFiles", Sub(f)
                                     Dim b = CType(f, frmBadFiles)
                                     listed = b.txtBadFiles.Text
                                     b.txtMovePath.Text = dest
                                     ' This is armed before the click because the move's result
                                     ' message appears inside that click.
                                     AnswerMsgBox("OK")
                                     ClickButton(b, "Move Files")
                                 End Sub)
        Import(dir, TitleFormat.MP3_Standard)

        ' The listing order isn't checked, so both sides are sorted; the list holds full paths
        ' separated by CRLF.
        Assert.Equal({Path.Combine(dir, "badname.mp3"), Path.Combine(dir, "worse.kar")}, listed.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(s) s))
        ' The .cdg that shares the failed MP3's base name is moved with it, even though it wasn't
        ' listed.
        Assert.Equal({"badname.cdg", "badname.mp3", "worse.kar"}, Directory.GetFiles(dest).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(s) s))
        Assert.Equal({"ABBA - Waterloo.mp3"}, Directory.GetFiles(dir).Select(Function(p) Path.GetFileName(p)))
        ' Messages(0) is the failure question; the move report counts two songs, not three files.
        Assert.Equal("2 songs moved", Messages(1))
    End Sub

    <Fact>
    Public Sub DialogRefusesEmptyOrMissingFolderAndExcludeWithoutWord()
        Dim dir = TempDir()
        ShowMain()
        Dim stillOpen As Boolean
        ' The clicks run after the timer's tick, so that its next ticks can answer the message boxes.
        WhenShown("frmImportTitles", Sub(f) f.BeginInvoke(Sub()
                                         Dim d = CType(f, frmImportTitles)
                                         ' Each message box is armed just before the click that
                                         ' shows it, since the box is modal inside that click.
                                         AnswerMsgBox("OK") : d.lblPath.Text = "" : ClickButton(d, "Import")
                                         AnswerMsgBox("OK") : d.lblPath.Text = Path.Combine(dir, "gone") : ClickButton(d, "Import")
                                         ' An exclude word of only spaces counts as no word.
                                         AnswerMsgBox("OK") : d.lblPath.Text = dir : d.cbExcludeFilter.Checked = True : d.txtExcludeFilterText.Text = "  "
                                         ClickButton(d, "Import")
                                         ' This is read before Cancel is pressed: the dialog is
                                         ' still visible after all three refusals.
                                         stillOpen = d.Visible
                                         ClickButton(d, "Cancel")
                                     End Sub))
        My.Forms.frmMAIN.cmdImport.PerformClick()

        Assert.True(stillOpen)
        Assert.Equal({"You must first select a folder.", "Chosen import path does not exist.  Select again.", "Exclude filter checked but no search word entered"}, Messages)
        ' None of the refused paths was stored as the import path.
        Assert.Equal("", My.Settings.ImportPath)
    End Sub

    <Fact>
    Public Sub IncludeExcludeAndDateFiltersChooseTheFiles()
        Dim dir = MakeFiles(TempDir(), "ABBA - Waterloo.mp3", "ABBA - Waterloo wvocal.mp3", "Queen - Bicycle.mp3", "Abba - SOS.mp3")
        ' The old write time lets the later date filter drop this one file.
        File.SetLastWriteTime(Path.Combine(dir, "Abba - SOS.mp3"), New Date(2005, 1, 1))
        ShowMain()

        Import(dir, TitleFormat.MP3_Standard, Sub(d)
                                                  ' Surrounding spaces and case in the filter text
                                                  ' don't matter, and the exclude word WVOCAL still
                                                  ' matches the lower-case wvocal.
                                                  d.rbFilter.Checked = True : d.cboField.SelectedItem = "Artist" : d.txtFilterText.Text = " abba "
                                                  d.cbExcludeFilter.Checked = True : d.txtExcludeFilterText.Text = "WVOCAL"
                                              End Sub)
        ' The text after the last bar, the versions field, is cut off because it isn't under test
        ' here.
        Assert.Equal({"Abba|SOS|", "ABBA|Waterloo|"}, Rows().Select(Function(r) r.Substring(0, r.LastIndexOf("|"))))

        Import(dir, TitleFormat.MP3_Standard, Sub(d)
                                                  ' The date filter replaces the artist filter and the
                                                  ' list is replaced too, so the three files written
                                                  ' now pass and SOS, dated 2005, doesn't.
                                                  d.rbDateFilter.Checked = True : d.dtpDate.Value = New Date(2010, 1, 1)
                                                  d.cbExcludeFilter.Checked = False
                                              End Sub)
        Assert.Equal(3, dtFiles.Rows.Count)
        Assert.DoesNotContain(Rows(), Function(r) r.Contains("SOS"))
    End Sub

    <Theory>
    <InlineData(TitleFormat.MP3_Standard, "ABBA - Waterloo.mp3", "ABBA|Waterloo|")>
    <InlineData(TitleFormat.MP3_TA, "Waterloo - ABBA.mp3", "ABBA|Waterloo|")>
    <InlineData(TitleFormat.MP3G_Baltimore, "Waterloo - ABBA sc1001.mp3", "ABBA|Waterloo|SC1001")>
    <InlineData(TitleFormat.MP3G_DTA, "SC1001 - Waterloo - ABBA.mp3", "ABBA|Waterloo|SC1001")>
    <InlineData(TitleFormat.MP3G_ATD, "ABBA - Waterloo - SC1001.mp3", "ABBA|Waterloo|SC1001")>
    <InlineData(TitleFormat.MP3G_D_AT, "SC1001 ABBA - Waterloo.mp3", "ABBA|Waterloo|SC1001")>
    <InlineData(TitleFormat.MP3G_TAD, "Waterloo - ABBA - SC1001.mp3", "ABBA|Waterloo|SC1001")>
    <InlineData(TitleFormat.TitleOnly, "Waterloo - Live.mp3", "|Waterloo - Live|")>
    <InlineData(TitleFormat.iTunes, "ABBA\Gold\01 Waterloo.mp3", "ABBA|Waterloo|Gold")>
    Public Sub EachFormatSplitsTheName(format As Integer, name As String, expected As String)
        ' The test data uses backslashes; they become the platform separator so that the iTunes
        ' case is a real artist folder holding an album folder.
        name = name.Replace("\", Path.DirectorySeparatorChar)
        Dim dir = MakeFiles(TempDir(), name)
        ShowMain()
        ' The folder holding the file is imported; for iTunes that is the album folder, whose name
        ' becomes the disc ID and whose parent gives the artist, while the track number 01 is
        ' dropped from the title.
        Import(Path.GetDirectoryName(Path.Combine(dir, name)), format)
        Assert.Equal(expected, Rows().Single().Substring(0, Rows().Single().LastIndexOf("|")))
    End Sub

    <Fact>
    Public Sub FormatCheckCountsDelimitersAndAutoCapitalizeTitleCases()
        Dim f = ShowMain()
        Dim check = Function(format As TitleFormat, name As String)
                        ' FormatCheck reads the format from settings, so the format is set before
                        ' each call.
                        My.Settings.ImportTitleFormat = format
                        Return CBool(GetType(frmMAIN).GetMethod("FormatCheck", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {name}))
                    End Function
        ' Two-part formats accept "A - B" but reject a second " - ", three-part formats accept two
        ' and reject one, and "A-B", having no spaced dash, fails.
        Assert.Equal({True, False, False, True, False}, {check(TitleFormat.MP3_Standard, "A - B"), check(TitleFormat.MP3_Standard, "A - B - C"), check(TitleFormat.MP3_TA, "A-B"), check(TitleFormat.MP3G_ATD, "A - B - C"), check(TitleFormat.MP3G_TAD, "A - B")})

        ' The string is passed in an array because AutoCapitalize changes it by reference, and
        ' Invoke copies the changed value back into args(0).
        Dim args = New Object() {"mcdonald's farm (live)-x.y_z ABC"}
        GetType(frmMAIN).GetMethod("AutoCapitalize", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
        ' Letters after a space, parenthesis, hyphen, period, underscore or Mc are raised, the s
        ' after the apostrophe is not, and ABC stays upper-case.
        Assert.Equal("McDonald's Farm (Live)-X.Y_Z ABC", args(0))
    End Sub
End Class
