' Stand-in for AdvanceSoftware ExcelCreator's XlsCreator (AdvanceSoftware.ExcelCreator.Xls): opens a
' new or template book, writes cell values, borders, merges and alignment by A1 addresses, copies,
' finds and deletes sheets, and saves as .xls or .xlsx (by the file name) through NPOI.

Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NpoiStandIn
Imports XC = AdvanceSoftware.ExcelCreator
Imports NP = NPOI.SS.UserModel

Namespace Global.AdvanceSoftware.ExcelCreator.Xls

    Public Class XlsCreator
        Inherits Component

        Private _book As IWorkbook
        Private _outPath As String
        Private _sheetNo As Integer
        ''' <summary>Styles made from a style plus one change, so that repeated changes share styles.</summary>
        Private ReadOnly _derived As New Dictionary(Of String, ICellStyle)

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

#Region "Book"
        ''' <summary>Opens fileName to edit it in place; a file that does not exist yet starts as a new book.</summary>
        Public Sub OpenBook(fileName As String)
            If IO.File.Exists(fileName) Then
                Start(NpoiBook.Load(fileName), fileName)
            Else
                Start(NewBook(fileName), fileName)
            End If
        End Sub

        ''' <summary>Starts a book that CloseBook writes to fileName: a copy of the template overlay,
        ''' or a new book with one sheet when overlay is empty.</summary>
        Public Sub OpenBook(fileName As String, overlay As String)
            If String.IsNullOrEmpty(overlay) Then
                Start(NewBook(fileName), fileName)
            Else
                If Not IO.File.Exists(overlay) Then Throw New IO.FileNotFoundException("Template book not found.", overlay)
                Start(NpoiBook.Load(overlay), fileName)
            End If
        End Sub

        Private Shared Function NewBook(fileName As String) As IWorkbook
            Dim book As IWorkbook = NpoiBook.CreateNew(NpoiBook.IsXlsxPath(fileName))
            book.CreateSheet("Sheet1")
            Return book
        End Function

        Private Sub Start(book As IWorkbook, fileName As String)
            If String.IsNullOrEmpty(fileName) Then Throw New ArgumentException("No file name given.", NameOf(fileName))
            _book = book
            _outPath = fileName
            _sheetNo = 0
            _derived.Clear()
        End Sub

        ''' <summary>Ends the book: with save True it is written to the OpenBook file (in the format
        ''' its extension names); with False it is dropped.</summary>
        Public Sub CloseBook(save As Boolean)
            If _book Is Nothing Then Return
            Try
                If save Then
                    Dim folder As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(_outPath))
                    If Not IO.Directory.Exists(folder) Then IO.Directory.CreateDirectory(folder)
                    NpoiBook.Save(NpoiBook.ConvertTo(_book, NpoiBook.IsXlsxPath(_outPath)), _outPath)
                End If
            Finally
                _book = Nothing
                _derived.Clear()
            End Try
        End Sub

        Friend ReadOnly Property Book As IWorkbook
            Get
                If _book Is Nothing Then Throw New InvalidOperationException("No book is open (call OpenBook first).")
                Return _book
            End Get
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            _book = Nothing
            MyBase.Dispose(disposing)
        End Sub
#End Region

