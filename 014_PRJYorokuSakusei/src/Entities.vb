''' <summary>
''' Holds the entities of one 210 x 297 mm sheet in stacking order, back to front, and turns user
''' edits into undoable steps. Most edit methods work the same way: they clone the affected entity,
''' record the original and the clone as a pair in a buffer from UndoRedoManager, change only the
''' clone, and finish with Notify, so the original stays unchanged for undo. Initialize must run
''' once the control size and DpiX/DpiY are known. It fixes DrawScale, PaperSize and DrawPosition,
''' which the Scaling, ScalingPx, PixelToMili and MiliToPixel conversions then share with drawing
''' and hit testing. Until Initialized is true, changing the scale, zoom type or grid size raises no
''' event.
''' </summary>
Public Class Entities
    Inherits System.Collections.Generic.List(Of Entity)


#Region "列挙型"

    ''' <summary>
    ''' コピー位置
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enumコピー種類
        ドラッグ
        ポップアップメニュー
        キーボード
    End Enum

    ''' <summary>
    ''' スケール種類
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enumスケール種類
        全体表示
        ページ幅
        任意
    End Enum

#End Region

#Region "イベント"

    ''' <summary>
    ''' スケール再計算イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event DrawScaleChanged()

    ''' <summary>
    ''' グリッドサイズ変更時イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event GridSizeChanged()

#End Region

