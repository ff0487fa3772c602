''' <summary>
''' Configures and feeds the song book report. At ReportStart it reads the saved settings to pick
''' colours, paper and margins, splits each page column into up to three data columns, and fills the
''' header and footer. DataInitialize declares four unbound fields, and FetchData fills them from
''' one dvSongs row per call, advancing CurrentRecord and updating progress until end of data,
''' cancellation or the trial limit. Detail_Format shades rows using AlternateLine and
''' PreviousArtist; FetchData reads PreviousArtist too, so both rely on the fetch-then-format order
''' for each record. AssembleVersionsColumn, with VersionsStringToCollection, reorders and shortens
''' the versions text.
''' </summary>
Public Class arBook

    ''' <summary>
    ''' RM ends up as the width of one page column, LM as the indent inside it, and DCW as what is
    ''' left for data; all three are set in ReportStart and reused for control placement.
    ''' </summary>
    Private RM As Single, LM As Single = 0, DCW As Single
    Private AlternateLine As Boolean
    Private PreviousArtist As String = ""
    Private LastTitle As String = ""
    ''' <summary>
    ''' Keyed by version text, so a lookup by key returns the same string; loaded once per run in
    ''' ReportStart and walked in order by AssembleVersionsColumn.
    ''' </summary>
    Private colPreferredVersions As New Collection
    Private colVersions As Collection
    ''' <summary>
    ''' Reused by every VersionsStringToCollection call, so each call clears what the previous
    ''' record left in it.
    ''' </summary>
    Private colTemp As New Collection
    Private Space() As Char = {" "c}
    Private arVer() As String

#Region " SECTION REPORT SECTION "

