' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' Printing through System.Drawing.Printing: page settings, page breaks and counts, the page
' header and footer codes, preview and print.
'
' Sizes on paper are in 1/100 inch. A sheet pixel is taken as 1/96 inch, so at ZoomFactor z one
' pixel prints as z * 100 / 96. Frozen rows and columns are repeated on every page; pages run
' down the rows first, then across the columns.

Imports System.Drawing.Printing

Namespace FarPoint.Win.Spread

    ''' <summary>How a sheet prints.</summary>
    Public Class PrintInfo
        Public Property PaperSize As PaperSize
        Public Property Printer As String = String.Empty
        Public Property ZoomFactor As Single = 1
        Public Property Orientation As PrintOrientation
        Public Property ShowPrintDialog As Boolean
        Public Property Preview As Boolean
        ''' <summary>Colours the /cl"n" header code picks from.</summary>
        Public Property Colors As Color()
        ''' <summary>Header text with codes: /l /c /r sections, /p page, /pc page count, /ds date,
        ''' /fn"font" /fz"size" /fb1 /fi1 /fu1 style, /cl"n" colour, // a slash.</summary>
        Public Property Header As String = String.Empty
        Public Property Footer As String = String.Empty
        Public ReadOnly Property Margin As New PrintMargin()
    End Class

    ''' <summary>Page margins in 1/100 inch.</summary>
    Public Class PrintMargin
        Public Property Top As Integer = 50
        Public Property Left As Integer = 50
        Public Property Right As Integer = 50
        Public Property Bottom As Integer = 50
    End Class

    Partial Public Class FpSpread

        Private _previewDialog As PrintPreviewDialog

        ''' <summary>The window PrintSheet shows the preview in.</summary>
        Public Sub SetPrintPreview(dialog As PrintPreviewDialog)
            _previewDialog = dialog
        End Sub

        ''' <summary>First column of every printed page after the first one.</summary>
        Public Function GetColumnPageBreaks(sheetIndex As Integer) As Integer()
            Return New PrintPager(Me, SheetAt(sheetIndex)).ColumnBreaks()
        End Function

        ''' <summary>First row of every printed page after the first one.</summary>
        Public Function GetRowPageBreaks(sheetIndex As Integer) As Integer()
            Return New PrintPager(Me, SheetAt(sheetIndex)).RowBreaks()
        End Function

        Public Function GetPrintPageCount(sheetIndex As Integer) As Integer
            Return New PrintPager(Me, SheetAt(sheetIndex)).PageCount
        End Function

        Private Function SheetAt(index As Integer) As SheetView
            If index >= 0 AndAlso index < _sheets.Count Then Return _sheets(index)
            Return ActiveSheet
        End Function

        ''' <summary>Prints the sheet as its PrintInfo says: preview window, print dialog, or straight.</summary>
        Public Sub PrintSheet(sheet As SheetView)
            If sheet Is Nothing Then sheet = ActiveSheet
            Dim pi = sheet.PrintInfo
            Using doc As New PrintDocument()
                doc.DocumentName = If(String.IsNullOrEmpty(sheet.SheetName), "Sheet", sheet.SheetName)
                Try
                    If Not String.IsNullOrEmpty(pi.Printer) Then doc.PrinterSettings.PrinterName = pi.Printer
                    If pi.PaperSize IsNot Nothing Then doc.DefaultPageSettings.PaperSize = pi.PaperSize
                    doc.DefaultPageSettings.Landscape = pi.Orientation = PrintOrientation.Landscape
                Catch ex As Exception
                    ' Without a usable printer the preview still lays the pages out from PrintInfo.
                End Try
                Dim pager As PrintPager = Nothing
                Dim page = 0
                Dim toPrinter = False
                Dim onMono = Type.GetType("Mono.Runtime") IsNot Nothing
                AddHandler doc.BeginPrint,
                    Sub(sender As Object, e As PrintEventArgs)
                        ' Mono leaves PrintAction unset, so the controller tells a print job from a preview.
                        toPrinter = Not doc.PrintController.IsPreview
                        If toPrinter AndAlso pi.Preview AndAlso pi.ShowPrintDialog Then
                            Using pd As New PrintDialog() With {.Document = doc, .UseEXDialog = True}
                                If pd.ShowDialog() <> DialogResult.OK Then
                                    e.Cancel = True
                                    Return
                                End If
                            End Using
                        End If
                        pager = New PrintPager(Me, sheet)
                        page = 0
                    End Sub
                AddHandler doc.QueryPageSettings,
                    Sub(sender As Object, e As QueryPageSettingsEventArgs)
                        ' Mono's preview shows the paper as given, whatever Landscape says: give it the page's shape.
                        If Not toPrinter AndAlso e.PageSettings.Landscape AndAlso onMono Then
                            e.PageSettings.PaperSize = New PaperSize(e.PageSettings.PaperSize.PaperName, e.PageSettings.PaperSize.Height, e.PageSettings.PaperSize.Width)
                            e.PageSettings.Landscape = False
                        End If
                    End Sub
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        ' libgdiplus draws a Mono print job in points whatever the page unit, and clips in
                        ' the page unit: there the page is drawn in points, scaled from 1/100 inch.
                        Dim k = If(toPrinter AndAlso onMono, 0.72F, 1.0F)
                        e.Graphics.PageUnit = If(k < 1, GraphicsUnit.Point, GraphicsUnit.Display)
                        e.Graphics.ScaleTransform(k, k)
                        Dim ox = If(toPrinter, -e.PageSettings.HardMarginX, 0.0F)
                        Dim oy = If(toPrinter, -e.PageSettings.HardMarginY, 0.0F)
                        pager.RenderPage(e.Graphics, page, ox, oy)
                        page += 1
                        e.HasMorePages = page < pager.PageCount
                    End Sub
                Dim owner = FindForm()
                If pi.Preview Then
                    Dim dlg = If(_previewDialog, New PrintPreviewDialog())
                    dlg.Document = doc
                    ' Mono's preview has a ToolBar whose own print button does not print, and it leaves
                    ' its preview controller on the document: its first button prints the document
                    ' through the standard controller, as the print button of a ToolStrip preview does.
                    Dim tb = dlg.Controls.OfType(Of ToolBar)().FirstOrDefault()
                    If tb IsNot Nothing Then AddHandler tb.ButtonClick, Sub(s, e) If e.Button Is tb.Buttons(0) Then doc.PrintController = New StandardPrintController() : doc.Print()
                    RaiseEvent PrintPreviewShowing(Me, New PrintPreviewShowingEventArgs(dlg, dlg.PrintPreviewControl))
                    dlg.ShowDialog(owner)
                    If dlg IsNot _previewDialog Then dlg.Dispose()
                ElseIf pi.ShowPrintDialog Then
                    Using pd As New PrintDialog() With {.Document = doc, .UseEXDialog = True}
                        If pd.ShowDialog(owner) = DialogResult.OK Then doc.Print()
                    End Using
                Else
                    doc.Print()
                End If
            End Using
        End Sub

    End Class

    ''' <summary>Splits a sheet into pages for its PrintInfo and draws them.</summary>
    Friend Class PrintPager
        Private Shared _defaultPaper As SizeF = SizeF.Empty

        Private ReadOnly _sp As FpSpread
        Private ReadOnly _s As SheetView
        Private ReadOnly _pi As PrintInfo
        Private ReadOnly _pageW As Single
        Private ReadOnly _pageH As Single
        Private ReadOnly _unit As Single
        Private ReadOnly _headerH As Single
        Private ReadOnly _footerH As Single
        Private ReadOnly _frozenRows As New List(Of Integer)
        Private ReadOnly _frozenCols As New List(Of Integer)
        Private ReadOnly _rowBands As New List(Of List(Of Integer))
        Private ReadOnly _colBands As New List(Of List(Of Integer))

        Friend Sub New(spread As FpSpread, sheet As SheetView)
            _sp = spread
            _s = sheet
            _pi = sheet.PrintInfo
            Dim paper = PaperOf(_pi)
            _pageW = paper.Width
            _pageH = paper.Height
            If _pi.Orientation = PrintOrientation.Landscape AndAlso _pageW < _pageH Then
                _pageW = paper.Height
                _pageH = paper.Width
            End If
            _unit = Math.Max(0.01F, _pi.ZoomFactor) * 100.0F / 96.0F
            _headerH = HeaderFooter.Height(_pi.Header, _pi)
            _footerH = HeaderFooter.Height(_pi.Footer, _pi)
            Dim m = _pi.Margin
            Dim availW = _pageW - m.Left - m.Right
            Dim availH = _pageH - m.Top - m.Bottom - _headerH - _footerH

            Dim frozenW As Single = 0, frozenH As Single = 0
            For c = 0 To Math.Min(sheet.FrozenColumnCount, sheet.ColumnCount) - 1
                If sheet.GetCol(c).Visible Then
                    _frozenCols.Add(c)
                    frozenW += sheet.ColWidthOf(c) * _unit
                End If
            Next
            For r = 0 To Math.Min(sheet.FrozenRowCount, sheet.RowCount) - 1
                If sheet.GetRow(r).Visible Then
                    _frozenRows.Add(r)
                    frozenH += sheet.RowHeightOf(r) * _unit
                End If
            Next
            Split(_colBands, Math.Min(sheet.FrozenColumnCount, sheet.ColumnCount), sheet.ColumnCount,
                  Function(c) sheet.ColWidthOf(c) * _unit, Function(c) sheet.GetCol(c).Visible,
                  Function(c) sheet.GetCol(c).PageBreak, availW - frozenW)
            ' Rows never force a page break here, so rows split only when the available height
            ' runs out. Spread's Row.PageBreak starts a new printed page before that row.
            Split(_rowBands, Math.Min(sheet.FrozenRowCount, sheet.RowCount), sheet.RowCount,
                  Function(r) sheet.RowHeightOf(r) * _unit, Function(r) sheet.GetRow(r).Visible,
                  Function(r) False, availH - frozenH)
        End Sub

        Private Shared Sub Split(bands As List(Of List(Of Integer)), first As Integer, count As Integer, size As Func(Of Integer, Single),
                                 visible As Func(Of Integer, Boolean), forced As Func(Of Integer, Boolean), avail As Single)
            Dim cur As New List(Of Integer)
            Dim acc As Single = 0
            For i = Math.Min(first, count) To count - 1
                If Not visible(i) Then Continue For
                Dim w = size(i)
                If cur.Count > 0 AndAlso (forced(i) OrElse acc + w > avail + 0.5F) Then
                    bands.Add(cur)
                    cur = New List(Of Integer)
                    acc = 0
                End If
                cur.Add(i)
                acc += w
            Next
            If cur.Count > 0 Then bands.Add(cur)
        End Sub

        ''' <summary>Paper size in 1/100 inch: PrintInfo's, else the default printer's, else A4.</summary>
        Private Shared Function PaperOf(pi As PrintInfo) As SizeF
            If pi.PaperSize IsNot Nothing AndAlso pi.PaperSize.Width > 0 AndAlso pi.PaperSize.Height > 0 Then
                Return New SizeF(pi.PaperSize.Width, pi.PaperSize.Height)
            End If
            If _defaultPaper.IsEmpty Then
                _defaultPaper = New SizeF(827, 1169)
                Try
                    Using doc As New PrintDocument()
                        Dim ps = doc.DefaultPageSettings.PaperSize
                        If ps IsNot Nothing AndAlso ps.Width > 0 AndAlso ps.Height > 0 Then _defaultPaper = New SizeF(ps.Width, ps.Height)
                    End Using
                Catch ex As Exception
                End Try
            End If
            Return _defaultPaper
        End Function

        Friend ReadOnly Property PageCount As Integer
            Get
                Return Math.Max(1, _colBands.Count) * Math.Max(1, _rowBands.Count)
            End Get
        End Property

        Friend Function ColumnBreaks() As Integer()
            Return _colBands.Skip(1).Select(Function(b) b(0)).ToArray()
        End Function

        Friend Function RowBreaks() As Integer()
            Return _rowBands.Skip(1).Select(Function(b) b(0)).ToArray()
        End Function

        ''' <summary>Draws page index (0-based) with its origin moved by (ox, oy).</summary>
        Friend Sub RenderPage(g As Graphics, index As Integer, ox As Single, oy As Single)
            Dim nRowBands = Math.Max(1, _rowBands.Count)
            Dim cb = index \ nRowBands, rb = index Mod nRowBands
            Dim cols As New List(Of Integer)(_frozenCols)
            If cb < _colBands.Count Then cols.AddRange(_colBands(cb))
            Dim rows As New List(Of Integer)(_frozenRows)
            If rb < _rowBands.Count Then rows.AddRange(_rowBands(rb))
            Dim m = _pi.Margin
            Dim x0 = m.Left + ox, y0 = m.Top + oy
            Dim contentW = _pageW - m.Left - m.Right
            HeaderFooter.Draw(g, _pi.Header, _pi, New RectangleF(x0, y0, contentW, _headerH), index + 1, PageCount)

            Dim top = y0 + _headerH
            Dim colX As New Dictionary(Of Integer, Single), rowY As New Dictionary(Of Integer, Single)
            Dim x = x0
            For Each c In cols
                colX(c) = x
                x += _s.ColWidthOf(c) * _unit
            Next
            Dim y = top
            For Each r In rows
                rowY(r) = y
                y += _s.RowHeightOf(r) * _unit
            Next
            Dim st = g.Save()
            g.SetClip(New RectangleF(x0, top, contentW + 1, _pageH - m.Bottom - _footerH + oy - top + 1))
            Dim drawn As New HashSet(Of Long)
            For Each r In rows
                For Each c In cols
                    Dim ar = r, ac = c, rs = 1, cs = 1
                    Dim sp = _s.SpanAt(r, c)
                    If sp IsNot Nothing Then
                        ar = sp.Row
                        ac = sp.Column
                        rs = sp.RowCount
                        cs = sp.ColumnCount
                    End If
                    If Not drawn.Add(ar * 65536L + ac) Then Continue For
                    ' A span block is drawn over the part of it that is on this page.
                    Dim l = Single.MaxValue, t = Single.MaxValue, rt = Single.MinValue, bt = Single.MinValue
                    For rr = ar To ar + rs - 1
                        If Not rowY.ContainsKey(rr) Then Continue For
                        For cc = ac To ac + cs - 1
                            If Not colX.ContainsKey(cc) Then Continue For
                            l = Math.Min(l, colX(cc))
                            t = Math.Min(t, rowY(rr))
                            rt = Math.Max(rt, colX(cc) + _s.ColWidthOf(cc) * _unit)
                            bt = Math.Max(bt, rowY(rr) + _s.RowHeightOf(rr) * _unit)
                        Next
                    Next
                    If rt <= l OrElse bt <= t Then Continue For
                    Dim rect = Rectangle.Round(RectangleF.FromLTRB(l, t, rt, bt))
                    _sp.DrawCell(g, _s, ar, ac, rect, _pi.ZoomFactor, _unit, True)
                Next
            Next
            g.Restore(st)
            HeaderFooter.Draw(g, _pi.Footer, _pi, New RectangleF(x0, _pageH - m.Bottom - _footerH + oy, contentW, _footerH), index + 1, PageCount)
        End Sub
    End Class

    ''' <summary>Reads and draws the header and footer codes of PrintInfo.</summary>
    Friend Module HeaderFooter

        Private Class Run
            Public Text As String
            Public Font As Font
            Public Color As Color
        End Class

        Private Function Parse(spec As String, pi As PrintInfo, page As Integer, pageCount As Integer) As List(Of Run)()
            Dim sections = {New List(Of Run), New List(Of Run), New List(Of Run)}
            If String.IsNullOrEmpty(spec) Then Return sections
            Dim sec = 0
            Dim fontName = Control.DefaultFont.Name
            Dim size As Single = 10
            Dim bold = False, italic = False, under = False
            Dim color = System.Drawing.Color.Black
            Dim sb As New System.Text.StringBuilder()
            Dim flush = Sub()
                            If sb.Length = 0 Then Return
                            Dim style = If(bold, FontStyle.Bold, FontStyle.Regular) Or If(italic, FontStyle.Italic, FontStyle.Regular) Or
                                        If(under, FontStyle.Underline, FontStyle.Regular)
                            sections(sec).Add(New Run With {.Text = sb.ToString(), .Font = New Font(fontName, Math.Max(1, size), style), .Color = color})
                            sb.Clear()
                        End Sub
            Dim i = 0
            Do While i < spec.Length
                If spec(i) <> "/"c OrElse i + 1 >= spec.Length Then
                    sb.Append(spec(i))
                    i += 1
                    Continue Do
                End If
                Dim rest = spec.Substring(i + 1)
                If rest.StartsWith("/") Then
                    sb.Append("/"c)
                    i += 2
                ElseIf rest.StartsWith("cl") Then
                    flush()
                    i += 3
                    Dim k As Integer
                    If Integer.TryParse(ReadArg(spec, i), k) AndAlso pi.Colors IsNot Nothing AndAlso k >= 0 AndAlso k < pi.Colors.Length Then color = pi.Colors(k)
                ElseIf rest.StartsWith("c") OrElse rest.StartsWith("l") OrElse rest.StartsWith("r") Then
                    flush()
                    sec = "lcr".IndexOf(rest(0))
                    i += 2
                ElseIf rest.StartsWith("pc") Then
                    sb.Append(pageCount)
                    i += 3
                ElseIf rest.StartsWith("p") Then
                    sb.Append(page)
                    i += 2
                ElseIf rest.StartsWith("ds") OrElse rest.StartsWith("dl") Then
                    sb.Append(If(rest(1) = "s"c, Date.Now.ToShortDateString(), Date.Now.ToLongDateString()))
                    i += 3
                ElseIf rest.StartsWith("ts") OrElse rest.StartsWith("tl") Then
                    sb.Append(If(rest(1) = "s"c, Date.Now.ToShortTimeString(), Date.Now.ToLongTimeString()))
                    i += 3
                ElseIf rest.StartsWith("fn") OrElse rest.StartsWith("fz") Then
                    flush()
                    i += 3
                    Dim arg = ReadArg(spec, i)
                    If rest(1) = "n"c Then
                        If arg.Length > 0 Then fontName = arg
                    Else
                        Single.TryParse(arg, size)
                    End If
                ElseIf rest.Length >= 3 AndAlso (rest.StartsWith("fb") OrElse rest.StartsWith("fi") OrElse rest.StartsWith("fu")) Then
                    flush()
                    Dim onOff = rest(2) = "1"c
                    Select Case rest(1)
                        Case "b"c : bold = onOff
                        Case "i"c : italic = onOff
                        Case Else : under = onOff
                    End Select
                    i += 4
                Else
                    sb.Append("/"c)
                    i += 1
                End If
            Loop
            flush()
            Return sections
        End Function

        ''' <summary>Reads a quoted argument (or the text up to the next slash) and moves past it.</summary>
        Private Function ReadArg(spec As String, ByRef i As Integer) As String
            If i < spec.Length AndAlso spec(i) = """"c Then
                Dim e = spec.IndexOf(""""c, i + 1)
                If e < 0 Then e = spec.Length
                Dim s = spec.Substring(i + 1, e - i - 1)
                i = Math.Min(spec.Length, e + 1)
                Return s
            End If
            Dim j = spec.IndexOf("/"c, i)
            If j < 0 Then j = spec.Length
            Dim t = spec.Substring(i, j - i)
            i = j
            Return t
        End Function

        ''' <summary>Height the text needs on paper, in 1/100 inch (0 when empty).</summary>
        Friend Function Height(spec As String, pi As PrintInfo) As Single
            Dim h As Single = 0
            For Each sec In Parse(spec, pi, 1, 1)
                For Each run In sec
                    h = Math.Max(h, run.Font.GetHeight(100))
                    run.Font.Dispose()
                Next
            Next
            Return If(h > 0, h + 10, 0)
        End Function

        Friend Sub Draw(g As Graphics, spec As String, pi As PrintInfo, rect As RectangleF, page As Integer, pageCount As Integer)
            If rect.Height <= 0 Then Return
            Dim sections = Parse(spec, pi, page, pageCount)
            Using sf As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
                sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                For k = 0 To 2
                    Dim widths = sections(k).Select(Function(run) g.MeasureString(run.Text, run.Font, PointF.Empty, sf).Width).ToList()
                    Dim total = widths.Sum()
                    Dim x = If(k = 0, rect.X, If(k = 1, rect.X + (rect.Width - total) / 2, rect.Right - total))
                    For j = 0 To sections(k).Count - 1
                        Dim run = sections(k)(j)
                        Using b As New SolidBrush(run.Color)
                            g.DrawString(run.Text, run.Font, b, x, rect.Y, sf)
                        End Using
                        x += widths(j)
                        run.Font.Dispose()
                    Next
                Next
            End Using
        End Sub

    End Module

End Namespace
