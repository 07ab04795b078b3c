' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' The cell model: a sheet of rows and columns, each cell with its value, tag, type and style.
' A cell's own setting wins over its row's, which wins over its column's.

Imports CT = FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Friend Class CellData
        Public Value As Object
        Public Tag As Object
        Public CellType As CT.BaseCellType
        Public Locked As Boolean?
        Public TabStop As Boolean?
        Public RowSpan As Integer = 1
        Public ColumnSpan As Integer = 1
        Public HAlign As CellHorizontalAlignment?
        Public VAlign As CellVerticalAlignment?
        Public Font As System.Drawing.Font
        Public ForeColor As Color = Color.Empty
        Public BackColor As Color = Color.Empty
        Public ImeMode As System.Windows.Forms.ImeMode?
        Public Border As IBorder
        Public Padding As CellPadding?
    End Class

    Friend Class RowData
        Public Height As Single = -1
        Public Tag As Object
        Public Font As System.Drawing.Font
        Public HAlign As CellHorizontalAlignment?
        Public VAlign As CellVerticalAlignment?
        Public TabStop As Boolean?
        Public Locked As Boolean?
        Public ForeColor As Color = Color.Empty
        Public BackColor As Color = Color.Empty
        Public CellType As CT.BaseCellType
        Public Visible As Boolean = True
        Public ReadOnly Cells As New Dictionary(Of Integer, CellData)
    End Class

    ''' <summary>
    ''' Holds no cell type, font, colours or alignment, so these column-level settings, which
    ''' FarPoint Spread's Column supports, can be neither set nor inherited in this stub.
    ''' </summary>
    Friend Class ColumnData
        Public Width As Single = -1
        Public Locked As Boolean?
        Public TabStop As Boolean?
        Public Visible As Boolean = True
        Public PageBreak As Boolean
    End Class

    ''' <summary>One sheet of a grid.</summary>
    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        Friend Const DefaultRowHeight As Single = 20
        Friend Const DefaultColumnWidth As Single = 64

        Friend Owner As FpSpread
        Private ReadOnly _rowList As New List(Of RowData)
        Private ReadOnly _colList As New List(Of ColumnData)
        Private _frozenRows As Integer
        Private _frozenCols As Integer
        Private _activeRow As Integer
        Private _activeCol As Integer
        Private _spans As Dictionary(Of Long, Model.CellRange)
        Private _printInfo As PrintInfo
        Friend ReadOnly Selections As New List(Of Model.CellRange)
        Friend ReadOnly AlternatingColors As New List(Of Color)

        Public Sub New()
            Cells = New Cells(Me)
            Rows = New Rows(Me)
            Columns = New Columns(Me)
            AlternatingRows = New AlternatingRows(Me)
            RowHeader = New RowHeader(Me)
            ColumnHeader = New ColumnHeader(Me)
            Reset()
        End Sub

        ''' <summary>Back to an empty 500 by 26 sheet with default settings.</summary>
        Public Sub Reset()
            BeforeStructure()
            _rowList.Clear()
            For i = 1 To 500
                _rowList.Add(New RowData())
            Next
            _colList.Clear()
            For i = 1 To 26
                _colList.Add(New ColumnData())
            Next
            _frozenRows = 0
            _frozenCols = 0
            _activeRow = 0
            _activeCol = 0
            Selections.Clear()
            AlternatingColors.Clear()
            AlternatingColors.Add(Color.Empty)
            AlternatingColors.Add(Color.Empty)
            SheetName = "Sheet1"
            GrayAreaBackColor = Color.FromArgb(128, 128, 128)
            SelectionBackColor = Color.FromArgb(175, 200, 235)
            SelectionStyle = SelectionStyles.Both
            SelectionUnit = Model.SelectionUnit.Cell
            SelectionPolicy = Model.SelectionPolicy.Range
            RowHeader.Visible = True
            ColumnHeader.Visible = True
            _printInfo = New PrintInfo()
            Changed(True)
        End Sub

        Public Property SheetName As String

        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property Columns As Columns
        ''' <summary>Row styles repeated down the sheet: row r uses AlternatingRows(r Mod 2).</summary>
        Public ReadOnly Property AlternatingRows As AlternatingRows
        Public ReadOnly Property RowHeader As RowHeader
        Public ReadOnly Property ColumnHeader As ColumnHeader

        Public Property RowHeaderVisible As Boolean
            Get
                Return RowHeader.Visible
            End Get
            Set(value As Boolean)
                RowHeader.Visible = value
            End Set
        End Property

        Public Property ColumnHeaderVisible As Boolean
            Get
                Return ColumnHeader.Visible
            End Get
            Set(value As Boolean)
                ColumnHeader.Visible = value
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return _rowList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value = _rowList.Count Then Return
                BeforeStructure()
                If value < _rowList.Count Then
                    _rowList.RemoveRange(value, _rowList.Count - value)
                Else
                    Do While _rowList.Count < value
                        _rowList.Add(New RowData())
                    Loop
                End If
                Changed(True)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _colList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(0, value)
                If value = _colList.Count Then Return
                BeforeStructure()
                If value < _colList.Count Then
                    _colList.RemoveRange(value, _colList.Count - value)
                    For Each rd In _rowList
                        For Each k In rd.Cells.Keys.Where(Function(c) c >= value).ToList()
                            rd.Cells.Remove(k)
                        Next
                    Next
                Else
                    Do While _colList.Count < value
                        _colList.Add(New ColumnData())
                    Loop
                End If
                Changed(True)
            End Set
        End Property

        ''' <summary>Rows kept at the top while the rest scrolls (repeated on printed pages).</summary>
        Public Property FrozenRowCount As Integer
            Get
                Return _frozenRows
            End Get
            Set(value As Integer)
                _frozenRows = Math.Max(0, value)
                Changed(False)
            End Set
        End Property

        Public Property FrozenColumnCount As Integer
            Get
                Return _frozenCols
            End Get
            Set(value As Integer)
                _frozenCols = Math.Max(0, value)
                Changed(False)
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(value As Integer)
                SetActiveCell(value, _activeCol)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return _activeCol
            End Get
            Set(value As Integer)
                SetActiveCell(_activeRow, value)
            End Set
        End Property

        Public Property GrayAreaBackColor As Color
        Public Property SelectionBackColor As Color
        Public Property SelectionStyle As SelectionStyles
        Public Property SelectionUnit As Model.SelectionUnit
        Public Property SelectionPolicy As Model.SelectionPolicy

        Public Property PrintInfo As PrintInfo
            Get
                Return _printInfo
            End Get
            Set(value As PrintInfo)
                _printInfo = If(value, New PrintInfo())
            End Set
        End Property

        ''' <summary>Moves the active cell without raising the leave and enter events; the selection
        ''' becomes the active cell alone.</summary>
        Public Sub SetActiveCell(row As Integer, column As Integer)
            If Owner IsNot Nothing Then
                Owner.SheetSetActive(Me, row, column)
            Else
                SetActiveFields(row, column)
                Selections.Clear()
            End If
        End Sub

        ''' <summary>The selected blocks; when nothing is selected, the active cell (or row).</summary>
        Public Function GetSelections() As Model.CellRange()
            If Selections.Count > 0 Then Return Selections.ToArray()
            Dim rowOk = _activeRow >= 0 AndAlso _activeRow < RowCount
            If SelectionUnit = Model.SelectionUnit.Row Then
                Return {New Model.CellRange(_activeRow, -1, If(rowOk, 1, 0), -1)}
            End If
            Dim ok = rowOk AndAlso _activeCol >= 0 AndAlso _activeCol < ColumnCount
            Return {New Model.CellRange(_activeRow, _activeCol, If(ok, 1, 0), If(ok, 1, 0))}
        End Function

        Public Sub ClearSelection()
            Selections.Clear()
            Changed(False)
        End Sub

        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Selections.Add(New Model.CellRange(row, column, rowCount, columnCount))
            Changed(False)
        End Sub

        ''' <summary>Inserts empty rows before the given row (at the end when it equals RowCount).</summary>
        Public Sub AddRows(row As Integer, count As Integer)
            If count <= 0 Then Return
            BeforeStructure()
            row = Math.Max(0, Math.Min(row, _rowList.Count))
            For i = 1 To count
                _rowList.Insert(row, New RowData())
            Next
            Changed(True)
        End Sub

        Friend Sub RemoveRows(row As Integer, count As Integer)
            If row < 0 OrElse row >= _rowList.Count OrElse count <= 0 Then Return
            BeforeStructure()
            _rowList.RemoveRange(row, Math.Min(count, _rowList.Count - row))
            Changed(True)
        End Sub

        Public Function GetCellType(row As Integer, column As Integer) As CT.BaseCellType
            Return EffCellType(row, column)
        End Function

        ''' <summary>The span block that covers the cell, or Nothing when the cell is not spanned.</summary>
        Public Function GetSpanCell(row As Integer, column As Integer) As Model.CellRange
            Return SpanAt(row, column)
        End Function

        ''' <summary>Forces (True) or stops forcing (False) a printed page to start at the column.</summary>
        Public Sub SetColumnPageBreak(column As Integer, value As Boolean)
            Dim cd = GetCol(column)
            If cd IsNot Nothing Then cd.PageBreak = value
        End Sub

        Private Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

