' Stand-in for GrapeCity ActiveReports' page layout: places the report's bands on pages. Group
' headers print when their DataField's value changes (an outer break breaks the inner groups too)
' and, with RepeatStyle.All, again at the top of each new column; a record's new headers are kept
' with its detail. Group footers are not laid out.
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports

    Friend Class ReportLayout
        Private ReadOnly _report As SectionReport
        Private _header As PageHeader, _footer As PageFooter, _detail As Detail
        Private ReadOnly _groups As New List(Of GroupHeader)
        Private _lastValues() As Object
        Private _firstRecord As Boolean = True
        Private _page As Page
        Private _column As Integer, _y As Single, _contentTop As Single, _columnUsed As Boolean
        Private ReadOnly _pageCountItems As New List(Of PageItem)
        Private Shared ReadOnly Measurer As Graphics = Graphics.FromImage(New Bitmap(1, 1))

        Private Class Band
            Public Height As Single
            Public Items As New List(Of PageItem)
        End Class

        Public Sub New(report As SectionReport)
            _report = report
        End Sub

        Private ReadOnly Property Settings As PageSettings
            Get
                Return _report.PageSettings
            End Get
        End Property

        Private ReadOnly Property ColumnCount As Integer
            Get
                Return If(_detail Is Nothing, 1, Math.Max(1, _detail.ColumnCount))
            End Get
        End Property

        Private ReadOnly Property ColumnWidth As Single
            Get
                Dim spacing As Single = If(_detail Is Nothing, 0, _detail.ColumnSpacing)
                Return (_report.PrintWidth - (ColumnCount - 1) * spacing) / ColumnCount
            End Get
        End Property

        Private ReadOnly Property ContentBottom As Single
            Get
                Dim f As Single = If(_footer IsNot Nothing AndAlso _footer.Visible, _footer.Height, 0)
                Return Settings.PaperHeight - Settings.Margins.Bottom - f
            End Get
        End Property

        Private Sub FindSections()
            If _lastValues IsNot Nothing Then Return
            For Each s As Section In _report.Sections
                If TypeOf s Is PageHeader Then _header = s
                If TypeOf s Is PageFooter Then _footer = s
                If TypeOf s Is Detail Then _detail = s
                If TypeOf s Is GroupHeader Then _groups.Add(s)
            Next
            ReDim _lastValues(_groups.Count)
        End Sub

        Public Sub AddRecord()
            FindSections()
            If _page Is Nothing Then NewPage(0)
            ' The first group whose value changed; it and the groups inside it print their headers.
            Dim breakAt As Integer = _groups.Count
            For i As Integer = 0 To _groups.Count - 1
                Dim v As Object = FieldValue(_groups(i).DataField)
                If _firstRecord OrElse Not Object.Equals(v, _lastValues(i)) Then
                    breakAt = Math.Min(breakAt, i)
                End If
                _lastValues(i) = v
            Next
            _firstRecord = False
            Dim bands As New List(Of Band)
            For i As Integer = breakAt To _groups.Count - 1
                If _groups(i).Visible Then
                    _groups(i).RaiseFormat()
                    bands.Add(MakeBand(_groups(i), ColumnWidth))
                End If
            Next
            If _detail IsNot Nothing AndAlso _detail.Visible Then
                Dim designed As Single = _detail.Height
                _detail.RaiseFormat()
                Dim h As Single = BandHeight(_detail, ColumnWidth)
                _detail.Height = h
                _detail.RaiseBeforePrint()
                bands.Add(MakeBand(_detail, ColumnWidth, h))
                _detail.Height = designed
            End If
            Dim total As Single = bands.Sum(Function(b) b.Height)
            If _columnUsed AndAlso _y + total > ContentBottom Then NextColumn(breakAt)
            For Each b As Band In bands
                ' A band taller than an empty column's free space is placed whole and runs past
                ' ContentBottom. ActiveReports splits a grown detail across pages unless
                ' KeepTogether is set.
                If _columnUsed AndAlso _y + b.Height > ContentBottom Then NextColumn(_groups.Count)
                Place(b, ColumnLeft())
                _columnUsed = True
            Next
        End Sub

        Public Sub Finish()
            FindSections()
            If _page Is Nothing Then NewPage(0)
            FinishPage()
            For Each item As PageItem In _pageCountItems
                item.Lines = {_report.Document.Pages.Count.ToString()}
            Next
        End Sub

        Private Function ColumnLeft() As Single
            Dim spacing As Single = If(_detail Is Nothing, 0, _detail.ColumnSpacing)
            Return Settings.Margins.Left + _column * (ColumnWidth + spacing)
        End Function

        Private Sub NewPage(continuing As Integer)
            _report.StartPage()
            _page = New Page With {.Width = Settings.PaperWidth, .Height = Settings.PaperHeight}
            _report.Document.Pages.Add(_page)
            _column = 0
            _y = Settings.Margins.Top
            If _header IsNot Nothing AndAlso _header.Visible Then
                _header.RaiseFormat()
                Place(MakeBand(_header, _report.PrintWidth), Settings.Margins.Left)
            End If
            _contentTop = _y
            RepeatHeaders(continuing)
        End Sub

        Private Sub FinishPage()
            If _footer Is Nothing OrElse Not _footer.Visible Then Return
            _footer.RaiseFormat()
            _y = Settings.PaperHeight - Settings.Margins.Bottom - _footer.Height
            Place(MakeBand(_footer, _report.PrintWidth, _footer.Height), Settings.Margins.Left)
        End Sub

        ''' <summary>Moves to the next column, or to a new page after the last one, and repeats there
        ''' the headers of the groups before index continuing (those that did not just break).</summary>
        Private Sub NextColumn(continuing As Integer)
            _column += 1
            If _column >= ColumnCount Then
                FinishPage()
                NewPage(continuing)
            Else
                _y = _contentTop
                RepeatHeaders(continuing)
            End If
        End Sub

        Private Sub RepeatHeaders(continuing As Integer)
            _columnUsed = False
            If _firstRecord Then Return
            For i As Integer = 0 To Math.Min(continuing, _groups.Count) - 1
                ' Only RepeatStyle.All repeats here. ActiveReports also repeats a header set to
                ' OnPage at each new page and one set to OnColumn at each new column, which this
                ' stub never does.
                If _groups(i).Visible AndAlso _groups(i).RepeatStyle = RepeatStyle.All Then
                    Place(MakeBand(_groups(i), ColumnWidth), ColumnLeft())
                End If
            Next
        End Sub

        Private Sub Place(b As Band, left As Single)
            For Each item As PageItem In b.Items
                item.X += left
                item.Y += _y
                _page.Items.Add(item)
            Next
            _y += b.Height
        End Sub

        Private Function FieldValue(name As String) As Object
            If String.IsNullOrEmpty(name) OrElse Not _report.Fields.Contains(name) Then Return Nothing
            Dim v As Object = _report.Fields(name).Value
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Function

        Private Function ControlText(c As TextControlBase) As String
            If Not String.IsNullOrEmpty(c.DataField) AndAlso _report.Fields.Contains(c.DataField) Then
                Return If(FieldValue(c.DataField), "").ToString()
            End If
            Return If(c.Text, "")
        End Function

        Private Shared Function LineHeight(f As Font) As Single
            Return f.GetHeight(Measurer.DpiY) / Measurer.DpiY
        End Function

        Private Shared Function TextWidth(s As String, f As Font) As Single
            Return Measurer.MeasureString(s, f, PointF.Empty, StringFormat.GenericTypographic).Width / Measurer.DpiX
        End Function

        ''' <summary>Breaks text into the lines that fit width: at line breaks when MultiLine, at spaces
        ''' with WordWrap; a line that still does not fit is cut (clipped).</summary>
        Friend Shared Function BreakLines(text As String, c As TextControlBase, width As Single) As String()
            If text = "" Then Return New String() {}
            Dim paragraphs() As String = If(c.MultiLine, text.Replace(vbCrLf, vbLf).Split(CChar(vbLf)), {text.Replace(vbCrLf, " ").Replace(vbLf, " ")})
            Dim result As New List(Of String)
            For Each p As String In paragraphs
                If c.WrapMode = WrapMode.WordWrap AndAlso TextWidth(p, c.Font) > width Then
                    Dim line As String = ""
                    For Each word As String In p.Split(" "c)
                        Dim tryLine As String = If(line = "", word, line & " " & word)
                        If line <> "" AndAlso TextWidth(tryLine, c.Font) > width Then
                            result.Add(line)
                            line = word
                        Else
                            line = tryLine
                        End If
                    Next
                    result.Add(line)
                Else
                    result.Add(p)
                End If
            Next
            For i As Integer = 0 To result.Count - 1
                Dim s As String = result(i)
                Do While s.Length > 0 AndAlso TextWidth(s, c.Font) > width
                    s = s.Substring(0, s.Length - 1)
                Loop
                result(i) = s
            Next
            Return result.ToArray()
        End Function

        ''' <summary>The height a text control needs: grown to its lines (CanGrow), or none when empty
        ''' (CanShrink).</summary>
        Private Function ControlHeight(c As TextControlBase, lines() As String) As Single
            Dim needed As Single = lines.Length * LineHeight(c.Font)
            If c.CanGrow AndAlso needed > c.Height Then Return needed
            If c.CanShrink AndAlso lines.Length = 0 Then Return 0
            Return c.Height
        End Function

        ''' <summary>A section's height: its designed height, shrunk (CanShrink) or grown (CanGrow) to
        ''' the bottom of its visible text and lines; shapes follow the section and do not size it.</summary>
        Private Function BandHeight(s As Section, width As Single) As Single
            Dim bottom As Single = 0
            For Each c As ARControl In s.Controls
                If Not c.Visible Then Continue For
                If TypeOf c Is TextControlBase Then
                    Dim t As TextControlBase = c
                    bottom = Math.Max(bottom, c.Top + ControlHeight(t, BreakLines(ControlText(t), t, t.Width)))
                ElseIf TypeOf c Is Line Then
                    bottom = Math.Max(bottom, c.Top + c.Height)
                End If
            Next
            Dim h As Single = s.Height
            If s.CanShrink AndAlso bottom < h Then h = bottom
            If s.CanGrow AndAlso bottom > h Then h = bottom
            Return h
        End Function

        Private Function MakeBand(s As Section, width As Single, Optional height As Single = -1) As Band
            Dim b As New Band With {.Height = If(height >= 0, height, BandHeight(s, width))}
            If s.BackColor.A > 0 AndAlso b.Height > 0 Then
                b.Items.Add(New PageItem With {.Kind = PageItemKind.Box, .Width = width, .Height = b.Height, .BackColor = s.BackColor})
            End If
            For Each c As ARControl In s.Controls
                If Not c.Visible Then Continue For
                If TypeOf c Is Shape Then
                    Dim sh As Shape = c
                    If sh.BackColor.A > 0 AndAlso c.Width > 0 AndAlso c.Height > 0 Then
                        b.Items.Add(New PageItem With {.Kind = PageItemKind.Box, .X = c.Left, .Y = c.Top, .Width = c.Width, .Height = c.Height, .BackColor = sh.BackColor})
                    End If
                ElseIf TypeOf c Is Line Then
                    Dim ln As Line = c
                    b.Items.Add(New PageItem With {.Kind = PageItemKind.Line, .X = c.Left, .Y = c.Top, .Width = c.Width, .Height = c.Height, .ForeColor = ln.LineColor, .LineWeight = ln.LineWeight})
                ElseIf TypeOf c Is TextControlBase Then
                    Dim t As TextControlBase = c
                    Dim lines() As String = BreakLines(ControlText(t), t, t.Width)
                    Dim item As New PageItem With {.Kind = PageItemKind.Text, .X = c.Left, .Y = c.Top, .Width = c.Width,
                        .Height = ControlHeight(t, lines), .Lines = lines, .Font = t.Font, .ForeColor = t.ForeColor,
                        .BackColor = t.BackColor, .Alignment = t.Alignment}
                    b.Items.Add(item)
                    ' Only PageCount is filled in later. Other summary types, such as Sum, print
                    ' the bound field's current value as it is, whereas ActiveReports computes the
                    ' summary.
                    If TypeOf t Is TextBox AndAlso CType(t, TextBox).SummaryType = SummaryType.PageCount Then _pageCountItems.Add(item)
                End If
            Next
            Return b
        End Function

    End Class

End Namespace
