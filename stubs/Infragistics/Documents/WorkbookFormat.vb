' Stand-in for the Infragistics Excel document library: only the workbook format that the exporter is given.

Namespace Infragistics.Documents.Excel

    Public Enum WorkbookFormat
        Excel97To2003 = 0
        Excel2007 = 1
    End Enum

End Namespace
