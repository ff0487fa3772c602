''' <summary>
''' The song-list commands of the main window: open, save, sort, add, remove, delete and versions.
''' </summary>
Public Class SongListTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMain()
    End Sub

    ''' <summary>Shows the main window with the given Artist|Title|DiscID songs in the grid.</summary>
    Private Function MainWith(ParamArray songs() As String) As frmMAIN
        Dim f = ShowMain()
        For Each s In songs
            ' Each song needs three bar-separated fields, with an empty disc ID written as a
            ' trailing bar; Nothing fills the Versions column, and the row is added as unchanged.
            dtFiles.LoadDataRow(s.Split("|"c).Concat({Nothing}).ToArray(), True)
        Next
        ' Sorting by artist, title and disc fixes the grid's order, which Column then reads.
        f.cmdSortATD.PerformClick()
        Return f
    End Function

    ''' <summary>Runs Remove by the filter dialog with field and text, answering its count message.</summary>
    Private Sub RemoveBy(f As frmMAIN, field As String, text As String)
        WhenShown("frmFilterSongs", Sub(d)
                                        Dim r = CType(d, frmFilterSongs)
                                        r.cboField.SelectedItem = field
                                        r.txtFilterText.Text = text
                                        r.cmdOK.PerformClick()
                                    End Sub)
        ' This answers the removed-count message that follows OK in the filter dialog.
        AnswerMsgBox("OK")
        f.cmRemoveFilter.PerformClick()
    End Sub

    Private Function Column(f As frmMAIN, i As Integer) As String()
        ' The cells are read in the grid's display order, not in dtFiles' order.
        Return Enumerable.Range(0, f.ugTitles.Rows.Count).Select(Function(r) CStr(f.ugTitles.Rows(r).Cells(i).Value)).ToArray()
    End Function

    <Fact>
    Public Sub SaveThenOpenSlgFile()
        Dim slg = Path.Combine(TempDir(), "songs.slg")
        Dim f = ShowMain()
        AnswerMsgBox("OK")
        f.menuSaveSLG.PerformClick()
        ' An empty list is refused with a message, and no file dialog is answered.
        Assert.Equal("No songs to save.  Import songs first.", Messages.Single())

        f = MainWith("Queen|Bicycle|SC1", "ABBA|Waterloo|")
        AnswerFileDialog(slg)
        f.menuSaveSLG.PerformClick()
        ' Clearing the table first proves that the rows that follow come from the file.
        dtFiles.Clear()
        AnswerFileDialog(slg)
        f.menuOpenSLG.PerformClick()

        Assert.Equal("2", f.lblTotal.Text)
        ' ABBA comes first in the reopened list although it was added second.
        Assert.Equal({"ABBA", "Queen"}, Column(f, 0))
        Assert.Equal({"", "SC1"}, Column(f, 2))

        ' A save to a name taken by a folder and an open of a file that isn't a list both say so.
        AnswerFileDialog(Directory.CreateDirectory(Path.Combine(TempDir(), "songs.slg")).FullName)
        AnswerMsgBox("OK")
        f.menuSaveSLG.PerformClick()
        File.WriteAllText(slg, "not a list")
        AnswerFileDialog(slg)
        AnswerMsgBox("OK")
        f.menuOpenSLG.PerformClick()
        Assert.Equal({"An error occured while saving the list.  The operation could not complete.",
                      "An error occured while opening the list.  The operation could not complete."}, Messages)
        ' The wait cursor is reset even when saving or opening fails.
        Assert.Equal(Cursors.Default, f.Cursor)
    End Sub

    <Fact>
    Public Sub SortMenuOrdersTheGrid()
        Dim f = MainWith("B|Y|SC2", "A|Z|SC3", "C|X|SC1")
        Assert.Equal({"A", "B", "C"}, Column(f, 0))
        f.cmdSortTAD.PerformClick()
        Assert.Equal({"X", "Y", "Z"}, Column(f, 1))
        f.cmdSortD.PerformClick()
        Assert.Equal({"SC1", "SC2", "SC3"}, Column(f, 2))
        ' The last sort chosen is kept in settings.
        Assert.Equal("DiscID", My.Settings.GridSortFilter)
    End Sub

    <Fact>
    Public Sub AddSongsRefusingNoTitle()
        Dim f = ShowMain()
        WhenShown("frmAddSong", Sub(d)
                                    Dim a = CType(d, frmAddSong)
                                    a.txtArtist.Text = "Nobody"
                                    AnswerMsgBox("OK")
                                    ' An artist without a title is refused, and the message box
                                    ' armed above answers the refusal.
                                    a.cmdAdd.PerformClick()
                                    a.txtTitle.Text = "First" : a.txtDiscID.Text = "SC7"
                                    a.cmdAdd.PerformClick()
                                    a.txtArtist.Text = "Someone" : a.txtTitle.Text = "Second"
                                    a.cmdAdd.PerformClick()
                                    a.cmdClose.PerformClick()
                                End Sub)
        f.cmAddSong.PerformClick()

        Assert.Equal("You must enter a title.", Messages.Single())
        Assert.Equal("2", f.lblTotal.Text)
        Assert.Equal({"First", "Second"}, Column(f, 1))
        ' The disc ID doesn't carry over to the second song, since the field is emptied after an
        ' add.
        Assert.Equal({"SC7", ""}, Column(f, 2))
    End Sub

    <Fact>
    Public Sub RemoveFilterRemovesMatchesAndCancelRemovesNothing()
        Dim f = MainWith("Love Band|Song|SC1", "Other|Lovely|SC2", "Third|Tune|SC3")
        ' Cancel in the filter dialog leaves all three songs in place.
        WhenShown("frmFilterSongs", Sub(d) CType(d, frmFilterSongs).cmdCancel.PerformClick())
        f.cmRemoveFilter.PerformClick()
        Assert.Equal("3", f.lblTotal.Text)

        ' Matching ignores case and finds substrings, so LOVE hits Lovely; only the Title field is
        ' searched, so Love Band stays.
        RemoveBy(f, "Title", "LOVE")

        Assert.Equal("1 songs removed from list", Messages.Single())
        Assert.Equal({"Love Band", "Third"}, Column(f, 0))
    End Sub

    <Fact>
    Public Sub DeleteSelectedAndKeepSelected()
        Dim f = MainWith("A|1|", "B|2|", "C|3|", "D|4|")
        ' Both delete commands stay disabled until a row is selected.
        Assert.False(f.cmDeleteSelected.Enabled)
        f.ugTitles.Rows(1).Selected = True
        Assert.True(f.cmDeleteSelected.Enabled And f.cmDeleteUnSelected.Enabled)
        f.cmDeleteSelected.PerformClick()
        Assert.Equal({"A", "C", "D"}, Column(f, 0))
        Assert.Equal("3", f.lblTotal.Text)

        f.ugTitles.Rows(0).Selected = True
        f.ugTitles.Rows(2).Selected = True
        ' Rows 0 and 2 are now A and D, so only C, the one unselected row, is deleted.
        f.cmDeleteUnSelected.PerformClick()
        Assert.Equal({"A", "D"}, Column(f, 0))
        Assert.Equal("2", f.lblTotal.Text)
    End Sub

    <Fact>
    Public Sub RemoveFilterAfterDeleteSelected()
        Dim f = MainWith("Love Band|Song|SC1", "Lover|Tune|SC2", "Other|Hit|SC3")
        f.ugTitles.Rows(0).Selected = True
        f.cmDeleteSelected.PerformClick()
        RemoveBy(f, "Artist", "love")

        ' Love Band was already deleted, so only Lover counts as removed.
        Assert.Equal("1 songs removed from list", Messages.Single())
        Assert.Equal({"Other"}, Column(f, 0))
        Assert.Equal("1", f.lblTotal.Text)
    End Sub

    <Fact>
    Public Sub VersionsShowOneRowPerSong()
        Dim f = MainWith("abba|waterloo|SC100", "ABBA|Waterloo|CB200", "ABBA|WATERLOO|SC300", "Queen|Bicycle|")
        ' Waterloo in three spellings is one song, and its discs SC, CB and SC give "CB SC";
        ' Queen, with no disc ID, shows DJ.
        f.cmdShowVersions.PerformClick()

        Assert.Equal("2", f.lblTotal.Text)
        Assert.Equal({"CB SC", "DJ"}, Column(f, 3))
        ' The versions view has one row per song, so the disc ID column is hidden and adding is
        ' disabled; the next click returns to the full list.
        Assert.True(f.ugTitles.DisplayLayout.Bands(0).Columns(2).Hidden)
        Assert.False(f.cmAddSong.Enabled)

        f.cmdShowVersions.PerformClick()
        Assert.Equal("4", f.lblTotal.Text)
        Assert.False(f.ugTitles.DisplayLayout.Bands(0).Columns(2).Hidden)

        ' Removing or adding songs makes the versions stale.
        RemoveBy(f, "DiscID", "CB")
        ' After the CB row is removed, the versions are computed again and show SC alone.
        f.cmdShowVersions.PerformClick()
        Assert.Equal({"SC", "DJ"}, Column(f, 3))
        ' This returns to the full list first, where adding is enabled again.
        f.cmdShowVersions.PerformClick()
        WhenShown("frmAddSong", Sub(d)
                                    Dim a = CType(d, frmAddSong)
                                    a.txtArtist.Text = "Queen" : a.txtTitle.Text = "Bicycle" : a.txtDiscID.Text = "SC5"
                                    a.cmdAdd.PerformClick()
                                    a.cmdClose.PerformClick()
                                End Sub)
        f.cmAddSong.PerformClick()
        f.cmdShowVersions.PerformClick()
        ' The added SC5 joins Queen's versions next to DJ.
        Assert.Equal({"SC", "DJ SC"}, Column(f, 3))
    End Sub
End Class
