' Shared part of the stand-ins for AdvanceSoftware ExcelCreator and for Excel.Application
' (compiled into both): loads, creates and writes NPOI workbooks, and copies a book between the
' .xls (HSSF) and .xlsx (XSSF) formats with values, styles, merges, sizes and print settings.

Imports System.IO
Imports System.Text.RegularExpressions
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel

Namespace Global.NpoiStandIn

    Friend Module NpoiBook

        ''' <summary>True for names that Excel saves in the Open XML format.</summary>
        Public Function IsXlsxPath(path As String) As Boolean
            Dim ext As String = IO.Path.GetExtension(If(path, "")).ToLowerInvariant()
            Return ext = ".xlsx" OrElse ext = ".xlsm"
        End Function

        Public Function IsXlsx(book As IWorkbook) As Boolean
            Return TypeOf book Is XSSFWorkbook
        End Function

        ''' <summary>Reads a book into memory (the file is not held open); the format is taken from the content.</summary>
        Public Function Load(path As String) As IWorkbook
            Dim bytes() As Byte = File.ReadAllBytes(path)
            Dim ms As New MemoryStream(bytes)
            ' A file whose first two bytes do not match is parsed as .xls, so a CSV or text file
            ' fails here, though Excel's Workbooks.Open would open it.
            If bytes.Length >= 2 AndAlso bytes(0) = &H50 AndAlso bytes(1) = &H4B Then Return New XSSFWorkbook(ms)
            Return New HSSFWorkbook(ms)
        End Function

        ''' <summary>The column's default style, or Nothing (NPOI's .xlsx lookup throws for a
        ''' column entry without a style).</summary>
        Public Function ColumnStyle(sheet As ISheet, column As Integer) As ICellStyle
            Try
                Return sheet.GetColumnStyle(column)
            Catch ex As InvalidOperationException
                Return Nothing
            End Try
        End Function

        Public Function CreateNew(xlsx As Boolean) As IWorkbook
            If xlsx Then Return New XSSFWorkbook()
            Return New HSSFWorkbook()
        End Function

        Public Sub Save(book As IWorkbook, path As String)
            Dim ms As New MemoryStream()
            book.Write(ms)
            File.WriteAllBytes(path, ms.ToArray())
        End Sub

        ''' <summary>The book itself when it already has the wanted format, else a copy in that format.</summary>
        Public Function ConvertTo(book As IWorkbook, xlsx As Boolean) As IWorkbook
            If IsXlsx(book) = xlsx Then Return book
            Dim target As IWorkbook = CreateNew(xlsx)
            Call New BookCopier(book, target).Run()
            Return target
        End Function

        ''' <summary>RGB of an entry of an .xls palette (Nothing for "automatic").</summary>
        Public Function PaletteRgb(book As IWorkbook, index As Short) As Byte()
            If index <= 0 OrElse index >= 64 Then Return Nothing
            Dim pal As HSSFPalette
            If TypeOf book Is HSSFWorkbook Then
                pal = DirectCast(book, HSSFWorkbook).GetCustomPalette()
            Else
                pal = DefaultPalette
            End If
            Dim c = pal.GetColor(index)
            If c Is Nothing Then Return Nothing
            Return c.RGB
        End Function

        Private _defaultPalette As HSSFPalette
        Private ReadOnly Property DefaultPalette As HSSFPalette
            Get
                If _defaultPalette Is Nothing Then _defaultPalette = New HSSFWorkbook().GetCustomPalette()
                Return _defaultPalette
            End Get
        End Property

        ''' <summary>Index of the palette entry nearest to an RGB colour, in the book's palette.</summary>
        Public Function NearestIndex(book As IWorkbook, rgb() As Byte) As Short
            Dim pal As HSSFPalette = If(TypeOf book Is HSSFWorkbook, DirectCast(book, HSSFWorkbook).GetCustomPalette(), DefaultPalette)
            Dim c = pal.FindSimilarColor(rgb(0), rgb(1), rgb(2))
            Return If(c Is Nothing, CShort(8), c.Indexed)
        End Function

    End Module

    ''' <summary>Which colour of a style: the four borders and the two fill colours.</summary>
    Friend Enum StylePart
        Left
        Right
        Top
        Bottom
        FillFore
        FillBack
    End Enum

    ''' <summary>Colour access that works the same for .xls and .xlsx styles.</summary>
    Friend Module StyleColors

        ''' <summary>Sets a style colour from an RGB value (.xlsx keeps it exactly, .xls takes the nearest palette entry).</summary>
        Public Sub SetRgb(book As IWorkbook, style As ICellStyle, part As StylePart, rgb() As Byte)
            If rgb Is Nothing Then
                SetIndex(style, part, 64)
            ElseIf TypeOf style Is XSSFCellStyle Then
                Dim xs As XSSFCellStyle = DirectCast(style, XSSFCellStyle)
                Dim c As New XSSFColor(rgb)
                Select Case part
                    Case StylePart.Left : xs.SetLeftBorderColor(c)
                    Case StylePart.Right : xs.SetRightBorderColor(c)
                    Case StylePart.Top : xs.SetTopBorderColor(c)
                    Case StylePart.Bottom : xs.SetBottomBorderColor(c)
                    Case StylePart.FillFore : xs.SetFillForegroundColor(c)
                    Case StylePart.FillBack : xs.SetFillBackgroundColor(c)
                End Select
            Else
                SetIndex(style, part, NearestIndex(book, rgb))
            End If
        End Sub

        Public Sub SetIndex(style As ICellStyle, part As StylePart, index As Short)
            Select Case part
                Case StylePart.Left : style.LeftBorderColor = index
                Case StylePart.Right : style.RightBorderColor = index
                Case StylePart.Top : style.TopBorderColor = index
                Case StylePart.Bottom : style.BottomBorderColor = index
                Case StylePart.FillFore : style.FillForegroundColor = index
                Case StylePart.FillBack : style.FillBackgroundColor = index
            End Select
        End Sub

        ''' <summary>RGB of a style colour, Nothing when it is "automatic".</summary>
        Public Function GetRgb(book As IWorkbook, style As ICellStyle, part As StylePart) As Byte()
            If TypeOf style Is XSSFCellStyle Then
                Dim xs As XSSFCellStyle = DirectCast(style, XSSFCellStyle)
                Dim c As XSSFColor = Nothing
                Select Case part
                    Case StylePart.Left : c = xs.LeftBorderXSSFColor
                    Case StylePart.Right : c = xs.RightBorderXSSFColor
                    Case StylePart.Top : c = xs.TopBorderXSSFColor
                    Case StylePart.Bottom : c = xs.BottomBorderXSSFColor
                    Case StylePart.FillFore : c = xs.FillForegroundXSSFColor
                    Case StylePart.FillBack : c = xs.FillBackgroundXSSFColor
                End Select
                If c Is Nothing OrElse c.IsAuto Then Return Nothing
                Dim rgb() As Byte = c.GetRgb()
                If rgb Is Nothing Then rgb = PaletteRgb(book, c.Indexed)
                Return rgb
            End If
            Dim index As Short
            Select Case part
                Case StylePart.Left : index = style.LeftBorderColor
                Case StylePart.Right : index = style.RightBorderColor
                Case StylePart.Top : index = style.TopBorderColor
                Case StylePart.Bottom : index = style.BottomBorderColor
                Case StylePart.FillFore : index = style.FillForegroundColor
                Case StylePart.FillBack : index = style.FillBackgroundColor
            End Select
            Return PaletteRgb(book, index)
        End Function

        Public Function GetFontRgb(book As IWorkbook, font As IFont) As Byte()
            If TypeOf font Is XSSFFont Then
                Dim c As XSSFColor = DirectCast(font, XSSFFont).GetXSSFColor()
                If c Is Nothing OrElse c.IsAuto Then Return Nothing
                Return If(c.GetRgb(), PaletteRgb(book, c.Indexed))
            End If
            Return PaletteRgb(book, font.Color)
        End Function

        Public Sub SetFontRgb(book As IWorkbook, font As IFont, rgb() As Byte)
            If rgb Is Nothing Then
                If TypeOf font Is HSSFFont Then font.Color = 32767   ' .xls "automatic" font colour
            ElseIf TypeOf font Is XSSFFont Then
                DirectCast(font, XSSFFont).SetColor(New XSSFColor(rgb))
            Else
                font.Color = NearestIndex(book, rgb)
            End If
        End Sub

    End Module

    ''' <summary>Copies every sheet of one book into an empty book of the other format.</summary>
    Friend Class BookCopier
        Private ReadOnly _src As IWorkbook
        Private ReadOnly _dst As IWorkbook
        Private ReadOnly _styles As New Dictionary(Of Short, ICellStyle)
        Private ReadOnly _fonts As New Dictionary(Of Short, IFont)
        Private ReadOnly _formats As IDataFormat

        Public Sub New(src As IWorkbook, dst As IWorkbook)
            _src = src
            _dst = dst
            _formats = dst.CreateDataFormat()
        End Sub

        Public Sub Run()
            ' Only sheets, cells, styles and print settings are carried over. Defined names other
            ' than the print area, pictures, charts, comments, hyperlinks, data validation and
            ' conditional formats are lost, though Excel's own conversion keeps them.
            For i As Integer = 0 To _src.NumberOfSheets - 1
                Dim s As ISheet = _src.GetSheetAt(i)
                Dim d As ISheet = _dst.CreateSheet(s.SheetName)
                CopySheet(s, d)
                If _src.IsSheetVeryHidden(i) Then
                    _dst.SetSheetHidden(i, SheetState.VeryHidden)
                ElseIf _src.IsSheetHidden(i) Then
                    _dst.SetSheetHidden(i, SheetState.Hidden)
                End If
                Dim area As String = _src.GetPrintArea(i)
                If Not String.IsNullOrEmpty(area) Then
                    Try
                        ' A print area the target rejects is silently dropped, where Excel would
                        ' keep it.
                        _dst.SetPrintArea(i, Regex.Replace(area, "(^|,)[^,!]*!", "$1"))
                    Catch ex As Exception
                    End Try
                End If
            Next
            If _src.NumberOfSheets > 0 Then
                Dim active As Integer = Math.Max(0, Math.Min(_src.ActiveSheetIndex, _src.NumberOfSheets - 1))
                _dst.SetActiveSheet(active)
                _dst.SetSelectedTab(active)
            End If
        End Sub

        Private Sub CopySheet(s As ISheet, d As ISheet)
            d.DefaultColumnWidth = s.DefaultColumnWidth
            d.DefaultRowHeight = s.DefaultRowHeight
            ' Row outline levels and collapsed groups are not copied, unlike in an Excel
            ' conversion.
            For r As Integer = s.FirstRowNum To s.LastRowNum
                Dim sr As IRow = s.GetRow(r)
                If sr Is Nothing Then Continue For
                Dim dr As IRow = d.CreateRow(r)
                dr.Height = sr.Height
                If sr.ZeroHeight Then dr.ZeroHeight = True
                If sr.IsFormatted AndAlso sr.RowStyle IsNot Nothing Then dr.RowStyle = MapStyle(sr.RowStyle)
                For Each sc As ICell In sr.Cells
                    Dim dc As ICell = dr.CreateCell(sc.ColumnIndex)
                    dc.CellStyle = MapStyle(sc.CellStyle)
                    CopyValue(sc, dc)
                Next
            Next
            For c As Integer = 0 To 255
                d.SetColumnWidth(c, s.GetColumnWidth(c))
                If s.IsColumnHidden(c) Then d.SetColumnHidden(c, True)
                Dim cs As ICellStyle = NpoiBook.ColumnStyle(s, c)
                If cs IsNot Nothing AndAlso cs.Index <> 0 Then d.SetDefaultColumnStyle(c, MapStyle(cs))
            Next
            For i As Integer = 0 To s.NumMergedRegions - 1
                d.AddMergedRegion(s.GetMergedRegion(i))
            Next

            Dim ps As IPrintSetup = s.PrintSetup, pd As IPrintSetup = d.PrintSetup
            pd.Landscape = ps.Landscape
            pd.PaperSize = ps.PaperSize
            pd.Scale = ps.Scale
            pd.FitWidth = ps.FitWidth
            pd.FitHeight = ps.FitHeight
            pd.HeaderMargin = ps.HeaderMargin
            pd.FooterMargin = ps.FooterMargin
            d.FitToPage = s.FitToPage
            For Each m As MarginType In {MarginType.LeftMargin, MarginType.RightMargin, MarginType.TopMargin, MarginType.BottomMargin}
                d.SetMargin(m, s.GetMargin(m))
            Next
            d.HorizontallyCenter = s.HorizontallyCenter
            d.VerticallyCenter = s.VerticallyCenter
            d.DisplayGridlines = s.DisplayGridlines
            d.Header.Left = s.Header.Left : d.Header.Center = s.Header.Center : d.Header.Right = s.Header.Right
            d.Footer.Left = s.Footer.Left : d.Footer.Center = s.Footer.Center : d.Footer.Right = s.Footer.Right
            If s.RepeatingRows IsNot Nothing Then d.RepeatingRows = s.RepeatingRows
            If s.RepeatingColumns IsNot Nothing Then d.RepeatingColumns = s.RepeatingColumns
            For Each r As Integer In If(s.RowBreaks, New Integer() {})
                d.SetRowBreak(r)
            Next
            For Each c As Integer In If(s.ColumnBreaks, New Integer() {})
                d.SetColumnBreak(c)
            Next
            ' Only freeze panes are recreated: a split pane that is not frozen is lost, whereas
            ' Excel keeps it.
            Dim pane As PaneInformation = s.PaneInformation
            If pane IsNot Nothing AndAlso pane.IsFreezePane() Then
                d.CreateFreezePane(pane.VerticalSplitPosition, pane.HorizontalSplitPosition, pane.VerticalSplitLeftColumn, pane.HorizontalSplitTopRow)
            End If
        End Sub

        Private Sub CopyValue(sc As ICell, dc As ICell)
            Select Case sc.CellType
                Case CellType.Numeric : dc.SetCellValue(sc.NumericCellValue)
                Case CellType.String : dc.SetCellValue(sc.StringCellValue)
                Case CellType.Boolean : dc.SetCellValue(sc.BooleanCellValue)
                Case CellType.Error : dc.SetCellErrorValue(sc.ErrorCellValue)
                Case CellType.Formula
                    Try
                        dc.SetCellFormula(sc.CellFormula)
                    Catch ex As Exception
                        ' A formula the other format cannot take keeps its last result.
                        Select Case sc.CachedFormulaResultType
                            ' A cached error result matches none of these cases, so the cell is
                            ' left blank, where Excel would keep the formula.
                            Case CellType.Numeric : dc.SetCellValue(sc.NumericCellValue)
                            Case CellType.String : dc.SetCellValue(sc.StringCellValue)
                            Case CellType.Boolean : dc.SetCellValue(sc.BooleanCellValue)
                        End Select
                    End Try
            End Select
        End Sub

        Private Function MapStyle(ss As ICellStyle) As ICellStyle
            Dim ds As ICellStyle = Nothing
            If _styles.TryGetValue(ss.Index, ds) Then Return ds
            ds = _dst.CreateCellStyle()
            ds.Alignment = ss.Alignment
            ds.VerticalAlignment = ss.VerticalAlignment
            ds.WrapText = ss.WrapText
            ds.ShrinkToFit = ss.ShrinkToFit
            ds.Indention = ss.Indention
            Try
                ' A rotation the target format refuses leaves the new style's default angle, where
                ' Excel keeps the text angle.
                ds.Rotation = ss.Rotation
            Catch ex As ArgumentException
            End Try
            ds.IsLocked = ss.IsLocked
            ds.IsHidden = ss.IsHidden
            ' Diagonal borders are not copied, unlike in an Excel conversion.
            ds.BorderLeft = ss.BorderLeft
            ds.BorderRight = ss.BorderRight
            ds.BorderTop = ss.BorderTop
            ds.BorderBottom = ss.BorderBottom
            ds.FillPattern = ss.FillPattern
            For Each part As StylePart In [Enum].GetValues(GetType(StylePart))
                StyleColors.SetRgb(_dst, ds, part, StyleColors.GetRgb(_src, ss, part))
            Next
            ds.DataFormat = _formats.GetFormat(ss.GetDataFormatString())
            ds.SetFont(MapFont(ss.GetFont(_src)))
            _styles(ss.Index) = ds
            Return ds
        End Function

        Private Function MapFont(sf As IFont) As IFont
            Dim df As IFont = Nothing
            If _fonts.TryGetValue(sf.Index, df) Then Return df
            df = _dst.CreateFont()
            df.FontName = sf.FontName
            df.FontHeightInPoints = sf.FontHeightInPoints
            df.IsBold = sf.IsBold
            df.IsItalic = sf.IsItalic
            df.IsStrikeout = sf.IsStrikeout
            df.Underline = sf.Underline
            df.TypeOffset = sf.TypeOffset
            df.Charset = sf.Charset
            StyleColors.SetFontRgb(_dst, df, StyleColors.GetFontRgb(_src, sf))
            _fonts(sf.Index) = df
            Return df
        End Function
    End Class

End Namespace
