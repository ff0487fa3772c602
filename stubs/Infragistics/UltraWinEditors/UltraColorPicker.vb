' Stand-in for the Infragistics UltraColorPicker: shows a colour swatch and its name; a click opens a
' ColorDialog, and a new colour raises ColorChanged.

Namespace Infragistics.Win.UltraWinEditors

    Public Class UltraColorPicker
        Inherits Control
        Implements ISupportInitialize

        Private _color As Color = Color.Black
        Private _initializing As Boolean

        Public Event ColorChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Cursor = Cursors.Hand
        End Sub

        Public Property BorderStyle As UIElementBorderStyle

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                If value = _color Then Return
                _color = value
                Text = If(value.IsNamedColor, value.Name, String.Format("{0}, {1}, {2}", value.R, value.G, value.B))
                Invalidate()
                ' The designer's first colour is no change.
                If Not _initializing Then RaiseEvent ColorChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' The Infragistics picker drops down its own colour palette on a click instead of the
        ''' WinForms dialog used here.
        ''' </summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Using dlg As New ColorDialog()
                dlg.Color = _color
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then Color = dlg.Color
            End Using
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(If(Enabled, SystemColors.Window, SystemColors.Control))
            Dim swatch As New Rectangle(1, 1, Math.Max(Height * 2, 12), Height - 3)
            Using b As New SolidBrush(_color)
                e.Graphics.FillRectangle(b, swatch)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, swatch)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(swatch.Right + 4, 0, Width - swatch.Right - 4, Height), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            ' Here every style other than None draws the same single solid grey line, while the
            ' Infragistics control draws each UIElementBorderStyle in its own way.
            If BorderStyle <> UIElementBorderStyle.None Then ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
        End Sub

    End Class

End Namespace
