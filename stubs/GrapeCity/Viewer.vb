' Stand-in for the GrapeCity ActiveReports WinForms viewer: a scrolling control that paints the
' pages of a section document, one under the other.
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.Viewer.Common.Model

    Public Enum TouchMode
        [False] = 0
        [True] = 1
        Auto = 2
    End Enum

    Public Enum ViewType
        SinglePage = 0
        MultiPage = 1
        Continuous = 2
    End Enum

End Namespace

Namespace GrapeCity.ActiveReports.Viewer.Win

    Public Class SidebarPanel
        Public Property ContextMenu As ContextMenu
        Public Property Width As Integer
    End Class

    Public Class Sidebar
        Public ReadOnly Property ParametersPanel As New SidebarPanel
        Public ReadOnly Property SearchPanel As New SidebarPanel
        Public ReadOnly Property ThumbnailsPanel As New SidebarPanel
        Public ReadOnly Property TocPanel As New SidebarPanel
        Public Property Width As Integer
    End Class

    Public Class Viewer
        Inherits ScrollableControl

        Private _document As SectionDocument
        Private Const Dpi As Single = 96, Gap As Integer = 12

        Public Sub New()
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
            DoubleBuffered = True
        End Sub

        Public ReadOnly Property Sidebar As New Sidebar
        ''' <summary>
        ''' In this stub CurrentPage, PreviewPages, TouchMode and ViewType are only stored, and
        ''' every page is drawn one under the other at 96 dpi whatever they hold, while the
        ''' ActiveReports viewer changes its shown page and layout by them.
        ''' </summary>
        Public Property CurrentPage As Integer
        Public Property PreviewPages As Integer
        Public Property TouchMode As GrapeCity.Viewer.Common.Model.TouchMode
        Public Property ViewType As GrapeCity.Viewer.Common.Model.ViewType

        Public Property Document As SectionDocument
            Get
                Return _document
            End Get
            Set(value As SectionDocument)
                _document = value
                Dim h As Integer = Gap, w As Integer = 0
                If value IsNot Nothing Then
                    For Each p As Page In value.Pages
                        h += CInt(p.Height * Dpi) + Gap
                        w = Math.Max(w, CInt(p.Width * Dpi) + 2 * Gap)
                    Next
                End If
                AutoScrollMinSize = New Size(w, h)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _document Is Nothing Then Return
            Dim y As Integer = Gap + AutoScrollPosition.Y
            For Each p As Page In _document.Pages
                Dim pw As Integer = CInt(p.Width * Dpi), ph As Integer = CInt(p.Height * Dpi)
                Dim x As Integer = Math.Max(Gap, (ClientSize.Width - pw) \ 2) + AutoScrollPosition.X
                If y + ph >= 0 AndAlso y <= ClientSize.Height Then
                    Dim state = e.Graphics.Save()
                    e.Graphics.TranslateTransform(x, y)
                    e.Graphics.FillRectangle(Brushes.White, 0, 0, pw, ph)
                    e.Graphics.DrawRectangle(Pens.Gray, 0, 0, pw, ph)
                    PageRenderer.Draw(e.Graphics, p, Dpi)
                    e.Graphics.Restore(state)
                End If
                y += ph + Gap
            Next
        End Sub
    End Class

End Namespace
