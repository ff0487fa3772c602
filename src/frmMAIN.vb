Imports SongListGenerator.modMain
Imports System.IO
Imports GrapeCity.ActiveReports
Imports HundredMilesSoftware.UltraID3Lib

''' <summary>
''' The main window drives every list operation. Long operations share one progress panel and the
''' Cancelled flag, and all data changes go into dtFiles, which ShowData then rebinds to the grid.
''' </summary>
Public Class frmMAIN

#Region " FORM LEVEL DECLARATIONS "

    ''' <summary>
    ''' Rebuilt as a new arBook on every GenerateBook call. Its Document is handed to a new viewer
    ''' window, so each generation produces a separate document.
    ''' </summary>
    Friend MyReport As arBook
    ''' <summary>
    ''' Collects the full paths of files that failed to import, one per line ending in CRLF.
    ''' ImportTitles resets it at the start of each import and passes it to the bad-files dialog
    ''' through S.
    ''' </summary>
    Friend BFL As String
    ''' <summary>
    ''' GetIDTag fills these with the tag title and artist of the current MP3, or clears them to
    ''' empty strings. ImportTitles reads them right after the call.
    ''' </summary>
    Dim TT As String, TA As String 'title tags
    ''' <summary>
    ''' Holds the album tag from the same read. It becomes the disc value for tag-based imports.
    ''' </summary>
    Dim TALB As String = ""
    ''' <summary>
    ''' True only after FindVersions has rebuilt the Versions column for the current data. Import,
    ''' open and grid deletes of selected rows set it back to False, so the next versions view or
    ''' songbook recomputes.
    ''' </summary>
    Dim VersionsCalculated As Boolean = False
    Friend AutoImportOn As Boolean = False

#End Region

#Region " CONSTRUCTOR / APP STARTUP / LOAD EVENT "

    ''' <summary>
    ''' Settings are loaded before the window state is restored and before any data is bound. If a
    ''' path is given as the first command-line argument, it is opened as an SLG list instead of
    ''' showing the empty default view.
    ''' </summary>
    Private Sub FormMAIN_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        LoadSettings()

        Me.Text = My.Application.Info.Title
        Me.cmdExportExcel.Enabled = False

        'restore window state
        If My.Settings.WindowMaximized = True Then Me.WindowState = FormWindowState.Maximized

        KeyCheckV3()

        If My.Application.CommandLineArgs.Count > 0 Then
            OpenSLGFile(My.Application.CommandLineArgs.Item(0))
        Else

            'load default datatable and view
            ShowData()

        End If

    End Sub

    ''' <summary>
    ''' Stores whether the window is maximized so the next load can restore it. It then persists all
    ''' settings, including the sort order and import options changed during the session.
    ''' </summary>
    Private Sub frmMAIN_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Save Window State
        My.Settings.WindowMaximized = Me.WindowState = FormWindowState.Maximized

        'Save Settings
        My.Settings.Save()

    End Sub

#End Region

#Region " FORM EVENTS "

    ''' <summary>
    ''' Keeps the progress panel centred over the grid area. Example: a 725x481 grid, a 25-high tool
    ''' strip and a 365x151 panel give Left = 362.5 - 182.5 = 180 and Top = 253 - 75.5 = 177.5,
    ''' which CInt rounds to 178.
    ''' </summary>
    Private Sub frmMain_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

        panelProgress.Left = CInt(ugTitles.Width / 2 - panelProgress.Width / 2)
        panelProgress.Top = CInt((ugTitles.Height + ToolStrip1.Height) / 2 - panelProgress.Height / 2)

    End Sub

#End Region

#Region " PROGRESS PANEL OPERATIONS "

    ''' <summary>
    ''' Showing or hiding the panel is the single switch for busy mode. Showing it resets Cancelled,
    ''' disables the tool strip and grid, and enables the cancel button even if the caller disabled
    ''' it just before Show. Hiding it restores the UI and returns a marquee bar to Continuous
    ''' style.
    ''' </summary>
    Private Sub panelProgress_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles panelProgress.VisibleChanged

        If panelProgress.Visible = True Then

            Cancelled = False
            Me.Cursor = Cursors.WaitCursor
            ToolStrip1.Enabled = False
            ugTitles.Enabled = False
            panelProgress.Cursor = Cursors.Arrow
            Me.cmdCancelProgress.Enabled = True

        Else

            'clean up progress dialog    
            Me.lblMessage.Text = ""
            Me.lbl2.Text = ""
            Me.Cursor = Cursors.Default
            ToolStrip1.Enabled = True
            ugTitles.Enabled = True
            panelProgress.Cursor = Cursors.Default
            ProgressBar1.Style = ProgressBarStyle.Continuous

        End If

    End Sub

    ''' <summary>
    ''' Only raises the Cancelled flag. The long loops in this form poll it after
    ''' Application.DoEvents, so the request takes effect at their next iteration. The button is
    ''' disabled so the flag is set once.
    ''' </summary>
    Private Sub cmdCancelProgress_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelProgress.Click

        Me.lblMessage.Text = "Cancelling..."
        Me.lblMessage.Refresh()
        Cancelled = True
        cmdCancelProgress.Enabled = False

    End Sub

#End Region

