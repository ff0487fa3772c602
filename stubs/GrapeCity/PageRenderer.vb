' Stand-in for GrapeCity ActiveReports' page drawing: paints one laid-out page on a Graphics (the
' viewer's), at the given dots per inch.
Namespace GrapeCity.ActiveReports.Document.Section

    Friend Module PageRenderer

        Friend Sub Draw(g As Graphics, p As Page, dpi As Single)
            For Each item As PageItem In p.Items
                Dim r As New RectangleF(item.X * dpi, item.Y * dpi, item.Width * dpi, item.Height * dpi)
                Select Case item.Kind
                    Case PageItemKind.Box
                        Using b As New SolidBrush(item.BackColor)
                            g.FillRectangle(b, r)
                        End Using
                    Case PageItemKind.Line
                        Using pen As New Pen(item.ForeColor, Math.Max(1, item.LineWeight * dpi / 72))
                            g.DrawLine(pen, r.Left, r.Top, r.Right, r.Bottom)
                        End Using
                    Case PageItemKind.Text
                        If item.BackColor.A > 0 Then
                            Using b As New SolidBrush(item.BackColor)
                                g.FillRectangle(b, r)
                            End Using
                        End If
                        Dim lineHeight As Single = item.Font.GetHeight(dpi)
                        Dim sf As New StringFormat(StringFormat.GenericTypographic)
                        sf.Alignment = If(item.Alignment = TextAlignment.Center, StringAlignment.Center, If(item.Alignment = TextAlignment.Right, StringAlignment.Far, StringAlignment.Near))
                        Using b As New SolidBrush(item.ForeColor), f As New Font(item.Font.FontFamily, item.Font.SizeInPoints * dpi / 72, item.Font.Style, GraphicsUnit.Pixel)
                            For i As Integer = 0 To item.Lines.Length - 1
                                g.DrawString(item.Lines(i), f, b, New RectangleF(r.X, r.Y + i * lineHeight, r.Width, lineHeight), sf)
                            Next
                        End Using
                End Select
            Next
        End Sub

    End Module

End Namespace
