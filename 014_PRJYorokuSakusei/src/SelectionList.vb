' Holds the current selection, one SelectedItem per picked entity, together with the state of a
' single drag gesture: the move kind, the target row and column, the copy flag, the drag start
' point, and the last accepted offset. GetMoveType classifies a pointer position. SetMovePoint
' turns each new pointer position into an offset and keeps it only if every selected entity
' accepts it. Drag previews that offset, and Complete commits it through the first item's
' MyEntities, then clears the gesture state. The cell setters apply a value to every selected cell
' of every item, while merging works only on the first item. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

''' <summary>
''' 選択中のエンティティ集合
''' </summary>
''' <remarks></remarks>
Public Class SelectionList
    Inherits List(Of SelectedItem)

    ''' <summary>
    ''' 移動種別
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property 移動種別 As Entity.Enum移動種別 = Entity.Enum移動種別.なし
    ''' <summary>
    ''' 対象の行番号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Row As Integer = -1
    ''' <summary>
    ''' 対象の列番号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Col As Integer = -1
    ''' <summary>
    ''' コピー中かどうか
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CopyMode As Boolean = False
    ''' <summary>
    ''' ドラッグ開始点
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DownPoint As PointF
    ''' <summary>
    ''' 範囲選択中の点
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AreaPoint As PointF
    ''' <summary>
    ''' 移動量
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Offset As PointF = New PointF(0, 0)

    ''' <summary>
    ''' 指定されたエンティティをもっているかどうか
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HaveEntity(e As Entity) As Boolean

        ' Compares by reference with Is, so a different Entity object with equal contents is not
        ' counted as held.
        With Me
            For Each i In Me
                If i.Entity Is e Then
                    Return True
                End If
            Next
        End With

        ' An empty selection reaches this line at once, so it also yields False.
        Return False

    End Function

    ''' <summary>
    ''' 移動量の設定
    ''' </summary>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Public Sub SetMovePoint(p As PointF, prmGridSize As Single)

        '開始点と同じならなにもしない
        If GetLength(p, DownPoint) < 0.1 Then
            ' A pointer within 0.1 of DownPoint leaves the earlier Offset untouched rather than
            ' resetting it to zero.
            Return

        End If

        'ドラッグして動かす場合
        Dim YMI As New YorokuMoveInfo With {
            .移動種別 = 移動種別,
            .Row = Row,
            .Col = Col,
            .Offset = GetVector(DownPoint, p)
        }

        With Me
            '判定
            For Each i In Me
                ' Every selected entity must accept the same offset; the first refusal returns
                ' early, so the preview stays at the last position all entities accepted.
                If i.Entity.CheckMove(YMI, prmGridSize) = False Then
                    Return
                End If
            Next


            '全ての要素がOKだったら
            Offset = YMI.Offset
        End With

    End Sub


    ''' <summary>
    ''' Decides how a press at p would act on the selection. With exactly one item that entity
    ''' decides, so its result may carry more than a plain move. With several items, a hit on any of
    ''' them means a plain 移動. A miss, or an empty list, gives a default YorokuMoveInfo.
    ''' </summary>
    Public Function GetMoveType(p As PointF) As YorokuMoveInfo

        With Me

            '選択が1つだったらそいつに聞く
            If .Count = 1 Then
                ' The entity's own answer is returned unchanged, including any Row, Col or kind it
                ' sets.
                Return .Item(0).Entity.GetMoveType(p)
            End If

            For Each i In Me
                If i.Entity.HitTest(p) = True Then
                    '何かに当たった
                    Dim YMI As New YorokuMoveInfo With {
                        .移動種別 = Entity.Enum移動種別.移動
                    }

                    ' Only 移動種別 is filled in here; Row, Col and Offset keep their defaults, so
                    ' multi-selection hits never start a row or column drag.
                    Return YMI

                End If
            Next
        End With

        'どれにも当たらない
        Return New YorokuMoveInfo

    End Function

    ''' <summary>
    ''' Draws the drag preview using the Offset accepted by SetMovePoint. It does nothing while no
    ''' move kind is set, which is also the state Complete leaves behind.
    ''' </summary>
    Public Sub Drag(g As Graphics, prmGridSize As Single)

        If 移動種別 = Entity.Enum移動種別.なし Then Return

        ' Row and Col are not copied into this object; the row and column line methods get them as
        ' separate arguments instead.
        Dim YMI As New YorokuMoveInfo With {
            .移動種別 = 移動種別,
            .Offset = Offset
        }

        With Me

            For Each i In Me

                ' Any kind other than 行 or 列 draws a ghost of the whole entity, in コピー style when
                ' CopyMode is on and in ドラッグ style otherwise. 行 and 列 draw only the moving grid
                ' line.
                If 移動種別 <> Entity.Enum移動種別.行 AndAlso 移動種別 <> Entity.Enum移動種別.列 Then
                    'ドラッグ中
                    If CopyMode = True Then
                        'コピー中
                        i.Entity.Draw(g, Entity.Enum作図スタイル.コピー, YMI)        '移動中のエンティティを薄く描画
                    Else
                        'コピーじゃない
                        i.Entity.Draw(g, Entity.Enum作図スタイル.ドラッグ, YMI)        '移動中のエンティティを薄く描画
                    End If
                Else
                    '行・列の場合は移動する線を太線で描画する
                    If 移動種別 = Entity.Enum移動種別.行 Then
                        'ドラッグ中(行）
                        i.Entity.DrawRowDragLine(g, Row, YMI.Offset)        '移動する行を太線で表す
                    Else
                        'ドラッグ中(列）
                        i.Entity.DrawColDragLine(g, Col, YMI.Offset)        '移動する列を太線で表す
                    End If

                End If

            Next

        End With

    End Sub


    ''' <summary>
    ''' ハイライト
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub Hilight(g As Graphics)

        With Me

            For Each i In Me
                ' AndAlso binds tighter than OrElse, so the whole entity is drawn when it is
                ' neither a 表 nor a ラベル, or when no cells are selected. For example, a 線 always
                ' takes this branch, while a 表 with 選択種別 セル takes the cell branch.
                If i.Entity.Type <> Entity.Enum図形種別.表 AndAlso i.Entity.Type <> Entity.Enum図形種別.ラベル OrElse _
                   i.選択種別 = SelectedCells.Enum選択種別.なし Then
                    'エンティティそのものを選択していたら
                    i.Entity.Draw(g, Entity.Enum作図スタイル.ハイライト, Nothing)
                Else
                    'セルを選択していたら
                    Dim flgRowCol As Boolean
                    ' Only a セル selection passes True; 行, 列 and 全体 selections pass False to the
                    ' item's Draw.
                    If i.選択種別 = SelectedCells.Enum選択種別.セル Then
                        'セル選択
                        flgRowCol = True
                    Else
                        '行のみ、列のみ選択
                        flgRowCol = False
                    End If
                    i.Draw(g, Entity.Enum作図スタイル.ハイライト, flgRowCol, Nothing)
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' 移動、サイズ変更完了した時に呼ばれる
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Complete(prmGridSize As Single)

        ' Commits the gesture. Both branches read Item(0), so this needs a non-empty list whenever
        ' 移動種別 is not なし; an empty list throws ArgumentOutOfRangeException there.
        With Me

            If 移動種別 = Entity.Enum移動種別.なし Then
                Return
            End If

            ' In copy mode the originals stay where they are, and the selection is replaced by the
            ' copies that Copy returns, placed at Offset.
            If CopyMode = True Then
                'コピーモード

                'copyするリストを作成
                Dim copyList As New List(Of Entity)
                ' Entities are collected in selection order, and the first item's MyEntities
                ' performs the copy for all of them.
                For Each i In Me
                    copyList.Add(i.Entity)
                Next
                'copy
                Dim distList As List(Of Entity) = .Item(0).Entity.MyEntities.Copy(copyList, Entities.Enumコピー種類.ドラッグ, Offset)

                '今の選択対象を全部外して
                Clear()

                'distListを追加
                For Each i In distList
                    ' Each copy is wrapped in a new SelectedItem with default cell-selection
                    ' state, so any earlier cell ranges are lost.
                    Dim sel As New SelectedItem(i)
                    Add(sel)
                Next

            Else
                '移動モード・サイズ変更モード
                .Item(0).Entity.MyEntities.Complete(Me)
            End If

            移動種別 = Entity.Enum移動種別.なし
            ' Resetting the kind, copy flag and offset makes the next Drag draw nothing and the
            ' next gesture start from zero. Row, Col and DownPoint keep their values.
            CopyMode = False
            Offset = New PointF(0, 0)
        End With

    End Sub

    ''' <summary>
    ''' Draws the selection marks in 選択 style. The branch rule is the same as in Hilight: whole
    ''' entity, or the item's selected cells.
    ''' </summary>
    Public Sub Draw(g As Graphics)

        With Me
            For Each i In Me
                If i.Entity.Type <> Entity.Enum図形種別.表 AndAlso i.Entity.Type <> Entity.Enum図形種別.ラベル OrElse _
                   i.選択種別 = SelectedCells.Enum選択種別.なし Then
                    'エンティティそのものを選択していたら
                    i.Entity.Draw(g, Entity.Enum作図スタイル.選択, Nothing)
                Else
                    'セルを選択していたら
                    Dim flgRowCol As Boolean
                    If i.選択種別 = SelectedCells.Enum選択種別.セル Then
                        'セル選択
                        flgRowCol = True
                    Else
                        '行のみ、列のみ選択
                        flgRowCol = False
                    End If
                    ' The row/column flag is True only for セル, exactly as in Hilight.
                    i.Draw(g, Entity.Enum作図スタイル.選択, flgRowCol, Nothing)
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Returns the shared entity type of all items. An empty or mixed selection returns the enum
    ''' value 0. For example, two 表 items give 表, while a 表 with a 線 gives 0.
    ''' </summary>
    Public Function GetEntityType() As Entity.Enum図形種別

        If Me.Count = 0 Then
            Return 0
        End If

        Dim ret As Entity.Enum図形種別 = Me(0).Entity.Type
        Dim i As Integer
        For i = 1 To Me.Count - 1
            If Me(i).Entity.Type <> ret Then
                '今選択している中にほかの種別がある
                Return 0
            End If
        Next

        Return ret

    End Function

    ''' <summary>
    ''' 縦書き設定
    ''' </summary>
    ''' <param name="prmFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellVertical(prmFlag As Boolean)

        ' Each cell setter below follows this pattern: every item supplies its own selected cells
        ' through GetSelectedCells, and the same value is written to each of those cells.
        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.Vertical = prmFlag
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' 入力規約セルの設定
    ''' </summary>
    ''' <param name="prmFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellNyugaku(prmFlag As Boolean)

        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.NyugakuDisplay = prmFlag
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' 変更・入力日表示設定
    ''' </summary>
    ''' <param name="prmFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellHennyugaku(prmFlag As Boolean)

        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.HennyugakuDisplay = prmFlag
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' テキストの設定
    ''' </summary>
    ''' <param name="prmText"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellText(prmText As String)

        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ' Cells with a non-empty LinkId keep their text. A Nothing LinkId counts as
                    ' empty, so those cells do take the new text.
                    If String.IsNullOrEmpty(ec.LinkId) = True Then
                        '表の連動種別がない場合はテキストを設定できる
                        ec.Text = prmText
                    End If
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' 垂直方向の文字の位置
    ''' </summary>
    ''' <param name="prmAlignment"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellVAlignment(prmAlignment As EntityCell.Enum垂直文字位置)

        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.VAlignment = prmAlignment
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' 水平方向の文字の位置
    ''' </summary>
    ''' <param name="prmAlignment"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellHAlignment(prmAlignment As EntityCell.Enum水平文字位置)

        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.HAlignment = prmAlignment
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' 垂直方向のインデント
    ''' </summary>
    ''' <param name="prmIndent"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellVIndent(prmIndent As Integer)

        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.VIndent = prmIndent
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' 水平方向のインデント
    ''' </summary>
    ''' <param name="prmIndent"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellHIndent(prmIndent As Integer)

        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.HIndent = prmIndent
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' フォント名の設定
    ''' </summary>
    ''' <param name="prmName"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontName(prmName As String)
        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.FontName = prmName
                Next
            Next

        End With
    End Sub

    ''' <summary>
    ''' フォントサイズの設定
    ''' </summary>
    ''' <param name="prmSize"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontSize(prmSize As Single)
        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.FontSize = prmSize
                Next
            Next

        End With
    End Sub

    ''' <summary>
    ''' フォント拡大率の設定
    ''' </summary>
    ''' <param name="prmSize"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontScale(prmSize As Single)
        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.FontScale = prmSize
                Next
            Next

        End With
    End Sub

    ''' <summary>
    ''' フォントの設定
    ''' </summary>
    ''' <param name="prmBold"></param>
    ''' <param name="prmItalic"></param>
    ''' <param name="prmUnderLine"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedCellFontStyle(prmBold As Boolean, prmItalic As Boolean, prmUnderLine As Boolean)

        ' All three style flags are written together, so any flag passed as False is cleared even
        ' if it was set before.
        With Me

            For Each i In Me
                Dim cells As List(Of EntityCell) = i.GetSelectedCells()
                For Each ec In cells
                    ec.Bold = prmBold
                    ec.Italic = prmItalic
                    ec.UnderLine = prmUnderLine
                Next
            Next

        End With

    End Sub

    ''' <summary>
    ''' 入力規約を表示するかどうか設定
    ''' </summary>
    ''' <param name="blnFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedEntityDisplayNyugaku(blnFlag As Boolean)

        ' Unlike the cell setters, this sets the flag on the entity itself, whatever cells are
        ' selected.
        With Me
            Dim i As SelectedItem
            For Each i In Me

                i.Entity.DisplayNyugaku = blnFlag

            Next
        End With

    End Sub

    ''' <summary>
    ''' 変更・入力日を表示するかどうか設定
    ''' </summary>
    ''' <param name="blnFlag"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedEntityDisplayHenNyugaku(blnFlag As Boolean)

        With Me
            Dim i As SelectedItem
            For Each i In Me

                i.Entity.DisplayHenNyugaku = blnFlag

            Next
        End With

    End Sub

    ''' <summary>
    ''' 罫線の種類を設定
    ''' </summary>
    ''' <param name="prmStyle"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedEntityLineStyle(prmStyle As YorokuKeisen.Enum線種)

        With Me
            Dim i As SelectedItem
            For Each i In Me

                ' Applies one line style to the whole Keisen of each selected entity through
                ' SetAll.
                i.Entity.Keisen.SetAll(prmStyle)

            Next
        End With

    End Sub

    ''' <summary>
    ''' セルの結合
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SelectedCellCombine()

        ' Toggles merging on the first item only: if any cell in the range is already combined,
        ' every cell in the range is split, otherwise the range is merged into its top-left cell.
        ' An empty list throws at Item(0).
        With Me

            ' The corners may have been recorded in either order, so the range is normalised. For
            ' example, Row1=4 and Row2=2 give rows 2 to 4.
            Dim minRow As Integer = Math.Min(.Item(0).Row1, .Item(0).Row2)
            Dim maxRow As Integer = Math.Max(.Item(0).Row1, .Item(0).Row2)
            Dim minCol As Integer = Math.Min(.Item(0).Col1, .Item(0).Col2)
            Dim maxCol As Integer = Math.Max(.Item(0).Col1, .Item(0).Col2)

            ' 全体 takes the whole table; 行 widens the row range to every row and 列 widens the
            ' column range to every column. This must stay the same as in HaveCombinedCell, or
            ' the split/merge decision will test a different range than it changes.
            Select Case .Item(0).選択種別
                Case SelectedCells.Enum選択種別.全体
                    minRow = 0
                    maxRow = .Item(0).Entity.Cells.RowCount - 1
                    minCol = 0
                    maxCol = .Item(0).Entity.Cells.ColCount - 1
                Case SelectedCells.Enum選択種別.行
                    minRow = 0
                    maxRow = .Item(0).Entity.Cells.RowCount - 1
                Case SelectedCells.Enum選択種別.列
                    minCol = 0
                    maxCol = .Item(0).Entity.Cells.ColCount - 1
            End Select

            ' HaveCombinedCell works out the same range again from the same item, so the test and
            ' the change below cover identical cells.
            If .HaveCombinedCell() = True Then
                '解除対象
                Dim row As Integer
                Dim col As Integer
                Dim cell As EntityCell
                ' Every cell in the range, including cells covered by a span, is reset to a span
                ' of 1.
                For row = minRow To maxRow
                    For col = minCol To maxCol
                        cell = .Item(0).Entity.Cells(row, col)
                        cell.RowSpan = 1
                        cell.ColSpan = 1
                    Next
                Next
                ' After the spans change, the merged flags are recomputed and the cell rectangles
                ' are rebuilt from the entity's RowHeight and ColWidth, so drawing and hit tests
                ' follow the new layout.
                .Item(0).Entity.Cells.SetMergedFlag()
                .Item(0).Entity.Cells.SetCellRectangle(.Item(0).Entity.RowHeight, .Item(0).Entity.ColWidth)

            Else
                '結合対象
                Dim cell As EntityCell
                ' Only the top-left cell gets the spans. For example, rows 2 to 4 and columns 1 to
                ' 3 give cell (2,1) RowSpan 3 and ColSpan 3.
                cell = .Item(0).Entity.Cells(minRow, minCol)
                cell.RowSpan = (maxRow - minRow + 1)
                cell.ColSpan = (maxCol - minCol + 1)
                .Item(0).Entity.Cells.SetMergedFlag()
                .Item(0).Entity.Cells.SetCellRectangle(.Item(0).Entity.RowHeight, .Item(0).Entity.ColWidth)

                '結合後の選択セルの情報を変更する
                .Item(0).Row1 = minRow      '起点行
                .Item(0).Col1 = minCol      '起点列
                .Item(0).Row2 = minRow      '開放行
                .Item(0).Col2 = minCol      '開放列

            End If

        End With

    End Sub

    ''' <summary>
    ''' セルの結合があればTrue
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HaveCombinedCell() As Boolean

        With Me
            ' A selection of the whole entity, with no cell range, never reports combined cells.
            If .Item(0).選択種別 = SelectedCells.Enum選択種別.なし Then
                Return False
            End If

            Dim minRow As Integer = Math.Min(.Item(0).Row1, .Item(0).Row2)
            Dim maxRow As Integer = Math.Max(.Item(0).Row1, .Item(0).Row2)
            Dim minCol As Integer = Math.Min(.Item(0).Col1, .Item(0).Col2)
            Dim maxCol As Integer = Math.Max(.Item(0).Col1, .Item(0).Col2)

            Select Case .Item(0).選択種別
                Case SelectedCells.Enum選択種別.全体
                    minRow = 0
                    maxRow = .Item(0).Entity.Cells.RowCount - 1
                    minCol = 0
                    maxCol = .Item(0).Entity.Cells.ColCount - 1
                Case SelectedCells.Enum選択種別.行
                    minRow = 0
                    maxRow = .Item(0).Entity.Cells.RowCount - 1
                Case SelectedCells.Enum選択種別.列
                    minCol = 0
                    maxCol = .Item(0).Entity.Cells.ColCount - 1
            End Select

            Dim row As Integer
            Dim col As Integer
            Dim cell As EntityCell
            For row = minRow To maxRow
                For col = minCol To maxCol
                    cell = .Item(0).Entity.Cells(row, col)
                    ' A cell counts as combined if it is flagged IsMerged or has either span other
                    ' than 1; the first such cell ends the scan with True.
                    If cell.IsMerged = False AndAlso cell.RowSpan = 1 AndAlso cell.ColSpan = 1 Then
                        Continue For
                    End If
                    '結合されていたら
                    Return True
                Next
            Next

            Return False
        End With


    End Function

    ''' <summary>
    ''' Checks whether moving every selected entity by dx, dy keeps its points inside the allowed
    ''' area. X must lie between Space.Left and 210 minus Space.Right, and Y between Space.Top and
    ''' 297 minus Space.Bottom, with both limits inclusive. Space comes from each entity's own
    ''' MyEntities.
    ''' </summary>
    Public Function CheckMove(dx As Single, dy As Single) As Boolean

        With Me
            Dim i As SelectedItem
            For Each i In Me
                ' Both endpoints of a 線 are tested; every other type is tested by P1 alone.
                If i.Entity.Type = Entity.Enum図形種別.線 Then
                    ' Example: with Space.Left 10, P1.X 12 and dx -3, the new X is 9, below 10, so
                    ' the move is refused.
                    If i.Entity.P1.X + dx > 210 - i.Entity.MyEntities.Space.Right OrElse _
                        i.Entity.P1.X + dx < i.Entity.MyEntities.Space.Left Then
                        Return False
                    End If

                    If i.Entity.P1.Y + dy > 297 - i.Entity.MyEntities.Space.Bottom OrElse _
                        i.Entity.P1.Y + dy < i.Entity.MyEntities.Space.Top Then
                        Return False
                    End If
                    If i.Entity.P2.X + dx > 210 - i.Entity.MyEntities.Space.Right OrElse _
                        i.Entity.P2.X + dx < i.Entity.MyEntities.Space.Left Then
                        Return False
                    End If

                    If i.Entity.P2.Y + dy > 297 - i.Entity.MyEntities.Space.Bottom OrElse _
                        i.Entity.P2.Y + dy < i.Entity.MyEntities.Space.Top Then
                        Return False
                    End If

                Else
                    ' Only P1 is checked for non-line entities, so the other parts of such an
                    ' entity are not tested against the right or bottom limits here.
                    If i.Entity.P1.X + dx > 210 - i.Entity.MyEntities.Space.Right OrElse _
                        i.Entity.P1.X + dx < i.Entity.MyEntities.Space.Left Then
                        Return False
                    End If

                    If i.Entity.P1.Y + dy > 297 - i.Entity.MyEntities.Space.Bottom OrElse _
                        i.Entity.P1.Y + dy < i.Entity.MyEntities.Space.Top Then
                        Return False
                    End If
                End If
            Next
        End With

        ' An empty selection also reaches this line, so it reports that the move is allowed.
        Return True

    End Function

End Class
