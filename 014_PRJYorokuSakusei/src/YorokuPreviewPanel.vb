' Implements a scrollable editing panel that shows shapes, tables and labels on a 210 by 297
' millimetre page, and lets the user draw, select, move, resize, copy, paste and link them with
' the mouse, keyboard, context menu and drag-and-drop. The current モード decides how each mouse and
' key event is read. The working state lives in _Selections, _DragEntity and _HilightEnt, and
' changes reach the host through the Selected… events. Every change follows the same order: change
' the Entities model, rebuild the affected cached bitmaps, then Invalidate or Refresh so OnPaint
' stacks them. Entities, UserHScroll and UserVScroll must all be assigned before the panel can
' paint or scroll.
Option Compare Text
Imports PRJ_DBAccess
Imports ComShare
Imports ComShare.MS
Public Class YorokuPreviewPanel : Inherits Panel

    Public Property XYLabel As Label = Nothing
    ''' <summary>
    ''' Scroll bars owned by the host. SetScrollBar sizes their LargeChange from the visible area,
    ''' and every scroll path writes their Value back into _Entities.Origin, so both must be
    ''' assigned before Entities is set.
    ''' </summary>
    Public Property UserHScroll As HScrollBar
    Public Property UserVScroll As VScrollBar
    ''' <summary>
    ''' Link item currently offered by the host. A double-click in 表編集 mode assigns it to the
    ''' selected cells; link items dropped by drag-and-drop arrive through OnDragDrop and do not use
    ''' this property.
    ''' </summary>
    Public Property S_LINKITEM As S_LINKITEM = Nothing
    ''' <summary>
    ''' Re-entry guard for _Entities_DrawScaleChanged, set only while that handler rebuilds the
    ''' view.
    ''' </summary>
    Private _LoadFlag As Boolean = False

    ''' <summary>
    ''' Off-screen text box that holds keyboard focus so that Ctrl+C, Ctrl+V and the arrow keys
    ''' reach OnKeyDownProc; mouse down and OnGotFocus keep moving focus back to it.
    ''' </summary>
    Private _DummyBox As System.Windows.Forms.TextBox = Nothing

    ''' <summary>
    ''' Cached layers, each sized by GetImageSize and drawn by OnPaint in declaration order: grid,
    ''' shapes, drag overlay, cell text. Each Create… method disposes its old bitmap before building
    ''' a new one.
    ''' </summary>
    Private _GridImage As Bitmap = Nothing
    Private _ItemImage As Bitmap = Nothing
    Private _DragImage As Bitmap = Nothing
    Private _TextImage As Bitmap = Nothing
    ''' <summary>
    ''' Current selection. It also carries the in-progress mouse state (移動種別, DownPoint, AreaPoint,
    ''' Offset, CopyMode) from mouse down through mouse move to mouse up.
    ''' </summary>
    Private _Selections As New SelectionList()

    ''' <summary>
    ''' Shape being drawn in the drawing modes, from mouse down (P1) to mouse up (P2); Nothing at
    ''' all other times.
    ''' </summary>
    Private _DragEntity As Entity = Nothing
    ''' <summary>
    ''' Hover or drop-target highlight, drawn only in the drag overlay. In レイアウト mode it never holds
    ''' a shape that is already selected.
    ''' </summary>
    Private _HilightEnt As SelectionList = Nothing

    ''' <summary>
    ''' Clipboard for shapes, filled by CopyEntities or by the 表編集 copy paths. Pasting never clears
    ''' it, so the same copy can be pasted again and again.
    ''' </summary>
    Private _CopyEntity As List(Of Entity) = Nothing
    ''' <summary>
    ''' Clipboard for a cell range in 表編集 mode: the selection type and row/column bounds that the
    ''' paste code maps onto the target selection.
    ''' </summary>
    Private _CopyCell As SelectedItem = Nothing
    ''' <summary>
    ''' A single menu strip. CreateContextMenu rebuilds its items on each mouse down, and
    ''' ToolMenu_Click dispatches on the text of the clicked item.
    ''' </summary>
    Private _ContextMenu As New ContextMenuStrip()
    ''' <summary>
    ''' Paper position of the last レイアウト-mode mouse down. A single shape pasted from the menu lands
    ''' here.
    ''' </summary>
    Private _MenuPos As PointF

    ''' <summary>
    ''' Host notifications: the cell to show (or Nothing), the range after it grows, and the
    ''' selected shapes (or Nothing) after shape selection changes.
    ''' </summary>
    Public Event SelectedCellChanged(ByVal c As EntityCell)
    Public Event SelectedAreaChanged(ByVal s As SelectionList)
    Public Event SelectedEntityChanged(ByVal s As SelectionList)
    ''' <summary>
    ''' Raised after a double-click has assigned S_LINKITEM to the selected cells.
    ''' </summary>
    Public Event NextLinkItem()
    Public Event EntityCreated()


    ''' <summary>
    ''' Interaction modes. The four drawing modes (線作図, 枠作図, 表作図, ラベル作図) share one drag path. 表編集
    ''' works on the cells of a single table or label. 指導要録 only affects the grid layer, which it
    ''' leaves blank.
    ''' </summary>
    Enum Enumモード
        レイアウト
        表編集
        線作図
        枠作図
        表作図
        ラベル作図
        指導要録
    End Enum
    Private _Mode As Enumモード = Enumモード.レイアウト
    ''' <summary>
    ''' Switching modes re-targets an existing selection. Entering 表編集 turns a selected table or
    ''' label into a selection of its cell (0, 0) and drops any other shape. Returning to レイアウト
    ''' keeps the shapes but clears the cell selection type. The drawing modes keep the selection
    ''' but report none to the host. An empty selection is left alone, and the panel is repainted in
    ''' every case.
    ''' </summary>
    Property モード() As Enumモード
        Get
            Return _Mode
        End Get
        Set(ByVal value As Enumモード)
            _Mode = value
            If _Selections.Count > 0 Then
                If モード = Enumモード.表編集 Then
                    ' Only item 0 is examined and given the (0, 0) range; any further items stay
                    ' in the list unchanged.
                    Dim ent As Entity = _Selections(0).Entity
                    '表の場合
                    If ent.Type = Entity.Enum図形種別.ラベル OrElse ent.Type = Entity.Enum図形種別.表 Then
                        '１行１列のセルが選択されているものとする
                        _Selections(0).選択種別 = SelectedCells.Enum選択種別.セル
                        _Selections(0).Row1 = 0
                        _Selections(0).Row2 = 0
                        _Selections(0).Col1 = 0
                        _Selections(0).Col2 = 0
                        RaiseEvent SelectedEntityChanged(_Selections)
                        RaiseEvent SelectedCellChanged(_Selections(0).Entity.Cells(0, 0))
                        RaiseEvent SelectedAreaChanged(_Selections)
                    Else
                        ' A first shape that is neither a label nor a table leaves 表編集 with
                        ' nothing selected.
                        _Selections.Clear()
                        RaiseEvent SelectedEntityChanged(Nothing)
                        RaiseEvent SelectedCellChanged(Nothing)
                    End If
                    Me.Cursor = Cursors.Default
                    CreateDragImage()
                ElseIf モード = Enumモード.レイアウト Then
                    _Selections(0).選択種別 = SelectedCells.Enum選択種別.なし
                    CreateDragImage()
                    RaiseEvent SelectedCellChanged(Nothing)
                    RaiseEvent SelectedEntityChanged(_Selections)

                Else
                    CreateDragImage()
                    RaiseEvent SelectedEntityChanged(Nothing)
                    RaiseEvent SelectedCellChanged(Nothing)
                End If
            End If

            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Declared WithEvents so that DrawScaleChanged and GridSizeChanged from the model reach the
    ''' handlers at the end of the class.
    ''' </summary>
    Private WithEvents _Entities As Entities
    Public Property Entities() As Entities
        Get
            Return _Entities
        End Get
        Set(ByVal value As Entities)
            _Entities = value
            ' Assigning Nothing only detaches the model. The caches, the selection and the focus
            ' box are left as they were.
            If value Is Nothing Then Exit Property

            ' The focus box is looked up only while it is still missing. If no child named
            ' txtDummy exists, Find returns an empty array, indexing it throws, and the empty
            ' Catch leaves _DummyBox as Nothing, so the key handler is not attached.
            If _DummyBox Is Nothing Then
                Try
                    _DummyBox = Me.Controls.Find("txtDummy", True)(0)
                    ' Placed outside the visible client area, so it can keep focus without being
                    ' seen.
                    _DummyBox.Location = New Point(-40, -40)
                    AddHandler _DummyBox.KeyDown, AddressOf OnKeyDownProc
                Catch ex As Exception

                End Try
            End If

            ' Screen DPI is passed to the model before Initialize, so its pixel/millimetre
            ' conversions use this display's resolution.
            Using g As Graphics = Me.CreateGraphics()
                _Entities.DpiX = g.DpiX
                _Entities.DpiY = g.DpiY
            End Using
            _Entities.Initialize(Me.ClientRectangle.Width, Me.ClientRectangle.Height)

            ' A new model invalidates every old selection. The host receives the now-empty list
            ' rather than Nothing.
            _Selections.Clear()
            RaiseEvent SelectedEntityChanged(_Selections)
            ' SetScrollBar runs before the bitmaps are built, so Origin already holds the clamped
            ' scroll values when they are drawn.
            SetScrollBar()
            CreateGridImage()
            CreateEntityImage()
            CreateDragImage()
            Me.Invalidate()

            If _DummyBox IsNot Nothing Then _DummyBox.Focus()
        End Set
    End Property

    '行数、列数はテスト用
    Public Property RowCount As Integer = -1
    ''' <summary>
    ''' Together with RowCount, this is passed to InitalizeCells when a 表作図 drag finishes. Both
    ''' start at -1, and InitalizeCells decides what -1 means.
    ''' </summary>
    Public Property ColCount As Integer = -1

    Private _Hougan As Boolean = True
    ''' <summary>
    ''' Grid visibility. Setting the value it already has does nothing; otherwise only the grid
    ''' bitmap is rebuilt.
    ''' </summary>
    Public Property HouganDisplay() As Boolean
        Get
            Return _Hougan
        End Get
        Set(ByVal value As Boolean)
            If _Hougan = value Then Exit Property
            _Hougan = value
            CreateGridImage()
            Me.Invalidate()
        End Set
    End Property

