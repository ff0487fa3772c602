' Stand-in for the GrapeCity ActiveReports section report. Not a report engine: a plain runner that
' raises the report's events in order (ReportStart, DataInitialize, then FetchData until EOF or
' Cancel, with group headers, Detail Format/BeforePrint and PageStart) and lays the text of the
' visible controls onto pages of the paper size, margins and detail column count, with the page
' header and footer and the page count. Document holds the pages; sizes are in inches.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports

    Public Class Field
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class FieldCollection
        Private ReadOnly _fields As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)

        Public Sub Add(name As String)
            _fields(name) = New Field With {.Name = name}
        End Sub

        Default Public ReadOnly Property Item(name As String) As Field
            Get
                Return _fields(name)
            End Get
        End Property

        Public Function Contains(name As String) As Boolean
            Return name IsNot Nothing AndAlso _fields.ContainsKey(name)
        End Function

        Public Sub Clear()
            _fields.Clear()
        End Sub
    End Class

    Public Class Margins
        Public Property Left As Single = 1
        Public Property Right As Single = 1
        Public Property Top As Single = 1
        Public Property Bottom As Single = 1
    End Class

    Public Class PageSettings
        Public ReadOnly Property Margins As New Margins
        Public Property PaperWidth As Single = 8.5!
        Public Property PaperHeight As Single = 11
        Public Property PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.Letter
        Public Property Gutter As Single
    End Class

    Public Class SectionReport
        Inherits Component
        Implements ISupportInitialize

        Public Class FetchEventArgs
            Inherits EventArgs
            ''' <summary>True (the default) ends the data: the record just fetched is not printed.</summary>
            Public Property EOF As Boolean = True
        End Class

        Public Delegate Sub FetchEventHandler(sender As Object, eArgs As FetchEventArgs)

        Public Event ReportStart As EventHandler
        Public Event DataInitialize As EventHandler
        Public Event FetchData As FetchEventHandler
        Public Event PageStart As EventHandler

        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Sections As New SectionCollection
        Public ReadOnly Property Document As New SectionDocument
        Public Property PrintWidth As Single = 6.5!
        Public Property MasterReport As Boolean
        Public Property ShowParameterUI As Boolean
        Public Property WatermarkSizeMode As SizeModes

        Private _pageNumber As Integer
        Private _cancelled As Boolean

        ''' <summary>The number (from 1) of the page being laid out.</summary>
        Public ReadOnly Property PageNumber As Integer
            Get
                Return _pageNumber
            End Get
        End Property

        ''' <summary>Stops the run after the current FetchData; the pages laid out so far stay.</summary>
        Public Sub Cancel()
            _cancelled = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Run()
            Dim layout As New ReportLayout(Me)
            Document.Pages.Clear()
            _cancelled = False
            _pageNumber = 0
            Fields.Clear()
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            Do
                Dim e As New FetchEventArgs
                RaiseEvent FetchData(Me, e)
                If _cancelled OrElse e.EOF Then Exit Do
                layout.AddRecord()
            Loop
            layout.Finish()
        End Sub

        Friend Sub StartPage()
            _pageNumber += 1
            RaiseEvent PageStart(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