#Region "Model access used by the grid"

        Friend Sub SetActiveFields(row As Integer, column As Integer)
            _activeRow = row
            _activeCol = column
        End Sub

        Friend Sub Changed(structural As Boolean)
            If structural Then _spans = Nothing
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Private Sub BeforeStructure()
            If Owner IsNot Nothing Then Owner.BeforeStructureChange(Me)
        End Sub

        Friend Sub ValuesChanged(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            If Owner IsNot Nothing Then Owner.CellValuesSet(Me, r1, c1, r2, c2)
        End Sub

        Friend Function IsValidCell(r As Integer, c As Integer) As Boolean
            Return r >= 0 AndAlso r < _rowList.Count AndAlso c >= 0 AndAlso c < _colList.Count
        End Function

        Friend Function GetRow(r As Integer) As RowData
            If r < 0 OrElse r >= _rowList.Count Then Return Nothing
            Return _rowList(r)
        End Function

        Friend Function GetCol(c As Integer) As ColumnData
            If c < 0 OrElse c >= _colList.Count Then Return Nothing
            Return _colList(c)
        End Function

        Friend Function GetCell(r As Integer, c As Integer, create As Boolean) As CellData
            If Not IsValidCell(r, c) Then Return Nothing
            Dim cd As CellData = Nothing
            If Not _rowList(r).Cells.TryGetValue(c, cd) AndAlso create Then
                cd = New CellData()
                _rowList(r).Cells(c) = cd
            End If
            Return cd
        End Function

        Friend Function RowHeightOf(r As Integer) As Single
            Dim rd = GetRow(r)
            If rd Is Nothing OrElse Not rd.Visible Then Return 0
            Return If(rd.Height < 0, DefaultRowHeight, rd.Height)
        End Function

        Friend Function ColWidthOf(c As Integer) As Single
            Dim cd = GetCol(c)
            If cd Is Nothing OrElse Not cd.Visible Then Return 0
            Return If(cd.Width < 0, DefaultColumnWidth, cd.Width)
        End Function

        Friend Function EffLocked(r As Integer, c As Integer) As Boolean
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.Locked.HasValue Then Return d.Locked.Value
            Dim rd = GetRow(r)
            If rd IsNot Nothing AndAlso rd.Locked.HasValue Then Return rd.Locked.Value
            Dim cd = GetCol(c)
            If cd IsNot Nothing AndAlso cd.Locked.HasValue Then Return cd.Locked.Value
            Return False
        End Function

        Friend Function EffTabStop(r As Integer, c As Integer) As Boolean
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.TabStop.HasValue Then Return d.TabStop.Value
            Dim rd = GetRow(r)
            If rd IsNot Nothing AndAlso rd.TabStop.HasValue Then Return rd.TabStop.Value
            Dim cd = GetCol(c)
            If cd IsNot Nothing AndAlso cd.TabStop.HasValue Then Return cd.TabStop.Value
            Return True
        End Function

        ''' <summary>
        ''' Only the cell and then the row are consulted, so a cell type set on a column, which
        ''' FarPoint Spread applies to that column's cells, has no effect in this stub.
        ''' </summary>
        Friend Function EffCellType(r As Integer, c As Integer) As CT.BaseCellType
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.CellType IsNot Nothing Then Return d.CellType
            Dim rd = GetRow(r)
            If rd IsNot Nothing Then Return rd.CellType
            Return Nothing
        End Function

        Friend Function CellTypeOrDefault(r As Integer, c As Integer) As CT.BaseCellType
            Return If(EffCellType(r, c), CT.BaseCellType.DefaultType)
        End Function

        Friend Function CellText(r As Integer, c As Integer) As String
            Dim d = GetCell(r, c, False)
            Return CellTypeOrDefault(r, c).FormatText(If(d Is Nothing, Nothing, d.Value))
        End Function

        Friend Function EffFont(r As Integer, c As Integer) As Font
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.Font IsNot Nothing Then Return d.Font
            Dim rd = GetRow(r)
            If rd IsNot Nothing AndAlso rd.Font IsNot Nothing Then Return rd.Font
            Return If(Owner IsNot Nothing, Owner.Font, Control.DefaultFont)
        End Function

        Friend Function EffForeColor(r As Integer, c As Integer) As Color
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso Not d.ForeColor.IsEmpty Then Return d.ForeColor
            Dim rd = GetRow(r)
            If rd IsNot Nothing AndAlso Not rd.ForeColor.IsEmpty Then Return rd.ForeColor
            Return SystemColors.WindowText
        End Function

        Friend Function EffBackColor(r As Integer, c As Integer) As Color
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso Not d.BackColor.IsEmpty Then Return d.BackColor
            Dim rd = GetRow(r)
            If rd IsNot Nothing AndAlso Not rd.BackColor.IsEmpty Then Return rd.BackColor
            If r >= 0 AndAlso AlternatingColors.Count > 0 Then
                Dim alt = AlternatingColors(r Mod AlternatingColors.Count)
                If Not alt.IsEmpty Then Return alt
            End If
            Return SystemColors.Window
        End Function

        Friend Function EffHAlign(r As Integer, c As Integer) As CellHorizontalAlignment
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.HAlign.HasValue Then Return d.HAlign.Value
            Dim rd = GetRow(r)
            If rd IsNot Nothing AndAlso rd.HAlign.HasValue Then Return rd.HAlign.Value
            Return CellHorizontalAlignment.General
        End Function

        Friend Function EffVAlign(r As Integer, c As Integer) As CellVerticalAlignment
            Dim d = GetCell(r, c, False)
            If d IsNot Nothing AndAlso d.VAlign.HasValue Then Return d.VAlign.Value
            Dim rd = GetRow(r)
            If rd IsNot Nothing AndAlso rd.VAlign.HasValue Then Return rd.VAlign.Value
            Return CellVerticalAlignment.General
        End Function

        ''' <summary>Span block covering the cell, or Nothing.</summary>
        Friend Function SpanAt(r As Integer, c As Integer) As Model.CellRange
            If _spans Is Nothing Then BuildSpans()
            Dim rng As Model.CellRange = Nothing
            _spans.TryGetValue(r * 65536L + c, rng)
            Return rng
        End Function

        ''' <summary>
        ''' Spans are taken in reading order; a span whose own cell lies inside an earlier one is
        ''' ignored, and a later span never takes cells an earlier one covers.
        ''' </summary>
        Private Sub BuildSpans()
            _spans = New Dictionary(Of Long, Model.CellRange)
            For r = 0 To _rowList.Count - 1
                For Each kv In _rowList(r).Cells.OrderBy(Function(x) x.Key)
                    Dim d = kv.Value
                    If d.RowSpan <= 1 AndAlso d.ColumnSpan <= 1 Then Continue For
                    Dim c = kv.Key
                    If _spans.ContainsKey(r * 65536L + c) Then Continue For
                    Dim rs = Math.Min(d.RowSpan, _rowList.Count - r)
                    Dim cs = Math.Min(d.ColumnSpan, _colList.Count - c)
                    If rs < 1 OrElse cs < 1 OrElse (rs = 1 AndAlso cs = 1) Then Continue For
                    Dim rng As New Model.CellRange(r, c, rs, cs)
                    For rr = r To r + rs - 1
                        For cc = c To c + cs - 1
                            Dim key = rr * 65536L + cc
                            If Not _spans.ContainsKey(key) Then _spans(key) = rng
                        Next
                    Next
                Next
            Next
        End Sub

#End Region

    End Class

    ''' <summary>One cell, or a block of cells when made with four indexes (setters apply to all).</summary>
    Public Class Cell
        Private ReadOnly _s As SheetView
        Private ReadOnly _r1 As Integer
        Private ReadOnly _c1 As Integer
        Private ReadOnly _r2 As Integer
        Private ReadOnly _c2 As Integer

        Friend Sub New(s As SheetView, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            _s = s
            _r1 = r1
            _c1 = c1
            _r2 = r2
            _c2 = c2
        End Sub

        Private Function Data() As CellData
            Return _s.GetCell(_r1, _c1, False)
        End Function

        Private Sub Apply(act As Action(Of CellData, Integer, Integer), Optional structural As Boolean = False)
            For r = Math.Max(0, _r1) To Math.Min(_r2, _s.RowCount - 1)
                For c = Math.Max(0, _c1) To Math.Min(_c2, _s.ColumnCount - 1)
                    act(_s.GetCell(r, c, True), r, c)
                Next
            Next
            _s.Changed(structural)
        End Sub

        Public Property Value As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Value)
            End Get
            Set(value As Object)
                Apply(Sub(d, r, c) d.Value = value)
                _s.ValuesChanged(_r1, _c1, _r2, _c2)
            End Set
        End Property

        ''' <summary>The value as the cell type shows it; setting it parses through the cell type.</summary>
        Public Property Text As String
            Get
                Return _s.CellText(_r1, _c1)
            End Get
            Set(value As String)
                Apply(Sub(d, r, c) d.Value = _s.CellTypeOrDefault(r, c).ParseText(value))
                _s.ValuesChanged(_r1, _c1, _r2, _c2)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Tag)
            End Get
            Set(value As Object)
                Apply(Sub(d, r, c) d.Tag = value)
            End Set
        End Property

        Public Property CellType As CT.BaseCellType
            Get
                Return _s.EffCellType(_r1, _c1)
            End Get
            Set(value As CT.BaseCellType)
                Apply(Sub(d, r, c) d.CellType = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return _s.EffLocked(_r1, _c1)
            End Get
            Set(value As Boolean)
                Apply(Sub(d, r, c) d.Locked = value)
            End Set
        End Property

        ''' <summary>False makes Tab and Enter moves pass over the cell.</summary>
        Public Property TabStop As Boolean
            Get
                Return _s.EffTabStop(_r1, _c1)
            End Get
            Set(value As Boolean)
                Apply(Sub(d, r, c) d.TabStop = value)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Dim d = Data()
                Return If(d Is Nothing, 1, d.RowSpan)
            End Get
            Set(value As Integer)
                Apply(Sub(d, r, c) d.RowSpan = Math.Max(1, value), True)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Dim d = Data()
                Return If(d Is Nothing, 1, d.ColumnSpan)
            End Get
            Set(value As Integer)
                Apply(Sub(d, r, c) d.ColumnSpan = Math.Max(1, value), True)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _s.EffHAlign(_r1, _c1)
            End Get
            Set(value As CellHorizontalAlignment)
                Apply(Sub(d, r, c) d.HAlign = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return _s.EffVAlign(_r1, _c1)
            End Get
            Set(value As CellVerticalAlignment)
                Apply(Sub(d, r, c) d.VAlign = value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _s.EffFont(_r1, _c1)
            End Get
            Set(value As Font)
                Apply(Sub(d, r, c) d.Font = value)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Dim d = Data()
                Return If(d Is Nothing, Color.Empty, d.ForeColor)
            End Get
            Set(value As Color)
                Apply(Sub(d, r, c) d.ForeColor = value)
            End Set
        End Property

        ''' <summary>The cell's own colour; Color.Empty falls back to the row and sheet colours.</summary>
        Public Property BackColor As Color
            Get
                Dim d = Data()
                Return If(d Is Nothing, Color.Empty, d.BackColor)
            End Get
            Set(value As Color)
                Apply(Sub(d, r, c) d.BackColor = value)
            End Set
        End Property

        Public Property ImeMode As ImeMode
            Get
                Dim d = Data()
                Return If(d Is Nothing OrElse Not d.ImeMode.HasValue, ImeMode.NoControl, d.ImeMode.Value)
            End Get
            Set(value As ImeMode)
                Apply(Sub(d, r, c) d.ImeMode = value)
            End Set
        End Property

        Public Property Border As IBorder
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Border)
            End Get
            Set(value As IBorder)
                Apply(Sub(d, r, c) d.Border = value)
            End Set
        End Property

        Public Property CellPadding As CellPadding
            Get
                Dim d = Data()
                Return If(d Is Nothing OrElse Not d.Padding.HasValue, New CellPadding(1, 1, 1, 1), d.Padding.Value)
            End Get
            Set(value As CellPadding)
                Apply(Sub(d, r, c) d.Padding = value)
            End Set
        End Property
    End Class

    Public Class Cells
        Private ReadOnly _s As SheetView

        Friend Sub New(s As SheetView)
            _s = s
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                If Not _s.IsValidCell(row, column) Then Throw New IndexOutOfRangeException()
                Return New Cell(_s, row, column, row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(_s, row, column, row2, column2)
            End Get
        End Property
    End Class

    ''' <summary>One row, or a run of rows when made with two indexes (setters apply to all).</summary>
    Public Class Row
        Private ReadOnly _s As SheetView
        Private ReadOnly _r1 As Integer
        Private ReadOnly _r2 As Integer

        Friend Sub New(s As SheetView, r1 As Integer, r2 As Integer)
            _s = s
            _r1 = r1
            _r2 = r2
        End Sub

        Private Function Data() As RowData
            Return _s.GetRow(_r1)
        End Function

        Private Sub Apply(act As Action(Of RowData))
            For r = Math.Max(0, _r1) To Math.Min(_r2, _s.RowCount - 1)
                act(_s.GetRow(r))
            Next
            _s.Changed(False)
        End Sub

        Public Property Height As Single
            Get
                Dim d = Data()
                If d Is Nothing Then Return SheetView.DefaultRowHeight
                Return If(d.Height < 0, SheetView.DefaultRowHeight, d.Height)
            End Get
            Set(value As Single)
                Apply(Sub(d) d.Height = Math.Max(0, value))
            End Set
        End Property

        Public Property Tag As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Tag)
            End Get
            Set(value As Object)
                Apply(Sub(d) d.Tag = value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Font)
            End Get
            Set(value As Font)
                Apply(Sub(d) d.Font = value)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Dim d = Data()
                Return If(d Is Nothing OrElse Not d.HAlign.HasValue, CellHorizontalAlignment.General, d.HAlign.Value)
            End Get
            Set(value As CellHorizontalAlignment)
                Apply(Sub(d) d.HAlign = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Dim d = Data()
                Return If(d Is Nothing OrElse Not d.VAlign.HasValue, CellVerticalAlignment.General, d.VAlign.Value)
            End Get
            Set(value As CellVerticalAlignment)
                Apply(Sub(d) d.VAlign = value)
            End Set
        End Property

        Public Property TabStop As Boolean
            Get
                Dim d = Data()
                Return d Is Nothing OrElse Not d.TabStop.HasValue OrElse d.TabStop.Value
            End Get
            Set(value As Boolean)
                Apply(Sub(d) d.TabStop = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Dim d = Data()
                Return d IsNot Nothing AndAlso d.Locked.HasValue AndAlso d.Locked.Value
            End Get
            Set(value As Boolean)
                Apply(Sub(d) d.Locked = value)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Dim d = Data()
                Return If(d Is Nothing, Color.Empty, d.ForeColor)
            End Get
            Set(value As Color)
                Apply(Sub(d) d.ForeColor = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Dim d = Data()
                Return If(d Is Nothing, Color.Empty, d.BackColor)
            End Get
            Set(value As Color)
                Apply(Sub(d) d.BackColor = value)
            End Set
        End Property

        Public Property CellType As CT.BaseCellType
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.CellType)
            End Get
            Set(value As CT.BaseCellType)
                Apply(Sub(d) d.CellType = value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Dim d = Data()
                Return d Is Nothing OrElse d.Visible
            End Get
            Set(value As Boolean)
                Apply(Sub(d) d.Visible = value)
            End Set
        End Property
    End Class

    Public Class Rows
        Private ReadOnly _s As SheetView

        Friend Sub New(s As SheetView)
            _s = s
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(_s, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(first As Integer, last As Integer) As Row
            Get
                Return New Row(_s, first, last)
            End Get
        End Property

        Public Sub Remove(index As Integer, count As Integer)
            _s.RemoveRows(index, count)
        End Sub
    End Class

    ''' <summary>One column, or a run of columns when made with two indexes.</summary>
    Public Class Column
        Private ReadOnly _s As SheetView
        Private ReadOnly _c1 As Integer
        Private ReadOnly _c2 As Integer

        Friend Sub New(s As SheetView, c1 As Integer, c2 As Integer)
            _s = s
            _c1 = c1
            _c2 = c2
        End Sub

        Private Function Data() As ColumnData
            Return _s.GetCol(_c1)
        End Function

        Private Sub Apply(act As Action(Of ColumnData))
            For c = Math.Max(0, _c1) To Math.Min(_c2, _s.ColumnCount - 1)
                act(_s.GetCol(c))
            Next
            _s.Changed(False)
        End Sub

        Public Property Width As Single
            Get
                Dim d = Data()
                If d Is Nothing Then Return SheetView.DefaultColumnWidth
                Return If(d.Width < 0, SheetView.DefaultColumnWidth, d.Width)
            End Get
            Set(value As Single)
                Apply(Sub(d) d.Width = Math.Max(0, value))
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Dim d = Data()
                Return d IsNot Nothing AndAlso d.Locked.HasValue AndAlso d.Locked.Value
            End Get
            Set(value As Boolean)
                Apply(Sub(d) d.Locked = value)
            End Set
        End Property

        Public Property TabStop As Boolean
            Get
                Dim d = Data()
                Return d Is Nothing OrElse Not d.TabStop.HasValue OrElse d.TabStop.Value
            End Get
            Set(value As Boolean)
                Apply(Sub(d) d.TabStop = value)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Dim d = Data()
                Return d Is Nothing OrElse d.Visible
            End Get
            Set(value As Boolean)
                Apply(Sub(d) d.Visible = value)
            End Set
        End Property
    End Class

    Public Class Columns
        Private ReadOnly _s As SheetView

        Friend Sub New(s As SheetView)
            _s = s
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(_s, index, index)
            End Get
        End Property

        Default Public ReadOnly Property Item(first As Integer, last As Integer) As Column
            Get
                Return New Column(_s, first, last)
            End Get
        End Property
    End Class

    Public Class AlternatingRow
        Private ReadOnly _s As SheetView
        Private ReadOnly _i As Integer

        Friend Sub New(s As SheetView, i As Integer)
            _s = s
            _i = i
        End Sub

        Public Property BackColor As Color
            Get
                Return If(_i < _s.AlternatingColors.Count, _s.AlternatingColors(_i), Color.Empty)
            End Get
            Set(value As Color)
                Do While _s.AlternatingColors.Count <= _i
                    _s.AlternatingColors.Add(Color.Empty)
                Loop
                _s.AlternatingColors(_i) = value
                _s.Changed(False)
            End Set
        End Property
    End Class

    Public Class AlternatingRows
        Private ReadOnly _s As SheetView

        Friend Sub New(s As SheetView)
            _s = s
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As AlternatingRow
            Get
                Return New AlternatingRow(_s, Math.Max(0, index))
            End Get
        End Property
    End Class

    ''' <summary>The numbered header column at the left of the sheet.</summary>
    Public Class RowHeader
        Private ReadOnly _s As SheetView
        Private _visible As Boolean = True

        Friend Sub New(s As SheetView)
            _s = s
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _s.Changed(False)
            End Set
        End Property
    End Class

    ''' <summary>The lettered header row at the top of the sheet.</summary>
    Public Class ColumnHeader
        Private ReadOnly _s As SheetView
        Private _visible As Boolean = True

        Friend Sub New(s As SheetView)
            _s = s
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                _s.Changed(False)
            End Set
        End Property
    End Class

    ''' <summary>The sheets of a grid.</summary>
    Public Class SheetViewCollection
        Private ReadOnly _owner As FpSpread
        Private ReadOnly _list As New List(Of SheetView)
        Private _placeholder As Boolean

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        ''' <summary>The sheet a new grid starts with; replaced by the first sheets added.</summary>
        Friend Sub AddPlaceholder()
            Add(New SheetView())
            _placeholder = True
        End Sub

        Friend Sub Add(sheet As SheetView)
            If _placeholder Then
                _list.Clear()
                _placeholder = False
            End If
            sheet.Owner = _owner
            _list.Add(sheet)
            _owner.SheetChanged(sheet)
        End Sub

        Public Sub AddRange(sheets As SheetView())
            If sheets Is Nothing Then Return
            For Each s In sheets
                If s IsNot Nothing Then Add(s)
            Next
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Friend ReadOnly Property Item(index As Integer) As SheetView
            Get
                Return _list(index)
            End Get
        End Property

        Friend Sub KeepFirst()
            If _list.Count > 1 Then _list.RemoveRange(1, _list.Count - 1)
            _placeholder = False
        End Sub
    End Class

End Namespace