#Region "コンストラクタ"
    ''' <summary>
    ''' Double buffering avoids flicker from the four full-size DrawImage calls made on each paint.
    ''' The single context menu is attached and wired here once.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
        Me.ContextMenuStrip = _ContextMenu
        AddHandler _ContextMenu.ItemClicked, AddressOf ToolMenu_Click
    End Sub
#End Region

#Region "オーバーライド"
    ''' <summary>
    ''' Until a model is set and Initialized, only the base background is painted. After that the
    ''' panel fills with dark gray and stacks the cached layers at DrawPosition, creating the grid
    ''' on demand if it does not exist yet.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If _Entities Is Nothing OrElse _Entities.Initialized = False Then
            MyBase.OnPaint(e)
            Exit Sub
        End If

        If _GridImage Is Nothing Then CreateGridImage()

        e.Graphics.FillRectangle(Brushes.DarkGray, Me.ClientRectangle)
        If _GridImage IsNot Nothing Then e.Graphics.DrawImage(_GridImage, _Entities.DrawPosition)
        If _ItemImage IsNot Nothing Then e.Graphics.DrawImage(_ItemImage, _Entities.DrawPosition)
        If _DragImage IsNot Nothing Then e.Graphics.DrawImage(_DragImage, _Entities.DrawPosition)
        If _TextImage IsNot Nothing Then e.Graphics.DrawImage(_TextImage, _Entities.DrawPosition)

    End Sub

    ''' <summary>
    ''' Re-initializes the model for the new client size, then rebuilds the scroll bars and every
    ''' layer. While the owning form is minimized nothing is rebuilt; the resize that restores the
    ''' form does the work.
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        If _Entities Is Nothing Then Exit Sub

        If Me.FindForm.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If

        _Entities.Initialize(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        SetScrollBar()
        CreateGridImage()
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Handles key presses that arrive at the hidden focus box. Keys are acted on only in レイアウト and
    ''' 表編集 modes.
    ''' </summary>
    Private Sub OnKeyDownProc(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If モード = Enumモード.レイアウト Then

            ' Ctrl+C copies every selected shape. Ctrl+V pastes in keyboard style, away from the
            ' menu position, and only after something has been copied.
            If e.Control AndAlso e.KeyCode = Keys.C Then
                If _Selections.Count > 0 Then
                    CopyEntities()
                End If

            ElseIf e.Control AndAlso e.KeyCode = Keys.V Then
                If _CopyEntity IsNot Nothing Then
                    PasteEntities(False)
                End If

            ElseIf e.KeyCode = Keys.Left OrElse e.KeyCode = Keys.Right OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
                ' Each arrow press nudges the selection by 0.5 in the paper coordinates that
                ' PixelToMili produces; for example, Right gives an Offset of (0.5, 0).
                Dim intX As Single = 0
                Dim intY As Single = 0
                Select Case e.KeyCode
                    Case Keys.Left
                        intX = -0.5
                    Case Keys.Right
                        intX = 0.5
                    Case Keys.Up
                        intY = -0.5
                    Case Keys.Down
                        intY = +0.5
                End Select
                ' CheckMove decides whether the nudge is allowed; if it is not, the key does
                ' nothing. The move is applied by setting the same 移動 type and Offset that a mouse
                ' drag would set and handing the selection to Entities.Complete. Both fields are
                ' then reset, leaving the selection idle for the next mouse action.
                If _Selections.CheckMove(intX, intY) Then
                    _Selections.移動種別 = Entity.Enum移動種別.移動
                    _Selections.Offset = New PointF(intX, intY)
                    _Entities.Complete(_Selections)
                    _Selections.移動種別 = Entity.Enum移動種別.なし
                    _Selections.Offset = New PointF(0.0F, 0.0F)
                    CreateEntityImage()
                    CreateDragImage()
                    Me.Invalidate()
                End If
            End If

        ElseIf モード = Enumモード.表編集 Then
            ' In 表編集, Ctrl+C copies the first selected shape into a new Entity and records the
            ' selected range against that copy rather than the live shape.
            If e.Control AndAlso e.KeyCode = Keys.C Then
                If _Selections.Count > 0 Then
                    Dim ent As New Entity(_Entities)
                    ent.Copy(_Selections(0).Entity)
                    _CopyEntity = New List(Of Entity)
                    _CopyEntity.Add(ent)
                    _CopyCell = New SelectedItem()
                    _CopyCell.Entity = ent
                    _CopyCell.選択種別 = _Selections(0).選択種別
                    _CopyCell.Row1 = _Selections(0).Row1
                    _CopyCell.Col1 = _Selections(0).Col1
                    _CopyCell.Row2 = _Selections(0).Row2
                    _CopyCell.Col2 = _Selections(0).Col2
                End If

            ElseIf e.Control AndAlso e.KeyCode = Keys.V Then
                ' Paste needs a clipboard and a target, and goes ahead only when the copied
                ' selection type equals the target's type; for example, a row copy is not pasted
                ' onto a cell range.
                If _CopyEntity IsNot Nothing AndAlso _CopyCell IsNot Nothing AndAlso _Selections.Count > 0 Then

                    If _CopyCell.選択種別 = _Selections(0).選択種別 Then
                        Select Case _CopyCell.選択種別
                            Case SelectedCells.Enum選択種別.全体
                                ' Source indices are shifted by the difference between the two
                                ' MinRow (or MinCol) values. For example, rows 2..3 copied and
                                ' pasted at target MinRow 5 write rows 5 and 6. Rows past the
                                ' target's last row are skipped, not added. 全体 copies both row
                                ' heights and column widths but no cell content.
                                For i As Integer = _CopyCell.MinRow To _CopyCell.MaxRow
                                    Dim r As Integer = _Selections(0).MinRow + i - _CopyCell.MinRow
                                    If r <= _Selections(0).Entity.Cells.RowCount - 1 Then
                                        _Selections(0).Entity.RowHeight(r) = _CopyEntity(0).RowHeight(i)
                                    End If
                                Next
                                For i As Integer = _CopyCell.MinCol To _CopyCell.MaxCol
                                    Dim c As Integer = _Selections(0).MinCol + i - _CopyCell.MinCol
                                    If c <= _Selections(0).Entity.Cells.ColCount - 1 Then
                                        _Selections(0).Entity.ColWidth(c) = _CopyEntity(0).ColWidth(i)
                                    End If
                                Next
                                _Selections(0).Entity.UpdateP2()
                            Case SelectedCells.Enum選択種別.行
                                For i As Integer = _CopyCell.MinRow To _CopyCell.MaxRow
                                    Dim r As Integer = _Selections(0).MinRow + i - _CopyCell.MinRow
                                    If r <= _Selections(0).Entity.Cells.RowCount - 1 Then
                                        _Selections(0).Entity.RowHeight(r) = _CopyEntity(0).RowHeight(i)
                                    End If
                                Next
                                _Selections(0).Entity.UpdateP2()
                            Case SelectedCells.Enum選択種別.列
                                For i As Integer = _CopyCell.MinCol To _CopyCell.MaxCol
                                    Dim c As Integer = _Selections(0).MinCol + i - _CopyCell.MinCol
                                    If c <= _Selections(0).Entity.Cells.ColCount - 1 Then
                                        _Selections(0).Entity.ColWidth(c) = _CopyEntity(0).ColWidth(i)
                                    End If
                                Next
                                _Selections(0).Entity.UpdateP2()
                            Case SelectedCells.Enum選択種別.セル
                                ' Cell mode copies each cell with EntityCell.Copy at the same
                                ' relative offset. A cell that falls outside the target table on
                                ' either axis is skipped.
                                For r As Integer = _CopyCell.MinRow To _CopyCell.MaxRow
                                    For c As Integer = _CopyCell.MinCol To _CopyCell.MaxCol
                                        Dim rr As Integer = _Selections(0).MinRow + r - _CopyCell.MinRow
                                        Dim cc As Integer = _Selections(0).MinCol + c - _CopyCell.MinCol
                                        If rr <= _Selections(0).Entity.Cells.RowCount - 1 AndAlso cc <= _Selections(0).Entity.Cells.ColCount - 1 Then
                                            _Selections(0).Entity.Cells(rr, cc).Copy(_CopyEntity(0).Cells(r, c))
                                        End If
                                    Next
                                Next
                        End Select

                        ' After any paste, the merge flags and cell rectangles are recomputed from
                        ' the target's current row heights and column widths.
                        _Selections(0).Entity.Cells.SetMergedFlag()
                        _Selections(0).Entity.Cells.SetCellRectangle(_Selections(0).Entity.RowHeight, _Selections(0).Entity.ColWidth)
                        CreateEntityImage()
                        CreateDragImage()
                        Me.Invalidate()
                    End If
                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Mouse moves do a different job in each mode: stretch a new shape, drag or resize the
    ''' selection, stretch a selection band, update the hover highlight, or, in 表編集, show the hover
    ''' target and extend a cell range.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        Select Case モード
            Case Enumモード.線作図, Enumモード.枠作図, _
                Enumモード.表作図, Enumモード.ラベル作図
                If _DragEntity IsNot Nothing Then
                    ' The end point follows the cursor but is clamped to the printable area by
                    ' PointPaperHosei.
                    _DragEntity.P2 = PointPaperHosei(_Entities.PixelToMili(e.Location, True))
                    ' Within 10 pixels of any edge, the view auto-scrolls one 5-unit step per move
                    ' event. ScrollView then rebuilds every layer.
                    If e.Location.X > Me.ClientSize.Width - 10 Then ScrollingHorizontal(True)
                    If e.Location.X < 10 Then ScrollingHorizontal(False)
                    If e.Location.Y > Me.ClientSize.Height - 10 Then ScrollingVertical(True)
                    If e.Location.Y < 10 Then ScrollingVertical(False)

                    CreateDragImage()
                    ' Refresh paints at once so the preview keeps pace with the cursor, whereas
                    ' Invalidate would only queue a paint.
                    Me.Refresh()
                End If

            Case Enumモード.レイアウト
                Dim pp As PointF = _Entities.PixelToMili(e.Location, False)

                ' A move or resize set up by mouse down is in progress. The Ctrl key is read again
                ' on every move, so pressing or releasing it mid-drag toggles CopyMode.
                If _Selections.移動種別 <> Entity.Enum移動種別.なし AndAlso _
                    _Selections.移動種別 <> Entity.Enum移動種別.範囲選択 Then

                    If (System.Windows.Forms.Control.ModifierKeys And Keys.Control) <> Keys.Control Then
                        _Selections.CopyMode = False
                    Else
                        _Selections.CopyMode = True
                    End If
                    If e.Location.X > Me.ClientSize.Width - 10 Then ScrollingHorizontal(True)
                    If e.Location.X < 10 Then ScrollingHorizontal(False)
                    If e.Location.Y > Me.ClientSize.Height - 10 Then ScrollingVertical(True)
                    If e.Location.Y < 10 Then ScrollingVertical(False)
                    ' SetMovePoint receives the clamped paper position together with the grid
                    ' size.
                    _Selections.SetMovePoint(PointPaperHosei(pp), _Entities.GridSize)
                    CreateDragImage()
                    Me.Refresh()

                ElseIf _Selections.移動種別 = Entity.Enum移動種別.範囲選択 Then
                    ' During a selection band only the free corner is tracked here; the shapes
                    ' inside the band are chosen on mouse up.
                    _Selections.AreaPoint = pp
                    CreateDragImage()
                    Me.Refresh()

                Else

                    ' Idle hover. A selected shape under the cursor takes precedence over the
                    ' model's own HitTest result, so an already selected shape lying under another
                    ' one stays the hover target.
                    SetCursor(pp)
                    Dim ent As Entity = _Entities.HitTest(pp)
                    For Each wk As SelectedItem In _Selections
                        If wk.Entity.HitTest(pp) Then
                            ent = wk.Entity
                            Exit For
                        End If
                    Next

                    ' Skips the rebuild while the cursor stays over the shape that is already
                    ' highlighted. A selected shape or empty paper clears the highlight; any other
                    ' shape becomes a one-item highlight list.
                    If _HilightEnt IsNot Nothing AndAlso _HilightEnt.HaveEntity(ent) Then Exit Select
                    If _Selections.HaveEntity(ent) Then
                        _HilightEnt = Nothing
                    ElseIf ent IsNot Nothing Then
                        _HilightEnt = New SelectionList
                        _HilightEnt.Add(New SelectedItem(ent))
                    Else
                        _HilightEnt = Nothing

                    End If
                    CreateDragImage()
                    Me.Refresh()
                End If

            Case Enumモード.表編集
                Dim pp As PointF = _Entities.PixelToMili(e.Location, False)
                ' HitTestCell returns the table target under the point. With no button pressed,
                ' its 選択種別 picks the cursor (PanEast for 行, PanSouth for 列, PanSE for 全体) and the
                ' target becomes the highlight.
                Dim ecell = _Entities.HitTestCell(pp)
                If e.Button = Windows.Forms.MouseButtons.None Then
                    If ecell IsNot Nothing AndAlso ecell.選択種別 <> SelectedCells.Enum選択種別.なし Then
                        Select Case ecell.選択種別
                            Case SelectedCells.Enum選択種別.行
                                Me.Cursor = Cursors.PanEast
                            Case SelectedCells.Enum選択種別.列
                                Me.Cursor = Cursors.PanSouth
                            Case SelectedCells.Enum選択種別.全体
                                Me.Cursor = Cursors.PanSE
                            Case Else
                                Me.Cursor = Cursors.Default
                        End Select

                        _HilightEnt = New SelectionList
                        _HilightEnt.Add(New SelectedItem(ecell.Entity, ecell))
                    Else
                        _HilightEnt = Nothing
                        Me.Cursor = Cursors.Default
                    End If
                    CreateDragImage()
                    Me.Refresh()
                ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                    If ecell Is Nothing Then Exit Select
                    If _Selections.Count <= 0 Then Exit Select
                    If ecell.Entity IsNot _Selections(0).Entity Then Exit Select
                    If ecell.選択種別 = SelectedCells.Enum選択種別.なし Then Exit Select
                    If _Selections.Count > 0 Then

                        If _Selections(0).選択種別 = SelectedCells.Enum選択種別.行 OrElse _
                            _Selections(0).選択種別 = SelectedCells.Enum選択種別.列 Then Exit Select
                        ' The far corner is pushed to the end of a merged cell; for example,
                        ' dragging onto a cell at row 3 with RowSpan 2 sets Row2 to 4.
                        Dim ec = ecell.Entity.Cells(ecell.Row, ecell.Col)
                        _Selections(0).Row2 = ecell.Row + ec.RowSpan - 1
                        _Selections(0).Col2 = ecell.Col + ec.ColSpan - 1

                        RaiseEvent SelectedAreaChanged(_Selections)
                        CreateDragImage()
                        Me.Refresh()

                    End If

                End If
        End Select
    End Sub
    ''' <summary>
    ''' Each mouse down returns focus to the hidden text box so keyboard commands keep working. It
    ''' ends by rebuilding the context menu, so a right click shows items that match the state just
    ''' set.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If _DummyBox Is Nothing = False Then _DummyBox.Focus()

        If モード = Enumモード.線作図 OrElse _
            モード = Enumモード.枠作図 OrElse _
            モード = Enumモード.表作図 OrElse _
            モード = Enumモード.ラベル作図 Then
            ' Drawing starts only when the pressed point lies on the paper. The new shape's type
            ' comes from the current mode; a second press before mouse up keeps the shape already
            ' being drawn.
            Dim pp As PointF = _Entities.PixelToMili(e.Location, True)
            If _Entities.PointInPaper(pp) Then
                If _DragEntity Is Nothing Then
                    _DragEntity = New Entity(_Entities)
                    _DragEntity.P1 = pp
                    Select Case モード
                        Case Enumモード.線作図
                            _DragEntity.Type = Entity.Enum図形種別.線
                        Case Enumモード.枠作図
                            _DragEntity.Type = Entity.Enum図形種別.四角
                        Case Enumモード.表作図
                            _DragEntity.Type = Entity.Enum図形種別.表
                        Case Enumモード.ラベル作図
                            _DragEntity.Type = Entity.Enum図形種別.ラベル
                    End Select
                End If
            End If

        ElseIf モード = Enumモード.レイアウト Then
            ' Uses the same hit rule as hover: a selected shape under the cursor beats the model's
            ' HitTest result.
            Dim pp = _Entities.PixelToMili(e.Location, False)
            Dim ent As Entity = _Entities.HitTest(pp)
            For Each wk As SelectedItem In _Selections
                If wk.Entity.HitTest(pp) Then
                    ent = wk.Entity
                    Exit For
                End If
            Next
            ' Kept for a later menu paste. It is converted with the flag True, as in the drawing
            ' modes, whereas pp uses False.
            _MenuPos = _Entities.PixelToMili(e.Location, True)

            If ent IsNot Nothing Then
                ' Clicking an unselected shape replaces the selection, or adds to it when Ctrl is
                ' held. Clicking a shape that is already selected keeps the whole selection, so
                ' the group moves together.
                If _Selections.HaveEntity(ent) = False Then
                    If (System.Windows.Forms.Control.ModifierKeys And Keys.Control) <> Keys.Control Then _Selections.Clear()
                    _Selections.Add(New SelectedItem(ent))
                End If
                _HilightEnt = Nothing

                SetCursor(pp)
                CreateDragImage()
                Me.Invalidate()

                ' GetMoveType decides from the press point which handle or part was hit. Its 移動種別,
                ' row and column become the drag state that OnMouseMove and OnMouseUp act on.
                Dim ymv As YorokuMoveInfo = _Selections.GetMoveType(pp)
                _Selections.移動種別 = ymv.移動種別
                _Selections.Row = ymv.Row
                _Selections.Col = ymv.Col
                _Selections.DownPoint = pp

                RaiseEvent SelectedEntityChanged(_Selections)
                RaiseEvent SelectedCellChanged(Nothing)

            Else    '範囲選択モード
                ' Pressing on empty paper starts a selection band anchored at pp. DownPoint and
                ' AreaPoint start equal, which gives a zero-size rectangle.
                If _Selections.Count > 0 Then _Selections.Clear()
                _Selections.移動種別 = Entity.Enum移動種別.範囲選択
                _Selections.DownPoint = pp
                _Selections.AreaPoint = pp

                SetCursor(pp)
                CreateDragImage()
                Me.Invalidate()
                RaiseEvent SelectedEntityChanged(Nothing)
                RaiseEvent SelectedCellChanged(Nothing)
            End If


        ElseIf モード = Enumモード.表編集 Then

            ' In 表編集, a left click starts a new range unless Ctrl is held and the selection type
            ' matches. A right click keeps the selection when it is 全体, or when the press falls
            ' inside the current range of the same type; otherwise the selection is cleared.
            Dim pp As PointF = _Entities.PixelToMili(e.Location, False)
            Dim ecell = _Entities.HitTestCell(pp)
            If ecell IsNot Nothing AndAlso ecell.選択種別 <> SelectedCells.Enum選択種別.なし Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    If (System.Windows.Forms.Control.ModifierKeys And Keys.Control) <> Keys.Control Then _Selections.Clear()
                    If _Selections.Count > 0 AndAlso _Selections(0).選択種別 <> ecell.選択種別 Then _Selections.Clear()
                ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                    ' A right click with nothing selected first selects the clicked target, so the
                    ' range checks below compare the target with itself and keep it.
                    If _Selections.Count = 0 Then _Selections.Add(New SelectedItem(ecell.Entity, ecell))
                    If _Selections(0).選択種別 <> SelectedCells.Enum選択種別.全体 Then
                        If _Selections.Count > 0 Then
                            If _Selections(0).選択種別 <> ecell.選択種別 Then
                                _Selections.Clear()
                            Else
                                Select Case _Selections(0).選択種別
                                    Case SelectedCells.Enum選択種別.列
                                        If ecell.Col < _Selections(0).MinCol OrElse ecell.Col > _Selections(0).MaxCol Then
                                            _Selections.Clear()
                                        End If
                                    Case SelectedCells.Enum選択種別.行
                                        If ecell.Row < _Selections(0).MinRow OrElse ecell.Row > _Selections(0).MaxRow Then
                                            _Selections.Clear()
                                        End If
                                    Case Else
                                        If ecell.Col < _Selections(0).MinCol OrElse ecell.Col > _Selections(0).MaxCol OrElse _
                                            ecell.Row < _Selections(0).MinRow OrElse ecell.Row > _Selections(0).MaxRow Then
                                            _Selections.Clear()
                                        End If
                                End Select
                            End If
                        End If
                    End If
                End If
                ' If a selection remains, its far corner moves to the press point, which is how
                ' Ctrl+click extends a range. A right click also records the clicked type in
                ' 右クリック, which CreateContextMenu reads.
                If _Selections.Count > 0 Then
                    If e.Button = Windows.Forms.MouseButtons.Right Then _Selections(0).右クリック = ecell.選択種別
                    _Selections(0).Row2 = ecell.Row
                    _Selections(0).Col2 = ecell.Col
                Else
                    ' A new selection starts at the clicked target; its first cell is reported,
                    ' and the entity event carries Nothing.
                    _Selections.Add(New SelectedItem(ecell.Entity, ecell))
                    Dim ecells = _Selections(0).GetSelectedCells()
                    RaiseEvent SelectedEntityChanged(Nothing)
                    RaiseEvent SelectedCellChanged(ecells(0))
                End If
                RaiseEvent SelectedAreaChanged(_Selections)
                CreateDragImage()
                Me.Invalidate()
            Else
                ' Clicking outside any table target clears the selection and informs the host.
                ' Nothing is raised when the selection was already empty.
                If _Selections.Count > 0 Then
                    _Selections.Clear()
                    SetCursor(pp)
                    CreateDragImage()
                    Me.Invalidate()

                    RaiseEvent SelectedEntityChanged(Nothing)
                    RaiseEvent SelectedCellChanged(Nothing)

                End If
            End If
        End If
        CreateContextMenu()
    End Sub

    ''' <summary>
    ''' Finishes whatever the matching mouse down started: a new shape, a move or resize, or a
    ''' selection band.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        Dim pp As PointF = _Entities.PixelToMili(e.Location, True)

        If モード = Enumモード.線作図 OrElse _
            モード = Enumモード.枠作図 OrElse _
            モード = Enumモード.表作図 OrElse _
            モード = Enumモード.ラベル作図 Then
            ' A release without an earlier in-paper press is ignored, and a shape whose IsValid is
            ' False is discarded without being added.
            If _DragEntity Is Nothing Then Exit Sub
            _DragEntity.P2 = PointPaperHosei(pp)
            If Not _DragEntity.IsValid Then
                _DragEntity = Nothing
                Exit Sub
            End If
            ' LocationHosei adjusts the shape before its cells are built. Tables get RowCount by
            ' ColCount cells; labels get one cell with the text "文字" and a なし border.
            _DragEntity.LocationHosei()
            If モード = Enumモード.表作図 Then
                _DragEntity.InitalizeCells(RowCount, ColCount, _Entities.GridSize)
            ElseIf モード = Enumモード.ラベル作図 Then
                _DragEntity.InitalizeCells(1, 1, _Entities.GridSize)
                _DragEntity.Cells(0, 0).Text = "文字"
                _DragEntity.Cells(0, 0).Keisen = New YorokuKeisen(YorokuKeisen.Enum線種.なし)
            End If
            ' After AddNew, the new shape becomes the only selection, and _DragEntity is cleared
            ' so the next press starts a fresh shape.
            _Entities.AddNew(_DragEntity)

            RaiseEvent EntityCreated()

            _Selections.Clear()
            _Selections.Add(New SelectedItem(_DragEntity))
            RaiseEvent SelectedEntityChanged(_Selections)
            _DragEntity = Nothing
            CreateDragImage()
            CreateEntityImage()
            Me.Invalidate()

        ElseIf _Selections.移動種別 <> Entity.Enum移動種別.なし AndAlso _
            _Selections.移動種別 <> Entity.Enum移動種別.範囲選択 Then
            ' A press with no movement leaves Offset at zero and commits nothing; otherwise
            ' Complete applies the change using GridSize.
            If _Selections.Offset.X <> 0.0F OrElse _Selections.Offset.Y <> 0.0F Then
                _Selections.Complete(_Entities.GridSize)
                CreateEntityImage()
            End If
            _Selections.移動種別 = Entity.Enum移動種別.なし
            CreateDragImage()
            Me.Invalidate()

        ElseIf _Selections.移動種別 = Entity.Enum移動種別.範囲選択 Then
            'select entity into area
            _Entities.HitTest(_Selections, _Selections.DownPoint, _Selections.AreaPoint)
            ' HitTest above fills _Selections with the shapes inside the band from DownPoint to
            ' AreaPoint. Resetting 移動種別 makes the next CreateDragImage draw the selection instead
            ' of the band.
            _Selections.移動種別 = Entity.Enum移動種別.なし
            CreateDragImage()
            Me.Invalidate()
        End If

    End Sub

    ''' <summary>
    ''' Each wheel event scrolls one 5-unit step, downward for a negative Delta. With Ctrl held it
    ''' scrolls horizontally instead, to the right for a negative Delta.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If (System.Windows.Forms.Control.ModifierKeys And Keys.Control) <> Keys.Control Then
            Dim down As Boolean = False
            If e.Delta < 0 Then down = True
            ScrollingVertical(down)
        Else
            Dim right As Boolean = False
            If e.Delta < 0 Then right = True
            ScrollingHorizontal(right)
        End If
    End Sub

    ''' <summary>
    ''' In 表編集 mode, a double-click assigns the host's pending S_LINKITEM to the first selection,
    ''' reports the updated first cell, and raises NextLinkItem. It does nothing in other modes,
    ''' without a pending item, or with no selection.
    ''' </summary>
    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        MyBase.OnDoubleClick(e)
        If モード <> Enumモード.表編集 Then Exit Sub

        If S_LINKITEM Is Nothing Then Exit Sub
        If _Selections.Count = 0 Then Exit Sub
        _Entities.SetLinkItem(_Selections(0), Me.S_LINKITEM, Me.S_LINKITEM.Id, YorokuLinkItem.GetDisplayName(Me.S_LINKITEM))
        Dim ecells = _Selections(0).GetSelectedCells()
        RaiseEvent SelectedCellChanged(ecells(0))
        RaiseEvent NextLinkItem()
        CreateEntityImage()
        CreateDragImage()
        Me.Refresh()
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' Re-initializes and rebuilds everything when the model's draw scale changes. _LoadFlag stops
    ''' a nested DrawScaleChanged raised during this rebuild from starting a second one.
    ''' </summary>
    Private Sub _Entities_DrawScaleChanged() Handles _Entities.DrawScaleChanged
        If _LoadFlag Then Exit Sub
        _LoadFlag = True

        _Entities.Initialize(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        SetScrollBar()
        CreateGridImage()
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
        _LoadFlag = False
    End Sub


    ''' <summary>
    ''' Dispatches on the clicked item's text, which must match the strings added in
    ''' CreateContextMenu exactly. Option Compare Text makes these comparisons case-insensitive.
    ''' </summary>
    Private Sub ToolMenu_Click(sender As Object, e As ToolStripItemClickedEventArgs)

        Dim tstr As String = e.ClickedItem.Text
        If tstr = "最前面へ移動" Then
            ' The four z-order commands reorder the selected shapes, then clear the selection.
            _Entities.BringToFront(_Selections)
            _Selections.Clear()
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()

        ElseIf tstr = "前面へ移動" Then
            _Entities.Forward(_Selections)
            _Selections.Clear()
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()

        ElseIf tstr = "背面へ移動" Then
            _Entities.Backword(_Selections)
            _Selections.Clear()
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()

        ElseIf tstr = "最背面へ移動" Then

            _Entities.SendToBack(_Selections)
            _Selections.Clear()
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()

        ElseIf tstr = "透過" Then
            ' Changing transparency keeps the selection.
            _Entities.ChangeTransparent(_Selections, True)
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()

        ElseIf tstr = "不透過" Then
            _Entities.ChangeTransparent(_Selections, False)
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()

        ElseIf tstr = "位置・サイズ" Then
            ' The dialog receives the selection; the view is rebuilt only when it returns OK.
            Using f As New F_Position1
                f.Selections = _Selections
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    CreateEntityImage()
                    CreateDragImage()
                    Me.Refresh()
                End If
            End Using
        ElseIf tstr = "削除" Then
            ' The menu is hidden before the confirmation box appears, and answering No changes
            ' nothing. The highlight is cleared along with the selection.
            _ContextMenu.Hide()
            If clsMsg.ShowMessage(Me.FindForm(), メッセージID.M012, "選択されている図形") = Windows.Forms.DialogResult.No Then Exit Sub

            _Entities.Delete(_Selections)
            _Selections.Clear()
            _HilightEnt = Nothing
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()
        ElseIf tstr = "コピー" Then
            ' Copy and paste go to the shape clipboard in レイアウト mode and to the cell clipboard
            ' otherwise. A menu paste of a single shape uses _MenuPos.
            If モード = Enumモード.レイアウト Then
                CopyEntities()
            Else
                CopyCell()
            End If
        ElseIf tstr = "貼付け" Then
            If モード = Enumモード.レイアウト Then
                PasteEntities(True)
            Else
                PasteCell()
            End If
        ElseIf tstr = "行挿入" Then
            ' Insert position: 全体 inserts at row 0 and a 行 selection at its first row; any other
            ' type leaves 0. When AddRow returns False, message M014 is shown and the redraw is
            ' skipped.
            Dim rowN As Integer = 0
            Select Case _Selections(0).選択種別
                Case SelectedCells.Enum選択種別.全体
                    rowN = 0
                Case SelectedCells.Enum選択種別.行
                    rowN = _Selections(0).MinRow
            End Select

            If Not _Entities.AddRow(_Selections, rowN) Then
                clsMsg.ShowMessage(Me.FindForm(), メッセージID.M014, "行挿入")
                Exit Sub
            End If
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()
        ElseIf tstr = "行追加" Then
            ' -1 appends after the last row. The menu offers this only when a single last row is
            ' selected, so Row1 + 1 is the new row and the selection moves onto it; for example,
            ' with 5 rows and row 4 selected, the selection becomes row 5.
            If Not _Entities.AddRow(_Selections, -1) Then
                clsMsg.ShowMessage(Me.FindForm(), メッセージID.M014, "行追加")
                Exit Sub
            End If
            _Selections(0).Row1 = _Selections(0).Row1 + 1
            _Selections(0).Row2 = _Selections(0).Row1
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()
        ElseIf tstr = "行削除" Then
            ' Deleting rows or columns clears the selection.
            _Entities.DeleteRow(_Selections)
            _Selections.Clear()
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()
        ElseIf tstr = "行高さ変更" Then
            ' One dialog handles both heights and widths, chosen by P_MODE; the 一括 variants also
            ' set P_ALL. The view is rebuilt only on OK.
            Using f As New F_Position2
                f.Selections = _Selections
                f.P_MODE = F_Position2.Enumモード.行
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    CreateEntityImage()
                    CreateDragImage()
                    Me.Refresh()
                End If
            End Using
        ElseIf tstr = "行高さの一括変更" Then

            Using f As New F_Position2
                f.Selections = _Selections
                f.P_MODE = F_Position2.Enumモード.行
                f.P_ALL = True
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    CreateEntityImage()
                    CreateDragImage()
                    Me.Refresh()
                End If
            End Using
        ElseIf tstr = "列挿入" Then
            ' Column insert mirrors row insert: position 0 for 全体, MinCol for a 列 selection.
            Dim ColN As Integer = 0
            Select Case _Selections(0).選択種別
                Case SelectedCells.Enum選択種別.全体
                    ColN = 0
                Case SelectedCells.Enum選択種別.列
                    ColN = _Selections(0).MinCol
            End Select
            If Not _Entities.AddCol(_Selections, ColN) Then
                clsMsg.ShowMessage(Me.FindForm(), メッセージID.M014, "列挿入")
                Exit Sub
            End If
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()
        ElseIf tstr = "列追加" Then

            ' Column append mirrors row append: the selection moves onto the new last column.
            If Not _Entities.AddCol(_Selections, -1) Then
                clsMsg.ShowMessage(Me.FindForm(), メッセージID.M014, "列追加")
                Exit Sub
            End If
            _Selections(0).Col1 = _Selections(0).Col1 + 1
            _Selections(0).Col2 = _Selections(0).Col1
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()
        ElseIf tstr = "列削除" Then
            _Entities.DeleteCol(_Selections)
            _Selections.Clear()
            CreateEntityImage()
            CreateDragImage()
            Me.Refresh()
        ElseIf tstr = "列幅変更" Then
            Using f As New F_Position2
                f.Selections = _Selections
                f.P_MODE = F_Position2.Enumモード.列
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    CreateEntityImage()
                    CreateDragImage()
                    Me.Refresh()
                End If
            End Using
        ElseIf tstr = "列幅の一括変更" Then
            Using f As New F_Position2
                f.Selections = _Selections
                f.P_MODE = F_Position2.Enumモード.列
                f.P_ALL = True
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    CreateEntityImage()
                    CreateDragImage()
                    Me.Refresh()
                End If
            End Using

        End If


    End Sub
    ''' <summary>
    ''' Drag feedback. Only a セル hit inside a table or label accepts the drop (Copy effect) and is
    ''' highlighted; empty paper, any other shape, and row, column or 全体 hits refuse it.
    ''' </summary>
    Protected Overrides Sub OnDragOver(ByVal drgevent As DragEventArgs)
        MyBase.OnDragOver(drgevent)

        Dim pp As Point = Me.PointToClient(New Drawing.Point(drgevent.X, drgevent.Y))
        Dim vv As PointF = _Entities.PixelToMili(pp, False)
        Dim ent As Entity = _Entities.HitTest(vv)
        If ent Is Nothing Then
            drgevent.Effect = DragDropEffects.None
            CreateDragImage()
            Me.Refresh()
            Exit Sub
        End If
        If ent.Type <> Entity.Enum図形種別.表 AndAlso _
            ent.Type <> Entity.Enum図形種別.ラベル Then
            drgevent.Effect = DragDropEffects.None
            CreateDragImage()
            Me.Refresh()
            Exit Sub
        End If
        '表の場合
        Dim ecell = ent.Cells.Find(vv)
        If ecell.選択種別 <> SelectedCells.Enum選択種別.セル Then
            drgevent.Effect = DragDropEffects.None
            CreateDragImage()
            Me.Refresh()
            Exit Sub
        End If
        _HilightEnt = New SelectionList()
        _HilightEnt.Add(New SelectedItem(ent, ecell))
        CreateDragImage()
        Me.Refresh()
        drgevent.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Runs the same acceptance test as OnDragOver for the point where the drag enters the panel.
    ''' </summary>
    Protected Overrides Sub OnDragEnter(ByVal drgevent As DragEventArgs)

        Dim pp As Point = Me.PointToClient(New Drawing.Point(drgevent.X, drgevent.Y))
        Dim vv As PointF = _Entities.PixelToMili(pp, False)
        Dim ent As Entity = _Entities.HitTest(vv)
        If ent Is Nothing Then
            drgevent.Effect = DragDropEffects.None
            CreateDragImage()
            Me.Refresh()
            Exit Sub
        End If
        If ent.Type <> Entity.Enum図形種別.表 AndAlso _
            ent.Type <> Entity.Enum図形種別.ラベル Then
            drgevent.Effect = DragDropEffects.None
            CreateDragImage()
            Me.Refresh()
            Exit Sub
        End If
        '表の場合
        Dim ecell = ent.Cells.Find(vv)
        If ecell.選択種別 <> SelectedCells.Enum選択種別.セル Then
            drgevent.Effect = DragDropEffects.None
            CreateDragImage()
            Me.Refresh()
            Exit Sub
        End If
        _HilightEnt = New SelectionList()
        _HilightEnt.Add(New SelectedItem(ent, ecell))
        CreateDragImage()
        Me.Refresh()
        drgevent.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Acts only when the last drag feedback accepted the drop, and only for S_LINKITEM data. Once
    ''' past the effect check, the highlight is cleared whether or not a link was set.
    ''' </summary>
    Protected Overrides Sub OnDragDrop(ByVal drgevent As DragEventArgs)
        MyBase.OnDragDrop(drgevent)
        If drgevent.Effect <> DragDropEffects.Copy Then Exit Sub
        If drgevent.Data.GetDataPresent(GetType(S_LINKITEM)) Then
            Dim linkItem As S_LINKITEM = CType(drgevent.Data.GetData(GetType(S_LINKITEM)), S_LINKITEM)
            _Selections.Clear()
            ' _HilightEnt(0) is the cell target stored by the last accepted drag feedback; it
            ' becomes the only selection and receives the link.
            _Selections.Add(_HilightEnt(0))
            _Entities.SetLinkItem(_Selections(0), linkItem, linkItem.Id, YorokuLinkItem.GetDisplayName(linkItem))
            ' Only 表編集 reports the new cell to the host; in other modes no selection event is
            ' raised.
            If モード = Enumモード.表編集 Then
                Dim ecells = _Selections(0).GetSelectedCells()
                RaiseEvent SelectedCellChanged(ecells(0))
            End If
        End If
        _HilightEnt = Nothing
        CreateEntityImage()
        CreateDragImage()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Focus that lands on the panel is passed on to the hidden text box, so key handling stays in
    ''' OnKeyDownProc.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        If _DummyBox Is Nothing = False Then _DummyBox.Focus()
    End Sub


#End Region

#Region "イメージを作成"

    ''' <summary>
    ''' Grid layer: a white page with lines every GridSize across the printable area, which is the
    ''' paper minus the Space margins, unless the mode is 指導要録 or the grid is hidden. Every 10th
    ''' line is green and every 5th a darker gray; for example, with GridSize 1 a green line falls
    ''' every 10 units from the margin.
    ''' </summary>
    Private Sub CreateGridImage()
        If _GridImage IsNot Nothing Then _GridImage.Dispose()
        Dim sz As Size = GetImageSize(False)
        _GridImage = New Bitmap(sz.Width, sz.Height)
        Using g As Graphics = Graphics.FromImage(_GridImage)
            'gridlines in paper
            g.FillRectangle(Brushes.White, New Rectangle(0, 0, sz.Width, sz.Height))
            ' With millimetre page units the pen width of 0.1 is a tenth of a millimetre. Line
            ' ends still pass through the model's Scaling.
            g.PageUnit = GraphicsUnit.Millimeter
            If モード <> Enumモード.指導要録 AndAlso _Hougan Then
                Using p As New Pen(Brushes.LightGray, 0.1)
                    Dim i As Integer = 0

                    For x As Single = _Entities.Space.Left To 210 - _Entities.Space.Right Step _Entities.GridSize
                        If i Mod 10 = 0 Then
                            p.Color = Color.FromArgb(150, Color.Green)
                        ElseIf i Mod 5 = 0 Then
                            p.Color = Color.FromArgb(150, Color.Gray)
                        Else
                            p.Color = Color.FromArgb(75, Color.Gray)
                        End If
                        g.DrawLine(p, _Entities.Scaling(New PointF(x, _Entities.Space.Top)), _
                            _Entities.Scaling(New PointF(x, 297 - _Entities.Space.Bottom)))
                        i += 1
                    Next

                    i = 0
                    For y As Single = _Entities.Space.Top To 297 - _Entities.Space.Bottom Step _Entities.GridSize
                        If i Mod 10 = 0 Then
                            p.Color = Color.FromArgb(200, Color.Green)
                        ElseIf i Mod 5 = 0 Then
                            p.Color = Color.FromArgb(150, Color.Gray)
                        Else
                            p.Color = Color.FromArgb(75, Color.Gray)
                        End If
                        g.DrawLine(p, _Entities.Scaling(New PointF(_Entities.Space.Left, y)), _
                            _Entities.Scaling(New PointF(210 - Me.Entities.Space.Right, y)))
                        i += 1
                    Next
                End Using
            End If
        End Using


    End Sub

    ''' <summary>
    ''' Builds the shape layer and the text layer separately. Each is filled white, drawn, then has
    ''' white made transparent, so any pure white that a shape draws also becomes see-through. With
    ''' no model both stay Nothing and OnPaint skips them.
    ''' </summary>
    Private Sub CreateEntityImage()
        If _ItemImage IsNot Nothing Then
            _ItemImage.Dispose()
            _ItemImage = Nothing
        End If
        If _TextImage IsNot Nothing Then
            _TextImage.Dispose()
            _TextImage = Nothing
        End If
        If _Entities Is Nothing Then Exit Sub
        Dim sz As Size = GetImageSize(False)
        _ItemImage = New Bitmap(sz.Width, sz.Height)
        _TextImage = New Bitmap(sz.Width, sz.Height)

        Using g As Graphics = Graphics.FromImage(_ItemImage)
            g.FillRectangle(Brushes.White, New Rectangle(0, 0, sz.Width, sz.Height))
            g.PageUnit = GraphicsUnit.Millimeter
            _Entities.Draw(g, Entity.Enum作図スタイル.通常)
        End Using
        _ItemImage.MakeTransparent(Color.White)

        Using g As Graphics = Graphics.FromImage(_TextImage)
            g.FillRectangle(Brushes.White, New Rectangle(0, 0, sz.Width, sz.Height))
            g.PageUnit = GraphicsUnit.Millimeter
            _Entities.DrawText(g)
        End Using
        _TextImage.MakeTransparent(Color.White)

    End Sub

    ''' <summary>
    ''' Overlay rebuilt on almost every interaction: the shape being drawn, the highlight, and then
    ''' either the selection band or the selection's own drawing.
    ''' </summary>
    Private Sub CreateDragImage()
        If _DragImage IsNot Nothing Then _DragImage.Dispose()
        Dim sz As Size = GetImageSize(False)
        _DragImage = New Bitmap(sz.Width, sz.Height)

        Using g As Graphics = Graphics.FromImage(_DragImage)
            g.FillRectangle(Brushes.White, New RectangleF(0, 0, sz.Width, sz.Height))
            g.PageUnit = GraphicsUnit.Millimeter

            If _DragEntity IsNot Nothing Then
                _DragEntity.Draw(g, Entity.Enum作図スタイル.ドラッグ, Nothing)
            End If
            If _HilightEnt IsNot Nothing Then
                _HilightEnt.Hilight(g)
            End If
            ' During a band drag the selection is not drawn; mouse down already cleared it.
            If _Selections.移動種別 = Entity.Enum移動種別.範囲選択 Then
                Using p As New Pen(Color.Green, 0.1)
                    'Select all entity into outside
                    Dim pp As PointF = _Entities.Scaling(_Selections.DownPoint)
                    Dim vv As PointF = _Entities.Scaling(_Selections.AreaPoint)
                    Dim rc As RectangleF = YorokuCommon.GetRectangle(pp, vv)
                    g.DrawRectangle(p, rc.Left, rc.Top, rc.Width, rc.Height)
                End Using

            Else
                _Selections.Draw(g)
                _Selections.Drag(g, _Entities.GridSize)
            End If

        End Using
        _DragImage.MakeTransparent(Color.White)
    End Sub

#End Region

#Region "Publicメソッド"
    ''' <summary>
    ''' Visible width in paper units: pixels are converted to millimetres and divided by DrawScale.
    ''' For example, 800 pixels at 96 DPI and scale 1 gives 211.67, returned as 212.
    ''' </summary>
    Public Function GetHScrollMax() As Integer
        Using g As Graphics = Me.CreateGraphics()
            Return Me.ClientRectangle.Width * (25.4 / g.DpiX) / _Entities.DrawScale
        End Using
    End Function
    ''' <summary>
    ''' Height counterpart of GetHScrollMax, using DpiY.
    ''' </summary>
    Public Function GetVScrollMax() As Integer
        Using g As Graphics = Me.CreateGraphics()
            Return Me.ClientRectangle.Height * (25.4 / g.DpiY) / _Entities.DrawScale
        End Using
    End Function
    ''' <summary>
    ''' Origin is the negated scroll position. All three layers are rebuilt because their contents
    ''' are drawn from it, and Refresh repaints at once.
    ''' </summary>
    Public Sub ScrollView(ByVal intX As Integer, ByVal intY As Integer)
        _Entities.Origin = New PointF(-intX, -intY)

        CreateGridImage()
        CreateEntityImage()
        CreateDragImage()
        Me.Refresh()
    End Sub

#End Region

#Region "Privateメソッド"

    ''' <summary>
    ''' Sets the cursor from what GetMoveType reports at the point: a body move, a corner or edge
    ''' resize, or a row or column boundary. Any type not listed leaves the cursor as it is.
    ''' </summary>
    Private Sub SetCursor(ByVal p As PointF)
        Select Case _Selections.GetMoveType(p).移動種別
            Case Entity.Enum移動種別.なし
                Me.Cursor = Cursors.Default
            Case Entity.Enum移動種別.移動
                Me.Cursor = Cursors.SizeAll
            Case Entity.Enum移動種別.始点, Entity.Enum移動種別.終点, Entity.Enum移動種別.左上, _
                Entity.Enum移動種別.右下
                Me.Cursor = Cursors.SizeNWSE
            Case Entity.Enum移動種別.上, Entity.Enum移動種別.下
                Me.Cursor = Cursors.SizeNS
            Case Entity.Enum移動種別.右上, Entity.Enum移動種別.左下
                Me.Cursor = Cursors.SizeNESW
            Case Entity.Enum移動種別.右, Entity.Enum移動種別.左
                Me.Cursor = Cursors.SizeWE
            Case Entity.Enum移動種別.行
                Me.Cursor = Cursors.HSplit
            Case Entity.Enum移動種別.列
                Me.Cursor = Cursors.VSplit

        End Select
    End Sub
    ''' <summary>
    ''' Page size in pixels at the current scale; for example, 210 at 96 DPI and scale 1 is about
    ''' 793.7, which rounds to 794.
    ''' </summary>
    Private Function GetPaperPixels() As System.Drawing.Size
        Using g As Graphics = Me.CreateGraphics()
            Dim w As Double = 210 * (g.DpiX / 25.4) * _Entities.DrawScale
            Dim h As Double = 297 * (g.DpiY / 25.4) * _Entities.DrawScale
            Return New System.Drawing.Size(w, h)
        End Using
    End Function


    ''' <summary>
    ''' With ScaleMode False, as in every call in this class, a layer is clipped to the smaller of
    ''' the client area and the model's PaperSize. True with a DrawScale below 1 returns the full
    ''' PaperSize.
    ''' </summary>
    Private Function GetImageSize(ByVal ScaleMode As Boolean) As Size
        If _Entities.DrawScale < 1 AndAlso ScaleMode Then
            Return _Entities.PaperSize
        Else
            Return New Size(Math.Min(Me.ClientRectangle.Width, _Entities.PaperSize.Width), _
                    Math.Min(Me.ClientRectangle.Height, _Entities.PaperSize.Height))
        End If
    End Function
    ''' <summary>
    ''' LargeChange is the visible extent plus one. The value is clamped so the visible range stays
    ''' inside Maximum; for example, Maximum 300 and LargeChange 212 cap the value at 88, and a
    ''' negative cap becomes 0. The clamped values then become Origin.
    ''' </summary>
    Private Sub SetScrollBar()

        ' While the form is minimized, the scroll bars and Origin are left unchanged.
        If Me.FindForm.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If

        UserHScroll.LargeChange = GetHScrollMax() + 1
        UserVScroll.LargeChange = GetVScrollMax() + 1

        Dim hmax As Integer = UserHScroll.Maximum - UserHScroll.LargeChange
        Dim vmax As Integer = UserVScroll.Maximum - UserVScroll.LargeChange

        If hmax < 0 Then hmax = 0
        If vmax < 0 Then vmax = 0
        If UserHScroll.Value > hmax Then UserHScroll.Value = hmax
        If UserVScroll.Value > vmax Then UserVScroll.Value = vmax
        _Entities.Origin = New PointF(-UserHScroll.Value, -UserVScroll.Value)
    End Sub

    ''' <summary>
    ''' Clamps a point into the printable rectangle: x within Space.Left to 210 - Space.Right, y
    ''' within Space.Top to 297 - Space.Bottom. For example, with margins of 10, x = 205 becomes
    ''' 200.
    ''' </summary>
    Private Function PointPaperHosei(ByVal p As PointF) As PointF
        Dim x As Single = p.X
        Dim y As Single = p.Y

        If x < _Entities.Space.Left Then x = _Entities.Space.Left
        If x > 210 - _Entities.Space.Right Then x = 210 - _Entities.Space.Right
        If y < _Entities.Space.Top Then y = _Entities.Space.Top
        If y > 297 - _Entities.Space.Bottom Then y = 297 - _Entities.Space.Bottom
        Return New PointF(x, y)
    End Function
    ''' <summary>
    ''' Menu items depend on the mode and the selection, and each item's text is the command key
    ''' that ToolMenu_Click reads.
    ''' </summary>
    Private Sub CreateContextMenu()
        _ContextMenu.Items.Clear()
        If モード = Enumモード.レイアウト Then
            If _Selections.Count > 0 Then
                ' The z-order items need exactly one shape. 透過 appears when any selected shape is
                ' opaque and 不透過 when any is transparent, so a mixed selection offers both. A
                ' table gets no position item. With nothing selected, only paste is offered, and
                ' only once shapes have been copied.
                If _Selections.Count = 1 Then

                    _ContextMenu.Items.Add("最前面へ移動")
                    _ContextMenu.Items.Add("前面へ移動")
                    _ContextMenu.Items.Add("背面へ移動")
                    _ContextMenu.Items.Add("最背面へ移動")

                End If
                For Each s As SelectedItem In _Selections
                    If s.Entity.Transparent = False Then
                        _ContextMenu.Items.Add("透過")
                        Exit For
                    End If
                Next
                For Each s As SelectedItem In _Selections
                    If s.Entity.Transparent = True Then
                        _ContextMenu.Items.Add("不透過")
                        Exit For
                    End If
                Next
                If _Selections.Count = 1 Then
                    If _Selections(0).Entity.Type <> Entity.Enum図形種別.表 Then
                        _ContextMenu.Items.Add("位置・サイズ")
                    End If
                End If
                _ContextMenu.Items.Add("削除")
                _ContextMenu.Items.Add("コピー")
            Else
                If _CopyEntity IsNot Nothing Then
                    _ContextMenu.Items.Add("貼付け")
                End If

            End If
        ElseIf モード = Enumモード.表編集 Then
            ' Row commands follow a right click on 全体 or on a row; column commands follow one on
            ' 全体 or on a column. 行追加 needs a single selected last row, and 行削除 needs at least one
            ' row to remain; columns follow the same rules.
            If _Selections.Count > 0 Then
                If _Selections(0).右クリック = SelectedCells.Enum選択種別.全体 OrElse _
                    _Selections(0).右クリック = SelectedCells.Enum選択種別.行 Then
                    _ContextMenu.Items.Add("行挿入")
                    If _Selections(0).Rows = 1 AndAlso _Selections(0).MinRow = _Selections(0).Entity.Cells.RowCount - 1 Then _ContextMenu.Items.Add("行追加")
                    If _Selections(0).Entity.Cells.RowCount - _Selections(0).Rows > 0 Then _ContextMenu.Items.Add("行削除")
                    If _Selections(0).右クリック = SelectedCells.Enum選択種別.全体 Then
                        _ContextMenu.Items.Add("行高さの一括変更")
                    Else
                        _ContextMenu.Items.Add("行高さ変更")
                    End If
                End If
                If _Selections(0).右クリック = SelectedCells.Enum選択種別.全体 OrElse _
                    _Selections(0).右クリック = SelectedCells.Enum選択種別.列 Then
                    _ContextMenu.Items.Add("列挿入")
                    If _Selections(0).Cols = 1 AndAlso _Selections(0).MinCol = _Selections(0).Entity.Cells.ColCount - 1 Then _ContextMenu.Items.Add("列追加")
                    If _Selections(0).Entity.Cells.ColCount - _Selections(0).Cols > 0 Then _ContextMenu.Items.Add("列削除")
                    If _Selections(0).右クリック = SelectedCells.Enum選択種別.全体 Then
                        _ContextMenu.Items.Add("列幅の一括変更")
                    Else
                        _ContextMenu.Items.Add("列幅変更")
                    End If
                End If
                _ContextMenu.Items.Add("コピー")
                ' A 全体 clipboard can be pasted after any right click; other clipboards only when
                ' the right-clicked type matches the copied type.
                If _CopyCell IsNot Nothing Then
                    Select Case _CopyCell.選択種別
                        Case SelectedCells.Enum選択種別.全体
                            _ContextMenu.Items.Add("貼付け")
                        Case Else
                            If _Selections(0).右クリック = _CopyCell.選択種別 Then _ContextMenu.Items.Add("貼付け")
                    End Select
                End If

            End If
        End If

    End Sub
#End Region

#Region "外部メソッド"

    ''' <summary>
    ''' Full rebuild of the scroll bars and every layer, for callers that changed the model from
    ''' outside.
    ''' </summary>
    Public Sub Redraw()
        SetScrollBar()
        CreateGridImage()
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub

    Public Sub MoveNextCell()
        Dim rr1 As Integer = _Selections(0).MinRow
        Dim rr2 As Integer = _Selections(0).MaxRow
        Dim cc1 As Integer = _Selections(0).MinCol
        Dim cc2 As Integer = _Selections(0).MaxCol

        If _Selections(0).SingleSelected Then
            rr1 = 0
            rr2 = _Selections(0).Entity.Cells.RowCount - 1
            cc1 = 0
            cc2 = _Selections(0).Entity.Cells.ColCount - 1
        End If

    End Sub

#Region "表コマンド"
    ''' <summary>
    ''' Each table command below forwards the current selection to the matching Entities method,
    ''' rebuilds the shape and overlay layers, and queues a repaint; the selection itself stays as
    ''' it is.
    ''' </summary>
    Public Sub SetSelectedEntityDisplayNyugaku(ByVal blnFlag As Boolean)
        _Entities.SetSelectedEntityDisplayNyugaku(_Selections, blnFlag)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub

    Public Sub SetSelectedEntityDisplayHenNyugaku(ByVal blnFlag As Boolean)
        _Entities.SetSelectedEntityDisplayHenNyugaku(_Selections, blnFlag)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellVertical(ByVal prmFlag As Boolean)
        _Entities.SetSelectedCellVertical(_Selections, prmFlag)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellNyuugaku(ByVal prmFlag As Boolean)
        _Entities.SetSelectedCellNyugaku(_Selections, prmFlag)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellHennyuugaku(ByVal prmFlag As Boolean)
        _Entities.SetSelectedCellHennyugaku(_Selections, prmFlag)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellText(ByVal prmText As String)
        _Entities.SetSelectedCellText(_Selections, prmText)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellVAlignment(ByVal prmAlignment As EntityCell.Enum垂直文字位置)
        _Entities.SetSelectedCellVAlignment(_Selections, prmAlignment)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellHAlignment(ByVal prmAlignment As EntityCell.Enum水平文字位置)
        _Entities.SetSelectedCellHAlignment(_Selections, prmAlignment)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellVIndent(ByVal prmIndent As Integer)
        _Entities.SetSelectedCellVIndent(_Selections, prmIndent)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellHIndent(ByVal prmIndent As Integer)
        _Entities.SetSelectedCellHIndent(_Selections, prmIndent)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellFontName(ByVal prmName As String)
        _Entities.SetSelectedCellFontName(_Selections, prmName)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellFontSize(ByVal prmSize As Single)
        _Entities.SetSelectedCellFontSize(_Selections, prmSize)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellFontScale(ByVal prmSize As Single)
        _Entities.SetSelectedCellFontScale(_Selections, prmSize)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedCellFontStyle(ByVal prmBold As Boolean, _
        ByVal prmItalic As Boolean, ByVal prmUnderLine As Boolean)
        _Entities.SetSelectedCellFontStyle(_Selections, prmBold, prmItalic, prmUnderLine)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    Public Sub SetSelectedEntityLineStyle(ByVal prmStyle As YorokuKeisen.Enum線種)
        _Entities.SetSelectedEntityLineStyle(_Selections, prmStyle)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub

    Public Sub SelectedCellCombine()
        _Entities.SelectedCellCombine(_Selections)
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub



    ''' <summary>
    ''' Clears the link of the first selection by passing Nothing and an empty id and name, then
    ''' reports that selection's first cell.
    ''' </summary>
    Public Sub Unlink()
        _Entities.SetLinkItem(_Selections(0), Nothing, String.Empty, String.Empty)
        Dim ecells = _Selections(0).GetSelectedCells()
        RaiseEvent SelectedCellChanged(ecells(0))
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub

#End Region

#Region "Undo"
    ''' <summary>
    ''' Takes the buffer from the undo manager. If the buffer carries a cell selection, the current
    ''' selection is replaced by it whenever the type or range differs; when they match, the same
    ''' range is kept but pointed at the buffer's first Before entity, and the cell at Row1/Col1 is
    ''' reported. Otherwise the selection becomes every non-Nothing Before entity in the buffer.
    ''' </summary>
    Public Sub Undo()
        Dim buf As YorokuUndoRedoBuffer = _Entities.UndoRedoManager.Undo()
        If buf.選択内容 IsNot Nothing AndAlso buf.選択内容.選択種別 <> SelectedCells.Enum選択種別.なし Then
            Dim flg As Boolean = False
            If _Selections.Count > 0 AndAlso buf.選択内容.選択種別 = _Selections(0).選択種別 Then
                Select Case _Selections(0).選択種別
                    Case SelectedCells.Enum選択種別.列
                        If buf.選択内容.MinCol <> _Selections(0).MinCol OrElse _
                            buf.選択内容.MaxCol <> _Selections(0).MaxCol Then
                            flg = True
                        End If
                    Case SelectedCells.Enum選択種別.行
                        If buf.選択内容.MinRow <> _Selections(0).MinRow OrElse _
                            buf.選択内容.MaxRow <> _Selections(0).MaxRow Then
                            flg = True
                        End If
                    Case SelectedCells.Enum選択種別.セル
                        If buf.選択内容.MinCol <> _Selections(0).MinCol OrElse _
                            buf.選択内容.MaxCol <> _Selections(0).MaxCol OrElse _
                            buf.選択内容.MinRow <> _Selections(0).MinRow OrElse _
                            buf.選択内容.MaxRow <> _Selections(0).MaxRow Then
                            flg = True
                        End If
                End Select
            Else
                flg = True
            End If
            If flg Then
                _Selections.Clear()
                _Selections.Add(New SelectedItem(buf.選択内容))
            Else
                _Selections(0).Entity = buf(0).Before
            End If
            RaiseEvent SelectedCellChanged(_Selections(0).Entity.Cells(_Selections(0).Row1, _Selections(0).Col1))
        Else    '→複数の図形移動等
            _Selections.Clear()
            For Each yur As YorokuUndoRedoItem In buf
                If yur.Before IsNot Nothing Then
                    _Selections.Add(New SelectedItem(yur.Before))
                End If
            Next
        End If
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Mirror of Undo that uses the buffer from Redo and its After entities.
    ''' </summary>
    Public Sub Redo()

        Dim buf As YorokuUndoRedoBuffer = _Entities.UndoRedoManager.Redo()
        If buf.選択内容 IsNot Nothing AndAlso buf.選択内容.選択種別 <> SelectedCells.Enum選択種別.なし Then
            Dim flg As Boolean = False
            If _Selections.Count > 0 AndAlso buf.選択内容.選択種別 = _Selections(0).選択種別 Then
                Select Case _Selections(0).選択種別
                    Case SelectedCells.Enum選択種別.列
                        If buf.選択内容.MinCol <> _Selections(0).MinCol OrElse _
                            buf.選択内容.MaxCol <> _Selections(0).MaxCol Then
                            flg = True
                        End If
                    Case SelectedCells.Enum選択種別.行
                        If buf.選択内容.MinRow <> _Selections(0).MinRow OrElse _
                            buf.選択内容.MaxRow <> _Selections(0).MaxRow Then
                            flg = True
                        End If
                    Case SelectedCells.Enum選択種別.セル
                        If buf.選択内容.MinCol <> _Selections(0).MinCol OrElse _
                            buf.選択内容.MaxCol <> _Selections(0).MaxCol OrElse _
                            buf.選択内容.MinRow <> _Selections(0).MinRow OrElse _
                            buf.選択内容.MaxRow <> _Selections(0).MaxRow Then
                            flg = True
                        End If
                End Select
            Else
                flg = True
            End If
            If flg Then
                _Selections.Clear()
                _Selections.Add(New SelectedItem(buf.選択内容))
            Else
                _Selections(0).Entity = buf(0).After
            End If
            RaiseEvent SelectedCellChanged(_Selections(0).Entity.Cells(_Selections(0).Row1, _Selections(0).Col1))
        Else    '→複数の図形移動等
            _Selections.Clear()
            For Each yur As YorokuUndoRedoItem In buf
                If yur.After IsNot Nothing Then
                    _Selections.Add(New SelectedItem(yur.After))
                End If
            Next
        End If
        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()

    End Sub

#End Region

#Region "コピー・貼り付け"


    ''' <summary>
    ''' Replaces the shape clipboard with new Entity objects copied from every selected shape;
    ''' _CopyCell is left as it was.
    ''' </summary>
    Private Sub CopyEntities()
        _CopyEntity = New List(Of Entity)
        For Each s As SelectedItem In _Selections
            Dim ent As New Entity(_Entities)
            ent.Copy(s.Entity)
            _CopyEntity.Add(ent)
        Next
    End Sub
    ''' <summary>
    ''' Menu copy in 表編集. _CopyEntity receives a copy of the first shape, while _CopyCell records
    ''' the selection type and range against the selected shape itself; PasteCell later receives
    ''' that record.
    ''' </summary>
    Private Sub CopyCell()

        Dim ent As New Entity(_Entities)
        ent.Copy(_Selections(0).Entity)
        _CopyEntity = New List(Of Entity)
        _CopyEntity.Add(ent)
        _CopyCell = New SelectedItem()
        _CopyCell.Entity = _Selections(0).Entity
        _CopyCell.選択種別 = _Selections(0).選択種別
        _CopyCell.Row1 = _Selections(0).Row1
        _CopyCell.Row2 = _Selections(0).Row2
        _CopyCell.Col1 = _Selections(0).Col1
        _CopyCell.Col2 = _Selections(0).Col2
    End Sub
    ''' <summary>
    ''' A single shape pasted from the menu lands at _MenuPos. Ctrl+V and multi-shape pastes use キーボード
    ''' (one grid step off the originals). The pasted shapes become the selection, and _CopyEntity is kept so the
    ''' same copy can be pasted again.
    ''' </summary>
    Private Sub PasteEntities(ByVal blnMenu As Boolean)
        Dim lisEnt As List(Of Entity)
        If blnMenu Then
            If _CopyEntity.Count = 1 Then
                lisEnt = _Entities.Copy(_CopyEntity, Entities.Enumコピー種類.ポップアップメニュー, _MenuPos)
            Else
                lisEnt = _Entities.Copy(_CopyEntity, Entities.Enumコピー種類.キーボード, New PointF(0, 0))
            End If
        Else
            lisEnt = _Entities.Copy(_CopyEntity, Entities.Enumコピー種類.キーボード, New PointF(0, 0))
        End If

        ' The shapes returned by Entities.Copy replace the selection.
        _Selections.Clear()
        For Each ent As Entity In lisEnt
            Dim s As New SelectedItem(ent)
            _Selections.Add(s)
        Next

        CreateEntityImage()
        CreateDragImage()
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Leaves the mapping to Entities.PasteCell, then reports the target's Row1/Col1 cell after the
    ''' layers are rebuilt.
    ''' </summary>
    Private Sub PasteCell()
        _Entities.PasteCell(_CopyCell, _Selections(0))
        CreateEntityImage()
        CreateDragImage()
        RaiseEvent SelectedCellChanged(_Selections(0).Entity.Cells(_Selections(0).Row1, _Selections(0).Col1))
        Me.Invalidate()
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' One scroll step is 5 units. Scrolling down stops at Maximum - LargeChange but never below
    ''' Minimum; scrolling up stops at Minimum. For example, value 86 with a cap of 88 becomes 88,
    ''' not 91. The view is then redrawn from both bars.
    ''' </summary>
    Private Sub ScrollingVertical(ByVal blnDown As Boolean)
        If blnDown Then
            If UserVScroll.Value + 5 > UserVScroll.Maximum - UserVScroll.LargeChange Then
                UserVScroll.Value = Math.Max(UserVScroll.Minimum, _
                        UserVScroll.Maximum - UserVScroll.LargeChange)
            Else
                UserVScroll.Value += 5
            End If
        Else
            If UserVScroll.Value - 5 < UserVScroll.Minimum Then
                UserVScroll.Value = UserVScroll.Minimum
            Else
                UserVScroll.Value -= 5
            End If
        End If
        ScrollView(UserHScroll.Value, UserVScroll.Value)
    End Sub

    ''' <summary>
    ''' Horizontal counterpart of ScrollingVertical, with the same 5-unit step and limits.
    ''' </summary>
    Private Sub ScrollingHorizontal(ByVal blnRight As Boolean)
        If blnRight Then
            If UserHScroll.Value + 5 > UserHScroll.Maximum - UserHScroll.LargeChange Then
                UserHScroll.Value = Math.Max(UserHScroll.Minimum, _
                        UserHScroll.Maximum - UserHScroll.LargeChange)
            Else
                UserHScroll.Value += 5
            End If
        Else
            If UserHScroll.Value - 5 < UserHScroll.Minimum Then
                UserHScroll.Value = UserHScroll.Minimum
            Else
                UserHScroll.Value -= 5
            End If
        End If
        ScrollView(UserHScroll.Value, UserVScroll.Value)
    End Sub

    ''' <summary>
    ''' A grid size change affects only the grid layer, so the other layers are not rebuilt.
    ''' </summary>
    Private Sub _Entities_GridSizeChanged() Handles _Entities.GridSizeChanged
        CreateGridImage()
        Me.Invalidate()

    End Sub
End Class
