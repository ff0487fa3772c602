Partial Public Class frmGenerateBook
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the look of the book in one pass: the header fonts, the show options, the toner and
    ''' gray settings, and every color-scheme label. It then calls the item-list handler. Page size
    ''' and margins are not touched.
    ''' </summary>
    Private Sub cmdRestoreDefaultEffects_Click(sender As Object, e As EventArgs) Handles cmdRestoreDefaultEffects.Click

        ufpULtext.Text = "Arial"
        ufpURtext.Text = "Arial"

        cbShowBookType.Checked = True
        cbShowDatePrinted.Checked = True
        cbShowPageNumbers.Checked = True
        cbShowColumnHeaders.Checked = True

        cbTonerSaver.Checked = False
        ' The gray-level group is shown again alongside the toner saver being unchecked, so the
        ' trackbars below are visible when their values change.
        gbGrayLevels.Visible = True
        ' Each trackbar's value must be set before its BackColor, since the color is read back
        ' from Value. For example, 240 gives FromArgb(255, 240, 240, 240), a light gray swatch.
        tbGrayLevelLight.Value = 240
        tbGrayLevelLight.BackColor = System.Drawing.Color.FromArgb(255, tbGrayLevelLight.Value, tbGrayLevelLight.Value, tbGrayLevelLight.Value)
        ' The dark level of 205 gives an opaque (255, 205, 205, 205) swatch, darker than the light
        ' one. Both values must lie within each trackbar's Minimum and Maximum, or the assignment
        ' throws.
        tbGrayLevelDark.Value = 205
        tbGrayLevelDark.BackColor = System.Drawing.Color.FromArgb(255, tbGrayLevelDark.Value, tbGrayLevelDark.Value, tbGrayLevelDark.Value)
        cbBWinkSaver.Checked = False

        cbBWuseHorizontalLines.Checked = True

        ' Restore to the default colors
        lblCCArtistBar.ForeColor = Color.Black
        lblCCArtistBar.BackColor = Color.LightSteelBlue

        lblCCBookTitle.ForeColor = Color.Black
        lblCCBookTitle.BackColor = Color.LightSteelBlue

        ' Column headers are the only element with white text on a dark fill.
        lblCCColumnHeaders.ForeColor = Color.White
        lblCCColumnHeaders.BackColor = Color.MidnightBlue

        lblCCLeftMessage.ForeColor = Color.MidnightBlue
        lblCCLeftMessage.BackColor = Color.Transparent

        lblCCRightMessage.ForeColor = Color.MidnightBlue
        lblCCRightMessage.BackColor = Color.Transparent

        lblCCSongData.ForeColor = Color.Black
        ' Plain song rows get a Transparent background, while alternate rows below get Azure, so
        ' consecutive rows differ.
        lblCCSongData.BackColor = Color.Transparent

        lblCCSongDataAlternate.ForeColor = Color.Black
        lblCCSongDataAlternate.BackColor = Color.Azure

        ' This runs only after all labels are recolored, so the handler sees the restored colors.
        ' The button's own sender and arguments are passed through.
        ddlCCitem_SelectedIndexChanged(sender, e)

    End Sub   ' cmdRestoreDefaultEffects_Click

    ''' <summary>
    ''' Resets only the page size, the four margins and the even-page flip option; fonts and colors
    ''' stay as they are.
    ''' </summary>
    Private Sub cmdRestorePageDefaults_Click(sender As Object, e As EventArgs) Handles cmdRestorePageDefaults.Click

        ' ======================================================
        ' Change page stuff to default values
        ' ======================================================

        txtPageSizeWidth.Text = CStr(8.5)
        ' CStr formats with the current culture, so on comma-decimal systems the fractional values
        ' such as 8.5 appear as "8,5".
        txtPageSizeHeight.Text = CStr(11)
        ' All four margins get the same 0.75 value.
        txtPageMarginTop.Text = CStr(0.75)
        txtPageMarginBottom.Text = CStr(0.75)
        txtPageMarginLeft.Text = CStr(0.75)
        txtPageMarginRight.Text = CStr(0.75)

        cbPageFlipEvenPageMargins.Checked = False

    End Sub   ' cmdRestorePageDefaults_Click

End Class
