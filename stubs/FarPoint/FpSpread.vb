' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' The grid control: settings, layout, drawing, scrolling and the mouse. Editing, keys and the
' clipboard are in FpSpread.Editing.vb, printing in Printing.vb.

Imports System.ComponentModel
Imports CT = FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>Raised while an editor's text changes.</summary>
        Public Event EditChange As EventHandler(Of EditorNotifyEventArgs)
        ''' <summary>Raised when a cell is clicked (any button).</summary>
        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        ''' <summary>Raised just before the print preview window opens.</summary>
        Public Event PrintPreviewShowing As EventHandler(Of PrintPreviewShowingEventArgs)

        Friend Const ComboButtonWidth As Integer = 16
        Private Const HeaderRowHeight As Integer = 20
        Private Const HeaderColumnWidth As Integer = 40
        Private Shared ReadOnly GridLineColor As Color = Color.FromArgb(208, 215, 229)

        Private ReadOnly _sheets As SheetViewCollection
        Private ReadOnly _vs As New VScrollBar()
        Private ReadOnly _hs As New HScrollBar()
        Private ReadOnly _root As SpreadView
        Private ReadOnly _actions As ActionMap

        Private _editModePermanent As Boolean
        Private _borderStyle As BorderStyle = BorderStyle.FixedSingle
        Private _hPolicy As ScrollBarPolicy
        Private _vPolicy As ScrollBarPolicy
        Private _buttonDrawMode As ButtonDrawModes
        Private _focusRenderer As IFocusIndicatorRenderer

        ' Layout, worked out again whenever the sheet or the size changes.
        Private _layoutDirty As Boolean = True
        Private _rowPre As Integer() = {0}
        Private _colPre As Integer() = {0}
        Private _fr As Integer
        Private _fc As Integer
        Private _topRow As Integer
        Private _leftCol As Integer
        Private _view As Rectangle
        Private _hdrH As Integer
        Private _hdrW As Integer
        Private _updatingBars As Boolean
        Private _dragging As Boolean
        Private _clickFocus As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            _root = New SpreadView(Me)
            _actions = New ActionMap(Me)
            _sheets = New SheetViewCollection(Me)
            ResetInputMaps()
            _vs.Visible = False
            _hs.Visible = False
            _vs.TabStop = False
            _hs.TabStop = False
            AddHandler _vs.ValueChanged, AddressOf BarValueChanged
            AddHandler _hs.ValueChanged, AddressOf BarValueChanged
            Controls.Add(_vs)
            Controls.Add(_hs)
            _sheets.AddPlaceholder()
        End Sub

#Region "Settings"

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As SheetView
            Get
                If _sheets.Count = 0 Then _sheets.AddPlaceholder()
                ' The active sheet is always the first sheet in this stub, with an empty one added
                ' if the collection is empty. In FarPoint Spread, ActiveSheet is the sheet at
                ' ActiveSheetIndex, and that index can be set to any sheet.
                Return _sheets(0)
            End Get
        End Property

        ''' <summary>True keeps the active cell in edit mode whenever it can be edited.</summary>
        Public Property EditModePermanent As Boolean
            Get
                Return _editModePermanent
            End Get
            Set(value As Boolean)
                If _editModePermanent = value Then Return
                _editModePermanent = value
                If Not value Then
                    StopEditing(True)
                ElseIf ContainsFocus Then
                    BeginEdit(Nothing, False)
                End If
            End Set
        End Property

        Public Property ButtonDrawMode As ButtonDrawModes
            Get
                Return _buttonDrawMode
            End Get
            Set(value As ButtonDrawModes)
                _buttonDrawMode = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Draws the active-cell frame; Nothing gives the default dark frame.</summary>
        Public Property FocusRenderer As IFocusIndicatorRenderer
            Get
                Return _focusRenderer
            End Get
            Set(value As IFocusIndicatorRenderer)
                _focusRenderer = value
                Invalidate()
            End Set
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyle)
                _borderStyle = value
                SetLayoutDirty()
            End Set
        End Property

        Public Property BorderCollapse As BorderCollapse
        Public Property RowSplitBoxPolicy As SplitBoxPolicy
        Public Property ColumnSplitBoxPolicy As SplitBoxPolicy
        Public Property AllowUserZoom As Boolean = True
        Public Property VisualStyles As VisualStyles

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _hPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _hPolicy = value
                SetLayoutDirty()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _vPolicy
            End Get
            Set(value As ScrollBarPolicy)
                _vPolicy = value
                SetLayoutDirty()
            End Set
        End Property

        ''' <summary>Back to one empty sheet and default settings (the first sheet object is kept).</summary>
        Public Sub Reset()
            StopEditing(True)
            _sheets.KeepFirst()
            If _sheets.Count = 0 Then _sheets.AddPlaceholder() Else _sheets(0).Reset()
            _editModePermanent = False
            _buttonDrawMode = ButtonDrawModes.CurrentCell
            _focusRenderer = Nothing
            _borderStyle = BorderStyle.FixedSingle
            _hPolicy = ScrollBarPolicy.AsNeeded
            _vPolicy = ScrollBarPolicy.AsNeeded
            AllowUserZoom = True
            VisualStyles = VisualStyles.On
            ResetInputMaps()
            _topRow = 0
            _leftCol = 0
            SetLayoutDirty()
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
            SetLayoutDirty()
        End Sub

