' Each test writes its songs to a temporary song-list file and starts the main window with that
' file as the command-line argument, so the list loads as it would at a real start. Generate arms
' the options-dialog handler, which applies the test's setup and clicks Generate, before pressing
' the main Generate button, and then expects exactly one report viewer to be open. BookText joins
' the text lines of every page item so that content and order can be checked as plain text. Export
' answers the save dialog before clicking, so the file can be read back. The last test runs the
' report's private start handler and versions method by reflection, with no viewer.
Imports System.Reflection

''' <summary>
''' The songbook: Generate, the options dialog, the report in the viewer and its exports.
''' </summary>
Public Class SongbookTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMain()
    End Sub

    ''' <summary>Opens a list of (artist, title, disc) rows, answers the options dialog with
    ''' setup and returns the viewer that Generate opens.</summary>
    Private Function Generate(songs As IEnumerable(Of String()), setup As Action(Of frmGenerateBook)) As frmReportViewer
        Dim slg = Path.Combine(TempDir(), "list.slg")
        Dim t As New dsFiles.FilesDataTable
        For Each row In songs
            ' Nothing leaves the Versions column empty.
            t.Rows.Add(row(0), row(1), row(2), Nothing)
        Next
        t.WriteXml(slg)
        Dim main = ShowMain(slg)
        WhenShown("frmGenerateBook", Sub(f)
                                         setup(CType(f, frmGenerateBook))
                                         ClickButton(f, "Generate")
                                     End Sub)
        main.cmdGenerate.PerformClick()
        ' Single fails unless exactly one viewer is open; CloseMain disposes it after each test.
        Return Application.OpenForms.OfType(Of frmReportViewer).Single()
    End Function

    Private Function BookText(v As frmReportViewer) As String
        ' Items without text lines add nothing, and each text line becomes one line of the result.
        Return String.Join(vbLf, v.Viewer1.Document.Pages.SelectMany(Function(p) p.Items).Where(Function(i) i.Lines IsNot Nothing).SelectMany(Function(i) i.Lines))
    End Function

    Private Function Export(button As ToolStripButton, file As String) As String
        ' This is armed first because the export button opens the save dialog modally.
        AnswerFileDialog(file)
        button.PerformClick()
        Return IO.File.ReadAllText(file)
    End Function

    <Fact>
    Public Sub ArtistGroupedBookIsShownAndExported()
        Dim v = Generate({({"Queen", "Bicycle Race", "SC2001"}), ({"ABBA", "Waterloo", "SC1001"}), ({"abba", "Fernando", "SC1002"})},
                         Sub(g)
                             g.ddlPresets.SelectedIndex = 0
                             g.txtPageMarginTop.Text = ""
                         End Sub)
        ' A page measure left empty keeps the stored one.
        Assert.Equal(0.75D, My.Settings.PageMarginTop)

        ' "ABBA" after "abba" stays in the group of the spelling that came first.
        Assert.Equal("Songs by Artist|Title|abba|Fernando|Waterloo|Queen|Bicycle Race", String.Join("|", BookText(v).Split(CChar(vbLf)).Where(Function(l) l <> "").Take(7)))
        Dim dir = TempDir()
        Export(v.cmdExportPDF, Path.Combine(dir, "book.pdf"))
        ' With "-" as its output, pdftotext writes the text to standard output; the relative file
        ' name works because the process runs in the export folder.
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout book.pdf -") With {.WorkingDirectory = dir, .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim pdf = p.StandardOutput.ReadToEnd()
        ' (?s) lets .* cross line breaks, and the footer shows that all three songs fit on one
        ' page.
        Assert.Matches("(?s)Songs by Artist.*abba.*Fernando.*Waterloo.*Queen.*Bicycle Race.*Page\s+1\s+of\s+1", pdf)
        Dim html = Export(v.cmdExportHTML, Path.Combine(dir, "book.html"))
        Assert.Contains("<title>Song List by Artist</title>", html)
        Assert.Contains(">Bicycle Race<", html)
        Dim rtf = Export(v.cmdExportRTF, Path.Combine(dir, "book.rtf"))
        Assert.StartsWith("{\rtf1", rtf)
        Assert.Contains(" Waterloo\par", rtf)
    End Sub

    <Fact>
    Public Sub UniqueSongsShowPreferredVersionsFirst()
        Dim v = Generate({({"ABBA", "Waterloo", "SC1001"}), ({"ABBA", "Waterloo", "DK1001"}), ({"ABBA", "Waterloo", "ZM1001"}), ({"Queen", "Bicycle Race", ""})},
                         Sub(g)
                             g.ddlPresets.SelectedIndex = 3
                             g.cbShowPreferredVersionsFirst.Checked = True
                             g.txtPreferredVersions.Text = "ZM DK"
                         End Sub)

        Dim text = BookText(v)
        ' The preferred versions ZM and DK lead in the order given, then SC follows; the empty
        ' disc ID shows as DJ.
        Assert.Contains("Waterloo" & vbLf & "ZM DK SC", text)
        Assert.Contains("Bicycle Race" & vbLf & "DJ", text)
        ' The book has one line per song, so Waterloo appears once even though it has three rows.
        Assert.Single(text.Split(CChar(vbLf)), "Waterloo")

        ' The grid shows the list the book was made from: a delete there reaches the saved list.
        Dim main = My.Forms.frmMAIN
        main.ugTitles.Rows(0).Selected = True
        main.cmDeleteSelected.PerformClick()
        Dim slg = Path.Combine(TempDir(), "saved.slg")
        AnswerFileDialog(slg)
        main.menuSaveSLG.PerformClick()
        Dim saved As New dsFiles.FilesDataTable
        saved.ReadXml(slg)
        ' Four rows minus the deleted one remain, so the grid held every row and not one row per
        ' song.
        Assert.Equal(3, saved.Rows.Count)
    End Sub

    ''' <summary>Unlicensed, the book stops at 1,000 songs with the trial message; even pages get
    ''' the margins flipped.</summary>
    <Fact>
    Public Sub TrialBookStopsAtLimitAndEvenPagesFlipMargins()
        Dim v = Generate(Enumerable.Range(1, 1001).Select(Function(i) {"Artist", "Song " & i.ToString("0000"), "SC" & i}),
                         Sub(g)
                             ' This is armed in the setup because the trial message appears only
                             ' after Generate is clicked.
                             AnswerMsgBox("OK")
                             g.ddlPresets.SelectedIndex = 10
                             g.txtPageMarginLeft.Text = "1.5"
                             g.cbPageFlipEvenPageMargins.Checked = True
                         End Sub)

        Assert.Contains("Trial limit reached", Messages.Single())
        Dim text = BookText(v)
        ' Sorted as text, SC999 comes last and is the one left out.
        Assert.Contains("SC998", text)
        Assert.DoesNotContain("SC999", text)
        ' The first page starts at the 1.5 left margin; the second page, the first even one,
        ' starts at 0.75.
        Assert.Equal(1.5!, v.Viewer1.Document.Pages(0).Items.Min(Function(i) i.X))
        Assert.Equal(0.75!, v.Viewer1.Document.Pages(1).Items.Min(Function(i) i.X))
    End Sub

    <Fact>
    Public Sub AssembleVersionsColumnOrdersAndLimits()
        ' Prepare resets the settings without showing a window; the report then reads the values
        ' set below.
        Prepare()
        My.Settings.BookFontSize = 9
        My.Settings.BookArtistFontSize = 9
        My.Settings.BookUseUniqueSongs = True
        My.Settings.BookVersionsUsePreferred = True
        My.Settings.BookVersionsPreferred = "ZM SC"
        Dim book As New arBook()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        ' The start handler has to run first so that the book takes up the settings just set.
        GetType(arBook).GetMethod("arBook_ReportStart", flags).Invoke(book, {book, EventArgs.Empty})
        Dim assemble = Function(v As String) CStr(GetType(arBook).GetMethod("AssembleVersionsColumn", flags).Invoke(book, {v}))

        My.Settings.BookVersionsLimited = False
        ' ZM and SC lead in their preferred order, and DK and LG follow in their input order.
        Assert.Equal("ZM SC DK LG", assemble("DK LG SC ZM"))
        My.Settings.BookVersionsLimited = True
        My.Settings.BookVersionsLimit = 2
        ' With a limit of two, SC leads as the only preferred version present and DK takes the
        ' second place, so LG is dropped.
        Assert.Equal("SC DK", assemble("DK SC LG"))
        My.Settings.BookVersionsShowQtyOnLimitExceed = True
        ' Three versions exceed the limit of two, so only their count is shown.
        Assert.Equal("3", assemble("DK SC LG"))
        ' Within the limit the ordered list is returned as before, and Trim ignores any spaces
        ' around it.
        Assert.Equal("SC DK", assemble("DK SC").Trim())
    End Sub
End Class
