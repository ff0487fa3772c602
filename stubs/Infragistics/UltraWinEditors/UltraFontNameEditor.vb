' Stand-in for the Infragistics UltraFontNameEditor: a WinForms ComboBox whose list holds the names of
' the installed fonts; Text is the chosen or typed name.

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraFontNameEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private _dropDownStyle As Infragistics.Win.DropDownStyle = Infragistics.Win.DropDownStyle.Default

        Public Sub New()
            For Each family As FontFamily In FontFamily.Families
                Items.Add(family.Name)
            Next
        End Sub

        Public Property DisplayStyle As EmbeddableElementDisplayStyle

        Public Shadows Property DropDownStyle As Infragistics.Win.DropDownStyle
            Get
                Return _dropDownStyle
            End Get
            Set(value As Infragistics.Win.DropDownStyle)
                _dropDownStyle = value
                MyBase.DropDownStyle = If(value = Infragistics.Win.DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
