' Stand-in for the Infragistics UltraGridExcelExporter: writes what an UltraGrid shows (its visible
' columns under a header row of their captions, then its rows in the grid's order) to a workbook,
' handing the file format on to NPOI.

Namespace Infragistics.Win.UltraWinGrid.ExcelExport

    Public Class UltraGridExcelExporter
        Inherits System.ComponentModel.Component

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        ''' <summary>TruncateData drops the rows past the format's last row; ThrowException refuses them.</summary>
        Public Property FileLimitBehaviour As FileLimitBehaviour

        Public Sub Export(grid As UltraGrid, fileName As String, workbookFormat As Infragistics.Documents.Excel.WorkbookFormat)

            Dim book As NPOI.SS.UserModel.IWorkbook
            Dim lastRow As Integer
            If workbookFormat = Infragistics.Documents.Excel.WorkbookFormat.Excel2007 Then
                book = New NPOI.XSSF.UserModel.XSSFWorkbook()
                lastRow = NPOI.SS.SpreadsheetVersion.EXCEL2007.LastRowIndex
            Else
                book = New NPOI.HSSF.UserModel.HSSFWorkbook()
                lastRow = NPOI.SS.SpreadsheetVersion.EXCEL97.LastRowIndex
            End If
            Dim sheet As NPOI.SS.UserModel.ISheet = book.CreateSheet("Sheet1")

            ' The visible columns, in the order the grid shows them.
            Dim columns As New List(Of DataGridViewColumn)
            For Each c As DataGridViewColumn In grid.View.Columns
                If c.Visible Then columns.Add(c)
            Next
            columns.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))

            Dim header As NPOI.SS.UserModel.IRow = sheet.CreateRow(0)
            For i As Integer = 0 To columns.Count - 1
                header.CreateCell(i).SetCellValue(columns(i).HeaderText)
            Next

            For r As Integer = 0 To grid.View.Rows.Count - 1
                If r + 1 > lastRow Then
                    If FileLimitBehaviour = FileLimitBehaviour.TruncateData Then Exit For
                    Throw New InvalidOperationException("The grid has more rows than the workbook format holds.")
                End If
                Dim row As NPOI.SS.UserModel.IRow = sheet.CreateRow(r + 1)
                For i As Integer = 0 To columns.Count - 1
                    Dim value As Object = grid.View.Rows(r).Cells(columns(i).Index).Value
                    If value Is Nothing OrElse IsDBNull(value) Then Continue For
                    If TypeOf value Is String OrElse Not IsNumeric(value) Then
                        row.CreateCell(i).SetCellValue(value.ToString())
                    Else
                        row.CreateCell(i).SetCellValue(CDbl(value))
                    End If
                Next
            Next

            Using file As New System.IO.FileStream(fileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                book.Write(file)
            End Using

        End Sub

    End Class

    Public Enum FileLimitBehaviour
        ThrowException = 0
        TruncateData = 1
    End Enum

End Namespace