#Region "Sheets"
        ''' <summary>Index (0-based) of the sheet that Cell works on.</summary>
        Public Property SheetNo As Integer
            Get
                Return _sheetNo
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Book.NumberOfSheets Then
                    Throw New ArgumentOutOfRangeException(NameOf(SheetNo), value, "No such sheet.")
                End If
                _sheetNo = value
            End Set
        End Property

        ''' <summary>Index of the sheet with this name, or -1.</summary>
        Public Function SheetNo2(sheetName As String) As Integer
            Dim i As Integer = Book.GetSheetIndex(SafeSheetName(sheetName))
            If i < 0 Then i = Book.GetSheetIndex(sheetName)
            Return i
        End Function

        ''' <summary>Copies sheet source to position dest (0-based, later sheets move up) named sheetName.</summary>
        Public Sub CopySheet(source As Integer, dest As Integer, sheetName As String)
            CheckSheet(source)
            Dim clone As ISheet = Book.CloneSheet(source)
            clone.IsSelected = False
            Dim name As String = SafeSheetName(sheetName)
            Book.SetSheetName(Book.GetSheetIndex(clone), name)
            ' The clone is last; NPOI's .xls SetSheetOrder to the place a sheet already has loses
            ' its sheet-record position, and a later RemoveSheetAt then drops a style or format record.
            If dest < Book.NumberOfSheets - 1 Then Book.SetSheetOrder(name, Math.Max(0, dest))
        End Sub

        ''' <summary>Deletes count sheets starting at index.</summary>
        Public Sub DeleteSheet(index As Integer, count As Integer)
            CheckSheet(index)
            If count < 1 OrElse index + count > Book.NumberOfSheets Then
                Throw New ArgumentOutOfRangeException(NameOf(count), count, "No such sheets.")
            End If
            If count >= Book.NumberOfSheets Then Throw New InvalidOperationException("A book must keep one sheet.")
            For i As Integer = 1 To count
                Book.RemoveSheetAt(index)
            Next
            If _sheetNo >= Book.NumberOfSheets Then _sheetNo = Book.NumberOfSheets - 1
            If Book.ActiveSheetIndex >= Book.NumberOfSheets Then ActiveSheet = Book.NumberOfSheets - 1
        End Sub

        ''' <summary>Sheet shown (and selected) when the book is opened in Excel.</summary>
        Public Property ActiveSheet As Integer
            Get
                Return Book.ActiveSheetIndex
            End Get
            Set(value As Integer)
                CheckSheet(value)
                For i As Integer = 0 To Book.NumberOfSheets - 1
                    Book.GetSheetAt(i).IsSelected = False
                Next
                Book.SetActiveSheet(value)
                Book.SetSelectedTab(value)
                If Book.FirstVisibleTab > value Then Book.FirstVisibleTab = value
            End Set
        End Property

        Private Sub CheckSheet(index As Integer)
            If index < 0 OrElse index >= Book.NumberOfSheets Then
                Throw New ArgumentOutOfRangeException("index", index, "No such sheet.")
            End If
        End Sub

        ''' <summary>Excel's sheet-name rules: at most 31 characters, none of : \ / ? * [ ].</summary>
        Private Shared Function SafeSheetName(name As String) As String
            Return WorkbookUtil.CreateSafeSheetName(If(name, ""), "_"c)
        End Function

        Friend ReadOnly Property CurrentSheet As ISheet
            Get
                CheckSheet(_sheetNo)
                Return Book.GetSheetAt(_sheetNo)
            End Get
        End Property
#End Region

#Region "Cells"
        ''' <summary>The cell or range at an A1 address ("B3", "A1:C4", "$A$1").</summary>
        Public ReadOnly Property Cell(address As String) As CellRange
            Get
                Return New CellRange(Me, CurrentSheet, address)
            End Get
        End Property

        ''' <summary>Gives the cell a style equal to its own plus one change; key names the change.</summary>
        Friend Sub Restyle(c As ICell, key As String, change As Action(Of ICellStyle))
            Dim k As String = c.CellStyle.Index.ToString() & "|" & key
            Dim ns As ICellStyle = Nothing
            If Not _derived.TryGetValue(k, ns) Then
                ns = Book.CreateCellStyle()
                ns.CloneStyleFrom(c.CellStyle)
                change(ns)
                _derived(k) = ns
                _derived(ns.Index.ToString() & "|" & key) = ns
            End If
            c.CellStyle = ns
        End Sub
