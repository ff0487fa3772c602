' Stand-in for the Infragistics UltraLabel: a WinForms Label that takes its colours and text
' alignment from an Appearance.

Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label

        Private _appearance As New Infragistics.Win.Appearance()

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                Return _appearance
            End Get
            Set(value As Infragistics.Win.Appearance)
                _appearance = If(value, New Infragistics.Win.Appearance())
                If Not _appearance.BackColor.IsEmpty Then BackColor = _appearance.BackColor
                If Not _appearance.ForeColor.IsEmpty Then ForeColor = _appearance.ForeColor
                TextAlign = _appearance.ContentAlignment(TextAlign)
            End Set
        End Property

    End Class

End Namespace
