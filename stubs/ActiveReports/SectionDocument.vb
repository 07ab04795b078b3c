' Stand-in for the GrapeCity ActiveReports report renderer, written from this project's callers.
' The laid-out result of SectionReport.Run: pages of text, lines and shapes, drawn on screen by
' the Viewer and on paper through System.Drawing.Printing.PrintDocument.
'
' Units: page sizes and item positions are in inches from the paper's top-left corner; fonts in
' points, line weights in points.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace Global.GrapeCity.ActiveReports.Document

    ''' <summary>The pages of a run report. Independent of the report, so it outlives report.Dispose().</summary>
    Public Class SectionDocument
        Implements IDisposable

        Public Property Name As String = ""
        Public ReadOnly Property Pages As New PageCollection()
        Public ReadOnly Property PaperKind As PaperKind
        Public ReadOnly Property Landscape As Boolean
        ''' <summary>Page size as printed (orientation applied), inches.</summary>
        Public ReadOnly Property PageWidth As Single
        Public ReadOnly Property PageHeight As Single

        ''' <param name="paperWidth">Portrait paper width, inches.</param>
        ''' <param name="paperHeight">Portrait paper height, inches.</param>
        Public Sub New(paperWidth As Single, paperHeight As Single, paperKind As PaperKind, landscape As Boolean)
            Me.PaperKind = paperKind
            Me.Landscape = landscape
            PageWidth = If(landscape, paperHeight, paperWidth)
            PageHeight = If(landscape, paperWidth, paperHeight)
        End Sub

        ''' <summary>
        ''' Prints the pages on a System.Drawing.Printing.PrintDocument, with the report's paper and
        ''' orientation. Returns False when the print dialog is cancelled or there are no pages.
        ''' </summary>
        Public Function Print(Optional showPrintDialog As Boolean = True, Optional showPrintProgressDialog As Boolean = True) As Boolean
            If Pages.Count = 0 Then Return False
            Using pd As New PrintDocument()
                pd.DocumentName = If(String.IsNullOrEmpty(Name), "Report", Name)
                ' A landscape report goes as paper of the page's shape: Mono's landscape option
                ' turns every page after the first on CUPS.
                pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
                Try
                    pd.DefaultPageSettings.PaperSize = FindPaper(pd.PrinterSettings)
                Catch ex As Exception
                    ' No printer or no paper list: the printer's own default paper is used.
                End Try
                If Not showPrintProgressDialog Then pd.PrintController = New StandardPrintController()
                If showPrintDialog Then
                    Using dlg As New PrintDialog() With {.Document = pd, .AllowSomePages = True, .UseEXDialog = True}
                        dlg.PrinterSettings.MinimumPage = 1
                        dlg.PrinterSettings.MaximumPage = Pages.Count
                        dlg.PrinterSettings.FromPage = 1
                        dlg.PrinterSettings.ToPage = Pages.Count
                        If dlg.ShowDialog() <> DialogResult.OK Then Return False
                    End Using
                End If
                Dim index = 0, last = Pages.Count - 1
                If pd.PrinterSettings.PrintRange = PrintRange.SomePages Then
                    index = Math.Max(0, pd.PrinterSettings.FromPage - 1)
                    last = Math.Min(last, pd.PrinterSettings.ToPage - 1)
                End If
                AddHandler pd.PrintPage,
                    Sub(sender, e)
                        Dim g = e.Graphics
                        ' Mono's print job puts text where it is drawn only in Point units (Pixel units miss the paper).
                        g.PageUnit = GraphicsUnit.Point
                        Dim dpi = 72.0F
                        ' The graphics origin is the printable area's corner; move it to the paper's.
                        Dim hx = 0.0F, hy = 0.0F
                        Try
                            hx = e.PageSettings.HardMarginX / 100.0F * dpi
                            hy = e.PageSettings.HardMarginY / 100.0F * dpi
                        Catch ex As Exception
                        End Try
                        Pages(index).Draw(g, -hx, -hy, dpi)
                        index += 1
                        e.HasMorePages = index <= last
                    End Sub
                pd.Print()
            End Using
            Return True
        End Function

        Private Function FindPaper(settings As PrinterSettings) As PaperSize
            For Each p As PaperSize In settings.PaperSizes
                If p.Kind = PaperKind AndAlso PaperKind <> PaperKind.Custom AndAlso Not Landscape Then Return p
            Next
            Dim w = PageWidth, h = PageHeight
            Return New PaperSize("Custom", CInt(w * 100), CInt(h * 100))
        End Function

        Friend Sub ReplacePageTokens()
            For i = 0 To Pages.Count - 1
                For Each t In Pages(i).Items.OfType(Of TextItem)()
                    If t.Text.Contains("{Page") Then
                        t.Text = t.Text.Replace("{PageNumber}", (i + 1).ToString()).Replace("{PageCount}", Pages.Count.ToString())
                    End If
                Next
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Pages.Clear()
        End Sub
    End Class

    Public Class PageCollection
        Inherits Collection(Of Page)
    End Class

    ''' <summary>One laid-out page. Width/Height in inches.</summary>
    Public Class Page
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single
        Friend ReadOnly Items As New List(Of PageItem)

        Friend Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub

        ''' <summary>
        ''' Draws the page on g (whose PageUnit must be Pixel, or Point on paper) with its top-left
        ''' corner at (x, y) and pixelsPerInch of those units to the inch.
        ''' </summary>
        Public Sub Draw(g As Graphics, x As Single, y As Single, pixelsPerInch As Single)
            Dim state = g.Save()
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each item In Items
                item.Draw(g, x, y, pixelsPerInch)
            Next
            g.Restore(state)
        End Sub
    End Class

    ''' <summary>Something drawn on a page; positions in inches from the paper corner.</summary>
    Friend MustInherit Class PageItem
        Friend MustOverride Sub Draw(g As Graphics, x As Single, y As Single, ppi As Single)

        Protected Shared Function ToPixels(r As RectangleF, x As Single, y As Single, ppi As Single) As RectangleF
            Return New RectangleF(x + r.X * ppi, y + r.Y * ppi, r.Width * ppi, r.Height * ppi)
        End Function

        Protected Shared Function MakePen(color As Color, weightPoints As Single, dash As DashStyle, ppi As Single) As Pen
            Return New Pen(color, Math.Max(1.0F, weightPoints * ppi / 72.0F)) With {.DashStyle = dash}
        End Function
    End Class

    Friend Class TextItem
        Inherits PageItem
        Friend Bounds As RectangleF
        Friend Text As String
        Friend Font As Font
        Friend ForeColor, BackColor As Color
        Friend Alignment As TextAlignment
        Friend VerticalAlignment As VerticalTextAlignment
        Friend WordWrap As Boolean
        Friend Border As Border

        Friend Overrides Sub Draw(g As Graphics, x As Single, y As Single, ppi As Single)
            Dim r = ToPixels(Bounds, x, y, ppi)
            If BackColor.A > 0 Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, r)
                End Using
            End If
            If Text <> "" Then
                Using f As New Font(Font.FontFamily, Math.Max(0.5F, Font.SizeInPoints * ppi / 72.0F), Font.Style, GraphicsUnit.Pixel),
                      b As New SolidBrush(ForeColor), sf As New StringFormat()
                    sf.Alignment = If(Alignment = TextAlignment.Center, StringAlignment.Center, If(Alignment = TextAlignment.Right, StringAlignment.Far, StringAlignment.Near))
                    sf.LineAlignment = If(VerticalAlignment = VerticalTextAlignment.Middle, StringAlignment.Center, If(VerticalAlignment = VerticalTextAlignment.Bottom, StringAlignment.Far, StringAlignment.Near))
                    If Not WordWrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                    g.DrawString(Text, f, b, r, sf)
                End Using
            End If
            DrawSide(g, Border.LeftStyle, r.Left, r.Top, r.Left, r.Bottom, ppi)
            DrawSide(g, Border.TopStyle, r.Left, r.Top, r.Right, r.Top, ppi)
            DrawSide(g, Border.RightStyle, r.Right, r.Top, r.Right, r.Bottom, ppi)
            DrawSide(g, Border.BottomStyle, r.Left, r.Bottom, r.Right, r.Bottom, ppi)
        End Sub

        Private Sub DrawSide(g As Graphics, style As BorderLineStyle, x1 As Single, y1 As Single, x2 As Single, y2 As Single, ppi As Single)
            If style = BorderLineStyle.None Then Return
            Dim dash = If(style = BorderLineStyle.Dash, DashStyle.Dash, If(style = BorderLineStyle.Dot, DashStyle.Dot, If(style = BorderLineStyle.DashDot, DashStyle.DashDot, DashStyle.Solid)))
            Using p = MakePen(Border.Color, If(style = BorderLineStyle.ThickSolid, 2.0F, 0.75F), dash, ppi)
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub
    End Class

    Friend Class LineItem
        Inherits PageItem
        Friend P1, P2 As PointF
        Friend Color As Color
        Friend Weight As Single
        Friend Dash As DashStyle

        Friend Overrides Sub Draw(g As Graphics, x As Single, y As Single, ppi As Single)
            Using p = MakePen(Color, Weight, Dash, ppi)
                g.DrawLine(p, x + P1.X * ppi, y + P1.Y * ppi, x + P2.X * ppi, y + P2.Y * ppi)
            End Using
        End Sub
    End Class

    Friend Class ShapeItem
        Inherits PageItem
        Friend Bounds As RectangleF
        Friend Kind As ShapeType
        Friend LineColor As Color
        Friend Fill As Color = Color.Transparent
        Friend Weight As Single = 1.0F
        Friend Dash As DashStyle
        Friend Radius As Single

        Friend Overrides Sub Draw(g As Graphics, x As Single, y As Single, ppi As Single)
            Dim r = ToPixels(Bounds, x, y, ppi)
            Using path As New GraphicsPath()
                Select Case Kind
                    Case ShapeType.Ellipse
                        path.AddEllipse(r)
                    Case ShapeType.RoundRect
                        Dim d = Math.Min(2 * Radius * ppi, Math.Min(r.Width, r.Height))
                        If d <= 0 Then
                            path.AddRectangle(r)
                        Else
                            path.AddArc(r.X, r.Y, d, d, 180, 90)
                            path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
                            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
                            path.CloseFigure()
                        End If
                    Case Else
                        path.AddRectangle(r)
                End Select
                If Fill.A > 0 Then
                    Using b As New SolidBrush(Fill)
                        g.FillPath(b, path)
                    End Using
                End If
                If LineColor.A > 0 Then
                    Using p = MakePen(LineColor, Weight, Dash, ppi)
                        g.DrawPath(p, path)
                    End Using
                End If
            End Using
        End Sub
    End Class
End Namespace