#Region "プロパティ"

    Public Property Print As Boolean = False
    ''' <summary>
    ''' DpiX and DpiY are divided by 25.4 to turn millimetres into pixels, so they must be set
    ''' before Initialize derives the scale and paper size from them.
    ''' </summary>
    Public Property DpiX As Single
    Public Property DpiY As Single
    '
    Public Property Space() As PaddingF = New PaddingF(5, 5, 5, 7)
    ''' <summary>
    ''' Offset in millimetres added to every coordinate before scaling, and subtracted again in
    ''' PixelToMili, so both directions of conversion stay consistent.
    ''' </summary>
    Public Property Origin As PointF = New PointF(0, 0)

    ''' <summary>
    ''' Backing field written directly by Initialize, so a computed fit scale neither switches
    ''' ZoomType to 任意 nor raises DrawScaleChanged.
    ''' </summary>
    Public _DrawScale As Single

    ''' <summary>
    ''' Setting the scale by hand always switches the zoom type to 任意, so a later Initialize keeps
    ''' this value instead of recomputing a fit.
    ''' </summary>
    Public Property DrawScale As Single
        Get
            Return Me._DrawScale
        End Get
        Set(value As Single)
            Me._DrawScale = value
            'スケール種類 = 任意
            Me._ZoomType = Enumスケール種類.任意
            ' OrElse short-circuits, so ValueManager is read only after Initialize has run, and
            ' from then on it must not be Nothing. While printing, the event is suppressed.
            If Not Me.Initialized OrElse Me.ValueManager.Print Then Exit Property
            RaiseEvent DrawScaleChanged()
        End Set
    End Property

    ''' <summary>
    ''' Text for a zoom display: "ページ幅" in page-width mode, otherwise the scale as a percentage with
    ''' at most one decimal, e.g. 1.234 gives "123.4". 全体表示 also shows a percentage.
    ''' </summary>
    Public ReadOnly Property ScaleString As String
        Get
            Dim strName As String = String.Empty
            If Me._ZoomType = Enumスケール種類.ページ幅 Then
                strName = "ページ幅"
            Else
                strName = (Me._DrawScale * 100).ToString("0.#")
            End If
            Return strName
        End Get
    End Property

    ''' <summary>
    ''' Grid step in millimetres. PixelToMili snaps to it and the keyboard copy offsets use it.
    ''' </summary>
    Private _GridSize As Single = 5
    ''' <summary>
    ''' GridSizeChanged is raised only after Initialize, so listeners are not called while the sheet
    ''' is being set up.
    ''' </summary>
    Public Property GridSize As Single
        Get
            Return Me._GridSize
        End Get
        Set(value As Single)
            Me._GridSize = value
            If Not Me.Initialized Then Exit Property
            RaiseEvent GridSizeChanged()
        End Set
    End Property

    ''' <summary>
    ''' Starts in page-width mode, so the first Initialize fits the sheet's width to the control.
    ''' </summary>
    Private _ZoomType As Enumスケール種類 = Enumスケール種類.ページ幅
    ''' <summary>
    ''' Raises DrawScaleChanged but does not recompute the scale itself; only Initialize
    ''' recalculates it for 全体表示 and ページ幅.
    ''' </summary>
    Public Property ZoomType As Enumスケール種類
        Get
            Return Me._ZoomType
        End Get
        Set(value As Enumスケール種類)
            Me._ZoomType = value
            If Not Me.Initialized Then Exit Property
            RaiseEvent DrawScaleChanged()
        End Set
    End Property

    Public Property Initialized As Boolean = False
    ''' <summary>
    ''' Pixel offset of the sheet's top-left corner inside the control. Set by Initialize and
    ''' subtracted in PixelToMili.
    ''' </summary>
    Public Property DrawPosition As Point = New Point(0, 0)

    ''' <summary>
    ''' Sheet size in pixels at the current DrawScale, as computed by the last Initialize.
    ''' </summary>
    Public Property PaperSize As Size = New Size(0, 0)
    '
    Public Property ValueManager As YorokuValueManager = Nothing
    ''' <summary>
    ''' Shared by every edit method. Each method takes one buffer per operation, so that operation
    ''' can be undone as a single step.
    ''' </summary>
    Public Property UndoRedoManager As New YorokuUndoRedoManager
#End Region


#Region "追加"

    ''' <summary>
    ''' Index is set to Count before Add, so it equals the entity's list position. Nothing is
    ''' recorded for undo here; Copy records its additions itself.
    ''' </summary>
    Public Function AddNew() As Entity
        Dim obj As Entity = New Entity(Me)
        obj.Index = Me.Count
        Me.Add(obj)
        Return obj
    End Function

    ''' <summary>
    ''' Records the pair (Nothing, e), so undoing this step treats e as a new entity.
    ''' </summary>
    Public Sub AddNew(ByVal e As Entity)
        e.Index = Me.Count
        Me.Add(e)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        buf.Add(Nothing, e, YorokuUndoRedoBuffer.Enum編集内容.その他)
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "複写"

    ''' <summary>
    ''' Appends copies of prmList, each shifted by one offset v chosen by enmCopyType, and records
    ''' all the additions in one buffer. Popup and keyboard modes read prmList(0), so the list must
    ''' not be empty for them.
    ''' </summary>
    Public Function Copy(ByVal prmList As List(Of Entity), ByVal enmCopyType As Enumコピー種類, ByVal m As PointF) As List(Of Entity)
        Dim ret As New List(Of Entity)
        Dim v As New PointF(0, 0)
        Select Case enmCopyType
            Case Enumコピー種類.ドラッグ
                ' For a drag, m is already the displacement and is used as it is.
                v = m
            Case Enumコピー種類.ポップアップメニュー
                Dim dblLeft As Single = 0
                Dim dblTop As Single = 0
                ' In popup mode, m is a target point for the first entity's P1, and that entity's
                ' width is used to keep the pasted block inside the left and right margins.
                Dim dblHaba As Single = prmList(0).P2.X - prmList(0).P1.X
                Dim dblTakasa As Single = prmList(0).P2.Y - prmList(0).P1.Y

                If m.X + dblHaba < Me.Space.Left Then dblLeft = Me.Space.Left - (m.X + dblHaba)
                ' Example: with Space.Right 5, m.X 190 and width 30, the right edge 220 exceeds
                ' 205, so dblLeft is -15 and P1 lands at x 175. dblTop stays 0, so no vertical
                ' adjustment is made.
                If m.X + dblHaba > 210 - Me.Space.Right Then
                    dblLeft = 210 - Me.Space.Right - (m.X + dblHaba)
                End If

                v = New PointF(m.X + dblLeft - prmList(0).P1.X, m.Y + dblTop - prmList(0).P1.Y)
            Case Enumコピー種類.キーボード
                'グリッドスケール
                If prmList(0).MyEntities Is Me Then
                    'スペースなし
                    Dim ll As New List(Of PointF)
                    ' Eight candidate offsets of one grid step, tried in this order: the four
                    ' diagonals, then down, right, up and left. With GridSize 5, (5,5) is tried
                    ' first.
                    ll.Add(New PointF(Me.GridSize, Me.GridSize))
                    ll.Add(New PointF(Me.GridSize, -Me.GridSize))
                    ll.Add(New PointF(-Me.GridSize, -Me.GridSize))
                    ll.Add(New PointF(-Me.GridSize, Me.GridSize))
                    ll.Add(New PointF(0, Me.GridSize))
                    ll.Add(New PointF(Me.GridSize, 0))
                    ll.Add(New PointF(0, -Me.GridSize))
                    ll.Add(New PointF(-Me.GridSize, 0))
                    '
                    For Each p In ll
                        ' A candidate is accepted only if every entity stays within the margins
                        ' after the shift. If none fits, or the entities come from another
                        ' collection, v stays (0,0) and the copies land on the originals'
                        ' coordinates.
                        Dim blnInPaper As Boolean = True
                        For Each e In prmList
                            ' For lines, both endpoints are checked against every side, because
                            ' either endpoint can be the leftmost or the topmost one.
                            If e.Type = Entity.Enum図形種別.線 Then
                                If e.P1.X + p.X < Me.Space.Left OrElse e.P2.X + p.X < Me.Space.Left _
                                    Then blnInPaper = False : Exit For
                                If e.P1.X + p.X > 210 - Me.Space.Right OrElse e.P2.X + p.X > 210 - Me.Space.Right _
                                    Then blnInPaper = False : Exit For
                                If e.P1.Y + p.Y < Me.Space.Top OrElse e.P2.Y + p.Y < Me.Space.Top _
                                    Then blnInPaper = False : Exit For
                                If e.P1.Y + p.Y > 297 - Me.Space.Bottom OrElse e.P2.Y + p.Y > 297 - Me.Space.Bottom _
                                    Then blnInPaper = False : Exit For
                            Else
                                ' Other shapes are treated as P1 top-left and P2 bottom-right, so
                                ' only P1 is checked against left and top, and only P2 against
                                ' right and bottom.
                                If e.P1.X + p.X < Me.Space.Left OrElse e.P2.X + p.X > 210 - Me.Space.Right _
                                    Then blnInPaper = False : Exit For
                                If e.P1.Y + p.Y < Me.Space.Top OrElse e.P2.Y + p.Y > 297 - Me.Space.Bottom _
                                    Then blnInPaper = False : Exit For
                            End If
                        Next
                        If blnInPaper Then
                            v = p
                            Exit For
                        End If
                    Next
                End If
        End Select
        ' A single buffer collects every copy, so one undo removes the whole pasted group.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        For Each c In prmList
            ' AddNew assigns the next Index and appends, then obj.Copy fills in the content. The
            ' shift is applied afterwards to both corner points.
            Dim obj As Entity = Me.AddNew
            ret.Add(obj)
            obj.Copy(c)
            obj.P1 = New PointF(obj.P1.X + v.X, obj.P1.Y + v.Y)
            obj.P2 = New PointF(obj.P2.X + v.X, obj.P2.Y + v.Y)
            buf.Add(Nothing, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        Next
        Me.UndoRedoManager.Notify()
        Return ret
    End Function

#End Region

#Region "移動"

    ''' <summary>
    ''' 移動完了
    ''' </summary>
    ''' <param name="s"></param>
    ''' <remarks></remarks>
    Public Sub Complete(ByVal s As SelectionList)
        ' Copies the move kind, row, column and offset from the selection so that each entity can
        ' finish the move from the same data.
        Dim mov As New YorokuMoveInfo
        mov.移動種別 = s.移動種別
        mov.Row = s.Row
        mov.Col = s.Col
        mov.Offset = s.Offset

        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        For Each c In s
            Dim obj As New Entity(Me)
            obj.Copy(c.Entity)
            obj.Complete(mov)
            ' The original and its moved clone are recorded as a pair, and the selection is
            ' repointed at the clone, so later edits act on the new state.
            buf.Add(c.Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
            c.Entity = obj
        Next
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "位置・サイズ変更"

#Region "ドラッグ"

    ''' <summary>
    ''' 位置・サイズ編集
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="v1"></param>
    ''' <param name="v2"></param>
    ''' <param name="v3"></param>
    ''' <param name="v4"></param>
    ''' <remarks></remarks>
    Public Sub ChangePositionSize(ByVal s As SelectionList, ByVal v1 As Single, ByVal v2 As Single, _
                                      ByVal v3 As Single, ByVal v4 As Single)
        ' Acts on the first selected item only. The four values are read differently depending on
        ' the entity's type.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        If obj.Type = Entity.Enum図形種別.線 Then
            obj.P1 = New PointF(v1, v2)
            obj.P2 = New PointF(v3, v4)
        Else
            ' For other shapes, v3 and v4 are width and height. Example: (10,20,30,8) gives P2
            ' (40,28).
            obj.P1 = New PointF(v1, v2)
            obj.P2 = New PointF(v1 + v3, v2 + v4)
            If obj.Type = Entity.Enum図形種別.ラベル Then
                ' A label has one row and one column, so its cell size is set to the whole shape
                ' and the cell rectangles are rebuilt to match.
                obj.RowHeight(0) = v4
                obj.ColWidth(0) = v3
                obj.Cells.SetCellRectangle(obj.RowHeight, obj.ColWidth)
            End If
        End If
        s(0).Entity = obj
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 高さ・幅一括変更
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="enmType"></param>
    ''' <param name="v"></param>
    ''' <remarks></remarks>
    Public Sub ChangeHeightWidth(ByVal s As SelectionList, ByVal enmType As SelectedCells.Enum選択種別, ByVal v As Single)
        ' Resizes the selected rows or columns of the first selected entity, then moves the entity
        ' back inside the margins if it has grown past the right or bottom edge.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        ' A value of zero means KintoRowHeight or KintoColWidth is called instead of setting a
        ' fixed size.
        If v = 0 Then
            If enmType = SelectedCells.Enum選択種別.行 Then
                obj.KintoRowHeight()
            Else
                obj.KintoColWidth()
            End If
        Else
            If enmType = SelectedCells.Enum選択種別.行 Then
                ' Every row from MinRow to MaxRow gets the same height v; the column branch does
                ' the same for widths.
                For ii As Integer = s(0).MinRow To s(0).MaxRow
                    obj.RowHeight(ii) = v
                Next
            Else
                For ii As Integer = s(0).MinCol To s(0).MaxCol
                    obj.ColWidth(ii) = v
                Next
            End If
        End If
        ' The cell rectangles are rebuilt before UpdateP2, so P2 reflects the new sizes before the
        ' margin check runs.
        obj.Cells.SetCellRectangle(obj.RowHeight, obj.ColWidth)
        obj.UpdateP2()
        '
        If obj.P2.X > 210 - Me.Space.Right Then
            ' Example: Space.Right 5 and P2.X 212 give dx -7, so the whole entity moves 7 mm left
            ' and keeps its size.
            Dim dx As Single = 210 - Me.Space.Right - obj.P2.X
            obj.P1 = New PointF(obj.P1.X + dx, obj.P1.Y)
            obj.P2 = New PointF(obj.P2.X + dx, obj.P2.Y)
        End If
        If obj.P2.Y > 297 - Me.Space.Bottom Then
            ' The same shift applies vertically against the bottom margin. Overflow past the left
            ' or top edge is not corrected here.
            Dim dx As Single = 297 - Me.Space.Bottom - obj.P2.Y
            obj.P1 = New PointF(obj.P1.X, obj.P1.Y + dx)
            obj.P2 = New PointF(obj.P2.X, obj.P2.Y + dx)
        End If
        s(0).Entity = obj
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "クリック"

    ''' <summary>
    ''' 透過
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmFlag"></param>
    ''' <remarks></remarks>
    Public Sub ChangeTransparent(ByVal s As SelectionList, ByVal prmFlag As Boolean)
        ' Unlike most cell edits, this applies to every selected entity, and each one gets its own
        ' clone in the same buffer.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        For Each c In s
            Dim obj As New Entity(Me)
            obj.Copy(c.Entity)
            obj.Transparent = prmFlag
            buf.Add(c.Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
            c.Entity = obj
        Next
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#End Region

#Region "削除"

    ''' <summary>
    ''' Changes no list contents itself; it records each selected entity paired with Nothing in one
    ''' buffer and then notifies the undo manager.
    ''' </summary>
    Public Sub Delete(ByVal s As SelectionList)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        For Each o In s
            buf.Add(o.Entity, Nothing, YorokuUndoRedoBuffer.Enum編集内容.その他)
        Next
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "重なり"

    Public Sub Forward(ByVal s As SelectionList)
        ' Moves the first selected entity one step toward the front. If it is already last in the
        ' list, the method returns before any undo entry is made.
        Dim idx As Integer = Me.IndexOf(s(0).Entity)
        If idx = (Me.Count - 1) Then Exit Sub
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        Me.Remove(obj)
        ' The clone is placed one slot later, and its Index is set to that position.
        Me.Insert(idx + 1, obj)
        obj.Index = idx + 1
        Me.UndoRedoManager.Notify()
    End Sub

    Public Sub Backword(ByVal s As SelectionList)
        ' Mirror of Forward: returns at once for the backmost entity, otherwise places the clone
        ' one slot earlier.
        Dim idx As Integer = Me.IndexOf(s(0).Entity)
        If idx = 0 Then Exit Sub
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        Me.Remove(obj)
        Me.Insert(idx - 1, obj)
        obj.Index = idx - 1
        Me.UndoRedoManager.Notify()
    End Sub

    Public Sub BringToFront(ByVal s As SelectionList)
        ' Same early exit as Forward for an entity that is already frontmost.
        Dim idx As Integer = Me.IndexOf(s(0).Entity)
        If idx = (Me.Count - 1) Then Exit Sub
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        obj.Index = Me.Count - 1
        Me.Remove(obj)
        ' Inserting at Count appends, which makes the clone the last entity drawn and the first
        ' one hit-tested.
        Me.Insert(Me.Count, obj)
        Me.UndoRedoManager.Notify()
    End Sub

    Public Sub SendToBack(ByVal s As SelectionList)
        ' Places the clone at position 0, so it is drawn first and hidden behind everything else.
        Dim idx As Integer = Me.IndexOf(s(0).Entity)
        If idx = 0 Then Exit Sub
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer()
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        obj.Index = 0
        Me.Remove(obj)
        Me.Insert(0, obj)
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "列行挿入・削除"

    Public Function AddCol(ByVal s As SelectionList, ByVal prmCol As Integer) As Boolean
        ' The clone is changed before any buffer is taken, so if obj.AddCol returns False no undo
        ' entry is made, the selection still points at the original, and False is returned.
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        '
        If Not obj.AddCol(prmCol, s(0).Cols) Then Return False
        '
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        '
        s(0).Entity = obj
        Me.UndoRedoManager.Notify()
        '
        Return True
    End Function

    ''' <summary>
    ''' Removes the columns from MinCol to MaxCol of the first selected entity's clone.
    ''' </summary>
    Public Sub DeleteCol(ByVal s As SelectionList)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        '
        obj.DeleteCol(s(0).MinCol, s(0).MaxCol)
        '
        s(0).Entity = obj
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' Same order as AddCol: the undo entry is created only after the row insertion succeeds.
    ''' </summary>
    Public Function AddRow(ByVal s As SelectionList, ByVal prmRow As Integer) As Boolean
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        '
        If Not obj.AddRow(prmRow, s(0).Rows) Then Return False
        '
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        '
        s(0).Entity = obj
        Me.UndoRedoManager.Notify()
        '
        Return True
    End Function

    ''' <summary>
    ''' Removes the rows from MinRow to MaxRow of the first selected entity's clone.
    ''' </summary>
    Public Sub DeleteRow(ByVal s As SelectionList)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        '
        obj.DeleteRow(s(0).MinRow, s(0).MaxRow)
        '
        s(0).Entity = obj
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "ラベルセル編集"

    ''' <summary>
    ''' 縦書き
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellVertical(ByVal s As SelectionList, ByVal prmFlag As Boolean)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        ' The selection must point at the clone before the SelectionList setter runs, because that
        ' setter changes whichever entity the selection holds. Reversing the order would change
        ' the original that is stored for undo.
        s(0).Entity = obj
        s.SetSelectedCellVertical(prmFlag)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 入学時表示
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellNyugaku(ByVal s As SelectionList, ByVal prmFlag As Boolean)
        ' Same clone, repoint and apply order as SetSelectedCellVertical.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellNyugaku(prmFlag)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 編入学時表示
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellHennyugaku(ByVal s As SelectionList, ByVal prmFlag As Boolean)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellHennyugaku(prmFlag)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' テキスト
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmText"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellText(ByVal s As SelectionList, ByVal prmText As String)
        ' This GetBuffer overload is given the selected item and the テキスト edit kind, which lets
        ' successive text edits share one buffer.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer(s(0), YorokuUndoRedoBuffer.Enum編集内容.テキスト)
        ' A clone is made and recorded only when the buffer has no entries yet. Otherwise the text
        ' goes to the entity the selection already holds, without another clone.
        If buf.Count = 0 Then
            Dim obj As New Entity(Me)
            obj.Copy(s(0).Entity)
            buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
            s(0).Entity = obj
        End If
        s.SetSelectedCellText(prmText)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary> 
    ''' 垂直配置
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmAlignment"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellVAlignment(ByVal s As SelectionList, ByVal prmAlignment As EntityCell.Enum垂直文字位置)
        ' Same clone, repoint and apply order as SetSelectedCellVertical; only the value passed to
        ' the selection differs.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellVAlignment(prmAlignment)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 水平配置
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmAlignment"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellHAlignment(ByVal s As SelectionList, ByVal prmAlignment As EntityCell.Enum水平文字位置)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellHAlignment(prmAlignment)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 垂直インデント1
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmIndent"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellVIndent(ByVal s As SelectionList, ByVal prmIndent As Integer)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellVIndent(prmIndent)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 水平インデント1
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmIndent"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellHIndent(ByVal s As SelectionList, ByVal prmIndent As Integer)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellHIndent(prmIndent)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' フォント
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmName"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontName(ByVal s As SelectionList, ByVal prmName As String)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellFontName(prmName)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' フォントサイズ
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmSize"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontSize(ByVal s As SelectionList, ByVal prmSize As Single)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellFontSize(prmSize)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 文字サイズ倍率
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmSize"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontScale(ByVal s As SelectionList, ByVal prmSize As Single)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellFontScale(prmSize)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 文字タイプ(B, I, U)
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmBold"></param>
    ''' <param name="prmItalic"></param>
    ''' <param name="prmUnderLine"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontStyle(ByVal s As SelectionList, ByVal prmBold As Boolean, ByVal prmItalic As Boolean, ByVal prmUnderLine As Boolean)
        ' All three style flags are set in one call, so they form a single undo step.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedCellFontStyle(prmBold, prmItalic, prmUnderLine)
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "図形属性編集"

    ''' <summary>
    ''' 入学時表示
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="blnFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedEntityDisplayNyugaku(ByVal s As SelectionList, ByVal blnFlag As Boolean)
        ' Entity-level flag, applied through the selection to the clone in the same order as the
        ' cell edits.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedEntityDisplayNyugaku(blnFlag)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 編入学時表示
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="blnFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedEntityDisplayHenNyugaku(ByVal s As SelectionList, ByVal blnFlag As Boolean)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedEntityDisplayHenNyugaku(blnFlag)
        Me.UndoRedoManager.Notify()
    End Sub

    ''' <summary>
    ''' 線種
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="prmStyle"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedEntityLineStyle(ByVal s As SelectionList, ByVal prmStyle As YorokuKeisen.Enum線種)
        ' The line style is passed to the selection after the clone is in place, so the original's
        ' style stays in the undo buffer.
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        s(0).Entity = obj
        s.SetSelectedEntityLineStyle(prmStyle)
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "セル結合・解除"

    Public Sub SelectedCellCombine(ByVal s As SelectionList)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s(0).Entity)
        buf.Add(s(0).Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)

        s(0).Entity = obj
        ' The cells are combined by the selection only after it points at the clone.
        s.SelectedCellCombine()
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "連動項目反映"

    ''' <summary>
    ''' Writes a link id and its display text into the single cell at Row1, Col1 of the clone.
    ''' </summary>
    Public Sub SetLinkItem(ByVal s As SelectedItem, ByVal DAT As PRJ_DBAccess.S_LINKITEM, ByVal nId As String, ByVal strDisplayText As String)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(s.Entity)
        buf.Add(s.Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)
        obj.Cells(s.Row1, s.Col1).LinkId = nId
        obj.Cells(s.Row1, s.Col1).Text = strDisplayText
        ' DAT may be Nothing. When it is given and NyugakuHennyugaku is set, both display flags
        ' are switched on; they are never switched off here.
        If Not DAT Is Nothing Then
            If DAT.NyugakuHennyugaku Then
                obj.Cells(s.Row1, s.Col1).NyugakuDisplay = True
                obj.Cells(s.Row1, s.Col1).HennyugakuDisplay = True
            End If
        End If
        ' For ids that IsKinsoku accepts, 均等割付 alignments are changed to 中央 and the font scale is
        ' reset to 100.
        If YorokuGlobal.S_LINKITEM.IsKinsoku(nId) Then
            If obj.Cells(s.Row1, s.Col1).VAlignment = EntityCell.Enum垂直文字位置.均等割付 Then
                obj.Cells(s.Row1, s.Col1).VAlignment = EntityCell.Enum垂直文字位置.中央
            End If
            If obj.Cells(s.Row1, s.Col1).HAlignment = EntityCell.Enum水平文字位置.均等割付 Then
                obj.Cells(s.Row1, s.Col1).HAlignment = EntityCell.Enum水平文字位置.中央
            End If
            If obj.Cells(s.Row1, s.Col1).FontScale <> 100.0F Then
                obj.Cells(s.Row1, s.Col1).FontScale = 100.0F
            End If
        End If
        s.Entity = obj
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "張付け"

    ''' <summary>
    ''' Copies sizes or cell contents from a source selection into a clone of the target entity,
    ''' choosing what to copy by the source's selection kind.
    ''' </summary>
    Public Sub PasteCell(ByVal prmSource As SelectedItem, ByVal prmTarget As SelectedItem)
        Dim buf As YorokuUndoRedoBuffer = Me.UndoRedoManager.GetBuffer
        Dim obj As New Entity(Me)
        obj.Copy(prmTarget.Entity)
        buf.Add(prmTarget.Entity, obj, YorokuUndoRedoBuffer.Enum編集内容.その他)

        Dim cl As Integer
        Dim ct As Integer
        Dim r As Integer
        Dim rr As Integer
        Dim cc As Integer
        Dim ic As Integer
        Dim ict As Integer
        Dim ir As Integer
        Dim irt As Integer

        Select Case prmSource.選択種別
            Case SelectedCells.Enum選択種別.列
                ' The target's selection kind decides which sizes are copied: 全体 takes both widths
                ' and heights, 列 takes only widths, and 行 takes only heights.
                If prmTarget.選択種別 = SelectedCells.Enum選択種別.全体 OrElse prmTarget.選択種別 = SelectedCells.Enum選択種別.列 Then
                    For ic = 0 To prmSource.Cols - 1
                        cl = prmSource.MinCol + ic
                        ct = prmTarget.MinCol + ic
                        ' Copying stops at the target's last column. Example: three source columns
                        ' pasted at column 5 of a 7-column table copy only to columns 5 and 6.
                        If ct > obj.Cells.ColCount - 1 Then Exit For
                        obj.ColWidth(ct) = prmSource.Entity.ColWidth(cl)
                    Next
                End If
                If prmTarget.選択種別 = SelectedCells.Enum選択種別.全体 OrElse prmTarget.選択種別 = SelectedCells.Enum選択種別.行 Then
                    For ir = 0 To prmSource.Rows - 1
                        r = prmSource.MinRow + ir
                        rr = prmTarget.MinRow + ir
                        If rr > obj.Cells.RowCount - 1 Then Exit For
                        obj.RowHeight(rr) = prmSource.Entity.RowHeight(r)
                    Next
                End If
                ' The cell rectangles are rebuilt and P2 is updated so the entity's outline
                ' follows the new sizes.
                obj.Cells.SetCellRectangle(obj.RowHeight, obj.ColWidth)
                obj.UpdateP2()
            Case SelectedCells.Enum選択種別.列
                For ic = 0 To prmSource.Cols - 1
                    cl = prmSource.MinCol + ic
                    ct = prmTarget.MinCol + ic
                    If ct > obj.Cells.ColCount - 1 Then Exit For
                    obj.ColWidth(ct) = prmSource.Entity.ColWidth(cl)
                Next
                obj.Cells.SetCellRectangle(obj.RowHeight, obj.ColWidth)
                obj.UpdateP2()
            ' Copies source row heights in order from the target's first selected row, stopping at
            ' the last row.
            Case SelectedCells.Enum選択種別.行
                For ir = 0 To prmSource.Rows - 1
                    r = prmSource.MinRow + ir
                    rr = prmTarget.MinRow + ir
                    If rr > obj.Cells.RowCount - 1 Then Exit For
                    obj.RowHeight(rr) = prmSource.Entity.RowHeight(r)
                Next
                obj.Cells.SetCellRectangle(obj.RowHeight, obj.ColWidth)
                obj.UpdateP2()
            Case SelectedCells.Enum選択種別.セル
                ' A single source cell is repeated into every selected target cell, for example
                ' one cell filling a 2 x 3 target area.
                If prmSource.Rows = 1 AndAlso prmSource.Cols = 1 Then
                    For irt = 0 To prmTarget.Rows - 1
                        r = prmSource.MinRow
                        rr = prmTarget.MinRow + irt
                        If rr > obj.Cells.RowCount - 1 Then Exit For
                        For ict = 0 To prmTarget.Cols - 1
                            cc = prmSource.MinCol
                            ic = prmTarget.MinCol + ict
                            ' Columns past the end are skipped with Continue rather than ending
                            ' the row, so the remaining rows are still processed.
                            If ic > obj.Cells.ColCount - 1 Then
                                Continue For
                            Else
                                obj.Cells(rr, ic).Copy(prmSource.Entity.Cells(r, cc))
                            End If
                        Next
                    Next
                Else
                    ' A block of several cells is copied with the same shape, anchored at the
                    ' target's MinRow and MinCol. Rows past the end stop the loop.
                    For ir = 0 To prmSource.Rows - 1
                        r = prmSource.MinRow + ir
                        rr = prmTarget.MinRow + ir
                        If rr > obj.Cells.RowCount - 1 Then Exit For
                        For ict = 0 To prmSource.Cols - 1
                            cc = prmSource.MinCol + ict
                            ic = prmTarget.MinCol + ict
                            If ic > obj.Cells.ColCount - 1 Then
                                Continue For
                            Else
                                obj.Cells(rr, ic).Copy(prmSource.Entity.Cells(r, cc))
                            End If
                        Next
                    Next
                End If
                ' Merge flags are recomputed before the cell rectangles, because copied cells may
                ' bring merge settings with them. Only cell contents change, so P2 is not updated.
                obj.Cells.SetMergedFlag()
                obj.Cells.SetCellRectangle(obj.RowHeight, obj.ColWidth)
        End Select

        prmTarget.Entity = obj
        Me.UndoRedoManager.Notify()
    End Sub

#End Region

#Region "座標変換"

    ''' <summary>
    ''' Must run after DpiX/DpiY are set and whenever the control size changes. In 任意 mode the
    ''' current scale is kept.
    ''' </summary>
    Public Sub Initialize(ByVal intW As Integer, ByVal intH As Integer)
        If Me._ZoomType = Enumスケール種類.全体表示 OrElse Me._ZoomType = Enumスケール種類.ページ幅 Then
            Me._DrawScale = GetZoomAllScale(intW, intH)
        End If
        ' Order matters: PaperSize needs the new scale, and GetDrawPosition recomputes the paper
        ' size from that same scale.
        Me.PaperSize = GetPaperPixels()
        Me.DrawPosition = GetDrawPosition(intW, intH)
        Me._Initialized = True
    End Sub

    Private Function GetZoomAllScale(ByVal intW As Integer, ByVal intH As Integer) As Single
        Dim ret As Single = 0
        Dim scale_w As Single
        Dim scale_h As Single
        ' Scale that makes the 210 mm width fill intW pixels. Example: at 96 dpi the sheet is
        ' about 793.7 px wide, so intW 800 gives about 1.008.
        scale_w = intW / (210 * (Me.DpiX / 25.4))
        scale_h = intH / (297 * (Me.DpiY / 25.4))
        ' 全体表示 takes the smaller ratio so the whole sheet fits. Example: intH 600 against about
        ' 1122.5 px of height gives 0.5345, which wins. Page-width mode ignores the height.
        If Me._ZoomType = Enumスケール種類.全体表示 Then
            If scale_w < scale_h Then
                ret = scale_w
            Else
                ret = scale_h
            End If
        Else
            ret = scale_w
        End If
        Return ret
    End Function

    Private Function GetDrawPosition(ByVal intW As Integer, ByVal intH As Integer) As Point
        Dim a As Integer
        Dim b As Integer
        Dim ss As Size = GetPaperPixels()
        ' Centres the sheet in the control. Example: intW 1000 and a paper width of 794 give an
        ' offset of 103.
        a = CInt(CInt((intW - ss.Width) / 2))
        b = CInt(CInt((intH - ss.Height) / 2))
        ' When the sheet is larger than the control, the offset is clamped to 0, so the sheet
        ' starts at the top-left corner instead of off-screen.
        If a < 0 Then a = 0
        If b < 0 Then b = 0
        Dim ret As New Point(a, b)
        Return ret
    End Function

    Private Function GetPaperPixels() As Size
        Dim dblHaba As Double
        Dim dblTakasa As Double
        ' Millimetres are converted to pixels through DPI / 25.4 and then multiplied by the
        ' current scale.
        dblHaba = 210 * (Me.DpiX / 25.4) * DrawScale
        dblTakasa = 297 * (Me.DpiY / 25.4) * DrawScale
        Dim ss As New Size(dblHaba, dblTakasa)
        Return ss
    End Function

    ''' <summary>
    ''' Applies Origin and then DrawScale; the result stays in millimetre units and is not turned
    ''' into pixels.
    ''' </summary>
    Public Function Scaling(ByVal p As PointF) As PointF
        Return New PointF((p.X + Me.Origin.X) * Me.DrawScale, (p.Y + Me.Origin.Y) * Me.DrawScale)
    End Function

    ''' <summary>
    ''' The extra offset o is added after scaling, so it is not multiplied by the scale.
    ''' </summary>
    Public Function Scaling(ByVal p As PointF, ByVal o As PointF) As PointF
        Return New PointF((p.X + Me.Origin.X) * Me.DrawScale + o.X, (p.Y + Me.Origin.Y) * Me.DrawScale + o.Y)
    End Function

    Public Function Scaling(ByVal r As RectangleF) As RectangleF
        Return Scaling(r, Me.DrawScale)
    End Function

    ''' <summary>
    ''' Position is shifted by Origin and scaled, while width and height are only scaled, since
    ''' Origin is a translation.
    ''' </summary>
    Public Function Scaling(ByVal r As RectangleF, ByVal sc As Single) As RectangleF
        Dim dblLeft As Single = (r.Left + Me.Origin.X) * sc
        Dim dblTop As Single = (r.Top + Me.Origin.Y) * sc
        Dim dblWidth As Single = r.Width * sc
        Dim dblHeight As Single = r.Height * sc
        Return New RectangleF(dblLeft, dblTop, dblWidth, dblHeight)
    End Function

    ''' <summary>
    ''' Scales in millimetres, adds o, and only then converts to whole pixels. Example: x 10 mm at
    ''' scale 1, 96 dpi and no offsets gives 37.795, rounded to 38.
    ''' </summary>
    Public Function ScalingPx(ByVal p As PointF, ByVal o As PointF) As Point
        Dim x As Single = (p.X + Me.Origin.X) * Me.DrawScale + o.X
        Dim y As Single = (p.Y + Me.Origin.Y) * Me.DrawScale + o.Y
        x = CSng(Math.Round(x / 25.4 * Me.DpiX))
        y = CSng(Math.Round(y / 25.4 * Me.DpiY))
        Return New Point(x, y)
    End Function

    Public Function ScalingPx(ByVal r As RectangleF) As Rectangle
        Return ScalingPx(r, Me.DrawScale)
    End Function

    ''' <summary>
    ''' Each part is rounded to pixels separately, so the right edge can differ by one pixel from
    ''' rounding the right coordinate itself.
    ''' </summary>
    Public Function ScalingPx(ByVal r As RectangleF, ByVal sc As Single) As Rectangle
        Dim dblLeft As Single = (r.Left + Me.Origin.X) * sc
        Dim dblTop As Single = (r.Top + Me.Origin.Y) * sc
        Dim dblWidth As Single = r.Width * sc
        Dim dblHeight As Single = r.Height * sc
        dblLeft = CSng(Math.Round(dblLeft / 25.4 * Me.DpiX))
        dblTop = CSng(Math.Round(dblTop / 25.4 * Me.DpiY))
        dblWidth = CSng(Math.Round(dblWidth / 25.4 * Me.DpiX))
        dblHeight = CSng(Math.Round(dblHeight / 25.4 * Me.DpiY))
        ' Very thin shapes are kept visible. Example: a width of 0.1 mm at 96 dpi rounds to 0 and
        ' is raised to 1 pixel.
        If dblWidth <= 0 Then dblWidth = 1
        If dblHeight <= 0 Then dblHeight = 1
        Return New Rectangle(CInt(dblLeft), CInt(dblTop), CInt(dblWidth), CInt(dblHeight))
    End Function

    ''' <summary>
    ''' 作図
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub Draw(ByVal g As Graphics, ByVal prmStyle As Entity.Enum作図スタイル)
        ' 前面の図形の範囲をクリッピング領域から除外
        For i As Integer = 0 To Me.Count - 1
            ' For entity i, the rectangle of every later entity is removed from the clip, so areas
            ' covered by shapes in front are not painted. Transparent entities and lines never
            ' hide anything.
            For j As Integer = Me.Count - 1 To i + 1 Step -1
                If Me(j).Transparent _
                    OrElse Me(j).Type = Entity.Enum図形種別.線 Then Continue For
                Dim r As RectangleF = _
                    Me.Scaling( _
                        New RectangleF( _
                            Me(j).P1.X, _
                            Me(j).P1.Y, _
                            Me(j).P2.X - Me(j).P1.X, _
                            Me(j).P2.Y - Me(j).P1.Y _
                            )
                        )
                ' Exclude combines with the current clip, so each later entity's rectangle adds to
                ' the excluded area until ResetClip.
                g.SetClip(r, System.Drawing.Drawing2D.CombineMode.Exclude)
            Next

            ' Entities are drawn in list order, back to front. Example: with three entities,
            ' entity 0 is drawn with the rectangles of entities 2 and 1 excluded.
            Me(i).Draw(g, prmStyle, Nothing)
            ' クリッピング領域を戻す
            g.ResetClip()
        Next
    End Sub

    ''' <summary>
    ''' 文字囲み、番号囲みを除く作図
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub DrawNoKeisen(ByVal g As Graphics, ByVal prmStyle As Entity.Enum作図スタイル)
        ' 前面の図形の範囲をクリッピング領域から除外
        For i As Integer = 0 To Me.Count - 1
            For j As Integer = Me.Count - 1 To i + 1 Step -1
                If Me(j).Transparent _
                    OrElse Me(j).Type = Entity.Enum図形種別.線 Then Continue For
                Dim r As RectangleF = _
                    Me.Scaling( _
                        New RectangleF( _
                            Me(j).P1.X, _
                            Me(j).P1.Y, _
                            Me(j).P2.X - Me(j).P1.X, _
                            Me(j).P2.Y - Me(j).P1.Y _
                            )
                        )
                g.SetClip(r, System.Drawing.Drawing2D.CombineMode.Exclude)
            Next
            ' Only line entities with the DisplayHenNyugaku or DisplayNyugaku flag are drawn. All
            ' other entities are skipped, although the clip is still built for them.
            If Me(i).Type = Entity.Enum図形種別.線 Then
                If Me(i).DisplayHenNyugaku OrElse Me(i).DisplayNyugaku Then
                    Me(i).Draw(g, prmStyle, Nothing)
                End If
            End If
            ' クリッピング領域を戻す
            g.ResetClip()
        Next
    End Sub

    ''' <summary>
    ''' テキスト作図
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub DrawText(ByVal g As Graphics)
        ' 前面の図形の範囲をクリッピング領域から除外
        For i As Integer = 0 To Me.Count - 1
            For j As Integer = Me.Count - 1 To i + 1 Step -1
                If Me(j).Transparent _
                    OrElse Me(j).Type = Entity.Enum図形種別.線 Then Continue For
                Dim r As RectangleF = _
                    Me.Scaling( _
                        New RectangleF( _
                            Me(j).P1.X, _
                            Me(j).P1.Y, _
                            Me(j).P2.X - Me(j).P1.X, _
                            Me(j).P2.Y - Me(j).P1.Y _
                            )
                        )
                g.SetClip(r, System.Drawing.Drawing2D.CombineMode.Exclude)
            Next
            ' Text uses the same occlusion clipping as Draw, so text hidden behind an opaque shape
            ' in front is not painted.
            Me(i).DrawText(g)
            ' クリッピング領域を戻す
            g.ResetClip()
        Next
    End Sub

    ''' <summary>
    ''' Searches from the end of the list so the frontmost entity under the point is returned.
    ''' Returns Nothing when no entity is hit.
    ''' </summary>
    Public Function HitTest(ByVal p As PointF) As Entity
        For idx As Integer = Me.Count - 1 To 0 Step -1
            If Me(idx).HitTest(p) Then
                Return Me(idx)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds every entity that the area from p1 to p2 hits, front to back. The selection is appended
    ''' to, not cleared.
    ''' </summary>
    Public Sub HitTest(ByVal s As SelectionList, ByVal p1 As PointF, ByVal p2 As PointF)
        For idx As Integer = Me.Count - 1 To 0 Step -1
            If Me(idx).HitTest(p1, p2) Then
                s.Add(New SelectedItem(Me(idx)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only ラベル and 表 entities are considered, so other shapes in front do not block a cell hit.
    ''' The result of Cells.Find is returned for the frontmost match.
    ''' </summary>
    Public Function HitTestCell(ByVal p As PointF) As SelectedCells
        For idx As Integer = Me.Count - 1 To 0 Step -1
            If Not (Me(idx).Type = Entity.Enum図形種別.ラベル OrElse Me(idx).Type = Entity.Enum図形種別.表) Then
                Continue For
            End If
            If Me(idx).HitTest(p) Then
                Return Me(idx).Cells.Find(p)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Turns a control pixel into sheet millimetres, the inverse of the drawing conversion.
    ''' Snapping to the grid is on by default.
    ''' </summary>
    Public Function PixelToMili(ByVal prmPoint As System.Drawing.Point, Optional ByVal prmGridHosei As Boolean = True) As System.Drawing.PointF
        Dim ret As PointF
        ' Example: pixel x 200, DrawPosition.X 100, 96 dpi, scale 1 and Origin 0 give 100 x 25.4 /
        ' 96, about 26.46 mm.
        ret.X = ((prmPoint.X - DrawPosition.X) * (25.4 / DpiX)) / DrawScale - Me.Origin.X
        ret.Y = ((prmPoint.Y - DrawPosition.Y) / (DpiY / 25.4)) / DrawScale - Me.Origin.Y
        If prmGridHosei Then
            ' Uses the field, not the property, so snapping always uses the current grid size and
            ' raises no event.
            ret = YorokuCommon.GridHosei(ret, Me._GridSize)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Declares no return type, so a Drawing.Point comes back as Object. Origin is applied and the
    ''' unscaled pixel value is rounded before the scale is applied.
    ''' </summary>
    Public Function MiliToPixel(ByVal prmPoint As PointF, Optional ByVal Hosei As Boolean = False)
        Dim scale As Single = Me.DrawScale
        ' With Hosei set, scales below 1 are raised to 1, so the result is never smaller than at
        ' full size.
        If scale < 1 AndAlso Hosei Then scale = 1
        ' Example: x 10 mm at 96 dpi rounds to 38 pixels, and a scale of 0.5 then gives 19.
        Return New Drawing.Point(CInt(Math.Round((prmPoint.X + Me.Origin.X) * (Me.DpiX / 25.4)) * scale), CInt(Math.Round((prmPoint.Y + Me.Origin.Y) * (Me.DpiY / 25.4)) * scale))
    End Function

    Public Function MiliToPixel(ByVal x As Single, ByVal y As Single, Optional ByVal Hosei As Boolean = False)
        Return Me.MiliToPixel(New PointF(x, y), Hosei)
    End Function

    ''' <summary>
    ''' Both margin edges count as inside. Example: with Space.Left 5, x 5 is inside and x 4.9 is
    ''' outside.
    ''' </summary>
    Public Function PointInPaper(ByVal prmPoint As PointF) As Boolean
        If prmPoint.X < Space.Left OrElse prmPoint.X > 210 - Space.Right Then Return False
        If prmPoint.Y < Me.Space.Top OrElse prmPoint.Y > 297 - Me.Space.Bottom Then Return False
        Return True
    End Function

#End Region

#Region "保存"

    ''' <summary>
    ''' Writes one Entities element and then each entity in list order, so the saved order keeps the
    ''' stacking order.
    ''' </summary>
    Public Sub SaveXML(ByVal xml As YorokuXml, ByVal prmParent As System.Xml.XmlNode)
        Dim n As System.Xml.XmlNode = xml.WriteTag(CType(prmParent, System.Xml.XmlElement), "Entities", -1)
        For ii As Integer = 0 To Me.Count - 1
            Me.Item(ii).SaveXML(xml, n)
        Next
    End Sub

#End Region

#Region "連動項目検索"

    ''' <summary>
    ''' Appends each distinct non-empty LinkId found in the cells of ラベル and 表 entities. The
    ''' caller's list is not cleared first.
    ''' </summary>
    Public Sub FindLinkItem(ByVal lstItems As List(Of String))
        For Each e In Me
            If Not (e.Type = Entity.Enum図形種別.ラベル OrElse e.Type = Entity.Enum図形種別.表) Then Continue For
            Dim rr As Integer
            Dim cc As Integer
            Dim s As String
            For rr = 0 To e.RowCount - 1
                For cc = 0 To e.ColCount - 1
                    s = e.Cells(rr, cc).LinkId
                    If Not String.IsNullOrEmpty(s) Then
                        ' The Contains check keeps the list free of duplicates, even for ids that
                        ' were already in it before the call.
                        If Not lstItems.Contains(s) Then lstItems.Add(s)
                    End If
                Next
            Next
        Next
    End Sub


#End Region


End Class
