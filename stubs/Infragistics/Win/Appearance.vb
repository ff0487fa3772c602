' Stand-in for the Infragistics Appearance object: it holds the look (colours, font, alignment) that
' the designers set, and the stand-in controls copy it onto their WinForms parts.

Namespace Infragistics.Win

    Public Class Appearance

        Private ReadOnly _fontData As New FontData()

        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackGradientStyle As GradientStyle = GradientStyle.None
        Public Property ForeColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property TextHAlignAsString As String = ""
        Public Property TextVAlignAsString As String = ""
        Public Property ThemedElementAlpha As Alpha = Alpha.Default

        Public ReadOnly Property FontData As FontData
            Get
                Return _fontData
            End Get
        End Property

        ''' <summary>The content alignment that the two alignment strings name (Left/Center/Right, Top/Middle/Bottom).</summary>
        Friend Function ContentAlignment(fallback As System.Drawing.ContentAlignment) As System.Drawing.ContentAlignment
            If TextHAlignAsString = "" And TextVAlignAsString = "" Then Return fallback
            Dim v As String = If(TextVAlignAsString = "", "Middle", TextVAlignAsString)
            Dim h As String = If(TextHAlignAsString = "", "Left", TextHAlignAsString)
            Return CType([Enum].Parse(GetType(System.Drawing.ContentAlignment), v & h, True), System.Drawing.ContentAlignment)
        End Function

        ''' <summary>The font that FontData describes, built on base; Nothing when it sets nothing.</summary>
        Friend Function Font(base As Font) As Font
            With _fontData
                If .Name = "" And .SizeInPoints = 0 And .BoldAsString = "" Then Return Nothing
                Dim style As FontStyle = If(String.Equals(.BoldAsString, "True", StringComparison.OrdinalIgnoreCase), FontStyle.Bold, FontStyle.Regular)
                Return New Font(If(.Name = "", base.FontFamily.Name, .Name), If(.SizeInPoints = 0, base.SizeInPoints, .SizeInPoints), style, GraphicsUnit.Point)
            End With
        End Function

    End Class

    Public Class FontData
        Public Property Name As String = ""
        Public Property SizeInPoints As Single
        Public Property BoldAsString As String = ""
    End Class

End Namespace
