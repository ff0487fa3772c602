Partial Public Class frmGenerateBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the dialog from My.Settings. Column, sort, grouping and version settings are
    ''' restored only when BookFontSize is nonzero; otherwise SetPreset is called for them.
    ''' Everything from cbSkipDupeTitles onward is restored in both cases. It ends by running three
    ''' change handlers so that dependent controls follow the restored values.
    ''' </summary>
    Private Sub frmGenerateBook_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The preset index is set before the branch, so SetPreset runs with the saved preset
        ' already selected.
        ddlPresets.SelectedIndex = My.Settings.BookPreset

        ' A font size of 0 stands for settings never saved. Because the save uses Val, a font box
        ' with no leading number, such as "abc", also stores 0, and the next load then takes the
        ' SetPreset path.
        If My.Settings.BookFontSize = 0 Then
            SetPreset()
        Else
            cbUseUniqueSongs.Checked = My.Settings.BookUseUniqueSongs
            ' The count is restored and ShowVisibleDataColumns is called before the field, align
            ' and width boxes are filled, so it sees the restored column count.
            ddlDataColumnCount.SelectedIndex = My.Settings.BookDataColumnCount - 1
            ShowVisibleDataColumns()
            ddlDataColumn1Field.Text = My.Settings.BookDataColumn1Field
            ddlDataColumn1Align.SelectedIndex = My.Settings.BookDataColumn1Align
            ddlDataColumn1Width.Text = My.Settings.BookDataColumn1Width
            ddlDataColumn2Field.Text = My.Settings.BookDataColumn2Field
            ddlDataColumn2Align.SelectedIndex = My.Settings.BookDataColumn2Align
            ddlDataColumn2Width.Text = My.Settings.BookDataColumn2Width
            ddlDataColumn3Field.Text = My.Settings.BookDataColumn3Field
            ddlDataColumn3Align.SelectedIndex = My.Settings.BookDataColumn3Align
            ddlDataColumn3Width.Text = My.Settings.BookDataColumn3Width
            cbVersionsLimited.Checked = My.Settings.BookVersionsLimited
            ddlVersionsLimit.Text = My.Settings.BookVersionsLimit
            ddlPageColumnCount.Text = My.Settings.BookPageColumnCount
            ddlFontSize.Text = My.Settings.BookFontSize
            ' The sort is matched by SelectedItem against the string saved from ddlSort.Text. A
            ' stored value that is not in the list leaves the selection unchanged.
            ddlSort.SelectedItem = My.Settings.BookSortByField
            cbGroupArtist.Checked = My.Settings.BookUseArtistGrouping
            ' An artist font size of 0 falls back to the book font size. For example, BookFontSize
            ' 10 with BookArtistFontSize 0 shows 10 in the artist box.
            If My.Settings.BookArtistFontSize = 0 Then ddlArtistFontSize.Text = My.Settings.BookFontSize Else ddlArtistFontSize.Text = My.Settings.BookArtistFontSize
        End If

        cbSkipDupeTitles.Checked = My.Settings.BookSkipDupeTitles
        cbArtistItalic.Checked = My.Settings.BookArtistItalics

        ' Page size and margins round-trip as text. They are written here with ToString and read
        ' back with CDec in cmdGenerate_Click, when they hold a number.
        txtPageSizeWidth.Text = My.Settings.PageSizeWidth.ToString
        txtPageSizeHeight.Text = My.Settings.PageSizeHeight.ToString
        txtPageMarginTop.Text = My.Settings.PageMarginTop.ToString
        txtPageMarginBottom.Text = My.Settings.PageMarginBottom.ToString
        txtPageMarginLeft.Text = My.Settings.PageMarginLeft.ToString
        txtPageMarginRight.Text = My.Settings.PageMarginRight.ToString
        cbPageFlipEvenPageMargins.Checked = My.Settings.PageFlipEvenPageMargins
        cbShowDatePrinted.Checked = My.Settings.PageShowDatePrinted
        cbShowPageNumbers.Checked = My.Settings.PageShowPageNumbers
        txtUL.Text = My.Settings.BookHeaderTextLeft
        txtUR.Text = My.Settings.BookHeaderTextRight
        ufpULtext.Text = My.Settings.BookHeaderTextFontLeft
        ufpURtext.Text = My.Settings.BookHeaderTextFontRight
        cbShowBookType.Checked = My.Settings.PageShowBookType
        tcDisplayStyle.SelectedIndex = My.Settings.BookVisualStyle
        cbWordWrapCol1.Checked = My.Settings.WordWrapCol1
        cbWordWrapCol2.Checked = My.Settings.WordWrapCol2
        cbWordWrapCol3.Checked = My.Settings.WordWrapCol3
        ' TrackBar.Value throws ArgumentOutOfRangeException when the stored level lies outside the
        ' bar's Minimum to Maximum range.
        tbGrayLevelLight.Value = My.Settings.GrayLevelLight
        tbGrayLevelDark.Value = My.Settings.GrayLevelDark
        ' Tints each bar with its own level at full alpha. For example, a level of 200 gives the
        ' color (255, 200, 200, 200), a light gray.
        tbGrayLevelLight.BackColor = Color.FromArgb(255, My.Settings.GrayLevelLight, My.Settings.GrayLevelLight, My.Settings.GrayLevelLight)
        tbGrayLevelDark.BackColor = Color.FromArgb(255, My.Settings.GrayLevelDark, My.Settings.GrayLevelDark, My.Settings.GrayLevelDark)
        ' NumericUpDown.Value throws when the stored indent lies outside the control's Minimum to
        ' Maximum range.
        nudIndent.Value = My.Settings.BookDataIndent
        cbShowColumnHeaders.Checked = My.Settings.BookShowColumnHeaders
        cbTonerSaver.Checked = My.Settings.BookTonerSaver
        cbBWinkSaver.Checked = My.Settings.BookBWinkSaver
        cbBWuseHorizontalLines.Checked = My.Settings.BookBWuseHorizontalLines
        cbShowPreferredVersionsFirst.Checked = My.Settings.BookVersionsUsePreferred
        txtPreferredVersions.Text = My.Settings.BookVersionsPreferred
        cbVersionsShowQtyOnLimitExceed.Checked = My.Settings.BookVersionsShowQtyOnLimitExceed

        lblCCArtistBar.ForeColor = My.Settings.CCArtistBarForeColor
        lblCCArtistBar.BackColor = My.Settings.CCArtistBarBackColor
        lblCCBookTitle.ForeColor = My.Settings.CCBookTitleForeColor
        lblCCBookTitle.BackColor = My.Settings.CCBookTitleBackColor
        lblCCColumnHeaders.ForeColor = My.Settings.CCColumnHeadersForeColor
        lblCCColumnHeaders.BackColor = My.Settings.CCColumnHeadersBackColor
        lblCCLeftMessage.ForeColor = My.Settings.CCLeftMessageForeColor
        lblCCLeftMessage.BackColor = My.Settings.CCLeftMessageBackColor
        lblCCRightMessage.ForeColor = My.Settings.CCRightMessageForeColor
        lblCCRightMessage.BackColor = My.Settings.CCRightMessageBackColor
        lblCCSongData.ForeColor = My.Settings.CCSongDataForeColor
        lblCCSongData.BackColor = My.Settings.CCSongDataBackColor
        lblCCSongDataAlternate.ForeColor = My.Settings.CCSongDataAltForeColor
        lblCCSongDataAlternate.BackColor = My.Settings.CCSongDataAltBackColor

        ' Starts the color item picker on "Book Title". The text must match an item for the picker
        ' to select it.
        ddlCCitem.Text = "Book Title"

        ' Calls the handlers directly because CheckedChanged and SelectedIndexChanged fire only
        ' when a value actually changes. A restored value equal to the designer default would
        ' otherwise never update the controls that depend on it.
        cbGroupArtist_CheckedChanged(sender, e)
        ddlSort_SelectedIndexChanged(sender, e)
        cbVersionsLimited_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Closes without saving, so any edits made in the dialog are discarded and My.Settings keeps
    ''' its previous values.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Copies every control back into My.Settings, saves once, then closes the form. Numbers typed
    ''' into combo boxes go through Val, which reads only the leading number: "12pt" becomes 12 and
    ''' "abc" becomes 0. The page measures go through CDec instead, and only when they hold a number.
    ''' </summary>
    Private Sub cmdGenerate_Click(sender As System.Object, e As System.EventArgs) Handles cmdGenerate.Click

        'save setting changes
        My.Settings.BookPreset = ddlPresets.SelectedIndex
        My.Settings.BookHeaderTextLeft = txtUL.Text
        My.Settings.BookHeaderTextRight = txtUR.Text
        ' Saved as SelectedIndex + 1, but the load sets this box by Text. The two agree when the
        ' item at index 0 reads 1, the item at index 1 reads 2, and so on, so picking the third
        ' item stores 3.
        My.Settings.BookPageColumnCount = ddlPageColumnCount.SelectedIndex + 1
        My.Settings.BookFontSize = Val(ddlFontSize.Text)
        ' Stored as text, so renaming a sort item leaves older saved values unmatched by the
        ' load's SelectedItem lookup.
        My.Settings.BookSortByField = ddlSort.Text
        My.Settings.BookUseArtistGrouping = cbGroupArtist.Checked
        My.Settings.BookArtistFontSize = Val(ddlArtistFontSize.Text)
        My.Settings.BookArtistItalics = cbArtistItalic.Checked
        My.Settings.BookSkipDupeTitles = cbSkipDupeTitles.Checked
        My.Settings.BookUseUniqueSongs = cbUseUniqueSongs.Checked
        ' Mirrors the load's SelectedIndex = count - 1. With nothing selected, SelectedIndex is -1
        ' and the stored count is 0.
        My.Settings.BookDataColumnCount = ddlDataColumnCount.SelectedIndex + 1
        My.Settings.BookDataColumn1Field = ddlDataColumn1Field.Text
        My.Settings.BookDataColumn2Field = ddlDataColumn2Field.Text
        My.Settings.BookDataColumn3Field = ddlDataColumn3Field.Text
        ' Alignments are stored by list position, so reordering the alignment items changes the
        ' meaning of saved values.
        My.Settings.BookDataColumn1Align = ddlDataColumn1Align.SelectedIndex
        My.Settings.BookDataColumn2Align = ddlDataColumn2Align.SelectedIndex
        My.Settings.BookDataColumn3Align = ddlDataColumn3Align.SelectedIndex
        My.Settings.BookDataColumn1Width = Val(ddlDataColumn1Width.Text)
        My.Settings.BookDataColumn2Width = Val(ddlDataColumn2Width.Text)
        My.Settings.BookDataColumn3Width = Val(ddlDataColumn3Width.Text)
        My.Settings.BookVersionsLimited = cbVersionsLimited.Checked
        My.Settings.BookVersionsLimit = Val(ddlVersionsLimit.Text)
        My.Settings.BookVersionsUsePreferred = cbShowPreferredVersionsFirst.Checked
        My.Settings.BookVersionsPreferred = txtPreferredVersions.Text
        My.Settings.BookVersionsShowQtyOnLimitExceed = cbVersionsShowQtyOnLimitExceed.Checked
        ' CDec parses with the current culture. A box left empty or holding no number keeps the
        ' stored measure.
        If IsNumeric(txtPageSizeWidth.Text) Then My.Settings.PageSizeWidth = CDec(txtPageSizeWidth.Text)
        If IsNumeric(txtPageSizeHeight.Text) Then My.Settings.PageSizeHeight = CDec(txtPageSizeHeight.Text)
        If IsNumeric(txtPageMarginTop.Text) Then My.Settings.PageMarginTop = CDec(txtPageMarginTop.Text)
        If IsNumeric(txtPageMarginBottom.Text) Then My.Settings.PageMarginBottom = CDec(txtPageMarginBottom.Text)
        If IsNumeric(txtPageMarginLeft.Text) Then My.Settings.PageMarginLeft = CDec(txtPageMarginLeft.Text)
        If IsNumeric(txtPageMarginRight.Text) Then My.Settings.PageMarginRight = CDec(txtPageMarginRight.Text)
        My.Settings.PageFlipEvenPageMargins = cbPageFlipEvenPageMargins.Checked
        My.Settings.PageShowDatePrinted = cbShowDatePrinted.Checked
        My.Settings.PageShowPageNumbers = cbShowPageNumbers.Checked
        My.Settings.BookHeaderTextFontLeft = ufpULtext.Text
        My.Settings.BookHeaderTextFontRight = ufpURtext.Text
        My.Settings.PageShowBookType = cbShowBookType.Checked
        ' The visual style is the selected tab's index, matching the load's
        ' tcDisplayStyle.SelectedIndex assignment.
        My.Settings.BookVisualStyle = tcDisplayStyle.SelectedIndex
        My.Settings.WordWrapCol1 = cbWordWrapCol1.Checked
        My.Settings.WordWrapCol2 = cbWordWrapCol2.Checked
        My.Settings.WordWrapCol3 = cbWordWrapCol3.Checked
        My.Settings.GrayLevelLight = tbGrayLevelLight.Value
        My.Settings.GrayLevelDark = tbGrayLevelDark.Value
        My.Settings.BookDataIndent = nudIndent.Value
        My.Settings.BookShowColumnHeaders = cbShowColumnHeaders.Checked
        My.Settings.BookTonerSaver = cbTonerSaver.Checked
        My.Settings.BookBWinkSaver = cbBWinkSaver.Checked
        My.Settings.BookBWuseHorizontalLines = cbBWuseHorizontalLines.Checked

        ' Colors are taken from the swatch labels, which is why the load writes them back onto the
        ' same labels.
        My.Settings.CCArtistBarForeColor = lblCCArtistBar.ForeColor
        My.Settings.CCArtistBarBackColor = lblCCArtistBar.BackColor
        My.Settings.CCBookTitleForeColor = lblCCBookTitle.ForeColor
        My.Settings.CCBookTitleBackColor = lblCCBookTitle.BackColor
        My.Settings.CCColumnHeadersForeColor = lblCCColumnHeaders.ForeColor
        My.Settings.CCColumnHeadersBackColor = lblCCColumnHeaders.BackColor
        My.Settings.CCLeftMessageForeColor = lblCCLeftMessage.ForeColor
        My.Settings.CCLeftMessageBackColor = lblCCLeftMessage.BackColor
        My.Settings.CCRightMessageForeColor = lblCCRightMessage.ForeColor
        My.Settings.CCRightMessageBackColor = lblCCRightMessage.BackColor
        My.Settings.CCSongDataForeColor = lblCCSongData.ForeColor
        My.Settings.CCSongDataBackColor = lblCCSongData.BackColor
        My.Settings.CCSongDataAltForeColor = lblCCSongDataAlternate.ForeColor
        My.Settings.CCSongDataAltBackColor = lblCCSongDataAlternate.BackColor

        ' Persists the assigned values. Without this call they would last only for the current run
        ' of the application.
        My.Settings.Save()

        ' Disposing closes and releases the form, so nothing may read these controls after this
        ' call returns.
        Dispose()

    End Sub

End Class
