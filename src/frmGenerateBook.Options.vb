Partial Public Class frmGenerateBook
    Inherits System.Windows.Forms.Form

#Region "Methods"
    ''' <summary>
    ''' Lays out the song book by driving a set of option controls from a preset list or from the
    ''' user's own choices. Choosing a preset writes page columns, font sizes, sort, artist
    ''' grouping, unique songs, data columns and version limit, then SetDataColumns rebuilds the
    ''' data-field lists to fit the unique-songs setting. The other handlers keep dependent controls
    ''' shown, hidden or enabled as their checkboxes and drop-downs change. ShowVisibleDataColumns
    ''' resets column alignments whenever the column count changes, so values written after it take
    ''' precedence. In the custom-printing section the lblCC labels both preview and hold each page
    ''' part's colors, with ddlCCitem choosing which label the two color pickers read from and write
    ''' to.
    ''' </summary>
    Private Sub SetPreset()
        Select Case ddlPresets.SelectedIndex
            Case 0 ' 3 columns, title, vertical orientation, full artist and song data
                ddlPageColumnCount.Text = 3
                ddlFontSize.Text = 9
                ddlArtistFontSize.Text = 9
                ddlSort.SelectedIndex = 0
                cbGroupArtist.Checked = True
                cbUseUniqueSongs.Checked = False
                ddlDataColumnCount.SelectedIndex = 0
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0 ' left
                ddlDataColumn1Width.Text = 100
                ' The integers are assigned to Text properties and become strings through implicit
                ' conversion, so these drop-downs hold the number as text.
                ddlVersionsLimit.Text = 1 ' versions aren't used on this preset, but we'll set it just in case
            Case 1 ' 4 columns, title only, vertical orientation
                ddlPageColumnCount.Text = 4
                ddlFontSize.Text = 7
                ddlArtistFontSize.Text = 7
                ddlSort.SelectedIndex = 0
                cbGroupArtist.Checked = True
                cbUseUniqueSongs.Checked = False
                ' Writing SelectedIndex raises ddlDataColumnCount_SelectedIndexChanged only when
                ' the index actually changes, so ShowVisibleDataColumns is called directly as well
                ' to apply panels and default alignments in every case.
                ddlDataColumnCount.SelectedIndex = 0
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ' Alignments are set after ShowVisibleDataColumns because that method resets them;
                ' writing them earlier would be lost.
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 100
                ddlVersionsLimit.Text = 1 ' versions aren't used on this preset, but we'll set it just in case
            Case 2 ' 2 columns, artist title, vertical orientation
                ddlPageColumnCount.Text = 2
                ddlFontSize.Text = 8
                ddlArtistFontSize.Text = 8
                ' A sort change raises ddlSort_SelectedIndexChanged, which shows or hides the
                ' grouping, duplicate-title and unique-song checkboxes for that sort.
                ddlSort.SelectedIndex = 1
                cbGroupArtist.Checked = False
                ' If this value changes, cbUseUniqueSongs_CheckedChanged rebuilds the field lists
                ' now, before the fields below are written; the call to SetDataColumns at the end
                ' reconciles them again.
                cbUseUniqueSongs.Checked = False
                ddlDataColumnCount.SelectedIndex = 1
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 50
                ddlDataColumn2Field.Text = "Artist"
                ddlDataColumn2Align.SelectedIndex = 0
                ddlDataColumn2Width.Text = 50
                ddlVersionsLimit.Text = 1 ' versions aren't used on this preset, but we'll set it just in case
            Case 3 ' 1 column, full artist and song data, vertical orientation, unique titles
                ddlPageColumnCount.Text = 1
                ddlFontSize.Text = 12
                ddlArtistFontSize.Text = 12
                ddlSort.SelectedIndex = 0
                cbGroupArtist.Checked = True
                cbUseUniqueSongs.Checked = True
                ddlDataColumnCount.SelectedIndex = 1
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 80
                ddlDataColumn2Field.Text = "Versions"
                ' Index 2 is also the alignment ShowVisibleDataColumns gives the last visible
                ' column, so this repeats that default explicitly.
                ddlDataColumn2Align.SelectedIndex = 2
                ddlDataColumn2Width.Text = 20
                ddlVersionsLimit.Text = 4
            Case 4 ' 2 column, full artist and song data, vertical orientation, unique titles
                ddlPageColumnCount.Text = 2
                ddlFontSize.Text = 9
                ddlArtistFontSize.Text = 9
                ddlSort.SelectedIndex = 0
                cbGroupArtist.Checked = True
                cbUseUniqueSongs.Checked = True
                ddlDataColumnCount.SelectedIndex = 1
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 80
                ddlDataColumn2Field.Text = "Versions"
                ddlDataColumn2Align.SelectedIndex = 2
                ddlDataColumn2Width.Text = 20
                ddlVersionsLimit.Text = 3
            Case 5 ' 2 column, full artist and song data, vertical orientation, don't show version 1 songs
                ddlPageColumnCount.Text = 2
                ddlFontSize.Text = 8
                ddlArtistFontSize.Text = 8
                ddlSort.SelectedIndex = 0
                cbGroupArtist.Checked = True
                cbUseUniqueSongs.Checked = False
                ddlDataColumnCount.SelectedIndex = 1
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 75
                ddlDataColumn2Field.Text = "DiscID"
                ddlDataColumn2Align.SelectedIndex = 2
                ddlDataColumn2Width.Text = 25
                ' Only shown while unique songs are used: gbVersions is visible just when
                ' cbUseUniqueSongs is checked, which is false in this preset.
                ddlVersionsLimit.Text = 3
            Case 6 ' 3 columns, full artist and song data, vertical orientation, display unique songs, skip version 1 songs
                ddlPageColumnCount.Text = 3
                ddlFontSize.Text = 6
                ddlArtistFontSize.Text = 6
                ddlSort.SelectedIndex = 0
                cbGroupArtist.Checked = True
                cbUseUniqueSongs.Checked = True
                ddlDataColumnCount.SelectedIndex = 1
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 75
                ddlDataColumn2Field.Text = "Versions"
                ddlDataColumn2Align.SelectedIndex = 2
                ddlDataColumn2Width.Text = 25
                ddlVersionsLimit.Text = 3
            Case 7 ' 1 column, artist title diskid
                ddlPageColumnCount.Text = 1
                ' Unique songs are on, so the third field is Versions, as in the other single-column
                ' karaoke preset.
                ddlFontSize.Text = 11 ' 10 when portrait
                ddlArtistFontSize.Text = 11
                ddlSort.SelectedIndex = 1
                cbGroupArtist.Checked = False
                cbUseUniqueSongs.Checked = True
                ' Index 2 makes all three data-column panels visible, so three field, align and
                ' width settings follow.
                ddlDataColumnCount.SelectedIndex = 2
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 40
                ddlDataColumn2Field.Text = "Artist"
                ddlDataColumn2Align.SelectedIndex = 0
                ddlDataColumn2Width.Text = 40
                ddlDataColumn3Field.Text = "Versions"
                ddlDataColumn3Align.SelectedIndex = 2
                ddlDataColumn3Width.Text = 20
                ddlVersionsLimit.Text = 4
            Case 8 ' 2 columns, artist title, versions
                ddlPageColumnCount.Text = 2
                ddlFontSize.Text = 8
                ddlArtistFontSize.Text = 8
                ddlSort.SelectedIndex = 1
                cbGroupArtist.Checked = False
                cbUseUniqueSongs.Checked = True
                ddlDataColumnCount.SelectedIndex = 2
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 40
                ddlDataColumn2Field.Text = "Artist"
                ddlDataColumn2Align.SelectedIndex = 0
                ddlDataColumn2Width.Text = 40
                ddlDataColumn3Field.Text = "Versions"
                ddlDataColumn3Align.SelectedIndex = 2
                ddlDataColumn3Width.Text = 20
                ddlVersionsLimit.Text = 3
            Case 9 ' 2 columns, artist title diskid
                ddlPageColumnCount.Text = 2
                ddlFontSize.Text = 7
                ddlArtistFontSize.Text = 7
                ddlSort.SelectedIndex = 1
                cbGroupArtist.Checked = False
                cbUseUniqueSongs.Checked = False
                ddlDataColumnCount.SelectedIndex = 2
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 40
                ddlDataColumn2Field.Text = "Artist"
                ddlDataColumn2Align.SelectedIndex = 0
                ddlDataColumn2Width.Text = 40
                ddlDataColumn3Field.Text = "DiscID"
                ddlDataColumn3Align.SelectedIndex = 2
                ddlDataColumn3Width.Text = 20
                ddlVersionsLimit.Text = 3
            Case 10
                ' Seven page columns with a single DiscID data column at width 100 and sort index
                ' 2, with grouping and unique songs both off.
                ddlPageColumnCount.Text = 7
                ddlFontSize.Text = 7
                ddlArtistFontSize.Text = 7
                ddlSort.SelectedIndex = 2
                cbGroupArtist.Checked = False
                cbUseUniqueSongs.Checked = False
                ddlDataColumnCount.SelectedIndex = 0
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "DiscID"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 100
                ddlVersionsLimit.Text = 1
            Case 11 ' 3 columns, landscape orientation, title only
                ddlPageColumnCount.Text = 3 ' 4 for vertical layout
                ddlFontSize.Text = 8 ' 7 for vertical layout
                ddlArtistFontSize.Text = 8
                ddlSort.SelectedIndex = 1
                cbGroupArtist.Checked = False
                cbUseUniqueSongs.Checked = False
                ddlDataColumnCount.SelectedIndex = 0
                ShowVisibleDataColumns()
                ddlDataColumn1Field.Text = "Title"
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn1Width.Text = 100
                ddlVersionsLimit.Text = 1
        End Select

        ' Runs for every preset even when cbUseUniqueSongs did not change and raised no event, so
        ' the field lists always match the unique-songs setting and any Versions or DiscID entry
        ' is swapped to the one that list offers.
        SetDataColumns()

    End Sub

    ''' <summary>
    ''' Rebuilds the three data-field lists: Artist, Title, and either Versions with unique songs or
    ''' DiscID without, in that order.
    ''' </summary>
    Private Sub SetDataColumns()
        ' If we're using unique songs, then the fields Title, Artist, and Versions should be available.
        ' If we aren't using unique songs, then the fields Title, Artist, and DiscID should be available.
        ' When we change the list of available data fields, we should preserve the existing data if possible.

        Dim Field1Value = ddlDataColumn1Field.Text
        ' All three values are read before any list is cleared, because clearing the items of a
        ' drop-down can reset its selection and text.
        Dim Field2Value = ddlDataColumn2Field.Text
        Dim Field3Value = ddlDataColumn3Field.Text

        ' All three lists are rebuilt even when some panels are hidden, so a column that is shown
        ' later already has the right choices.
        If cbUseUniqueSongs.Checked Then
            ddlDataColumn1Field.Items.Clear()
            ddlDataColumn1Field.Items.Add("Artist")
            ddlDataColumn1Field.Items.Add("Title")
            ddlDataColumn1Field.Items.Add("Versions")

            ddlDataColumn2Field.Items.Clear()
            ddlDataColumn2Field.Items.Add("Artist")
            ddlDataColumn2Field.Items.Add("Title")
            ddlDataColumn2Field.Items.Add("Versions")

            ddlDataColumn3Field.Items.Clear()
            ddlDataColumn3Field.Items.Add("Artist")
            ddlDataColumn3Field.Items.Add("Title")
            ddlDataColumn3Field.Items.Add("Versions")

            ' Example: with unique songs checked and column 2 set to DiscID, Field2Value becomes
            ' Versions and column 2 shows Versions after the rebuild; Artist and Title pass
            ' through unchanged.
            If Field1Value = "DiscID" Then Field1Value = "Versions"
            If Field2Value = "DiscID" Then Field2Value = "Versions"
            If Field3Value = "DiscID" Then Field3Value = "Versions"
        Else
            ddlDataColumn1Field.Items.Clear()
            ddlDataColumn1Field.Items.Add("Artist")
            ddlDataColumn1Field.Items.Add("Title")
            ddlDataColumn1Field.Items.Add("DiscID")

            ddlDataColumn2Field.Items.Clear()
            ddlDataColumn2Field.Items.Add("Artist")
            ddlDataColumn2Field.Items.Add("Title")
            ddlDataColumn2Field.Items.Add("DiscID")

            ddlDataColumn3Field.Items.Clear()
            ddlDataColumn3Field.Items.Add("Artist")
            ddlDataColumn3Field.Items.Add("Title")
            ddlDataColumn3Field.Items.Add("DiscID")

            ' The mirror mapping: with unique songs off, a Versions column becomes DiscID, so a
            ' field that exists only in the other list never remains selected.
            If Field1Value = "Versions" Then Field1Value = "DiscID"
            If Field2Value = "Versions" Then Field2Value = "DiscID"
            If Field3Value = "Versions" Then Field3Value = "DiscID"
        End If

        ' Values are written back whether or not they appear in the new list, so an empty or
        ' unrecognised value is restored as it was.
        ddlDataColumn1Field.Text = Field1Value
        ddlDataColumn2Field.Text = Field2Value
        ddlDataColumn3Field.Text = Field3Value
    End Sub
#End Region

#Region "Event Procedures"
    ''' <summary>
    ''' The button and text box for preferred versions are visible only while this option is
    ''' checked; the text keeps its value when hidden.
    ''' </summary>
    Private Sub cbShowPreferredVersionsFirst_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbShowPreferredVersionsFirst.CheckedChanged
        cmdSelectPreferredVersions.Visible = cbShowPreferredVersionsFirst.Checked
        txtPreferredVersions.Visible = cbShowPreferredVersionsFirst.Checked
    End Sub

    Private Sub cbVersionsLimited_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
      cbVersionsLimited.CheckedChanged
        ' The show-quantity option only applies when versions are limited, so it is enabled just
        ' while cbVersionsLimited is checked.
        cbVersionsShowQtyOnLimitExceed.Enabled = cbVersionsLimited.Checked
    End Sub

    Private Sub cmdSelectPreferredVersions_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelectPreferredVersions.Click
        ' The current list is offered as the default so the user can edit it; the text is stored
        ' as typed and is not checked or parsed here.
        Dim temp As String = InputBox("Enter the 2 digit versions separated by spaces.  The order you choose will " & _
                       "be preserved as the order to place them.", "Select Preferred Versions", _
                       txtPreferredVersions.Text)

        ' InputBox returns an empty string on Cancel, and also on OK with an empty box, so in both
        ' cases the earlier list is kept; this dialog can never clear the list.
        If temp <> "" Then
            txtPreferredVersions.Text = temp
        End If
    End Sub

    Private Sub ddlPresets_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ddlPresets.SelectedIndexChanged
        ' Every change of preset overwrites the page, sort, grouping, unique-song, column and
        ' version settings the user made by hand.
        SetPreset()
    End Sub

    Private Sub ddlSort_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ddlSort.SelectedIndexChanged

        ' Matches on the item text rather than its index, so these strings must match the ddlSort
        ' items exactly; any other text leaves the controls as they are.
        Select Case ddlSort.Text
            Case "Artist"
                cbGroupArtist.Visible = True
                cbSkipDupeTitles.Visible = False
                cbUseUniqueSongs.Visible = True
                ' Title and DiscID sorts hide the artist font controls, so switching back to
                ' Artist reruns the grouping handler to show them, and the indent controls, again
                ' according to cbGroupArtist.
                cbGroupArtist_CheckedChanged(sender, e)
            Case "Title"
                cbGroupArtist.Visible = False
                cbSkipDupeTitles.Visible = True
                cbUseUniqueSongs.Visible = True
                ' The indent controls are not hidden here; they keep the state cbGroupArtist last
                ' gave them.
                lblArtistFontSize.Visible = False
                ddlArtistFontSize.Visible = False
                cbArtistItalic.Visible = False
            Case "DiscID"
                cbGroupArtist.Visible = False
                cbSkipDupeTitles.Visible = False
                cbUseUniqueSongs.Visible = False
                lblArtistFontSize.Visible = False
                ddlArtistFontSize.Visible = False
                cbArtistItalic.Visible = False
        End Select

    End Sub

    Private Sub cbUseUniqueSongs_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbUseUniqueSongs.CheckedChanged

        SetDataColumns()
        ' The versions group is only relevant to unique songs, where Versions can be chosen as a
        ' data field.
        gbVersions.Visible = cbUseUniqueSongs.Checked
    End Sub

    Private Sub ddlDataColumnCount_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ddlDataColumnCount.SelectedIndexChanged
        ShowVisibleDataColumns()
    End Sub

    ''' <summary>
    ''' Index 0, 1 or 2 shows one, two or three data-column panels; any other index, such as -1 with
    ''' nothing selected, changes nothing.
    ''' </summary>
    Private Sub ShowVisibleDataColumns()
        Select Case ddlDataColumnCount.SelectedIndex
            Case 0
                panelDC1.Visible = True
                panelDC2.Visible = False
                panelDC3.Visible = False
                ' Alignments are reset on every count change, overwriting any the user chose: the
                ' last visible column gets index 2 and all the others index 0, hidden columns
                ' included.
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn2Align.SelectedIndex = 0
                ddlDataColumn3Align.SelectedIndex = 0

            Case 1
                panelDC1.Visible = True
                panelDC2.Visible = True
                panelDC3.Visible = False
                ddlDataColumn1Align.SelectedIndex = 0
                ' With two columns, column 2 is last and gets index 2 while column 3 is hidden and
                ' reset to 0.
                ddlDataColumn2Align.SelectedIndex = 2
                ddlDataColumn3Align.SelectedIndex = 0

            Case 2
                panelDC1.Visible = True
                panelDC2.Visible = True
                panelDC3.Visible = True
                ddlDataColumn1Align.SelectedIndex = 0
                ddlDataColumn2Align.SelectedIndex = 0
                ddlDataColumn3Align.SelectedIndex = 2
        End Select

    End Sub

    Private Sub cbGroupArtist_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbGroupArtist.CheckedChanged

        ' Indent and artist font settings only apply when songs are grouped under artists, so they
        ' share this checkbox's state.
        ShowIndent(cbGroupArtist.Checked)
        lblArtistFontSize.Visible = cbGroupArtist.Checked
        ddlArtistFontSize.Visible = cbGroupArtist.Checked
        cbArtistItalic.Visible = cbGroupArtist.Checked

    End Sub

    ''' <summary>
    ''' The indent box, its label, its note and its percent label always appear or disappear
    ''' together.
    ''' </summary>
    Private Sub ShowIndent(Show As Boolean)
        nudIndent.Visible = Show
        lblIndent.Visible = Show
        lblIndentNote.Visible = Show
        lblIndentPercent.Visible = Show
    End Sub

#Region "Custom Printing"
    Private Sub tbGrayLevelLight_Scroll(sender As System.Object, e As System.EventArgs) Handles tbGrayLevelLight.Scroll
        ' The track bar value is used for red, green and blue alike, giving a gray preview; for
        ' example, 200 gives (255, 200, 200, 200). FromArgb throws if a value falls outside 0 to
        ' 255, so the bar's range must stay within it.
        tbGrayLevelLight.BackColor = Color.FromArgb(255, tbGrayLevelLight.Value, tbGrayLevelLight.Value, tbGrayLevelLight.Value)
    End Sub

    Private Sub tbGrayLevelDark_Scroll(sender As System.Object, e As System.EventArgs) Handles tbGrayLevelDark.Scroll
        tbGrayLevelDark.BackColor = Color.FromArgb(255, tbGrayLevelDark.Value, tbGrayLevelDark.Value, tbGrayLevelDark.Value)
    End Sub


    Private Sub lblCCLeftMessage_Click(sender As System.Object, e As System.EventArgs) Handles lblCCLeftMessage.Click
        ' Clicking a preview label selects its page part by writing the same name used in
        ' ddlCCitem_SelectedIndexChanged and the two ColorChanged handlers; the strings must match
        ' across all of them.
        ddlCCitem.Text = "Left Message"
    End Sub

    Private Sub lblCCRightMessage_Click(sender As System.Object, e As System.EventArgs) Handles lblCCRightMessage.Click
        ddlCCitem.Text = "Right Message"
    End Sub

    Private Sub lblCCBookTitle_Click(sender As System.Object, e As System.EventArgs) Handles lblCCBookTitle.Click
        ddlCCitem.Text = "Book Title"
    End Sub

    Private Sub lblCCColumnHeaders_Click(sender As System.Object, e As System.EventArgs) Handles lblCCColumnHeaders.Click
        ddlCCitem.Text = "Column Headers"
    End Sub

    Private Sub lblCCArtistBar_Click(sender As System.Object, e As System.EventArgs) Handles lblCCArtistBar.Click
        ddlCCitem.Text = "Artist Bar"
    End Sub

    Private Sub lblCCSongData_Click(sender As System.Object, e As System.EventArgs) Handles lblCCSongData.Click
        ddlCCitem.Text = "Song Data"
    End Sub

    Private Sub lblCCSongDataAlternate_Click(sender As System.Object, e As System.EventArgs) Handles lblCCSongDataAlternate.Click
        ddlCCitem.Text = "Song Data (alternate lines)"
    End Sub

    ''' <summary>
    ''' Loads the pickers from the selected label, which holds the current colors for that page
    ''' part; an unknown item leaves the pickers as they are.
    ''' </summary>
    Private Sub ddlCCitem_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ddlCCitem.SelectedIndexChanged
        Select Case ddlCCitem.Text
            Case "Artist Bar"
                ' show colors
                ucpCCForeColor.Color = lblCCArtistBar.ForeColor
                ' The item is already switched when the pickers are loaded, so if setting Color
                ' raises ColorChanged, the same color goes back to the same label and nothing
                ' changes.
                ucpCCBackColor.Color = lblCCArtistBar.BackColor
            Case "Book Title"
                ' show colors
                ucpCCForeColor.Color = lblCCBookTitle.ForeColor
                ucpCCBackColor.Color = lblCCBookTitle.BackColor
            Case "Column Headers"
                ' show colors
                ucpCCForeColor.Color = lblCCColumnHeaders.ForeColor
                ucpCCBackColor.Color = lblCCColumnHeaders.BackColor
            Case "Left Message"
                ' show colors
                ucpCCForeColor.Color = lblCCLeftMessage.ForeColor
                ucpCCBackColor.Color = lblCCLeftMessage.BackColor
            Case "Right Message"
                ' show colors
                ucpCCForeColor.Color = lblCCRightMessage.ForeColor
                ucpCCBackColor.Color = lblCCRightMessage.BackColor
            Case "Song Data"
                ' show colors
                ucpCCForeColor.Color = lblCCSongData.ForeColor
                ucpCCBackColor.Color = lblCCSongData.BackColor
            Case "Song Data (alternate lines)"
                ' show colors
                ucpCCForeColor.Color = lblCCSongDataAlternate.ForeColor
                ucpCCBackColor.Color = lblCCSongDataAlternate.BackColor
        End Select
    End Sub

    ''' <summary>
    ''' Writes the chosen text color to the label of the currently selected page part, which both
    ''' previews it and holds it; with no matching item the color is not stored anywhere.
    ''' </summary>
    Private Sub ucpCCForeColor_ColorChanged(sender As System.Object, e As System.EventArgs) Handles ucpCCForeColor.ColorChanged
        Select Case ddlCCitem.Text
            Case "Artist Bar"
                lblCCArtistBar.ForeColor = ucpCCForeColor.Color
            Case "Book Title"
                lblCCBookTitle.ForeColor = ucpCCForeColor.Color
            Case "Column Headers"
                lblCCColumnHeaders.ForeColor = ucpCCForeColor.Color
            Case "Left Message"
                lblCCLeftMessage.ForeColor = ucpCCForeColor.Color
            Case "Right Message"
                lblCCRightMessage.ForeColor = ucpCCForeColor.Color
            Case "Song Data"
                lblCCSongData.ForeColor = ucpCCForeColor.Color
            Case "Song Data (alternate lines)"
                lblCCSongDataAlternate.ForeColor = ucpCCForeColor.Color
        End Select
    End Sub

    ''' <summary>
    ''' Background counterpart of the handler above: the chosen color goes to the selected part's
    ''' label, and no label changes when nothing matches.
    ''' </summary>
    Private Sub ucpCCBackColor_ColorChanged(sender As System.Object, e As System.EventArgs) Handles ucpCCBackColor.ColorChanged
        Select Case ddlCCitem.Text
            Case "Artist Bar"
                lblCCArtistBar.BackColor = ucpCCBackColor.Color
            Case "Book Title"
                lblCCBookTitle.BackColor = ucpCCBackColor.Color
            Case "Column Headers"
                lblCCColumnHeaders.BackColor = ucpCCBackColor.Color
            Case "Left Message"
                lblCCLeftMessage.BackColor = ucpCCBackColor.Color
            Case "Right Message"
                lblCCRightMessage.BackColor = ucpCCBackColor.Color
            Case "Song Data"
                lblCCSongData.BackColor = ucpCCBackColor.Color
            Case "Song Data (alternate lines)"
                lblCCSongDataAlternate.BackColor = ucpCCBackColor.Color
        End Select
    End Sub

#End Region

#End Region

End Class