#End Region

#Region "Sheet notifications"

        Friend Sub SheetChanged(sheet As SheetView)
            If _sheets.Count = 0 OrElse sheet IsNot _sheets(0) Then Return
            _layoutDirty = True
            Invalidate()
        End Sub

        Private Sub SetLayoutDirty()
            _layoutDirty = True
            Invalidate()
            If _editor IsNot Nothing Then LayoutEditor()
        End Sub

#End Region

#Region "Layout"

        Private Function BorderInset() As Integer
            Select Case _borderStyle
                Case BorderStyle.FixedSingle : Return 1
                Case BorderStyle.Fixed3D : Return 2
            End Select
            Return 0
        End Function

        Private Sub EnsureLayout()
            If Not _layoutDirty Then Return
            _layoutDirty = False
            CalcLayout()
        End Sub

        Private Sub CalcLayout()
            Dim s = ActiveSheet
            Dim n = s.RowCount, m = s.ColumnCount
            ReDim _rowPre(n)
            For i = 0 To n - 1
                _rowPre(i + 1) = _rowPre(i) + CInt(Math.Round(s.RowHeightOf(i)))
            Next
            ReDim _colPre(m)
            For i = 0 To m - 1
                _colPre(i + 1) = _colPre(i) + CInt(Math.Round(s.ColWidthOf(i)))
            Next
            _fr = Math.Min(s.FrozenRowCount, n)
            _fc = Math.Min(s.FrozenColumnCount, m)
            _hdrH = If(s.ColumnHeader.Visible, HeaderRowHeight, 0)
            _hdrW = If(s.RowHeader.Visible, HeaderColumnWidth, 0)

            Dim ins = BorderInset()
            Dim area As New Rectangle(ins, ins, Math.Max(0, Width - 2 * ins), Math.Max(0, Height - 2 * ins))
            Dim frozenH = _rowPre(_fr), frozenW = _colPre(_fc)
            Dim scrollH = _rowPre(n) - frozenH, scrollW = _colPre(m) - frozenW
            Dim sbW = SystemInformation.VerticalScrollBarWidth, sbH = SystemInformation.HorizontalScrollBarHeight
            Dim needV = False, needH = False
            For pass = 1 To 2
                Dim availH0 = area.Height - _hdrH - frozenH - If(needH, sbH, 0)
                needV = _vPolicy = ScrollBarPolicy.Always OrElse (_vPolicy = ScrollBarPolicy.AsNeeded AndAlso scrollH > availH0)
                Dim availW0 = area.Width - _hdrW - frozenW - If(needV, sbW, 0)
                needH = _hPolicy = ScrollBarPolicy.Always OrElse (_hPolicy = ScrollBarPolicy.AsNeeded AndAlso scrollW > availW0)
            Next
            _view = New Rectangle(area.X, area.Y, Math.Max(0, area.Width - If(needV, sbW, 0)), Math.Max(0, area.Height - If(needH, sbH, 0)))

            Dim availH = _view.Height - _hdrH - frozenH
            Dim availW = _view.Width - _hdrW - frozenW
            Dim maxTop = LastStart(_rowPre, _fr, n, availH)
            Dim maxLeft = LastStart(_colPre, _fc, m, availW)
            _topRow = Math.Max(_fr, Math.Min(_topRow, maxTop))
            _leftCol = Math.Max(_fc, Math.Min(_leftCol, maxLeft))

            _updatingBars = True
            Try
                SetBar(_vs, needV, New Rectangle(_view.Right, area.Y, sbW, _view.Height), maxTop - _fr, _topRow - _fr, Fitting(_rowPre, _topRow, n, availH))
                SetBar(_hs, needH, New Rectangle(area.X, _view.Bottom, _view.Width, sbH), maxLeft - _fc, _leftCol - _fc, Fitting(_colPre, _leftCol, m, availW))
            Finally
                _updatingBars = False
            End Try
        End Sub

        Private Shared Sub SetBar(bar As ScrollBar, show As Boolean, bounds As Rectangle, maxValue As Integer, value As Integer, page As Integer)
            bar.Visible = show
            If Not show Then Return
            bar.Bounds = bounds
            page = Math.Max(1, page)
            maxValue = Math.Max(0, maxValue)
            bar.Value = 0
            bar.Minimum = 0
            bar.SmallChange = 1
            bar.LargeChange = page
            bar.Maximum = maxValue + page - 1
            bar.Value = Math.Max(0, Math.Min(value, maxValue))
            bar.Enabled = maxValue > 0
        End Sub

        ''' <summary>Smallest first index from which the rest fits in the space.</summary>
        Private Shared Function LastStart(pre As Integer(), first As Integer, count As Integer, avail As Integer) As Integer
            Dim t = first
            Do While t < count - 1 AndAlso pre(count) - pre(t) > avail
                t += 1
            Loop
            Return t
        End Function

        Private Shared Function Fitting(pre As Integer(), first As Integer, count As Integer, avail As Integer) As Integer
            Dim k = 0
            Do While first + k < count AndAlso pre(first + k + 1) - pre(first) <= avail
                k += 1
            Loop
            Return k
        End Function

        Private ReadOnly Property CellsX As Integer
            Get
                Return _view.X + _hdrW
            End Get
        End Property

        Private ReadOnly Property CellsY As Integer
            Get
                Return _view.Y + _hdrH
            End Get
        End Property

        Private Function RowTop(r As Integer) As Integer
            If r < _fr Then Return CellsY + _rowPre(r)
            Return CellsY + _rowPre(_fr) + _rowPre(r) - _rowPre(_topRow)
        End Function

        Private Function ColLeft(c As Integer) As Integer
            If c < _fc Then Return CellsX + _colPre(c)
            Return CellsX + _colPre(_fc) + _colPre(c) - _colPre(_leftCol)
        End Function

        Private Function CellRect(r As Integer, c As Integer, rs As Integer, cs As Integer) As Rectangle
            Dim r2 = Math.Min(r + rs, _rowPre.Length - 1), c2 = Math.Min(c + cs, _colPre.Length - 1)
            Return New Rectangle(ColLeft(c), RowTop(r), _colPre(c2) - _colPre(c), _rowPre(r2) - _rowPre(r))
        End Function

        ''' <summary>Screen rectangle of the cell or of the span block it belongs to.</summary>
        Private Function BlockRect(s As SheetView, r As Integer, c As Integer) As Rectangle
            Dim sp = s.SpanAt(r, c)
            If sp IsNot Nothing Then Return CellRect(sp.Row, sp.Column, sp.RowCount, sp.ColumnCount)
            Return CellRect(r, c, 1, 1)
        End Function

        ''' <summary>The part of the view (frozen or scrolling) that the cell is drawn in.</summary>
        Private Function RegionOf(r As Integer, c As Integer) As Rectangle
            Dim frozenW = _colPre(_fc), frozenH = _rowPre(_fr)
            Dim x = If(c < _fc, CellsX, CellsX + frozenW)
            Dim w = If(c < _fc, frozenW, _view.Right - CellsX - frozenW)
            Dim y = If(r < _fr, CellsY, CellsY + frozenH)
            Dim h = If(r < _fr, frozenH, _view.Bottom - CellsY - frozenH)
            Return New Rectangle(x, y, Math.Max(0, w), Math.Max(0, h))
        End Function

        Private Function HitTest(p As Point, ByRef r As Integer, ByRef c As Integer) As Boolean
            EnsureLayout()
            r = -1
            c = -1
            If Not _view.Contains(p) OrElse p.X < CellsX OrElse p.Y < CellsY Then Return False
            r = FindIndex(_rowPre, _fr, _topRow, p.Y - CellsY)
            c = FindIndex(_colPre, _fc, _leftCol, p.X - CellsX)
            Return r >= 0 AndAlso c >= 0
        End Function

        Private Shared Function FindIndex(pre As Integer(), frozen As Integer, first As Integer, offset As Integer) As Integer
            Dim count = pre.Length - 1
            If offset < pre(frozen) Then
                For i = 0 To frozen - 1
                    If offset >= pre(i) AndAlso offset < pre(i + 1) Then Return i
                Next
                Return -1
            End If
            Dim o = offset - pre(frozen) + pre(first)
            For i = first To count - 1
                If o >= pre(i) AndAlso o < pre(i + 1) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Scrolls so that the cell is in view.</summary>
        Friend Sub EnsureVisible(r As Integer, c As Integer)
            Dim s = ActiveSheet
            If Not s.IsValidCell(r, c) Then Return
            EnsureLayout()
            Dim availH = _view.Height - _hdrH - _rowPre(_fr)
            Dim availW = _view.Width - _hdrW - _colPre(_fc)
            Dim changed = False
            If r >= _fr Then
                If r < _topRow Then
                    _topRow = r
                    changed = True
                Else
                    Do While _topRow < r AndAlso _rowPre(r + 1) - _rowPre(_topRow) > availH
                        _topRow += 1
                        changed = True
                    Loop
                End If
            End If
            If c >= _fc Then
                If c < _leftCol Then
                    _leftCol = c
                    changed = True
                Else
                    Do While _leftCol < c AndAlso _colPre(c + 1) - _colPre(_leftCol) > availW
                        _leftCol += 1
                        changed = True
                    Loop
                End If
            End If
            If changed Then
                _layoutDirty = True
                EnsureLayout()
                LayoutEditor()
                Invalidate()
            End If
        End Sub

        Private Sub BarValueChanged(sender As Object, e As EventArgs)
            If _updatingBars Then Return
            If sender Is _vs Then _topRow = _fr + _vs.Value Else _leftCol = _fc + _hs.Value
            LayoutEditor()
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            SetLayoutDirty()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            SetLayoutDirty()
        End Sub

#End Region

#Region "Drawing"

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            EnsureLayout()
            Dim g = e.Graphics
            Dim s = ActiveSheet
            Using b As New SolidBrush(s.GrayAreaBackColor)
                g.FillRectangle(b, ClientRectangle)
            End Using
            If _vs.Visible AndAlso _hs.Visible Then
                g.FillRectangle(SystemBrushes.Control, _view.Right, _view.Bottom, _vs.Width, _hs.Height)
            End If
            PaintHeaders(g, s)
            Dim n = s.RowCount, m = s.ColumnCount
            Dim frozenW = _colPre(_fc), frozenH = _rowPre(_fr)
            Dim sx = CellsX + frozenW, sy = CellsY + frozenH
            PaintRegion(g, s, 0, _fr, 0, _fc, New Rectangle(CellsX, CellsY, frozenW, frozenH))
            PaintRegion(g, s, 0, _fr, _leftCol, m, New Rectangle(sx, CellsY, _view.Right - sx, frozenH))
            PaintRegion(g, s, _topRow, n, 0, _fc, New Rectangle(CellsX, sy, frozenW, _view.Bottom - sy))
            PaintRegion(g, s, _topRow, n, _leftCol, m, New Rectangle(sx, sy, _view.Right - sx, _view.Bottom - sy))

            Dim ar = s.ActiveRowIndex, ac = s.ActiveColumnIndex
            If s.IsValidCell(ar, ac) Then
                Dim st = g.Save()
                g.SetClip(RegionOf(ar, ac))
                Dim rect = BlockRect(s, ar, ac)
                If _editor IsNot Nothing Then BorderPainter.DrawBorder(g, EditorBorder(), rect, 1)
                FocusPainter.Paint(g, _focusRenderer, rect)
                g.Restore(st)
            End If

            Select Case _borderStyle
                Case BorderStyle.FixedSingle
                    g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
                Case BorderStyle.Fixed3D
                    ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            End Select
            MyBase.OnPaint(e)
        End Sub

        Private Function EditorBorder() As IBorder
            If TypeOf _editor Is CT.GeneralEditor Then Return DirectCast(_editor, CT.GeneralEditor).Border
            If TypeOf _editor Is FpCombo Then Return DirectCast(_editor, FpCombo).Border
            Return Nothing
        End Function

        Private Sub PaintHeaders(g As Graphics, s As SheetView)
            Dim st = g.Save()
            Using sf As New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                If _hdrH > 0 Then
                    g.SetClip(New Rectangle(CellsX, _view.Y, _view.Right - CellsX, _hdrH))
                    For c = 0 To s.ColumnCount - 1
                        If c >= _fc AndAlso c < _leftCol Then Continue For
                        Dim x = ColLeft(c), w = _colPre(c + 1) - _colPre(c)
                        If x >= _view.Right Then Exit For
                        If w > 0 Then HeaderBox(g, New Rectangle(x, _view.Y, w, _hdrH), ColumnLetters(c), sf)
                    Next
                End If
                If _hdrW > 0 Then
                    g.SetClip(New Rectangle(_view.X, CellsY, _hdrW, _view.Bottom - CellsY))
                    For r = 0 To s.RowCount - 1
                        If r >= _fr AndAlso r < _topRow Then Continue For
                        Dim y = RowTop(r), h = _rowPre(r + 1) - _rowPre(r)
                        If y >= _view.Bottom Then Exit For
                        If h > 0 Then HeaderBox(g, New Rectangle(_view.X, y, _hdrW, h), (r + 1).ToString(), sf)
                    Next
                End If
                g.ResetClip()
                If _hdrH > 0 AndAlso _hdrW > 0 Then HeaderBox(g, New Rectangle(_view.X, _view.Y, _hdrW, _hdrH), String.Empty, sf)
            End Using
            g.Restore(st)
        End Sub

        Private Sub HeaderBox(g As Graphics, r As Rectangle, text As String, sf As StringFormat)
            g.FillRectangle(SystemBrushes.Control, r)
            g.DrawLine(SystemPens.ControlDark, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
            g.DrawLine(SystemPens.ControlDark, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            g.DrawString(text, Font, SystemBrushes.ControlText, r, sf)
        End Sub

        Private Shared Function ColumnLetters(c As Integer) As String
            Dim s = String.Empty
            Dim n = c + 1
            Do While n > 0
                Dim rem0 = (n - 1) Mod 26
                s = ChrW(AscW("A"c) + rem0) & s
                n = (n - 1) \ 26
            Loop
            Return s
        End Function

        Private Sub PaintRegion(g As Graphics, s As SheetView, r0 As Integer, r1 As Integer, c0 As Integer, c1 As Integer, clip As Rectangle)
            If clip.Width <= 0 OrElse clip.Height <= 0 Then Return
            Dim st = g.Save()
            g.SetClip(clip)
            Dim drawn As New HashSet(Of Long)
            For r = r0 To r1 - 1
                Dim y = RowTop(r)
                If y >= clip.Bottom Then Exit For
                If _rowPre(r + 1) = _rowPre(r) Then Continue For
                For c = c0 To c1 - 1
                    Dim x = ColLeft(c)
                    If x >= clip.Right Then Exit For
                    If _colPre(c + 1) = _colPre(c) Then Continue For
                    Dim ar = r, ac = c, rs = 1, cs = 1
                    Dim sp = s.SpanAt(r, c)
                    If sp IsNot Nothing Then
                        ar = sp.Row
                        ac = sp.Column
                        rs = sp.RowCount
                        cs = sp.ColumnCount
                    End If
                    If Not drawn.Add(ar * 65536L + ac) Then Continue For
                    DrawCell(g, s, ar, ac, CellRect(ar, ac, rs, cs), 1, 1, False)
                Next
            Next
            g.Restore(st)
        End Sub

        ''' <summary>Draws one cell (or span block) in rect: background, content, lines and border.</summary>
        ''' <param name="zoom">Font scale handed to PaintCell.</param>
        ''' <param name="unit">Size of one sheet pixel in the units of g.</param>
        Friend Sub DrawCell(g As Graphics, s As SheetView, r As Integer, c As Integer, rect As Rectangle,
                            zoom As Single, unit As Single, printing As Boolean)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            Dim d = s.GetCell(r, c, False)
            Dim value = If(d Is Nothing, Nothing, d.Value)
            Dim ct = s.CellTypeOrDefault(r, c)
            Dim locked = s.EffLocked(r, c)
            Dim selected = Not printing AndAlso IsSelectedCell(s, r, c)
            Dim back = s.EffBackColor(r, c)
            If selected AndAlso s.SelectionStyle = SelectionStyles.ColorSelection Then back = s.SelectionBackColor
            Dim editingHere = Not printing AndAlso _editor IsNot Nothing AndAlso s Is ActiveSheet AndAlso r = _editRow AndAlso c = _editCol
            If editingHere Then back = _editor.BackColor
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            Dim line = Math.Max(1, CInt(Math.Round(unit)))
            Using b As New SolidBrush(GridLineColor)
                g.FillRectangle(b, rect.Right - line, rect.Top, line, rect.Height)
                g.FillRectangle(b, rect.Left, rect.Bottom - line, rect.Width, line)
            End Using

            If Not editingHere Then
                Dim pad = If(d IsNot Nothing AndAlso d.Padding.HasValue, d.Padding.Value, New CellPadding(1, 1, 1, 1))
                Dim inner As New Rectangle(rect.X + CInt(pad.Left * unit), rect.Y + CInt(pad.Top * unit),
                                           rect.Width - CInt((pad.Left + pad.Right) * unit) - line,
                                           rect.Height - CInt((pad.Top + pad.Bottom) * unit) - line)
                Dim showButton = Not printing AndAlso TypeOf ct Is CT.ComboBoxCellType AndAlso
                    (_buttonDrawMode = ButtonDrawModes.AlwaysSecondaryButton OrElse (r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex))
                If showButton Then inner.Width -= ComboButtonWidth
                Dim app As New Appearance(back, s.EffForeColor(r, c), s.EffFont(r, c), s.EffHAlign(r, c), s.EffVAlign(r, c))
                Dim st = g.Save()
                Try
                    g.IntersectClip(rect)
                    If inner.Width > 0 AndAlso inner.Height > 0 Then ct.PaintCell(g, inner, app, value, selected, locked, zoom)
                Catch ex As Exception
                    ' A failing cell painter leaves the cell blank rather than stopping the drawing.
                Finally
                    g.Restore(st)
                End Try
                If showButton Then DrawComboButton(g, ComboButtonOf(rect))
            ElseIf TypeOf _editor Is FpCombo Then
                ' The combo editor leaves room at the right for its drop button.
                DrawComboButton(g, ComboButtonOf(rect))
            End If

            If d IsNot Nothing AndAlso d.Border IsNot Nothing Then BorderPainter.DrawBorder(g, d.Border, rect, unit)
            If selected AndAlso s.SelectionStyle <> SelectionStyles.ColorSelection Then
                Using b As New SolidBrush(Color.FromArgb(70, s.SelectionBackColor))
                    g.FillRectangle(b, rect)
                End Using
            End If
        End Sub

        Private Shared Function ComboButtonOf(cell As Rectangle) As Rectangle
            Return New Rectangle(cell.Right - ComboButtonWidth - 1, cell.Top + 1, ComboButtonWidth, Math.Max(1, cell.Height - 3))
        End Function

        Private Shared Sub DrawComboButton(g As Graphics, r As Rectangle)
            g.FillRectangle(SystemBrushes.Control, r)
            g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
            Dim cx = r.X + r.Width \ 2, cy = r.Y + r.Height \ 2
            g.FillPolygon(SystemBrushes.ControlText, New Point() {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 2)})
        End Sub

        Private Function IsSelectedCell(s As SheetView, r As Integer, c As Integer) As Boolean
            If s.Selections.Count = 0 Then
                Return s.SelectionUnit = Model.SelectionUnit.Row AndAlso r = s.ActiveRowIndex
            End If
            For Each rng In s.Selections
                If s.SelectionUnit = Model.SelectionUnit.Row Then
                    If rng.Row < 0 OrElse (r >= rng.Row AndAlso r < rng.Row + Math.Max(1, rng.RowCount)) Then Return True
                ElseIf rng.Contains(r, c) Then
                    ' A lone active cell is shown by its frame only.
                    If s.Selections.Count = 1 AndAlso r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex AndAlso
                       rng.Row = r AndAlso rng.Column = c AndAlso Math.Max(1, rng.RowCount) * Math.Max(1, rng.ColumnCount) <= CountSpan(s, r, c) Then
                        Return False
                    End If
                    Return True
                End If
            Next
            Return False
        End Function

        Private Shared Function CountSpan(s As SheetView, r As Integer, c As Integer) As Integer
            Dim sp = s.SpanAt(r, c)
            Return If(sp Is Nothing, 1, sp.RowCount * sp.ColumnCount)
        End Function