#Region " UG TITLES EVENTS "

    ''' <summary>
    ''' Both remove buttons need a selection. ShowData disables them after every rebind, and this
    ''' handler turns them back on once rows are selected.
    ''' </summary>
    Private Sub ugTitles_AfterSelectChange(sender As System.Object, e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles ugTitles.AfterSelectChange

        cmDeleteSelected.Enabled = ugTitles.Selected.Rows.Count > 0
        cmDeleteUnSelected.Enabled = ugTitles.Selected.Rows.Count > 0

    End Sub

    ''' <summary>
    ''' Gives the grid focus as soon as the pointer enters it, so keyboard and wheel input go to the
    ''' list without a click first.
    ''' </summary>
    Private Sub ugTitles_MouseEnter(sender As System.Object, e As System.EventArgs) Handles ugTitles.MouseEnter

        ugTitles.Focus()

    End Sub

#End Region

#Region " TOOL STRIP MENU ITEMS "

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click

        ImportTitles()

    End Sub

    ''' <summary>
    ''' The chooser opens in the user's Documents folder each time. Cancelling the dialog leaves the
    ''' current list untouched.
    ''' </summary>
    Private Sub menuOpenSLG_Click(sender As Object, e As EventArgs) Handles menuOpenSLG.Click

        ofdSLG.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        If ofdSLG.ShowDialog(Me) = DialogResult.OK Then OpenSLGFile(ofdSLG.FileName)

    End Sub

    ''' <summary>
    ''' AcceptChanges first commits pending grid deletions, so rows marked deleted are neither
    ''' counted nor written. The check below then rejects an empty list.
    ''' </summary>
    Private Sub menuSaveSLG_Click(sender As Object, e As EventArgs) Handles menuSaveSLG.Click
        dtFiles.AcceptChanges()

        If dtFiles.Rows.Count < 1 Then
            MsgBox("No songs to save.  Import songs first.", MsgBoxStyle.Information, "oops ☺")
            Exit Sub
        End If

        sfdSLG.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        If sfdSLG.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Me.lblMessage.Text = "Saving List..."
            Me.lbl2.Text = "Please wait..."
            ProgressBar1.Value = 0
            ProgressBar1.Style = ProgressBarStyle.Marquee
            panelProgress.Show()
            Application.DoEvents()

            Try

                ' An existing file is deleted before writing, so the XML always goes into a fresh
                ' file.
                If File.Exists(sfdSLG.FileName) Then
                    Kill(sfdSLG.FileName)
                End If

                Application.DoEvents()

                ' Stores the whole dtFiles table, including the Versions column. OpenSLGFile reads
                ' it back with ReadXml.
                dtFiles.WriteXml(sfdSLG.FileName)

                panelProgress.Hide()

            Catch ex As Exception
                panelProgress.Hide()
                MsgBox("An error occured while saving the list.  The operation could not complete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Unlicensed use is capped at 1,000 grid rows for every export. The count is of grid rows, so
    ''' in versions mode it counts songs rather than files.
    ''' </summary>
    Private Sub cmdExportExcel2007_Click(sender As Object, e As EventArgs) Handles cmdExportExcel2007.Click

        If ugTitles.Rows.Count > 1000 And Not Licensed Then
            MsgBox("Can't export more than 1,000 songs while in trial mode.", MsgBoxStyle.Information, "Trial Limitation")
            Exit Sub
        End If

        If SaveFileDialogExcel2007.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Me.lblMessage.Text = "Exporting Excel 2007 File..."
            Me.lbl2.Text = "Please wait..."
            ' The bar is hidden because the exporter reports no progress here. It is made visible
            ' again after the export.
            ProgressBar1.Visible = False
            cmdCancelProgress.Enabled = False
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()

            Try

                ' Exports the grid as currently shown, so hidden columns, sort order and the
                ' versions filter carry into the workbook. The designer sets the exporter to
                ' truncate data beyond the format's limits.
                ExcelExporter.Export(Me.ugTitles, SaveFileDialogExcel2007.FileName, Infragistics.Documents.Excel.WorkbookFormat.Excel2007)

            Catch ex As Exception

                Me.Cursor = Cursors.Default

                MsgBox("An error occured while exporting to Excel 2007.  The operation could not complete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

            End Try

            Me.Cursor = Cursors.Default
            Me.ProgressBar1.Visible = True
            Me.cmdCancelProgress.Enabled = True
            panelProgress.Hide()
            Me.Cursor = Cursors.Default
            Me.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the 2007 export, with an extra row check for the older format.
    ''' </summary>
    Private Sub cmdExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportExcel.Click

        If ugTitles.Rows.Count > 1000 And Not Licensed Then
            MsgBox("Can't export more than 1,000 songs while in trial mode.", MsgBoxStyle.Information, "Trial Limitation")
            Exit Sub
        End If

        ' Rejects 65,535 rows or more up front. Turning on versions, which shows one row per song,
        ' is the suggested way to get under the limit.
        If ugTitles.Rows.Count >= 65535 Then
            MsgBox("Can't export more than 65,535 rows to Excel® 97-2003 format.  If you are working with karaoke tracks, try toggling on the versions column to help reduce the row count or export to Excel 2007 format.", MsgBoxStyle.Information, "Excel® Limitation Hit")
            Exit Sub
        End If

        If SaveFileDialogExcel.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Me.lblMessage.Text = "Exporting Excel 97-2003 File..."
            Me.lbl2.Text = "Please wait..."
            ProgressBar1.Visible = False
            cmdCancelProgress.Enabled = False
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()

            Try

                ExcelExporter.Export(Me.ugTitles, SaveFileDialogExcel.FileName, Infragistics.Documents.Excel.WorkbookFormat.Excel97To2003)

            Catch ex As Exception

                Me.Cursor = Cursors.Default

                MsgBox("An error occured while exporting to Excel 97-2003.  The operation could not complete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

            End Try

            Me.Cursor = Cursors.Default
            Me.ProgressBar1.Visible = True
            Me.cmdCancelProgress.Enabled = True
            panelProgress.Hide()
            Me.Cursor = Cursors.Default
            Me.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Writes the first three grid columns of every row to a text file, one record per row,
    ''' advancing the bar per row.
    ''' </summary>
    Private Sub cmdExportCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportCSV.Click

        If ugTitles.Rows.Count > 1000 And Not Licensed Then
            MsgBox("Can't export more than 1,000 songs while in trial mode.", MsgBoxStyle.Information, "Trial Limitation")
            Exit Sub
        End If

        If SaveFileDialogCSV.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Me.lblMessage.Text = "Exporting CSV File..."
            Me.lbl2.Text = "Please wait..."
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = ugTitles.Rows.Count
            cmdCancelProgress.Enabled = False
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()

            Dim FileName As String
            FileName = SaveFileDialogCSV.FileName

            Dim X As Integer

            'write data
            Try

                ' File number 1 is used for VB file I/O. The old file is deleted first, and Output
                ' mode creates the new one.
                If System.IO.File.Exists(FileName) Then System.IO.File.Delete(FileName)
                FileOpen(1, FileName, OpenMode.Output, OpenAccess.Write)

                For X = 0 To ugTitles.Rows.Count - 1
                    ProgressBar1.Value = X + 1
                    ' WriteLine separates the three values with commas, quotes strings and ends
                    ' the record. Cells are read by position, so the grid's column order decides
                    ' the field order.
                    WriteLine(1, ugTitles.Rows(X).Cells(0).Value, ugTitles.Rows(X).Cells(1).Value, ugTitles.Rows(X).Cells(2).Value)
                    Application.DoEvents()
                    ' Cancelled is polled after each row. Exit Try jumps past the loop to
                    ' FileClose, so the rows already written stay in the file.
                    If Cancelled Then Exit Try
                Next

            Catch ex As Exception

                Me.Cursor = Cursors.Default

                MsgBox("An error occured while exporting to CSV.  The operation could not complete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

            End Try

            ' Runs after both normal completion and errors, so file number 1 is free for the next
            ' export.
            FileClose(1)
            Me.Cursor = Cursors.Default
            Me.cmdCancelProgress.Enabled = True
            panelProgress.Hide()
            Me.Cursor = Cursors.Default
            Me.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Refuses to open the upload dialog when the grid has no rows.
    ''' </summary>
    Private Sub cmdUploadToPriteTro_Click(sender As Object, e As EventArgs) Handles cmdUploadToPriteTro.Click

        If ugTitles.Rows.Count < 1 Then
            MsgBox("No songs to upload.  Import songs first.", MsgBoxStyle.Information, "oops ☺")
            Exit Sub
        End If

        frmSLupload.ShowDialog(Me)

    End Sub

    Private Sub cmdrensaTia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdrensaTia.Click

        OpenInDesktop("http://www.rensaTia.example")

    End Sub

    ''' <summary>
    ''' End stops the process at once without raising FormClosing, so settings are saved here
    ''' explicitly first.
    ''' </summary>
    Private Sub menuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExit.Click

        My.Settings.Save()
        End

    End Sub

    ''' <summary>
    ''' Each sort choice stores a DataView sort string in settings and rebinds. ShowData reads
    ''' GridSortFilter every time, and the choice is saved with the other settings.
    ''' </summary>
    Private Sub cmdSortATD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSortATD.Click

        My.Settings.GridSortFilter = "Artist, Title, DiscID"
        ShowData()

    End Sub

    Private Sub cmdSortTAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSortTAD.Click

        My.Settings.GridSortFilter = "Title, Artist, DiscID"
        ShowData()

    End Sub

    Private Sub cmdSortD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSortD.Click

        My.Settings.GridSortFilter = "DiscID"
        ShowData()

    End Sub

    ''' <summary>
    ''' frmAddSong is modal. The grid is rebuilt afterwards because ShowData is how changes to
    ''' dtFiles become visible.
    ''' </summary>
    Private Sub cmAddSong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmAddSong.Click

        'called when tool strip button is clicked.
        Dim f As New frmAddSong
        f.ShowDialog(Me)
        VersionsCalculated = False
        'make sure to re-load grid
        ShowData()

    End Sub

    ''' <summary>
    ''' RemoveFiles runs only if Cancelled is False once the filter dialog closes. It uses the field
    ''' and text held in sSearchField and sSearchText.
    ''' </summary>
    Private Sub cmRemoveFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmRemoveFilter.Click

        Dim f As New frmFilterSongs
        f.ShowDialog(Me)
        If Not Cancelled Then RemoveFiles()

    End Sub

    Private Sub cmDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDeleteSelected.Click

        If ugTitles.Selected.Rows.Count = 0 Then
            MsgBox("No Song(s) Selected", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Deleting through the grid removes the rows from the bound view. Versions are marked
        ' stale because losing a disc can change a song's versions list.
        ugTitles.DeleteSelectedRows()
        VersionsCalculated = False
        Me.lblTotal.Text = ugTitles.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Keeps only the selected rows by deleting every other row of the grid.
    ''' </summary>
    Private Sub cmDeleteUnSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmDeleteUnSelected.Click

        Dim M As Integer

        Me.Cursor = Cursors.WaitCursor

        Me.lblMessage.Text = "Removing Unselected Songs..."
        Me.lbl2.Text = ""
        ProgressBar1.Maximum = dtFiles.Rows.Count
        ProgressBar1.Value = 0
        panelProgress.Show()
        panelProgress.Refresh()
        ' Layout and summary updates are suspended so the grid does not redraw after every single
        ' delete.
        ugTitles.SuspendLayout()
        ugTitles.SuspendSummaryUpdates()

        ' Walks from the last row down, so deleting a row never shifts the index of a row not yet
        ' visited. Delete(False) skips the confirmation prompt for each row.
        For M = ugTitles.Rows.Count - 1 To 0 Step -1

            If Not ugTitles.Rows(M).Selected Then
                ugTitles.Rows(M).Delete(False)
            End If
        Next

        ugTitles.ResumeSummaryUpdates(True)
        ugTitles.ResumeLayout()
        VersionsCalculated = False
        Me.lblTotal.Text = ugTitles.Rows.Count.ToString

        panelProgress.Hide()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Toggles the button's checked state itself and rebinds. When on, FindVersions runs (it does
    ''' nothing if versions are already current) and ShowData filters to one row per song. When off,
    ''' every file row is shown again.
    ''' </summary>
    Private Sub cmdShowVersions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowVersions.Click

        ' toggle the way the button is drawn (invert) and
        ' insure data is shown/hidden re versions in displayed

        cmdShowVersions.Checked = Not cmdShowVersions.Checked

        If cmdShowVersions.Checked Then

            ' checked or turned on
            ' calculate the versions (if not done yet) and show them

            Cursor = Cursors.WaitCursor
            FindVersions()
            ShowData()
            Cursor = Cursors.Default

        Else

            ' no longer checked or drawn / displayed - so ... show versions now off
            ' display all titles individually

            Cursor = Cursors.WaitCursor
            ShowData()
            Cursor = Cursors.Default

        End If

    End Sub

    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click
        GenerateBook()
    End Sub

#End Region

#Region " MENU EVENTS "

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' Opens the bundled help page from the help folder beside the executable, using the
        ' default handler for .htm files.
        OpenInDesktop(Application.StartupPath & "\help\index.htm")
    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click

        Dim frmAbout As New frmAbout
        frmAbout.ShowDialog(Me)

    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click

        'called when tool strip button is clicked.

        Dim newActivate As New frmActivate
        newActivate.ShowDialog(Me)

    End Sub

#End Region

#Region " UTILITY "

    ''' <summary>
    ''' Scans the chosen import folder, and optionally its subfolders. Each file with a listed media
    ''' extension becomes an Artist, Title, disc row in dtFiles according to ImportTitleFormat.
    ''' Files that do not parse are listed for the user and may be moved.
    ''' </summary>
    Private Sub ImportTitles()
        'This tool is used to import songs from a list
        'of file names in a specified directory.

        'reference data
        Dim newImp As New frmImportTitles

        'exit unless confirmed
        If newImp.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' Any import changes the song set, so versions must be recomputed.
        VersionsCalculated = False

        Me.lblMessage.Text = "Reading Folder..."
        Me.lbl2.Text = My.Settings.ImportPath

        ProgressBar1.Value = 0
        panelProgress.Show()
        panelProgress.Refresh()
        Application.DoEvents()

        ' 1 Declare Variables

        Dim Folders As New Collection
        Dim dirInfo As System.IO.DirectoryInfo
        Dim filInfo As System.IO.FileSystemInfo
        Dim TitlesColArray As New Collection
        Dim X As Long, A As Long
        Dim CNT As Long, I As Long, II As Long
        Dim L As Long
        Dim FileName As String = ""
        BFL = ""
        Dim sExtension As String = ""
        Dim sVersions As String = ""
        Dim sTitle As String = ""
        Dim sArtist As String = ""
        Dim sType As String
        ' Holds one row in column order: Artist, Title, the disc value, and the Versions column
        ' left empty for FindVersions.
        Dim values(3) As Object

        ' Unbinding stops the grid reacting to each loaded row. ShowData binds it again at the
        ' end.
        ugTitles.DataSource = Nothing
        colBadFiles.Clear()

        Application.DoEvents()

        'clear old data if requested or leave as is
        If My.Settings.ImportClearCurrentList Then dtFiles.Clear()

        ' BeginLoadData suspends notifications, index upkeep and constraints while rows are
        ' loaded. EndLoadData at TheEnd turns them back on.
        dtFiles.BeginLoadData()

        ' 2 Loop through folders
        '   Check subfolders if enabled

        Folders.Add(New System.IO.DirectoryInfo(My.Settings.ImportPath))

        ' Folders works as a first-in, first-out queue. The current folder is always item 1,
        ' subfolders found while scanning are appended, and item 1 is removed after its files are
        ' processed. Folders are therefore read breadth-first until the queue is empty.
        Do

            dirInfo = Folders(1)

            Me.lblMessage.Text = "Reading Folder..."
            Me.lbl2.Text = dirInfo.FullName

            ProgressBar1.Value = 0
            panelProgress.Refresh()
            Application.DoEvents()

            ' The maximum counts folders as well as files, while A advances only on files. In
            ' folders that contain subfolders, the bar can stop short of full.
            ProgressBar1.Maximum = dirInfo.GetFileSystemInfos.Length

            Me.lblMessage.Text = "Parsing Song Information..."
            panelProgress.Refresh()
            Application.DoEvents()

            A = 0

            For Each filInfo In dirInfo.GetFileSystemInfos

                'get another directory (if subfolder option selected)
                If TypeOf filInfo Is System.IO.DirectoryInfo And My.Settings.ImportSubFolders Then Folders.Add(filInfo)

                If TypeOf filInfo Is System.IO.FileInfo Then

                    A += 1
                    ProgressBar1.Value = A

                    'skip files created before the minimum date
                    If My.Settings.ImportDateCheck Then
                        ' With the date check on, files created before the configured minimum date
                        ' are skipped without counting as failures.
                        If filInfo.CreationTime < My.Settings.ImportDateCheckMinDate Then
                            GoTo NEXTFILE
                        End If
                    End If

                    FileName = filInfo.Name

                    ' Underscores are converted before parsing, so "Artist_-_Title" becomes
                    ' "Artist - Title" and matches the " - " delimiter.
                    If My.Settings.ImportAutoConvertUnderscores Then FileName = Replace(FileName, "_", " ")

                    ' The extension without its dot, upper-cased: ".mp3" becomes "MP3".
                    sExtension = UCase(Mid(filInfo.Extension, 2))

                    ' Only files whose extension appears in sSupportedExtensions are parsed. Any
                    ' other file is passed over without counting as a failure.
                    If InStr(" " & sSupportedExtensions & " ", " " & sExtension & " ") Then

                        'remove extension from sFileName
                        FileName = Mid(FileName, 1, FileName.Length - filInfo.Extension.Length)

                        'reconstruct title attributes

                        Select Case My.Settings.ImportTitleFormat

                            ' Format 2 reads MP3 tags; other extensions get blank tags and
                            ' therefore fail. A file missing either title or artist is added to
                            ' BFL and the failure count but not to colBadFiles, so MoveBadFiles
                            ' leaves it in place.
                            Case TitleFormat.MP3_IDTag 'IDv3 (use current file's tags if MP3 otherwise bypass)

                                If sExtension = "MP3" Then
                                    GetIDTag(filInfo.FullName)
                                Else
                                    TA = "" : TT = "" : TALB = ""
                                End If

                                If TT = "" Or TA = "" Then BFL += filInfo.FullName + vbCrLf : I += 1 : GoTo NEXTFILE

                                sTitle = TT
                                sArtist = TA
                                ' The album tag becomes the disc value for this format.
                                sVersions = TALB

                            ' Format 7 takes only KMA files and skips other extensions silently.
                            ' The upper-cased file name becomes the disc value, and artist and
                            ' title are read from the file's bytes.
                            Case TitleFormat.KMA_File 'KMA files

                                If Not sExtension = "KMA" Then
                                    GoTo NEXTFILE
                                Else

                                    sVersions = UCase(FileName)

                                    Dim FileReader As System.IO.FileStream = System.IO.File.OpenRead(filInfo.FullName)
                                    ' The artist is read from fixed offset 28, one byte per
                                    ' character, up to 64 bytes. The loop stops early on a zero
                                    ' byte or at end of stream, where ReadByte returns -1.
                                    FileReader.Position = 28

                                    'ARTIST
                                    sArtist = ""

                                    L = 1

                                    Do

                                        X = FileReader.ReadByte

                                        If X <= 0 Then Exit Do

                                        sArtist += Chr(X)
                                        L = L + 1

                                    Loop While L <= 64

                                    sArtist = Trim(sArtist)

                                    'TITLE
                                    FileReader.Position = 92

                                    ' The title is read the same way from offset 92, up to 64
                                    ' bytes.
                                    sTitle = ""

                                    L = 1

                                    Do

                                        X = FileReader.ReadByte

                                        If X <= 0 Then Exit Do

                                        sTitle += Chr(X)
                                        L = L + 1

                                    Loop While L <= 64

                                    sTitle = Trim(sTitle)

                                    FileReader.Close()

                                End If

                            ' Format 10 keeps the whole name as the title, with blank artist and
                            ' disc value.
                            Case TitleFormat.TitleOnly ' Filename As Tracktitle (no chance to align for incongruencies in title so store entire name and pad)

                                sTitle = FileName
                                sArtist = ""
                                sVersions = ""

                            ' Format 11 drops the first three characters of the file name to get
                            ' the title. The folder above the scanned one gives the artist, and
                            ' the scanned folder gives the disc value. Example: "01 Song" inside
                            ' X\Y gives title "Song", artist "X", disc "Y".
                            Case TitleFormat.iTunes 'Foldername as Artist \ Filename as Song Title (subfolder represents artist name)

                                sTitle = Mid(FileName, 4)
                                sArtist = dirInfo.Parent.Name
                                sVersions = dirInfo.Name

                            ' The remaining formats split on " - ". Names that FormatCheck rejects
                            ' are recorded in BFL, the failure count and colBadFiles.
                            Case Else

                                'since not converting from ID Tags, then check that the format matches
                                'the title format if not, skip it
                                If Not FormatCheck(FileName) Then BFL = BFL & filInfo.FullName & vbCrLf : I += 1 : colBadFiles.Add(filInfo.FullName) : GoTo NEXTFILE

                                Select Case My.Settings.ImportTitleFormat

                                    ' Format 4: the disc value is the last word. Example: for
                                    ' "Song - Singer SC1234", scanning back from the
                                    ' second-to-last character finds the space before SC1234. That
                                    ' gives disc "SC1234" and leaves "Song - Singer".
                                    Case TitleFormat.MP3G_Baltimore 'Title Artist, 3rd Line Versions

                                        X = Len(FileName) - 1

                                        For L = X To 2 Step -1
                                            If Mid(FileName, L, 1) = " " Then Exit For
                                        Next
                                        sVersions = Trim(Mid(FileName, L + 1, Len(FileName) - L))

                                        sType = Mid(sVersions, 1, 2)
                                        If My.Settings.ImportAutoCapitalize Then sVersions = UCase(sVersions)
                                        FileName = Trim(Mid(FileName, 1, L - 1))

                                    ' Formats 3 and 5: the text before the first " - " is the disc
                                    ' value. Example: for "SC1234 - A - B", L stops at 7, giving
                                    ' "SC1234" and leaving "A - B".
                                    Case TitleFormat.MP3G_Standard, TitleFormat.MP3G_DTA 'TitleArtistLit1  /  TitleArtistLit4 are the same

                                        CNT = Len(FileName) - 2

                                        For L = 1 To CNT
                                            If Mid(FileName, L, 3) = " - " Then Exit For
                                        Next

                                        sVersions = Trim(Mid(FileName, 1, L))
                                        sType = Mid(sVersions, 1, 2)
                                        If My.Settings.ImportAutoCapitalize Then sVersions = UCase(sVersions)
                                        FileName = Trim(Mid(FileName, L + 3))

                                    ' Format 6: the text after the last " - ", found by scanning
                                    ' back, is the disc value. "A - B - SC1234" leaves "A - B".
                                    Case TitleFormat.MP3G_ATD 'Artist - Title - Versions

                                        X = Len(FileName) - 2

                                        For L = X To 1 Step -1
                                            If Mid(FileName, L, 3) = " - " Then Exit For
                                        Next

                                        sVersions = Trim(Mid(FileName, L + 3, Len(FileName) - (L + 2)))
                                        sType = Mid(sVersions, 1, 2)

                                        If My.Settings.ImportAutoCapitalize Then sVersions = UCase(sVersions)
                                        FileName = Trim(Mid(FileName, 1, L - 1))

                                    ' Format 9 splits the same way as format 6. The two differ
                                    ' only in which side of the remaining delimiter is the title.
                                    Case TitleFormat.MP3G_TAD 'Deejay Format: Title - Artist - Versions

                                        X = Len(FileName) - 2
                                        For L = X To 1 Step -1
                                            If Mid(FileName, L, 3) = " - " Then Exit For
                                        Next L

                                        sVersions = Trim(Mid(FileName, L + 3, Len(FileName) - (L + 2)))
                                        sType = Mid(sVersions, 1, 2)
                                        If My.Settings.ImportAutoCapitalize Then sVersions = UCase(sVersions)
                                        FileName = Trim(Mid(FileName, 1, L - 1))

                                    ' Format 8: the first word is the disc value. "SC1234 Artist -
                                    ' Title" gives "SC1234" and leaves "Artist - Title".
                                    Case TitleFormat.MP3G_D_AT 'first word (up to the first space) is the versions

                                        X = Len(FileName) - 1
                                        For L = 2 To X
                                            If Mid(FileName, L, 1) = " " Then Exit For
                                        Next L

                                        sVersions = Trim(Mid(FileName, 1, L - 1))
                                        sType = Mid(sVersions, 1, 2)
                                        If My.Settings.ImportAutoCapitalize Then sVersions = UCase(sVersions)
                                        FileName = Trim(Mid(FileName, L + 1))

                                End Select

                                'here we extract title and artist from what is left of the file name

                                CNT = Len(FileName) - 2

                                ' Finds the first " - " in what remains, so L points at its
                                ' leading space.
                                For L = 1 To CNT

                                    If Mid(FileName, L, 3) = " - " Then Exit For

                                Next

                                Select Case My.Settings.ImportTitleFormat

                                    ' Formats 1, 4, 5 and 9 read the remainder as Title - Artist;
                                    ' 3, 6, 8 and any other value read it as Artist - Title.
                                    ' Example: "A - B" under format 1 gives title "A" and artist
                                    ' "B".
                                    Case TitleFormat.MP3_TA, TitleFormat.MP3G_Baltimore, TitleFormat.MP3G_DTA, TitleFormat.MP3G_TAD 'Title - Artist
                                        sTitle = Trim(Mid(FileName, 1, L - 1))
                                        sArtist = Trim(Mid(FileName, L + 3))

                                    Case Else 'Artist - Title

                                        sArtist = Trim(Mid(FileName, 1, L - 1))
                                        sTitle = Trim(Mid(FileName, L + 3))

                                End Select

                        End Select

                        ' When ImportAll is off and the include filter is on, a row is kept only
                        ' if the chosen field contains the search text, ignoring case. "Disc"
                        ' tests the disc value. The exclude filter after this then drops rows
                        ' whose artist or title contains its text, whatever ImportAll says.
                        If Not My.Settings.ImportAll Then

                            If My.Settings.ImportFilter Then

                                Select Case My.Settings.ImportFilterSearchField

                                    Case "Title"

                                        If InStr(sTitle, My.Settings.ImportFilterSearchText, CompareMethod.Text) = 0 Then
                                            GoTo NEXTFILE
                                        End If

                                    Case "Artist"

                                        If InStr(sArtist, My.Settings.ImportFilterSearchText, CompareMethod.Text) = 0 Then
                                            GoTo NEXTFILE
                                        End If

                                    Case "Disc"

                                        If InStr(sVersions, My.Settings.ImportFilterSearchText, CompareMethod.Text) = 0 Then
                                            GoTo NEXTFILE
                                        End If

                                End Select

                            End If

                        End If

                        'exclude filter

                        If My.Settings.ImportExcludeFilter Then If InStr(sArtist, My.Settings.ImportExcludeFilterText, CompareMethod.Text) Or InStr(sTitle, My.Settings.ImportExcludeFilterText, CompareMethod.Text) Then GoTo NEXTFILE

                        'insert a row to the datatable
                        If My.Settings.ImportAutoCapitalize Then
                            ' Capitalizing happens after filtering, so the filters match the text
                            ' as parsed.
                            AutoCapitalize(sArtist)
                            AutoCapitalize(sTitle)
                        End If

                        values(0) = sArtist
                        values(1) = sTitle
                        values(2) = sVersions
                        values(3) = Nothing

                        ' Passing True adds the row already accepted, so it is not pending as an
                        ' insert.
                        dtFiles.LoadDataRow(values, True)

                        Application.DoEvents()

                        ' Cancelling jumps out of both loops straight to TheEnd. Rows already
                        ' loaded stay in dtFiles, and versions are not computed.
                        If Cancelled Then GoTo TheEnd

                        II = II + 1

                    End If

                End If

NEXTFILE:

            Next

            ' Drops the folder just scanned from the head of the queue.
            Folders.Remove(1)


        Loop Until Folders.Count <= 0

TheEnd:

        ' Bulk load ends before anything reads the table. FindVersions runs only when the import
        ' was not cancelled.
        dtFiles.EndLoadData()
        If Not Cancelled Then FindVersions()

        Me.lblMessage.Text = "Loading Data for Grid..."
        Me.lbl2.Text = ""
        panelProgress.Refresh()
        ' The grid always comes back in the plain per-file view after an import.
        cmdShowVersions.Checked = False
        ShowData()

        panelProgress.Hide()

        'Enable the "remove songs" if the dtFiles contains more than 1 record
        If dtFiles.Rows.Count > 1 Then Me.cmRemoveFilter.Enabled = True

        'offer to show the failed files
        If I > 0 Then

            ' A non-zero failure count offers the bad-files dialog. S carries the newline list
            ' into it, and if bMoveBadFiles is True afterwards, MoveBadFiles moves the files in
            ' colBadFiles.
            If MsgBox("Import Process Complete" & vbLf & vbLf & I.ToString & " files failed and were not processed.  Would you like to see them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                S = BFL
                Dim badfileform = New frmBadFiles
                badfileform.ShowDialog(Me)

                If bMoveBadFiles = True Then MoveBadFiles()


            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns True when the name has exactly the number of " - " delimiters its format needs: two
    ''' for formats 3, 5, 6 and 9, one for the others. Example: "A - B - C" counts 2, so it passes
    ''' format 6 and fails format 1.
    ''' </summary>
    Private Function FormatCheck(ByVal FileName As String) As Boolean

        Dim CR As Integer, CNT As Integer

        'the file name must contain the " - " delimiter
        If InStr(FileName, " - ") = 0 Then Return False

        Select Case My.Settings.ImportTitleFormat

            Case TitleFormat.MP3G_Standard, TitleFormat.MP3G_DTA, TitleFormat.MP3G_ATD, TitleFormat.MP3G_TAD 'must have 2 instances of the delimiter " - "

                CNT = 0
                For CR = 1 To Len(FileName) - 3
                    If Mid(FileName, CR, 3) = " - " Then CNT = CNT + 1
                Next

                If CNT = 2 Then Return True Else Return False

            Case Else

                CNT = 0
                For CR = 1 To Len(FileName) - 3
                    If Mid(FileName, CR, 3) = " - " Then CNT = CNT + 1
                Next

                If CNT = 1 Then Return True Else Return False

        End Select

    End Function

    ''' <summary>
    ''' Reads MP3 tags with UltraID3 into TT, TA and TALB. Any exception while reading leaves all
    ''' three empty, which ImportTitles treats as a failed file.
    ''' </summary>
    Private Sub GetIDTag(ByVal FileName As String)

        Dim TU As New UltraID3

        'grab ID tags
        Try

            TU.Read(FileName)

            TT = TU.Title
            TA = TU.Artist
            TALB = TU.Album

        Catch ex As Exception

            TA = ""
            TT = ""
            TALB = ""

        End Try

    End Sub

    ''' <summary>
    ''' Upper-cases the first character, every character after a space, period, underscore, hyphen
    ''' or opening parenthesis, and every character after "Mc". It never lower-cases, so text in all
    ''' capitals stays as is. Example: "mcdonald's farm" becomes "McDonald's Farm".
    ''' </summary>
    Private Sub AutoCapitalize(ByRef sC As String)
        'this prepares the file name's artist and title tag
        'to show as proper Title Case by capitalizing the
        'first letter of every word.

        Dim CR As Integer

        For CR = 1 To Len(sC)
            If CR = 1 Then
                ' The Mid statement replaces one character in place, and because sC is ByRef, the
                ' caller's string changes.
                Mid(sC, 1, 1) = UCase(Mid(sC, 1, 1))
            Else
                If Mid(sC, CR - 1, 1) = " " Or Mid(sC, CR - 1, 1) = "." Or Mid(sC, CR - 1, 1) = "_" Or Mid(sC, CR - 1, 1) = "-" Or Mid(sC, CR - 1, 1) = "(" Then
                    Mid(sC, CR, 1) = UCase(Mid(sC, CR, 1))
                End If
                If CR > 2 Then
                    ' This also catches a lower-case "mc" at the start, because position 1 was
                    ' already upper-cased earlier in the loop.
                    If Mid(sC, CR - 2, 2) = "Mc" Then
                        Mid(sC, CR, 1) = UCase(Mid(sC, CR, 1))
                    End If
                End If
            End If

        Next CR

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from dtFiles through a new DataView on each call, using the versions
    ''' filter and the saved sort. It then sets column visibility, the total and which commands are
    ''' enabled.
    ''' </summary>
    Private Sub ShowData()

        'This sub extracts the data query from dtFiles and
        'pushes the info to the grid

        'therefore all new/edit changes should only be done in the dtFiles datatable and then re-query to show latest

        Dim S As String

        If cmdShowVersions.Checked Then
            ' After FindVersions, only the last row of each song carries a Versions value, so this
            ' filter shows one row per song.
            S = "Versions <> ''"    'show only titles that have versions or multiple discids
        Else

            S = ""
        End If

        ' CurrentRows leaves out rows marked deleted.
        Dim dv As New DataView(dtFiles, S, My.Settings.GridSortFilter, DataViewRowState.CurrentRows)

        ugTitles.DataSource = dv

        ugTitles.DataBind()

        ' Columns are addressed by position: in versions mode the disc column (2) is hidden and
        ' Versions (3) shown, otherwise the reverse.
        ugTitles.DisplayLayout.Bands(0).Columns(2).Hidden = cmdShowVersions.Checked
        ugTitles.DisplayLayout.Bands(0).Columns(3).Hidden = Not cmdShowVersions.Checked

        ' Shows the row count of the view, so in versions mode it counts songs, not files.
        lblTotal.Text = dv.Count.ToString()

        'enable/disable tool strips depending on whether there are rows in the datagrid
        If dv.Count > 0 Then
            cmdExportExcel2007.Enabled = True
            cmdExportExcel.Enabled = True
            cmdExportCSV.Enabled = True
            cmdGenerate.Enabled = True
        Else
            cmdExportExcel2007.Enabled = False
            cmdExportExcel.Enabled = False
            cmdExportCSV.Enabled = False
            cmdGenerate.Enabled = False
        End If

        ' Versions mode shows one summary row per song, so selection, manual add and the removal
        ' tools are turned off. In plain mode the delete buttons wait for a selection.
        If cmdShowVersions.Checked Then
            ugTitles.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
            cmAddSong.Enabled = False
            cmRemoveFilter.Enabled = False
            cmDeleteSelected.Enabled = False
            cmDeleteUnSelected.Enabled = False
        Else
            ugTitles.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.SingleAutoDrag
            cmAddSong.Enabled = True
            cmRemoveFilter.Enabled = True
            cmDeleteSelected.Enabled = False
            cmDeleteUnSelected.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' For each Artist+Title pair, builds a space-separated list of the distinct two-character disc
    ''' prefixes, using "DJ" for a blank disc. The list is stored only on the group's last row. Does
    ''' nothing when VersionsCalculated is already True.
    ''' </summary>
    Private Sub FindVersions()

        Dim R1 As DataRow, R2 As DataRow

        If Not VersionsCalculated Then

            Me.lblMessage.Text = "Cleaning Up..."
            Me.lbl2.Text = "Sorting Data..."
            ' Showing the panel resets Cancelled to False.
            panelProgress.Show()
            cmdCancelProgress.Enabled = False
            Application.DoEvents()

            'sort dtFiles by Artist, Title, DiscID
            Dim sortedDataRows() As DataRow = dtFiles.Select("", "Artist, Title, DiscID")


            'create temp table
            Dim tempDataTable As New dsFiles.FilesDataTable
            ' Rows are copied, Versions cleared, in Artist, Title, DiscID order so matching songs
            ' sit next to each other. Select returns current rows only, so deleted rows are left
            ' out. The new table replaces dtFiles, and callers must run ShowData to bind the grid
            ' to it.
            tempDataTable.BeginLoadData()

            'iterate through sorted data rows
            For Each currentDataRow As DataRow In sortedDataRows
                'clear the versions column
                currentDataRow("Versions") = ""
                'Add data row to temp table
                tempDataTable.ImportRow(currentDataRow)
            Next

            'clean up the temp table
            tempDataTable.EndLoadData()

            'commit changes to dtFiles
            dtFiles = tempDataTable

            Me.lblMessage.Text = "Finding Duplicate Titles..."
            Me.lbl2.Text = "Scanning..."
            panelProgress.Refresh()

            If dtFiles.Rows.Count > 0 Then

                Dim CR As Long
                Dim Title As String = ""
                Dim Artist As String = ""
                Dim Cnt As Integer = 1
                Dim Versions As String = ""
                Dim disctype As String = ""

                ProgressBar1.Maximum = dtFiles.Rows.Count

                ' Runs one step past the last row. At X = Count the last row is reused with Title
                ' and Artist blanked, forcing a final mismatch that closes the last group.
                For X = 0 To dtFiles.Rows.Count

                    ProgressBar1.Value = X
                    ProgressBar1.Refresh()

                    If X < dtFiles.Rows.Count Then
                        R1 = dtFiles.Rows(X)
                    Else
                        R1 = dtFiles.Rows(X - 1)
                        Artist = ""
                        Title = ""
                    End If

                    'where disc type (versions) change,  update the dtFiles record for that group (song)

                    If StrComp(R1("Title"), Title, CompareMethod.Text) = 0 And StrComp(R1("Artist"), Artist, CompareMethod.Text) = 0 Then

                        'Same Title, Same Artist, so increment the counter
                        Cnt += 1

                    Else

                        'Found: (1) New Title or (2) New Artist or (3) First time

                        'if new song then update dtFiles using the last row of the previous group
                        '(the group is only complete at the start of the NEXT song)

                        If Cnt > 1 And X > 0 Then

                            'this code sets the disctype list for each title
                            Versions = ""

                            ' Example: rows sorted as (A, T1, "SC1"), (A, T1, "CB2"), (A, T2, "").
                            ' At X = 2 the title changes with Cnt = 2, so rows 0 and 1 give "SC
                            ' CB" on row 1. At X = 3 the sentinel closes T2 with Cnt = 1, and row
                            ' 2 gets "DJ".
                            For CR = X - Cnt To X - 1

                                R2 = dtFiles.Rows(CR)

                                If R2("DiscID") <> "" Then
                                    disctype = Mid(R2("DiscID"), 1, 2)
                                Else
                                    disctype = "DJ"
                                End If

                                ' A prefix already in the list is not added again, ignoring case,
                                ' so three "SC" discs still give "SC".
                                If InStr(Versions, disctype, CompareMethod.Text) = 0 Then
                                    Versions = Versions & disctype & " "
                                End If

                            Next CR

                            Versions = Trim(Versions)

                            'since new title, retroactively update the previous title info

                            R2 = dtFiles.Rows(X - 1)
                            R2("Versions") = Versions

                        ElseIf X > 0 Then

                            ' A group of one row gets its own prefix, or "DJ", directly.
                            If dtFiles.Rows(X - 1)("DiscID") = "" Then
                                dtFiles.Rows(X - 1)("Versions") = "DJ"
                            Else
                                dtFiles.Rows(X - 1)("Versions") = Mid(dtFiles.Rows(X - 1)("DiscID"), 1, 2)
                            End If

                        End If

                        ' Starts a new group at the current row. StrComp in text mode means "abc"
                        ' and "ABC" count as the same song.
                        Title = CStr(R1("Title"))
                        Artist = CStr(R1("Artist"))
                        Cnt = 1

                    End If

                Next

            End If

            ' Marked current even when the table was empty.
            VersionsCalculated = True
            panelProgress.Hide()
            Application.DoEvents()

        End If

    End Sub

    ''' <summary>
    ''' Shows the songbook options and makes sure versions exist if unique songs are wanted. It then
    ''' builds dvSongs with the chosen filter and sort, runs a fresh arBook and opens it in a viewer
    ''' window.
    ''' </summary>
    Private Sub GenerateBook()
        'Called when Generate Button is clicked

        'reference data & load settings
        Dim newbook As New frmGenerateBook

        'exit unless confirmed
        If newbook.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        'if we are showing versions, then versions should be re-calculated using current settings before generating
        If My.Settings.BookUseUniqueSongs And Not VersionsCalculated Then
            FindVersions()
            ShowData()
        End If

        Me.lblMessage.Text = "Generating Song List..."
        If My.Settings.BookVersionsUsePreferred Then
            Me.lbl2.Text = "and resorting preferred versions first for each song..."
        Else
            Me.lbl2.Text = "Please Wait..."
        End If
        ProgressBar1.Value = 0
        Me.panelProgress.Show()
        panelProgress.Refresh()
        Application.DoEvents()

        Dim sFilter As String = ""

        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        'reset the report
        MyReport = New arBook()

        'Apply the filter only if grouping by versions AND the sortfield is NOT discid
        If My.Settings.BookUseUniqueSongs And Not My.Settings.BookSortByField = "DiscID" Then
            ' With unique songs on, the view keeps one row per song, except when sorting by
            ' DiscID, where every file row is kept.
            sFilter = "Versions <> ''"    'show only titles that have versions or multiple discids
        Else
            sFilter = ""
        End If

        ' Sets the shared sort string S; a value other than these three leaves S as it was.
        Select Case My.Settings.BookSortByField
            Case "Artist" : S = "Artist, Title, DiscID"
            Case "Title" : S = "Title, Artist, DiscID"
            Case "DiscID" : S = "DiscID"
        End Select

        ' dvSongs is a shared view; CurrentRows leaves out deleted rows.
        dvSongs = New DataView(dtFiles, sFilter, S, DataViewRowState.CurrentRows)

        ProgressBar1.Maximum = dvSongs.Count
        Application.DoEvents()

        MyReport.Document.Printer.PrinterName = ""
        ' Run builds the whole document before the panel is hidden. The viewer is opened modeless,
        ' so the main window stays usable.
        MyReport.Run()

        panelProgress.Hide()
        Me.Cursor = Cursors.Default

        Dim f As New frmReportViewer
        f.Viewer1.Document = MyReport.Document
        f.Show()

    End Sub

    ''' <summary>
    ''' Deletes from dtFiles every row whose sSearchField column contains sSearchText, ignoring
    ''' case. It then rebinds the grid and reports how many rows were removed.
    ''' </summary>
    Friend Sub RemoveFiles()

        'here we remove songs from dtFiles based on filter parameters
        ' Commits pending grid deletions first, so rows marked deleted are not read below.
        dtFiles.AcceptChanges()

        Me.lblMessage.Text = "Finding/Removing Songs..."
        Me.lbl2.Text = ""
        ProgressBar1.Maximum = dtFiles.Rows.Count
        ProgressBar1.Value = 0
        Me.panelProgress.Show()

        S = ""

        Dim lRemovedCount As Integer = 0
        Dim lRowCount As Integer = dtFiles.Rows.Count

        'reduce the amount of UI processing it has to do based on the deletions
        ugTitles.SuspendLayout()
        ugTitles.SuspendSummaryUpdates()

        'a DataRowView is just a view, so cycle through the datatable itself
        'and remove the matching rows from there.

        dtFiles.BeginLoadData()
        ' Runs backward so removing a row does not move rows not yet checked. Progress is
        ' lRowCount - X: with 10 rows it reads 1 at X = 9 and 10 at X = 0.
        For X = dtFiles.Rows.Count - 1 To 0 Step -1
            S = dtFiles.Rows(X)(sSearchField)
            ' InStr returns a position, and any non-zero value counts as a match.
            If InStr(S, sSearchText, CompareMethod.Text) Then
                dtFiles.RemoveFilesRow(dtFiles.Rows(X))
                lRemovedCount += 1
            End If
            ProgressBar1.Value = lRowCount - X
            Application.DoEvents()
            ' Cancelling stops the scan; rows already removed stay removed.
            If Cancelled Then Exit For
        Next
        'Update the master dataview
        Me.lblMessage.Text = "Synchronizing Data..."
        Application.DoEvents()
        dtFiles.EndLoadData()
        VersionsCalculated = False

        ugTitles.ResumeSummaryUpdates(True)
        ugTitles.ResumeLayout()

        Me.lblMessage.Text = "Reloading Grid..."
        Application.DoEvents()
        ShowData()

        panelProgress.Hide()

        MsgBox(lRemovedCount.ToString & " songs removed from list", MsgBoxStyle.Information, "Finished")

    End Sub
    ''' <summary>
    ''' Moves every path in colBadFiles into sMoveBadFilesPath, keeping the file name. For each MP3
    ''' it also moves a .cdg file with the same base name. Nothing happens when no target path is
    ''' set.
    ''' </summary>
    Friend Sub MoveBadFiles()
        'moves the files that failed to import to the chosen folder
        If sMoveBadFilesPath <> "" Then

            Dim I As Integer

            Me.lblMessage.Text = "Moving Files..."
            Me.lbl2.Text = ""
            ProgressBar1.Maximum = colBadFiles.Count
            ProgressBar1.Value = 0
            panelProgress.Show()


            I = 0
            S = ""

            Dim MoveFileName As String = ""

            For Each S In colBadFiles
                I += 1
                ProgressBar1.Value = I

                Dim fileNamePath As New System.IO.FileInfo(S)
                MoveFileName = fileNamePath.Name
                Me.lbl2.Text = MoveFileName
                Application.DoEvents()

                ' AllDialogs shows the Windows progress and conflict dialogs. DoNothing means a
                ' user cancel in those dialogs raises no exception, and the loop goes on.
                My.Computer.FileSystem.MoveFile(S, sMoveBadFilesPath & "\" & MoveFileName, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

                If fileNamePath.Extension.ToLower = ".mp3" Then
                    ' Swaps the last three characters, so "x\song.mp3" becomes "x\song.cdg".
                    Dim ckGfile As String = Mid(S, 1, S.Length - 3) & "cdg"
                    If System.IO.File.Exists(ckGfile) Then
                        MoveFileName = New System.IO.FileInfo(ckGfile).Name

                        My.Computer.FileSystem.MoveFile(ckGfile, sMoveBadFilesPath & "\" & MoveFileName, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)

                    End If
                End If

            Next

            panelProgress.Hide()

            MsgBox(I.ToString & " songs moved", MsgBoxStyle.Information, "Finished Moving")

        End If

    End Sub

    ''' <summary>
    ''' Replaces the current list with a table saved by menuSaveSLG, then resets the versions view.
    ''' </summary>
    Friend Sub OpenSLGFile(ByVal FileName As String)

        Me.Cursor = Cursors.WaitCursor
        dtFiles.Clear()
        dtFiles.BeginLoadData()

        Dim xmlSettings As New System.Xml.XmlReaderSettings()
        ' DTD processing is prohibited and no resolver is set, so the reader rejects a file
        ' containing a DTD instead of processing it.
        xmlSettings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
        xmlSettings.XmlResolver = Nothing
        Try
            Using xmlReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(FileName, xmlSettings)
                dtFiles.ReadXml(xmlReader)
            End Using
        Catch ex As Exception
            MsgBox("An error occured while opening the list.  The operation could not complete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
        dtFiles.EndLoadData()

        ' Loaded Versions values may not match the current settings, so they are marked for
        ' recomputation and the plain view is shown.
        VersionsCalculated = False
        cmdShowVersions.Checked = False

        ShowData()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The timer starts enabled from the designer. Its first tick closes the splash screen, and
    ''' then the timer stops itself.
    ''' </summary>
    Private Sub TimerSplashClose_Tick(sender As Object, e As EventArgs) Handles TimerSplashClose.Tick

        frmSplash.Close()
        TimerSplashClose.Enabled = False

    End Sub


#End Region

End Class
