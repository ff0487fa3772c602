''' <summary>
''' Songs ▸ Export Excel 2007, Export Excel 97-2003 and Export CSV File, and the trial limit they keep.
''' </summary>
Public Class ExportTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseMain()
    End Sub

    ''' <summary>Starts the program on an SLG file of the given songs (artist, title, disc ID).</summary>
    Private Function ShowList(list As IEnumerable(Of String())) As frmMAIN
        Dim t As New dsFiles.FilesDataTable
        For Each song As String() In list
            t.Rows.Add(song(0), song(1), song(2), Nothing)
        Next
        Dim slg = Path.Combine(TempDir(), "list.slg")
        t.WriteXml(slg)
        Return ShowMain(slg)
    End Function

    Private Shared ReadOnly Songs As String()() = {New String() {"Queen", "Bicycle", "SC2"}, New String() {"ABBA", "Waterloo", "SC1001"}, New String() {"ABBA", "Waterloo", "CB55"}}

    ''' <summary>Each row of the first sheet as its cells joined with "|".</summary>
    Private Function Sheet(book As NPOI.SS.UserModel.IWorkbook) As String()
        Dim s = book.GetSheetAt(0)
        Return Enumerable.Range(0, s.LastRowNum + 1).Select(Function(i) String.Join("|", s.GetRow(i).Cells.Select(Function(c) c.StringCellValue))).ToArray()
    End Function

    <Fact>
    Public Sub Excel2007WritesVisibleColumnsInGridOrder()
        Dim f = ShowList(Songs)
        Dim xlsx = Path.Combine(TempDir(), "songs.xlsx")
        AnswerFileDialog(xlsx)
        f.cmdExportExcel2007.PerformClick()

        Using s = File.OpenRead(xlsx)
            Assert.Equal({"Artist|Title|DiscID", "ABBA|Waterloo|CB55", "ABBA|Waterloo|SC1001", "Queen|Bicycle|SC2"}, Sheet(New NPOI.XSSF.UserModel.XSSFWorkbook(s)))
        End Using
    End Sub

    <Fact>
    Public Sub Excel97InVersionsViewWritesOneRowPerSong()
        Dim f = ShowList(Songs)
        f.cmdShowVersions.PerformClick()
        Dim xls = Path.Combine(TempDir(), "songs.xls")
        AnswerFileDialog(xls)
        f.cmdExportExcel.PerformClick()

        Using s = File.OpenRead(xls)
            Assert.Equal({"Artist|Title|Versions", "ABBA|Waterloo|CB SC", "Queen|Bicycle|SC"}, Sheet(New NPOI.HSSF.UserModel.HSSFWorkbook(s)))
        End Using
    End Sub

    <Fact>
    Public Sub CsvWritesThreeQuotedFieldsPerRow()
        Dim f = ShowList(Songs)
        Dim csv = Path.Combine(TempDir(), "songs.csv")
        AnswerFileDialog(csv)
        f.cmdExportCSV.PerformClick()

        Assert.Equal({"""ABBA"",""Waterloo"",""CB55""", """ABBA"",""Waterloo"",""SC1001""", """Queen"",""Bicycle"",""SC2"""}, File.ReadAllLines(csv))

        ' A name taken by a folder can't be written: the error is shown and the window is usable again.
        AnswerFileDialog(Directory.CreateDirectory(Path.Combine(TempDir(), "songs.csv")).FullName)
        AnswerMsgBox("OK")
        f.cmdExportCSV.PerformClick()
        Assert.Equal("An error occured while exporting to CSV.  The operation could not complete.", Messages.Single())
        Assert.False(f.panelProgress.Visible)
    End Sub

    <Fact>
    Public Sub TrialRefusesEveryExportOfMoreThan1000Songs()
        Dim f = ShowList(Enumerable.Range(1, 1001).Select(Function(i) {"Artist", "Song " & i, "SC" & i}))
        Dim dir = TempDir()
        For Each item In {f.cmdExportExcel2007, f.cmdExportExcel, f.cmdExportCSV}
            AnswerMsgBox("OK")
            ' Answers the save dialog that the refusal must never open.
            AnswerFileDialog(Path.Combine(dir, item.Name))
            item.PerformClick()
        Next

        Assert.Equal(3, Messages.Count)
        Assert.All(Messages, Sub(m) Assert.Equal("Can't export more than 1,000 songs while in trial mode.", m))
        Assert.Empty(Directory.GetFiles(dir))
    End Sub
End Class
