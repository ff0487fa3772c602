' Stand-in for GrapeCity ActiveReports' section exports: writes the pages of a section document as
' PDF (through the iTextSharp.LGPLv2.Core package, with its built-in standard fonts), as HTML (one
' absolutely placed block a page) and as RTF (one positioned paragraph a text, a page break a page).
Imports System.IO
Imports System.Text
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.Export.Pdf.Section

    Public Enum PdfVersion
        Pdf11 = 0
        Pdf12 = 1
        Pdf13 = 2
        Pdf14 = 3
        Pdf15 = 4
        Pdf16 = 5
        Pdf17 = 6
    End Enum

    Public Class PdfExport
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' NeverEmbedFonts is never read. This stub draws all text in the built-in PDF fonts and
        ''' embeds none, whereas ActiveReports embeds the TrueType fonts a report uses unless they
        ''' are named in this list.
        ''' </summary>
        Public Property NeverEmbedFonts As String = ""
        Public Property Pagination As Boolean = True
        Public Property Version As PdfVersion = PdfVersion.Pdf15

        Public Sub Export(document As SectionDocument, filePath As String)
            Const Pt As Single = 72
            Dim first As Page = If(document.Pages.Count > 0, document.Pages(0), New Page With {.Width = 8.5!, .Height = 11})
            Dim doc As New iTextSharp.text.Document(New iTextSharp.text.Rectangle(first.Width * Pt, first.Height * Pt), 0, 0, 0, 0)
            Using fs As New FileStream(filePath, FileMode.Create)
                Dim writer As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, fs)
                writer.PdfVersion = CChar((Version + 1).ToString())
                doc.Open()
                Dim cb As iTextSharp.text.pdf.PdfContentByte = writer.DirectContent
                For n As Integer = 0 To document.Pages.Count - 1
                    Dim p As Page = document.Pages(n)
                    If n > 0 Then
                        doc.SetPageSize(New iTextSharp.text.Rectangle(p.Width * Pt, p.Height * Pt))
                        doc.NewPage()
                    End If
                    ' PDF measures from the bottom left; the pages measure from the top left.
                    Dim top As Single = p.Height * Pt
                    For Each item As PageItem In p.Items
                        Dim x As Single = item.X * Pt, y As Single = top - item.Y * Pt
                        Dim w As Single = item.Width * Pt, h As Single = item.Height * Pt
                        Select Case item.Kind
                            Case PageItemKind.Box
                                Fill(cb, item.BackColor, x, y - h, w, h)
                            Case PageItemKind.Line
                                cb.SetRgbColorStroke(item.ForeColor.R, item.ForeColor.G, item.ForeColor.B)
                                cb.SetLineWidth(item.LineWeight)
                                cb.MoveTo(x, y)
                                cb.LineTo(x + w, y - h)
                                cb.Stroke()
                            Case PageItemKind.Text
                                If item.BackColor.A > 0 Then Fill(cb, item.BackColor, x, y - h, w, h)
                                Dim bf As iTextSharp.text.pdf.BaseFont = StandardFont(item)
                                Dim size As Single = item.Font.SizeInPoints
                                Dim lineHeight As Single = item.Font.GetHeight(Pt)
                                cb.BeginText()
                                cb.SetFontAndSize(bf, size)
                                cb.SetRgbColorFill(item.ForeColor.R, item.ForeColor.G, item.ForeColor.B)
                                For i As Integer = 0 To item.Lines.Length - 1
                                    Dim baseline As Single = y - i * lineHeight - size
                                    Select Case item.Alignment
                                        Case TextAlignment.Center
                                            cb.ShowTextAligned(iTextSharp.text.Element.ALIGN_CENTER, item.Lines(i), x + w / 2, baseline, 0)
                                        Case TextAlignment.Right
                                            cb.ShowTextAligned(iTextSharp.text.Element.ALIGN_RIGHT, item.Lines(i), x + w, baseline, 0)
                                        Case Else
                                            cb.ShowTextAligned(iTextSharp.text.Element.ALIGN_LEFT, item.Lines(i), x, baseline, 0)
                                    End Select
                                Next
                                cb.EndText()
                        End Select
                    Next
                Next
                If document.Pages.Count = 0 Then cb.SetLiteral(" ")
                doc.Close()
            End Using
        End Sub

        Private Shared Sub Fill(cb As iTextSharp.text.pdf.PdfContentByte, c As Color, x As Single, y As Single, w As Single, h As Single)
            cb.SetRgbColorFill(c.R, c.G, c.B)
            cb.Rectangle(x, y, w, h)
            cb.Fill()
        End Sub

        ''' <summary>The built-in font nearest to a font: Times for serif families, Courier for
        ''' fixed-pitch ones, Helvetica for the rest, in its bold and italic forms.</summary>
        Private Shared Function StandardFont(item As PageItem) As iTextSharp.text.pdf.BaseFont
            Dim name As String = item.FontName.ToLowerInvariant()
            Dim bold As Boolean = item.Font.Bold, italic As Boolean = item.Font.Italic
            Dim fontName As String
            If name.Contains("times") OrElse name.Contains("serif") AndAlso Not name.Contains("sans") Then
                fontName = If(bold And italic, "Times-BoldItalic", If(bold, "Times-Bold", If(italic, "Times-Italic", "Times-Roman")))
            ElseIf name.Contains("courier") OrElse name.Contains("mono") Then
                fontName = If(bold And italic, "Courier-BoldOblique", If(bold, "Courier-Bold", If(italic, "Courier-Oblique", "Courier")))
            Else
                fontName = If(bold And italic, "Helvetica-BoldOblique", If(bold, "Helvetica-Bold", If(italic, "Helvetica-Oblique", "Helvetica")))
            End If
            Return iTextSharp.text.pdf.BaseFont.CreateFont(fontName, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED)
        End Function
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Export.Html.Section

    Public Class HtmlExport
        Inherits System.ComponentModel.Component

        Public Property Pagination As Boolean = True
        Public Property Title As String = ""

        Public Sub Export(document As SectionDocument, filePath As String)
            Dim sb As New StringBuilder
            sb.AppendLine("<!DOCTYPE html>")
            sb.AppendLine("<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(Title) & "</title></head>")
            sb.AppendLine("<body style=""background:#888"">")
            For Each p As Page In document.Pages
                sb.AppendLine(String.Format(Globalization.CultureInfo.InvariantCulture,
                    "<div class=""page"" style=""position:relative;background:white;margin:12px auto;width:{0}in;height:{1}in"">", p.Width, p.Height))
                For Each item As PageItem In p.Items
                    Dim css As String = String.Format(Globalization.CultureInfo.InvariantCulture,
                        "position:absolute;left:{0}in;top:{1}in;width:{2}in;height:{3}in", item.X, item.Y, item.Width, item.Height)
                    Select Case item.Kind
                        Case PageItemKind.Box
                            sb.AppendLine("<div style=""" & css & ";background:" & ColorTranslator.ToHtml(item.BackColor) & """></div>")
                        Case PageItemKind.Line
                            sb.AppendLine("<div style=""" & css & ";height:0;border-top:" & item.LineWeight.ToString(Globalization.CultureInfo.InvariantCulture) & "pt solid " & ColorTranslator.ToHtml(item.ForeColor) & """></div>")
                        Case PageItemKind.Text
                            If item.BackColor.A > 0 Then css &= ";background:" & ColorTranslator.ToHtml(item.BackColor)
                            css &= ";white-space:pre;overflow:hidden;color:" & ColorTranslator.ToHtml(item.ForeColor) &
                                ";font-family:'" & item.FontName & "';font-size:" & item.Font.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "pt" &
                                If(item.Font.Bold, ";font-weight:bold", "") & If(item.Font.Italic, ";font-style:italic", "") &
                                ";text-align:" & item.Alignment.ToString().ToLowerInvariant()
                            sb.AppendLine("<div style=""" & css & """>" & String.Join("<br>", item.Lines.Select(Function(l) Net.WebUtility.HtmlEncode(l))) & "</div>")
                    End Select
                Next
                sb.AppendLine("</div>")
            Next
            sb.AppendLine("</body></html>")
            File.WriteAllText(filePath, sb.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Export.Word.Section

    Public Class RtfExport
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' EnableShapes is never read. This stub writes only text items and drops boxes and lines,
        ''' whereas ActiveReports also exports shapes and lines when this is set.
        ''' </summary>
        Public Property EnableShapes As Boolean
        Public Property Pagination As Boolean = True

        Public Sub Export(document As SectionDocument, filePath As String)
            Const Twips As Single = 1440
            Dim fonts As New List(Of String), colors As New List(Of Color)
            Dim body As New StringBuilder
            For n As Integer = 0 To document.Pages.Count - 1
                Dim p As Page = document.Pages(n)
                If n > 0 Then body.Append("\page").AppendLine()
                For Each item As PageItem In p.Items
                    If item.Kind <> PageItemKind.Text OrElse item.Lines.Length = 0 Then Continue For
                    If Not fonts.Contains(item.FontName) Then fonts.Add(item.FontName)
                    If Not colors.Contains(item.ForeColor) Then colors.Add(item.ForeColor)
                    body.AppendFormat("\pard\pvpg\phpg\posx{0}\posy{1}\absw{2}\absh-{3}{4}\f{5}\fs{6}\cf{7}{8}{9} ",
                        CInt(item.X * Twips), CInt(item.Y * Twips), Math.Max(1, CInt(item.Width * Twips)), Math.Max(1, CInt(item.Height * Twips)),
                        If(item.Alignment = TextAlignment.Center, "\qc", If(item.Alignment = TextAlignment.Right, "\qr", "\ql")),
                        fonts.IndexOf(item.FontName), CInt(item.Font.SizeInPoints * 2), colors.IndexOf(item.ForeColor) + 1,
                        If(item.Font.Bold, "\b", "\b0"), If(item.Font.Italic, "\i", "\i0"))
                    body.Append(String.Join("\line ", item.Lines.Select(AddressOf Escape))).Append("\par").AppendLine()
                Next
            Next
            Dim first As Page = If(document.Pages.Count > 0, document.Pages(0), New Page With {.Width = 8.5!, .Height = 11})
            Dim sb As New StringBuilder
            sb.Append("{\rtf1\ansi\deff0{\fonttbl")
            For i As Integer = 0 To fonts.Count - 1
                sb.AppendFormat("{{\f{0} {1};}}", i, Escape(fonts(i)))
            Next
            sb.Append("}{\colortbl;")
            For Each c As Color In colors
                sb.AppendFormat("\red{0}\green{1}\blue{2};", c.R, c.G, c.B)
            Next
            sb.AppendFormat("}}\paperw{0}\paperh{1}\margl0\margr0\margt0\margb0", CInt(first.Width * Twips), CInt(first.Height * Twips)).AppendLine()
            sb.Append(body).Append("}")
            File.WriteAllText(filePath, sb.ToString(), Encoding.ASCII)
        End Sub

        Private Shared Function Escape(s As String) As String
            Dim sb As New StringBuilder
            For Each ch As Char In s
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                    Case Else
                        If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                End Select
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
