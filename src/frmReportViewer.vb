Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Imports GrapeCity.ActiveReports.Export.Word.Section

''' <summary>
''' Shows the song list document held in Viewer1 and exports it. All three export handlers share one
''' progress panel, so each must put it back to its default state when done.
''' </summary>
Public Class frmReportViewer

    Private Sub frmReportViewer_Load(sender As Object, e As EventArgs) Handles Me.Load


    End Sub


    Private Sub frmReportViewer_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Hides the progress panel on frmMAIN every time this viewer gains focus, not only the
        ' first time it is shown.
        frmMAIN.panelProgress.Hide()

    End Sub


    ''' <summary>
    ''' Keeps panelProgress centred in the whole client area, toolbar included. The divisions give
    ''' Doubles, and assigning them to Integer rounds: with Viewer1 at 710 by 436, ToolStrip1 25
    ''' high and the panel 365 by 151, Left is 355 - 182.5 = 172.5, stored as 172, and Top is 230.5
    ''' - 75.5 = 155.
    ''' </summary>
    Private Sub frmReportViewer_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        panelProgress.Left = (Viewer1.Width / 2) - (panelProgress.Width / 2)
        panelProgress.Top = ((Viewer1.Height + ToolStrip1.Height) / 2) - (panelProgress.Height / 2)

    End Sub

    Private Sub cmdExportPDF_Click(sender As Object, e As EventArgs) Handles cmdExportPDF.Click


        ' The default file name is rebuilt from the current sort setting each time, replacing the
        ' designer values.
        sfdPDF.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        sfdPDF.FileName = "Song List by " & My.Settings.BookSortByField
        If sfdPDF.ShowDialog() = DialogResult.OK Then

            'set wait cursor
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'show progress panel
            lblMessage.Text = "Exporting PDF..."
            lbl2.Text = "Please wait..."

            ' The export reports no progress, so the bar is hidden while it runs.
            ProgressBar1.Visible = False
            ' The export runs on the UI thread and blocks it, so the panel is painted with Refresh
            ' and DoEvents first; otherwise it would not appear until the export had ended.
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()

            ' Cancel stays disabled while the export blocks and is enabled again afterwards.
            cmdCancelProgress.Enabled = False


            'export PDF
            Try
                ' Failures are caught and reported here, so the cleanup below always runs, whether
                ' or not a file was written.
                PdfExport8.Export(Viewer1.Document, sfdPDF.FileName)
            Catch ex As Exception
                MsgBox("There was error exporting the PDF document" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
            End Try


            ' Puts the shared panel back to its default look: bar visible in Blocks style and
            ' Cancel enabled.
            ProgressBar1.Style = ProgressBarStyle.Blocks
            ProgressBar1.Visible = True
            cmdCancelProgress.Enabled = True
            panelProgress.Hide()
            Me.Cursor = Cursors.Default
            Me.Refresh()

        End If

    End Sub

    Private Sub cmdExportHTML_Click(sender As Object, e As EventArgs) Handles cmdExportHTML.Click


        sfdHTML.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        sfdHTML.FileName = "Song List by " & My.Settings.BookSortByField
        ' The HTML title is set before the dialog opens, so it changes even if the user cancels.
        HtmlExport8.Title = "Song List by " & My.Settings.BookSortByField
        If sfdHTML.ShowDialog() = DialogResult.OK Then

            'set wait cursor
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'show progress panel
            lblMessage.Text = "Exporting HTML..."
            lbl2.Text = "Please wait..."

            ProgressBar1.Visible = False
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()

            cmdCancelProgress.Enabled = False


            'export HTML
            Try
                HtmlExport8.Export(Viewer1.Document, sfdHTML.FileName)
            Catch ex As Exception
                ' Unlike the PDF handler, this message shows no exception text.
                MsgBox("There was error exporting the HTML document", MsgBoxStyle.Critical, "Error")
            End Try


            ProgressBar1.Style = ProgressBarStyle.Blocks
            ProgressBar1.Visible = True
            cmdCancelProgress.Enabled = True
            panelProgress.Hide()
            Me.Cursor = Cursors.Default
            Me.Refresh()

        End If


    End Sub

    Private Sub cmdExportRTF_Click(sender As Object, e As EventArgs) Handles cmdExportRTF.Click

        sfdRTF.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        sfdRTF.FileName = "Song List by " & My.Settings.BookSortByField

        If sfdRTF.ShowDialog() = DialogResult.OK Then

            'set wait cursor
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            'show progress panel
            lblMessage.Text = "Exporting RTF..."
            lbl2.Text = "Please wait..."

            ProgressBar1.Visible = False
            panelProgress.Show()
            panelProgress.Refresh()
            Application.DoEvents()

            cmdCancelProgress.Enabled = False


            'export RTF
            Try
                ' Same sequence as the PDF export; only the exporter, the dialog and the messages
                ' differ.
                RtfExport8.Export(Viewer1.Document, sfdRTF.FileName)
            Catch ex As Exception
                MsgBox("There was error exporting the RTF document", MsgBoxStyle.Critical, "Error")
            End Try


            ProgressBar1.Style = ProgressBarStyle.Blocks
            ProgressBar1.Visible = True
            cmdCancelProgress.Enabled = True
            panelProgress.Hide()
            Me.Cursor = Cursors.Default
            Me.Refresh()

        End If


    End Sub


    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' Dispose closes the form and releases its controls, so this instance cannot be shown
        ' again.
        Me.Dispose()

    End Sub
End Class
