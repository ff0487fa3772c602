' Stand-in for the GrapeCity ActiveReports section report model (sections, controls and the enums
' that the report designer sets). Only the members that SongListGenerator's arBook calls or sets.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.SectionReportModel

    ''' <summary>
    ''' Only None and PageCount are given in this stub, while the ActiveReports enum also has
    ''' GrandTotal, SubTotal and PageTotal.
    ''' </summary>
    Public Enum SummaryType
        None = 0
        PageCount = 1
    End Enum

    Public Enum GroupKeepTogether
        None = 0
        FirstDetail = 1
        All = 2
    End Enum

    Public Enum RepeatStyle
        None = 0
        All = 1
    End Enum

    Public Enum SizeModes
        Clip = 0
        Stretch = 1
        Zoom = 2
    End Enum

    ''' <summary>A control placed on a section; positions and sizes are in inches.</summary>
    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property DataField As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Text control base: font, colours and alignment come from Style until set directly.</summary>
    Public MustInherit Class TextControlBase
        Inherits ARControl

        Private _style As String = ""
        Public Property Text As String = ""
        Public Property MultiLine As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property Font As Font = New Font("Arial", 10)
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property Alignment As TextAlignment = TextAlignment.Left
        Public Property WrapMode As WrapMode = WrapMode.WordWrap

        ''' <summary>A CSS-like list ("font-family: Arial; font-size: 9pt; ..."): sets the font, colours,
        ''' alignment and wrapping it names.</summary>
        Public Property Style As String
            Get
                Return _style
            End Get
            Set(value As String)
                _style = If(value, "")
                Dim family As String = Font.FontFamily.Name, size As Single = Font.SizeInPoints
                Dim fs As FontStyle = FontStyle.Regular
                For Each part As String In _style.Split(";"c)
                    Dim i As Integer = part.IndexOf(":"c)
                    If i < 0 Then Continue For
                    Dim key As String = part.Substring(0, i).Trim().ToLowerInvariant()
                    Dim v As String = part.Substring(i + 1).Trim()
                    Select Case key
                        Case "font-family" : family = v
                        Case "font-size" : Single.TryParse(v.Replace("pt", ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, size)
                        Case "font-weight" : If v = "bold" Then fs = fs Or FontStyle.Bold
                        Case "font-style" : If v = "italic" Then fs = fs Or FontStyle.Italic
                        Case "color" : ForeColor = Color.FromName(v)
                        Case "background-color" : BackColor = Color.FromName(v)
                        Case "text-align"
                            Select Case v
                                Case "center" : Alignment = TextAlignment.Center
                                Case "right" : Alignment = TextAlignment.Right
                                Case Else : Alignment = TextAlignment.Left
                            End Select
                        Case "white-space" : If v = "nowrap" Then WrapMode = WrapMode.NoWrap
                    End Select
                Next
                Font = New Font(family, size, fs, GraphicsUnit.Point)
            End Set
        End Property
    End Class

    Public Class Label
        Inherits TextControlBase
        Public Property HyperLink As String
    End Class

    Public Class TextBox
        Inherits TextControlBase
        Public Property SummaryType As SummaryType = SummaryType.None
    End Class

    Public Class Line
        Inherits ARControl
        Public Property LineWeight As Single = 1
        Public Property LineColor As Color = Color.Black
        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
    End Class

    Public Class Shape
        Inherits ARControl
        Public Property BackColor As Color = Color.Transparent
        Public Property LineColor As Color = Color.Black
        Public Property RoundingRadius As Single
    End Class

    Public Class ControlCollection
        Inherits List(Of ARControl)
    End Class

    ''' <summary>A band of the report; Format is raised before its height is settled, BeforePrint after.</summary>
    Public MustInherit Class Section
        Public Property Name As String = ""
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property KeepTogether As Boolean
        Public Property BackColor As Color = Color.Transparent
        Public ReadOnly Property Controls As New ControlCollection
        Public Event Format As EventHandler
        Public Event BeforePrint As EventHandler

        Friend Sub RaiseFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseBeforePrint()
            RaiseEvent BeforePrint(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
        Public Property ColumnCount As Integer = 1
        Public Property ColumnSpacing As Single
    End Class

    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String
        Public Property RepeatStyle As RepeatStyle = RepeatStyle.None
        Public Property GroupKeepTogether As GroupKeepTogether = GroupKeepTogether.None
        Public Property ColumnGroupKeepTogether As Boolean
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class SectionCollection
        Inherits List(Of Section)
    End Class

End Namespace