#End Region

#Region "Mouse"

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not ContainsFocus Then
                ' Taking the focus by a click opens no editor on the old cell; the click decides.
                _clickFocus = True
                Try
                    Focus()
                Finally
                    _clickFocus = False
                End Try
            End If
            Dim r, c As Integer
            If Not HitTest(e.Location, r, c) Then Return
            Dim s = ActiveSheet
            Dim sp = s.SpanAt(r, c)
            If sp IsNot Nothing Then
                r = sp.Row
                c = sp.Column
            End If
            If e.Button = MouseButtons.Left Then
                If (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso s.SelectionPolicy <> Model.SelectionPolicy.Single Then
                    ExtendSelectionTo(r, c)
                Else
                    MoveTo(r, c)
                    _dragging = s.SelectionPolicy <> Model.SelectionPolicy.Single
                End If
            End If
            OnCellClick(New CellClickEventArgs(_root, r, c, e.X, e.Y, e.Button))
            If e.Button <> MouseButtons.Left OrElse r <> s.ActiveRowIndex OrElse c <> s.ActiveColumnIndex Then Return
            If Not s.EffLocked(r, c) Then
                Dim ct = s.EffCellType(r, c)
                If TypeOf ct Is CT.CheckBoxCellType Then
                    ToggleCheck(r, c)
                ElseIf TypeOf ct Is CT.ComboBoxCellType AndAlso ComboButtonOf(BlockRect(s, r, c)).Contains(e.Location) Then
                    ShowComboList()
                End If
            End If
            If _editor IsNot Nothing AndAlso Not _editor.Focused AndAlso _editor.CanFocus Then _editor.Focus()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not _dragging OrElse e.Button <> MouseButtons.Left Then Return
            Dim r, c As Integer
            If HitTest(e.Location, r, c) AndAlso (r <> _extR OrElse c <> _extC) Then ExtendSelectionTo(r, c)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _dragging = False
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso _editor Is Nothing AndAlso HitTest(e.Location, r, c) Then
                If BeginEdit(Nothing, False) AndAlso TypeOf _editor Is TextBox Then
                    Dim tb = DirectCast(_editor, TextBox)
                    tb.SelectionStart = tb.TextLength
                    tb.SelectionLength = 0
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            EnsureLayout()
            _topRow = Math.Max(_fr, _topRow - Math.Sign(e.Delta) * 3)
            _layoutDirty = True
            EnsureLayout()
            LayoutEditor()
            Invalidate()
        End Sub

#End Region

    End Class

End Namespace
