' Stand-in for the GrapeCity ActiveReports section document: the laid-out pages that a report run
' produces and that the viewer and the exports read. Sizes and positions are in inches.
Namespace GrapeCity.ActiveReports.Document.Section

    Public Enum WrapMode
        NoWrap = 0
        WordWrap = 1
    End Enum

    Public Enum TextAlignment
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Class Printer
        Public Property PrinterName As String = ""
    End Class

    ''' <summary>One thing drawn on a page: a filled box, a line, or text lines in a box.</summary>
    Public Class PageItem
        Public Property Kind As PageItemKind
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
        ''' <summary>Text already broken into the lines that fit the box.</summary>
        Public Property Lines As String()
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property Alignment As TextAlignment
        Public Property LineWeight As Single = 1

        ''' <summary>The font family asked for (the system may draw it with another).</summary>
        Public ReadOnly Property FontName As String
            Get
                Return If(String.IsNullOrEmpty(Font.OriginalFontName), Font.Name, Font.OriginalFontName)
            End Get
        End Property
    End Class

    Public Enum PageItemKind
        Box = 0
        Line = 1
        Text = 2
    End Enum

    Public Class Page
        Public Property Width As Single
        Public Property Height As Single
        Public ReadOnly Property Items As New List(Of PageItem)
    End Class

    Public Class SectionDocument
        Public ReadOnly Property Printer As New Printer
        Public ReadOnly Property Pages As New List(Of Page)
    End Class

End Namespace