#Region " Report Events Section "
    Private Sub arBook_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Custom
        Dim sPref() As String
        ' The preferred list is only needed when AssembleVersionsColumn will run, which FetchData
        ' does only for unique songs, and it only consults the list when the preferred option is
        ' on.
        If My.Settings.BookUseUniqueSongs = True And My.Settings.BookVersionsUsePreferred = True Then
            sPref = My.Settings.BookVersionsPreferred.Split(Space)
            For X = sPref.GetLowerBound(0) To sPref.GetUpperBound(0)
                ' Collection.Add raises an error for a key already present, so a version listed
                ' twice in the setting stops ReportStart.
                colPreferredVersions.Add(sPref(X), sPref(X))
            Next
        End If

        Select Case My.Settings.BookVisualStyle
            Case 0 'Shaded
                lblTitle.BackColor = Color.FromArgb(255, My.Settings.GrayLevelDark, My.Settings.GrayLevelDark, My.Settings.GrayLevelDark)
                txtArtist.BackColor = Color.FromArgb(255, My.Settings.GrayLevelDark, My.Settings.GrayLevelDark, My.Settings.GrayLevelDark)
                Me.lineArtist.Visible = False
                Me.lineDetail.Visible = False
                ' Toner saver overrides the grey bars just set, leaving plain black on white.
                If My.Settings.BookTonerSaver = True Then
                    lblTitle.BackColor = Color.White
                    lblTitle.ForeColor = Color.Black
                    txtArtist.BackColor = Color.White
                    txtArtist.ForeColor = Color.Black
                End If
            Case 1 'Black-and-White
                lblTitle.BackColor = Color.White
                lblTitle.ForeColor = Color.Black
                If My.Settings.BookBWinkSaver = True Then
                    txtArtist.BackColor = Color.White
                    txtArtist.ForeColor = Color.Black
                Else
                    txtArtist.BackColor = Color.Black
                    txtArtist.ForeColor = Color.White
                End If
                Me.lineArtist.Visible = My.Settings.BookBWuseHorizontalLines
                Me.lineDetail.Visible = My.Settings.BookBWuseHorizontalLines
                ' With grouping on, the column header band turns white with black text instead of
                ' the designer's black band with white text.
                If My.Settings.BookUseArtistGrouping = True Then
                    Me.ghLabels.BackColor = Color.White
                    Me.txtColumnLabel1.ForeColor = Color.Black
                    Me.txtColumnLabel2.ForeColor = Color.Black
                    Me.txtColumnLabel3.ForeColor = Color.Black
                End If
            Case 2 'Custom
                Me.lineDetail.Visible = False
                Me.lineArtist.Visible = False
                Me.lblTitle.ForeColor = My.Settings.CCBookTitleForeColor
                Me.lblTitle.BackColor = My.Settings.CCBookTitleBackColor
                Me.lblUL.ForeColor = My.Settings.CCLeftMessageForeColor
                Me.lblUL.BackColor = My.Settings.CCLeftMessageBackColor
                Me.lblUR.ForeColor = My.Settings.CCRightMessageForeColor
                Me.lblUR.BackColor = My.Settings.CCRightMessageBackColor
                Me.ghLabels.BackColor = My.Settings.CCColumnHeadersBackColor
                Me.txtColumnLabel1.ForeColor = My.Settings.CCColumnHeadersForeColor
                Me.txtColumnLabel2.ForeColor = My.Settings.CCColumnHeadersForeColor
                Me.txtColumnLabel3.ForeColor = My.Settings.CCColumnHeadersForeColor
                Me.txtArtist.ForeColor = My.Settings.CCArtistBarForeColor
                Me.txtArtist.BackColor = My.Settings.CCArtistBarBackColor
                Me.txtColumn1.ForeColor = My.Settings.CCSongDataForeColor
                Me.txtColumn2.ForeColor = My.Settings.CCSongDataForeColor
                Me.txtColumn3.ForeColor = My.Settings.CCSongDataForeColor
        End Select

        Me.PageSettings.PaperWidth = My.Settings.PageSizeWidth
        Me.PageSettings.PaperHeight = My.Settings.PageSizeHeight
        Me.PageSettings.Gutter = 0
        Me.PageSettings.Margins.Top = My.Settings.PageMarginTop
        Me.PageSettings.Margins.Bottom = My.Settings.PageMarginBottom
        Me.PageSettings.Margins.Left = My.Settings.PageMarginLeft
        Me.PageSettings.Margins.Right = My.Settings.PageMarginRight
        ' Printable width is the paper width minus both side margins, e.g. 8.5 - (0.75 + 0.75) =
        ' 7.0 inches.
        Me.PrintWidth = My.Settings.PageSizeWidth - (My.Settings.PageMarginLeft + My.Settings.PageMarginRight)
        Me.Detail.ColumnCount = My.Settings.BookPageColumnCount
        ' Page columns share the print width after the gaps between them: with 7.0 inches, 2
        ' columns and 0.1 spacing, RM = (7.0 - 0.1) / 2 = 3.45.
        RM = (Me.PrintWidth - ((Me.Detail.ColumnCount - 1) * Me.Detail.ColumnSpacing)) / Me.Detail.ColumnCount
        If My.Settings.BookDataIndent = 0 Or My.Settings.BookUseArtistGrouping = False Then
            LM = 0
        Else
            ' The indent is a percentage of one page column and only applies with artist grouping,
            ' so data sits under the artist bar; 10 percent of 3.45 gives LM = 0.345 and DCW =
            ' 3.105.
            LM = My.Settings.BookDataIndent * 0.01 * RM
        End If
        DCW = RM - LM 'DCW = drawable column width
        Dim colWidth(3) As Single
        ' Column widths are percentages of DCW; at DCW 3.105, a 50 percent setting gives about
        ' 1.55 inches.
        colWidth(1) = My.Settings.BookDataColumn1Width * 0.01 * DCW
        colWidth(2) = My.Settings.BookDataColumn2Width * 0.01 * DCW
        colWidth(3) = My.Settings.BookDataColumn3Width * 0.01 * DCW

        txtColumnLabel1.Left = LM
        txtColumnLabel1.Width = colWidth(1)
        txtColumn1.Left = LM
        txtColumn1.Width = colWidth(1)
        txtColumnLabel2.Left = LM + colWidth(1)
        txtColumnLabel2.Width = colWidth(2)
        txtColumn2.Left = LM + colWidth(1)
        txtColumn2.Width = colWidth(2)
        txtColumnLabel3.Left = LM + colWidth(1) + colWidth(2)
        txtColumnLabel3.Width = colWidth(3)
        txtColumn3.Left = LM + colWidth(1) + colWidth(2)
        txtColumn3.Width = colWidth(3)
        sHider.Left = 0
        sHider.Width = LM
        ' Zero until Detail_BeforePrint sizes it to each printed row.
        sHider.Height = 0
        If My.Settings.PageShowBookType = True Then
            lblTitle.Text = "Songs by " & My.Settings.BookSortByField
            ' Centres the title using its designer width; the side labels below are sized from
            ' this Left value.
            lblTitle.Left = (Me.PrintWidth - lblTitle.Width) / 2
        Else
            lblTitle.Text = ""
            ' With no title, Left lands at the middle of the page, so each side label gets half
            ' the width.
            lblTitle.Width = 0
            lblTitle.Left = (Me.PrintWidth - lblTitle.Width) / 2
        End If
        lblUL.Width = lblTitle.Left
        lblUR.Width = lblTitle.Left
        ' Right label takes the same width as the left one and is pushed against the right edge.
        lblUR.Left = Me.PrintWidth - lblUR.Width
        lblRegisteredTo.Left = Me.PrintWidth - lblRegisteredTo.Width
        linePageFooter.Width = Me.PrintWidth
        Me.txtArtist.Width = RM
        Me.lineArtist.Width = RM

        lineDetail.Left = LM
        lineDetail.Width = DCW

        If My.Settings.BookUseArtistGrouping = True Then
            Dim artistFontStyle As FontStyle
            If My.Settings.BookArtistItalics Then
                artistFontStyle = FontStyle.Italic Or FontStyle.Bold
            Else
                artistFontStyle = FontStyle.Bold
            End If
            txtArtist.Font = New Font("Arial", My.Settings.BookArtistFontSize, artistFontStyle, GraphicsUnit.Point)
            ghArtist.DataField = "Artist"
            txtArtist.DataField = "Artist"
        Else
            ' Without grouping the artist header collapses to zero height and is not repeated, so
            ' only the column header group remains.
            txtArtist.Text = Nothing
            txtArtist.Visible = False
            ghArtist.DataField = Nothing
            ghArtist.Height = 0
            ghArtist.Visible = False
            ghArtist.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.None
        End If

        txtColumnLabel1.Text = My.Settings.BookDataColumn1Field
        txtColumn1.DataField = My.Settings.BookDataColumn1Field
        txtColumnLabel2.Text = My.Settings.BookDataColumn2Field
        txtColumn2.DataField = My.Settings.BookDataColumn2Field
        txtColumnLabel3.Text = My.Settings.BookDataColumn3Field
        txtColumn3.DataField = My.Settings.BookDataColumn3Field

        txtColumn1.Alignment = My.Settings.BookDataColumn1Align
        txtColumn2.Alignment = My.Settings.BookDataColumn2Align
        txtColumn3.Alignment = My.Settings.BookDataColumn3Align
        txtColumnLabel1.Alignment = My.Settings.BookDataColumn1Align
        txtColumnLabel2.Alignment = My.Settings.BookDataColumn2Align
        txtColumnLabel3.Alignment = My.Settings.BookDataColumn3Align
        txtColumnLabel1.Font = New Font("Arial", My.Settings.BookFontSize, FontStyle.Italic, GraphicsUnit.Point)
        txtColumnLabel2.Font = New Font("Arial", My.Settings.BookFontSize, FontStyle.Italic, GraphicsUnit.Point)
        txtColumnLabel3.Font = New Font("Arial", My.Settings.BookFontSize, FontStyle.Italic, GraphicsUnit.Point)
        txtColumn1.Font = New Font("Arial", My.Settings.BookFontSize, FontStyle.Regular, GraphicsUnit.Point)
        txtColumn2.Font = New Font("Arial", My.Settings.BookFontSize, FontStyle.Regular, GraphicsUnit.Point)
        txtColumn3.Font = New Font("Arial", My.Settings.BookFontSize, FontStyle.Regular, GraphicsUnit.Point)
        If My.Settings.WordWrapCol1 Then
            txtColumn1.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.WordWrap
        Else
            txtColumn1.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.NoWrap
        End If
        If My.Settings.WordWrapCol2 Then
            txtColumn2.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.WordWrap
        Else
            txtColumn2.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.NoWrap
        End If
        If My.Settings.WordWrapCol3 Then
            txtColumn3.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.WordWrap
        Else
            txtColumn3.WrapMode = GrapeCity.ActiveReports.Document.Section.WrapMode.NoWrap
        End If
        txtColumn1.MultiLine = My.Settings.WordWrapCol1
        txtColumn2.MultiLine = My.Settings.WordWrapCol2
        txtColumn3.MultiLine = My.Settings.WordWrapCol3
        ' Columns are first laid out left to right; here unused ones are hidden and zero-sized,
        ' and the last visible one is moved flush to the page column's right edge, leaving any
        ' spare width between it and the one before.
        Select Case My.Settings.BookDataColumnCount
            Case 1
                txtColumnLabel2.Visible = False
                txtColumnLabel2.Left = 0
                txtColumnLabel2.Width = 0
                txtColumn2.Visible = False
                txtColumn2.Left = 0
                txtColumn2.Width = 0
                txtColumnLabel3.Visible = False
                txtColumnLabel3.Left = 0
                txtColumnLabel3.Width = 0
                txtColumn3.Visible = False
                txtColumn3.Left = 0
                txtColumn3.Width = 0
            Case 2
                txtColumnLabel2.Left = RM - colWidth(2)
                txtColumn2.Left = RM - colWidth(2)
                txtColumnLabel3.Visible = False
                txtColumnLabel3.Left = 0
                txtColumnLabel3.Width = 0
                txtColumn3.Visible = False
                txtColumn3.Left = 0
                txtColumn3.Width = 0
            Case 3
                txtColumnLabel3.Left = RM - colWidth(3)
                txtColumn3.Left = RM - colWidth(3)
        End Select
        If My.Settings.BookShowColumnHeaders = False Then
            Me.ghLabels.Visible = False
        End If
        Me.lblUL.Font = New Font(My.Settings.BookHeaderTextFontLeft, 12, FontStyle.Bold, GraphicsUnit.Point)
        Me.lblUR.Font = New Font(My.Settings.BookHeaderTextFontRight, 12, FontStyle.Bold, GraphicsUnit.Point)
        Me.lblTitle.Visible = My.Settings.PageShowBookType
        Me.lblUL.Text = My.Settings.BookHeaderTextLeft
        Me.lblUR.Text = My.Settings.BookHeaderTextRight
        If My.Settings.PageShowDatePrinted = True Then
            ' Date text uses the current culture's short date format.
            Me.lblDate.Text = "Printed  " & Now.ToShortDateString()
            Me.lblDate.Visible = True
        Else
            Me.lblDate.Visible = False
        End If
        If My.Settings.PageShowPageNumbers = True Then
            Me.lblPage.Visible = True
            Me.lblOf.Visible = True
            Me.lblTotalPages.Visible = True
        Else
            Me.lblPage.Visible = False
            Me.lblOf.Visible = False
            Me.lblTotalPages.Visible = False
        End If

        ' LicensedTo is concatenated as is; the trailing space keeps the right-aligned text off
        ' the edge.
        Me.lblRegisteredTo.Text = "Licensed to " & LicensedTo & " "
    End Sub

    Private Sub arBook_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PageStart
        ' Margins are swapped on even pages; otherwise the saved margins are restored, so every
        ' page sets both sides explicitly.
        If My.Settings.PageFlipEvenPageMargins And Me.PageNumber Mod 2 = 0 Then
            Me.PageSettings.Margins.Left = My.Settings.PageMarginRight
            Me.PageSettings.Margins.Right = My.Settings.PageMarginLeft
        Else
            Me.PageSettings.Margins.Left = My.Settings.PageMarginLeft
            Me.PageSettings.Margins.Right = My.Settings.PageMarginRight
        End If
        Me.lblPage.Text = "Page  " & Me.PageNumber
    End Sub

    Private Sub ar_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
        ' Restarting at zero lets the same report be run again from the first row.
        CurrentRecord = 0
        ' These fields have no data source; FetchData is their only filler, and the artist group
        ' and data columns bind to them by name.
        Me.Fields.Add("Title")
        Me.Fields.Add("Artist")
        Me.Fields.Add("DiscID")
        Me.Fields.Add("Versions")
    End Sub

    Private Sub ar_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        ' Progress bar moves every tenth record to limit UI work, while DoEvents still runs every
        ' record so a cancel click can set Cancelled.
        If CurrentRecord Mod 10 = 0 Then
            frmMAIN.ProgressBar1.Value = CurrentRecord
        End If
        Application.DoEvents()
        If Cancelled Then Cancel()

        ' CurrentRecord equal to the row count means all rows were handed out; an empty view ends
        ' the data on the first call.
        If CurrentRecord <> dvSongs.Count Then
            Me.Fields("Title").Value = dvSongs(CurrentRecord)("Title")
            Me.Fields("Artist").Value = dvSongs(CurrentRecord)("Artist")
            Me.Fields("Versions").Value = dvSongs(CurrentRecord)("Versions")
            Me.Fields("DiscID").Value = dvSongs(CurrentRecord)("DiscID")
            ' A case-only difference from the previous artist is replaced by the previous
            ' spelling, so "abba" after "ABBA" stays in the same artist group and shading run.
            If StrComp(Me.Fields("Artist").Value, PreviousArtist, CompareMethod.Text) = 0 Then
                Me.Fields("Artist").Value = PreviousArtist
            End If
            If My.Settings.BookUseUniqueSongs = True Then
                Me.Fields("Versions").Value = AssembleVersionsColumn(Me.Fields("Versions").Value)
            End If
            ' Repeated titles are blanked only when sorting by title, where equal titles sit next
            ' to each other; LastTitle keeps the title that starts each run; the match is exact.
            If My.Settings.BookSortByField = "Title" And My.Settings.BookSkipDupeTitles Then
                If Me.Fields("Title").Value = LastTitle Then
                    Me.Fields("Title").Value = ""
                Else
                    LastTitle = Me.Fields("Title").Value
                End If
            End If
            ' Rows 0 to 999 have already been returned, so when CurrentRecord reaches 1000
            ' unlicensed, the row just copied is dropped by setting EOF and at most 1000 songs are
            ' printed.
            If CurrentRecord >= 1000 And Licensed = False Then
                eArgs.EOF = True
                frmMAIN.lbl2.Text = "Applying final touches..."
                frmMAIN.panelProgress.Refresh()
                Application.DoEvents()
                MsgBox("Trial limit reached.  In trial mode, the program is limited to generating " & 1000.ToString & " songs in a list.  Please purchase a license and activate the program to unlock this limit.", MsgBoxStyle.Information, "Trial Limit Reached")
                Exit Sub
            Else
                ' Incrementing only after a successful fetch keeps CurrentRecord equal to the
                ' number of rows handed out.
                CurrentRecord += 1
                eArgs.EOF = False
            End If
        Else
            eArgs.EOF = True
            frmMAIN.lbl2.Text = "Applying final touches..."
            frmMAIN.panelProgress.Refresh()
            Application.DoEvents()
        End If
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        ' A new artist restarts the alternation, so with grouping each artist's first row is
        ' always the plain colour.
        If Me.Fields("Artist").Value <> PreviousArtist And My.Settings.BookUseArtistGrouping = True Then
            AlternateLine = False
        End If
        Select Case My.Settings.BookVisualStyle
            Case 0
                ' With toner saver on, every row takes the Else branch: white, and AlternateLine
                ' stays True.
                If AlternateLine = True And My.Settings.BookTonerSaver = False Then
                    Detail.BackColor = Color.FromArgb(255, My.Settings.GrayLevelLight, My.Settings.GrayLevelLight, My.Settings.GrayLevelLight)
                    AlternateLine = False
                Else
                    Detail.BackColor = Color.White
                    AlternateLine = True
                End If
            Case 2
                If AlternateLine = True Then
                    Detail.BackColor = My.Settings.CCSongDataAltBackColor
                    AlternateLine = False
                Else
                    Detail.BackColor = My.Settings.CCSongDataBackColor
                    AlternateLine = True
                End If
        End Select
        ' Stored after formatting so the next FetchData and Format compare against this record's
        ' artist.
        PreviousArtist = Me.Fields("Artist").Value

    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint
        ' The white shape is stretched to the row's final height so it covers the indent strip and
        ' any shading starts at LM.
        Me.sHider.Height = Me.Detail.Height
    End Sub