#End Region

    End Class

    ''' <summary>A rectangle of cells on one sheet (row/column numbers 0-based).</summary>
    Public Class CellRange
        Private ReadOnly _owner As XlsCreator
        Friend ReadOnly Sheet As ISheet
        Friend ReadOnly Row1, Col1, Row2, Col2 As Integer

        Private Shared ReadOnly A1 As New Regex("^\$?([A-Za-z]{1,3})\$?(\d+)$")

        Friend Sub New(owner As XlsCreator, sheet As ISheet, address As String)
            _owner = owner
            Me.Sheet = sheet
            Dim parts() As String = If(address, "").Replace(" ", "").Split(":"c)
            If parts.Length < 1 OrElse parts.Length > 2 Then Throw New ArgumentException("Bad cell address '" & address & "'.")
            ParseRef(parts(0), Row1, Col1, address)
            If parts.Length = 2 Then ParseRef(parts(1), Row2, Col2, address) Else Row2 = Row1 : Col2 = Col1
            If Row2 < Row1 Then Dim t As Integer = Row1 : Row1 = Row2 : Row2 = t
            If Col2 < Col1 Then Dim t As Integer = Col1 : Col1 = Col2 : Col2 = t
        End Sub

        Private Shared Sub ParseRef(s As String, ByRef row As Integer, ByRef col As Integer, address As String)
            Dim m As Match = A1.Match(s)
            If Not m.Success Then Throw New ArgumentException("Bad cell address '" & address & "'.")
            col = 0
            For Each ch As Char In m.Groups(1).Value.ToUpperInvariant()
                col = col * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            col -= 1
            row = Integer.Parse(m.Groups(2).Value) - 1
            If row < 0 Then Throw New ArgumentException("Bad cell address '" & address & "'.")
        End Sub

        Friend ReadOnly Property Owner As XlsCreator
            Get
                Return _owner
            End Get
        End Property

        ''' <summary>The cell, made if missing; a new cell takes its row's or column's style.</summary>
        Friend Function GetCell(r As Integer, c As Integer) As ICell
            Dim row As IRow = If(Sheet.GetRow(r), Sheet.CreateRow(r))
            Dim cell As ICell = row.GetCell(c)
            If cell Is Nothing Then
                cell = row.CreateCell(c)
                Dim style As ICellStyle = If(row.IsFormatted, row.RowStyle, Nothing)
                If style Is Nothing Then style = NpoiBook.ColumnStyle(Sheet, c)
                If style IsNot Nothing Then cell.CellStyle = style
            End If
            Return cell
        End Function

        Friend Iterator Function Cells() As IEnumerable(Of ICell)
            For r As Integer = Row1 To Row2
                For c As Integer = Col1 To Col2
                    Yield GetCell(r, c)
                Next
            Next
        End Function

        ''' <summary>Value of the first cell; setting writes every cell of the range (Nothing, DBNull
        ''' and "" leave the cells blank, numbers become numbers, dates get a date format).</summary>
        Public Property Value As Object
            Get
                Dim row As IRow = Sheet.GetRow(Row1)
                Dim cell As ICell = If(row Is Nothing, Nothing, row.GetCell(Col1))
                If cell Is Nothing Then Return Nothing
                Dim t As CellType = cell.CellType
                If t = CellType.Formula Then t = cell.CachedFormulaResultType
                Select Case t
                    Case CellType.Numeric
                        If DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                        Return cell.NumericCellValue
                    Case CellType.String : Return cell.StringCellValue
                    Case CellType.Boolean : Return cell.BooleanCellValue
                    Case Else : Return Nothing
                End Select
            End Get
            Set(value As Object)
                For Each cell As ICell In Cells()
                    WriteValue(cell, value)
                Next
            End Set
        End Property

        Private Sub WriteValue(cell As ICell, v As Object)
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                cell.SetCellType(CellType.Blank)
            ElseIf TypeOf v Is String OrElse TypeOf v Is Char Then
                cell.SetCellValue(v.ToString())
            ElseIf TypeOf v Is Boolean Then
                cell.SetCellValue(CBool(v))
            ElseIf TypeOf v Is Date Then
                cell.SetCellValue(CDate(v))
                If cell.CellStyle.DataFormat = 0 Then
                    Dim fmt As Short = _owner.Book.CreateDataFormat().GetFormat("yyyy/m/d")
                    _owner.Restyle(cell, "date", Sub(s) s.DataFormat = fmt)
                End If
            ElseIf TypeOf v Is Byte OrElse TypeOf v Is SByte OrElse TypeOf v Is Short OrElse TypeOf v Is UShort _
                OrElse TypeOf v Is Integer OrElse TypeOf v Is UInteger OrElse TypeOf v Is Long OrElse TypeOf v Is ULong _
                OrElse TypeOf v Is Single OrElse TypeOf v Is Double OrElse TypeOf v Is Decimal Then
                cell.SetCellValue(Convert.ToDouble(v))
            Else
                cell.SetCellValue(v.ToString())
            End If
        End Sub

        Public ReadOnly Property Attr As CellAttr
            Get
                Return New CellAttr(Me)
            End Get
        End Property
    End Class

    ''' <summary>Formatting of a CellRange: edge lines, boxes, merging, horizontal alignment.</summary>
    Public Class CellAttr
        Private ReadOnly _range As CellRange

        Friend Sub New(range As CellRange)
            _range = range
        End Sub

        ''' <summary>Line along the top edge of the range.</summary>
        Public Sub LineTop(style As XC.BorderStyle, color As XC.xlColor)
            For c As Integer = _range.Col1 To _range.Col2
                SetBorder(_range.Row1, c, StylePart.Top, style, color)
            Next
        End Sub

        ''' <summary>Line along the bottom edge of the range.</summary>
        Public Sub LineBottom(style As XC.BorderStyle, color As XC.xlColor)
            For c As Integer = _range.Col1 To _range.Col2
                SetBorder(_range.Row2, c, StylePart.Bottom, style, color)
            Next
        End Sub

        ''' <summary>Line along the left edge of the range.</summary>
        Public Sub LineLeft(style As XC.BorderStyle, color As XC.xlColor)
            For r As Integer = _range.Row1 To _range.Row2
                SetBorder(r, _range.Col1, StylePart.Left, style, color)
            Next
        End Sub

        ''' <summary>Line along the right edge of the range.</summary>
        Public Sub LineRight(style As XC.BorderStyle, color As XC.xlColor)
            For r As Integer = _range.Row1 To _range.Row2
                SetBorder(r, _range.Col2, StylePart.Right, style, color)
            Next
        End Sub

        ''' <summary>Frame, frame and grid, or inner grid (BoxType) in one line style.</summary>
        Public Sub Box(style As XC.BorderStyle, type As XC.BoxType, color As XC.xlColor)
            For r As Integer = _range.Row1 To _range.Row2
                For c As Integer = _range.Col1 To _range.Col2
                    Dim onEdge() As Boolean = {c = _range.Col1, c = _range.Col2, r = _range.Row1, r = _range.Row2}
                    Dim sides() As StylePart = {StylePart.Left, StylePart.Right, StylePart.Top, StylePart.Bottom}
                    For i As Integer = 0 To 3
                        Dim draw As Boolean
                        Select Case type
                            Case XC.BoxType.Grid : draw = True
                            Case XC.BoxType.Inside : draw = Not onEdge(i)
                            Case Else : draw = onEdge(i)
                        End Select
                        If draw Then SetBorder(r, c, sides(i), style, color)
                    Next
                Next
            Next
        End Sub

        Private Sub SetBorder(r As Integer, c As Integer, side As StylePart, style As XC.BorderStyle, color As XC.xlColor)
            Dim cell As ICell = _range.GetCell(r, c)
            Dim book As IWorkbook = _range.Owner.Book
            Dim line As NP.BorderStyle = CType(CInt(style), NP.BorderStyle)
            Dim code As Integer = CInt(color)
            _range.Owner.Restyle(cell, "b" & CInt(side) & ":" & CInt(style) & ":" & code,
                Sub(s)
                    Select Case side
                        Case StylePart.Left : s.BorderLeft = line
                        Case StylePart.Right : s.BorderRight = line
                        Case StylePart.Top : s.BorderTop = line
                        Case StylePart.Bottom : s.BorderBottom = line
                    End Select
                    If (code And &HFF000000) = &H70000000 Then
                        StyleColors.SetIndex(s, side, CShort(code And &HFFFF))
                    Else
                        StyleColors.SetRgb(book, s, side, New Byte() {CByte(code And &HFF), CByte((code >> 8) And &HFF), CByte((code >> 16) And &HFF)})
                    End If
                End Sub)
        End Sub

        ''' <summary>True merges the range into one cell (merges it overlaps are undone first);
        ''' False undoes the merges it overlaps.</summary>
        Public Property MergeCells As Boolean
            Get
                For i As Integer = 0 To _range.Sheet.NumMergedRegions - 1
                    Dim m As CellRangeAddress = _range.Sheet.GetMergedRegion(i)
                    If m.FirstRow = _range.Row1 AndAlso m.FirstColumn = _range.Col1 AndAlso m.LastRow = _range.Row2 AndAlso m.LastColumn = _range.Col2 Then Return True
                Next
                Return False
            End Get
            Set(value As Boolean)
                For i As Integer = _range.Sheet.NumMergedRegions - 1 To 0 Step -1
                    Dim m As CellRangeAddress = _range.Sheet.GetMergedRegion(i)
                    If m.FirstRow <= _range.Row2 AndAlso m.LastRow >= _range.Row1 AndAlso m.FirstColumn <= _range.Col2 AndAlso m.LastColumn >= _range.Col1 Then
                        _range.Sheet.RemoveMergedRegion(i)
                    End If
                Next
                If value AndAlso (_range.Row2 > _range.Row1 OrElse _range.Col2 > _range.Col1) Then
                    _range.Sheet.AddMergedRegion(New CellRangeAddress(_range.Row1, _range.Row2, _range.Col1, _range.Col2))
                End If
            End Set
        End Property

        ''' <summary>Horizontal alignment of every cell in the range.</summary>
        Public Property HorizontalAlignment As XC.HorizontalAlignment
            Get
                Dim cell As ICell = _range.GetCell(_range.Row1, _range.Col1)
                Select Case cell.CellStyle.Alignment
                    Case NP.HorizontalAlignment.Left : Return XC.HorizontalAlignment.Left
                    Case NP.HorizontalAlignment.Center : Return XC.HorizontalAlignment.Center
                    Case NP.HorizontalAlignment.Right : Return XC.HorizontalAlignment.Right
                    Case NP.HorizontalAlignment.Fill : Return XC.HorizontalAlignment.Fill
                    Case NP.HorizontalAlignment.Justify : Return XC.HorizontalAlignment.Justify
                    Case NP.HorizontalAlignment.CenterSelection : Return XC.HorizontalAlignment.CenterAcrossSelection
                    Case NP.HorizontalAlignment.Distributed : Return XC.HorizontalAlignment.Distributed
                    Case Else : Return XC.HorizontalAlignment.General
                End Select
            End Get
            Set(value As XC.HorizontalAlignment)
                Dim a As NP.HorizontalAlignment
                Select Case value
                    Case XC.HorizontalAlignment.Left : a = NP.HorizontalAlignment.Left
                    Case XC.HorizontalAlignment.Center : a = NP.HorizontalAlignment.Center
                    Case XC.HorizontalAlignment.Right : a = NP.HorizontalAlignment.Right
                    Case XC.HorizontalAlignment.Fill : a = NP.HorizontalAlignment.Fill
                    Case XC.HorizontalAlignment.Justify : a = NP.HorizontalAlignment.Justify
                    Case XC.HorizontalAlignment.CenterAcrossSelection : a = NP.HorizontalAlignment.CenterSelection
                    Case XC.HorizontalAlignment.Distributed : a = NP.HorizontalAlignment.Distributed
                    Case XC.HorizontalAlignment.General : a = NP.HorizontalAlignment.General
                    Case Else : Throw New ArgumentOutOfRangeException(NameOf(value), value, "Unknown alignment.")
                End Select
                For Each cell As ICell In _range.Cells()
                    _range.Owner.Restyle(cell, "h" & CInt(a), Sub(s) s.Alignment = a)
                Next
            End Set
        End Property
    End Class

End Namespace