#End Region

#Region " Versions Column Helpers "
    ''' <summary>
    ''' Preferred versions come first in setting order, then the rest in their original order; e.g.
    ''' preferred "CD AB" and record "AB EF CD" gives "CD AB EF".
    ''' </summary>
    Private Function AssembleVersionsColumn(ByVal VString As String) As String
        If My.Settings.BookVersionsUsePreferred = True Then
            colVersions = VersionsStringToCollection(VString)
            VString = ""
            Dim sVer As String
            For Each sVer In Me.colPreferredVersions
                Try
                    ' Item raises an error for a missing key, so preferred versions the record
                    ' lacks are skipped by the empty Catch.
                    If colVersions.Item(sVer) = sVer Then
                        VString += colVersions.Item(sVer) & " "
                        colVersions.Remove(sVer)
                    End If
                Catch ex As Exception
                End Try
            Next
            ' Keys equal values, so each value read here can be used as its own key.
            For Each sVer In colVersions
                VString += colVersions.Item(sVer) & " "
            Next
            VString = Trim(VString)
        End If

        If My.Settings.BookVersionsLimited = True Then
            If My.Settings.BookVersionsShowQtyOnLimitExceed = True Then
                VString = VString & " "
                ' Each version is counted as three characters, a two-character code plus a space;
                ' "AB CD EF " is 9 characters, so versionCount = 3.
                Dim versionCount As Integer = Int(Len(VString) / 3)
                ' Too many versions shows only the count; with limit 2 the result above is "3",
                ' with limit 3 it is Mid of 8 characters, "AB CD EF".
                If versionCount > My.Settings.BookVersionsLimit Then
                    Return versionCount.ToString
                Else
                    Return Mid(VString, 1, (My.Settings.BookVersionsLimit * 3) - 1)
                End If
            Else
                ' Without the count option the text is cut to the limit's width, so limit 1 keeps
                ' just the first two characters.
                Return Mid(VString, 1, (My.Settings.BookVersionsLimit * 3) - 1)
            End If
        Else
            Return VString
        End If

    End Function

    ''' <summary>
    ''' Splits on single spaces and keys each entry by its own text; the returned collection is
    ''' colTemp itself, not a new one.
    ''' </summary>
    Private Function VersionsStringToCollection(ByVal VString As String) As Collection
        colTemp.Clear()
        arVer = VString.Split(Space)
        For X = arVer.GetLowerBound(0) To arVer.GetUpperBound(0)
            colTemp.Add(arVer(X), arVer(X))
        Next
        Return colTemp
    End Function

    ''' <summary>
    ''' Joins values with single spaces and trims the last one; an empty collection gives an empty
    ''' string.
    ''' </summary>
    Private Function VersionsCollectionToString(ByVal colVer As Collection) As String
        Dim VString As String = ""
        Dim sVer As String
        For Each sVer In colVer
            VString = VString & sVer & " "
        Next
        Return Trim(VString)
    End Function
#End Region

#End Region

End Class
