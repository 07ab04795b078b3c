''' <summary>
''' Keeps a rectangular grid of EntityCell objects for one Entity in a dictionary keyed by a
''' "row_col" string, so cells can be re-keyed when rows or columns are inserted or deleted. Each
''' structural edit works in the same order: it adjusts merge spans first, then moves existing cells
''' to their new keys, then fills the gap with fresh cells, and finally updates RowCount or
''' ColCount. SetMergedFlag marks the cells covered by each span, and SetCellRectangle lays out
''' every cell from row heights and column widths. Draw, DrawText and Find read the flags and
''' rectangles those two set. ToString and Parse carry the cells as text, one cell per line.
''' </summary>
Public Class EntityCells

    '保有するセル郡
    Private _Cells As New Dictionary(Of String, EntityCell)
    ''' <summary>
    ''' Both stay -1 until the constructor runs; every loop in the class uses them as the grid
    ''' bounds, so they must match the keys held in the dictionary.
    ''' </summary>
    Public Property RowCount As Integer = -1
    Public Property ColCount As Integer = -1

    ''' <summary>
    ''' Cellsインデクサー
    ''' </summary>
    ''' <param name="prmRow">保有するCellのRow番号</param>
    ''' <param name="prmCol">保有するCellのCol番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property Item(prmRow As Integer, prmCol As Integer) As EntityCell
        Get
            ' A position outside the grid has no dictionary entry, so the lookup throws
            ' KeyNotFoundException rather than returning Nothing.
            Return _Cells(GetKey(prmRow, prmCol))
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmParent">親オブジェクト</param>
    ''' <param name="prmRowCount">行数</param>
    ''' <param name="prmColCount">列数</param>
    ''' <remarks></remarks>
    Public Sub New(
        ByVal prmParent As Entity,
        ByVal prmRowCount As Integer,
        ByVal prmColCount As Integer)

        Me._Cells.Clear()

        ' Cells are created row by row; a zero or negative count leaves the grid empty.
        For intRow As Integer = 0 To prmRowCount - 1
            For intCol As Integer = 0 To prmColCount - 1
                _Cells.Add(Me.GetKey(intRow, intCol), New EntityCell(Me, intRow, intCol))
            Next intCol
        Next intRow

        ' Parent and counts are set after the cells are built; each new cell receives this
        ' collection, not the parent Entity.
        Me._Parent = prmParent
        Me.RowCount = prmRowCount
        Me.ColCount = prmColCount

    End Sub

    ''' <summary>
    ''' 親Entityを取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MyEntity() As Entity
        Get
            Return Me._Parent
        End Get
    End Property
    Private _Parent As Entity = Nothing

    ''' <summary>
    ''' 親Entitiesを取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MyEntities() As Entities
        Get
            ' Reached through the parent Entity, so a parent must have been given to the
            ' constructor.
            Return _Parent.MyEntities
        End Get
    End Property

    ''' <summary>
    ''' 文字列表現を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim strResult As String = String.Empty

        ' Cells are listed row by row, separated by a line feed with none after the last; a 2x2
        ' grid yields (0,0),(0,1),(1,0),(1,1). Parse splits on the same separator.
        For intRow As Integer = 0 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                If intRow <> 0 OrElse intCol <> 0 Then
                    strResult &= vbLf
                End If

                strResult &= Me(intRow, intCol).ToString
            Next intCol
        Next intRow

        Return strResult
    End Function

    Public Sub Parse(ByVal strData As String)
        ' Each line holds one cell's text, tab separated, whose first two fields are its row and
        ' column, and that cell must already exist. An empty string yields one empty line whose
        ' row conversion fails.
        Dim strDataLines As String() = strData.Split(vbLf)

        For intLine As Integer = 0 To strDataLines.Length - 1
            Dim strCellData As String() = strDataLines(intLine).Split(vbTab)
            Dim intRow As Integer = CInt(strCellData(0))
            Dim intCol As Integer = CInt(strCellData(1))
            Dim Cell As EntityCell = Me(intRow, intCol)
            ' The whole line, including the row and column fields, is passed to the cell's own
            ' Parse.
            Call Cell.Parse(strDataLines(intLine))
        Next intLine
    End Sub

    ''' <summary>
    ''' Cellを管理するコレクションに列を追加
    ''' </summary>
    ''' <param name="prmCol">挿入する列番号</param>
    ''' <param name="prmCount">挿入する列数</param>
    ''' <remarks></remarks>
    Public Sub AddCol(
        ByVal prmCol As Integer,
        ByVal prmCount As Integer)

        ' A column of -1 appends the new columns after the last one, with no merge adjustment and
        ' no shifting.
        If prmCol = -1 Then

            For intInsertCol As Integer = 0 To prmCount - 1
                For intRow As Integer = 0 To Me.RowCount - 1
                    _Cells.Add(
                        Me.GetKey(intRow, Me.ColCount + intInsertCol),
                        New EntityCell(Me, intRow, Me.ColCount + intInsertCol))
                Next intRow
            Next intInsertCol

        Else

            For intRow As Integer = 0 To Me.RowCount - 1

                ' A merge that covers this column from an origin further left widens by prmCount
                ' so the inserted columns stay inside it; a merge whose origin sits in this column
                ' is not widened, because an origin is never flagged merged.
                Dim intMergeCol As Integer = GetMergedCol(intRow, prmCol)

                If intMergeCol <> -1 Then
                    Dim Cell As EntityCell = Me(intRow, intMergeCol)
                    Cell.ColSpan = Cell.ColSpan + prmCount
                End If

            Next intRow

            ' Moving right to left frees each target key before it is written: inserting 1 column
            ' at 1 in a 3-column grid moves column 2 to 3, then column 1 to 2, leaving column 1
            ' open for new cells.
            For intCol As Integer = Me.ColCount - 1 To prmCol Step -1
                For intRow As Integer = 0 To Me.RowCount - 1
                    Dim CurrentCell As EntityCell = Me(intRow, intCol)

                    _Cells.Remove(Me.GetKey(CurrentCell.Row, CurrentCell.Col))
                    CurrentCell.Col = intCol + prmCount
                    _Cells(Me.GetKey(intRow, intCol + prmCount)) = CurrentCell

                Next intRow
            Next intCol

            ' New cells fill the columns prmCol to prmCol + prmCount - 1 left open by the shift.
            For intInsertCol As Integer = 0 To prmCount - 1
                For intRow As Integer = 0 To Me.RowCount - 1
                    _Cells.Add(
                        Me.GetKey(intRow, prmCol + intInsertCol),
                        New EntityCell(Me, intRow, prmCol + intInsertCol)
                    )
                Next intRow
            Next intInsertCol

        End If

        ' ColCount is raised last because the loops above index with the old count.
        Me.ColCount += prmCount

    End Sub

    ''' <summary>
    ''' Cellを管理するコレクションから列を削除
    ''' </summary>
    ''' <param name="prmFrom">削除開始列</param>
    ''' <param name="prmTo">削除終了列</param>
    ''' <remarks></remarks>
    Public Sub DeleteCol(
        ByVal prmFrom As Integer,
        ByVal prmTo As Integer)

        ' Spans shrink before any cell is removed because GetMergedCol reads the cells and their
        ' merge flags; each deleted column inside a merge narrows its origin by one.
        For intDelCol As Integer = prmTo To prmFrom Step -1

            For intRow As Integer = 0 To Me.RowCount - 1
                Dim MergeCol As Integer = Me.GetMergedCol(intRow, intDelCol)
                If MergeCol <> -1 Then
                    Dim Cell As EntityCell = Me(intRow, MergeCol)
                    Cell.ColSpan = Cell.ColSpan - 1

                End If
            Next intRow

        Next intDelCol

        ' The range is inclusive, so deleting 1 to 2 removes two columns.
        For intDelCol As Integer = prmFrom To prmTo
            For intRow As Integer = 0 To Me.RowCount - 1
                Me._Cells.Remove(Me.GetKey(intRow, intDelCol))
            Next intRow
        Next intDelCol
        ' Left-to-right order works because each target key was freed earlier: with 5 columns and
        ' 1 to 2 deleted, column 3 moves to 1 and column 4 to 2.
        For intCol As Integer = prmTo + 1 To ColCount - 1
            For intRow As Integer = 0 To Me.RowCount - 1
                Dim CurrentCell As EntityCell = Me(intRow, intCol)
                Me._Cells.Remove(Me.GetKey(CurrentCell.Row, CurrentCell.Col))
                CurrentCell.Col = intCol - ((prmTo - prmFrom) + 1)
                Me._Cells(Me.GetKey(CurrentCell.Row, CurrentCell.Col)) = CurrentCell
            Next intRow
        Next intCol

        Me.ColCount = Me.ColCount - (prmTo - prmFrom + 1)
    End Sub

    ''' <summary>
    ''' 行追加
    ''' </summary>
    ''' <param name="prmRow">挿入行位置</param>
    ''' <param name="prmCount">挿入行数</param>
    ''' <remarks></remarks>
    Public Sub AddRow(
        ByVal prmRow As Integer,
        ByVal prmCount As Integer)

        ' As in AddCol, -1 appends rows at the bottom without touching spans.
        If prmRow = -1 Then

            For intRow As Integer = 0 To prmCount - 1
                For intCol As Integer = 0 To Me.ColCount - 1
                    _Cells.Add(Me.GetKey(Me.RowCount + intRow, intCol), New EntityCell(Me, Me.RowCount + intRow, intCol))
                Next intCol
            Next intRow

        Else

            For intCol As Integer = 0 To Me.ColCount - 1
                ' Merges that start above prmRow and reach into it grow by prmCount; a merge
                ' starting at prmRow itself is pushed down instead.
                Dim intMergeRow As Integer = GetMergedRow(prmRow, intCol)
                If intMergeRow <> -1 Then
                    Dim Cell As EntityCell = Me(intMergeRow, intCol)
                    Cell.RowSpan = Cell.RowSpan + prmCount
                End If
            Next intCol

            'Rowを下にずらす。
            For intRow As Integer = Me.RowCount - 1 To prmRow Step -1
                ' Rows move bottom-up so each target key is free or beyond the old grid: inserting
                ' 2 rows at 1 in a 3-row grid moves row 2 to 4 and row 1 to 3.
                For intCol As Integer = 0 To Me.ColCount - 1
                    Dim CurrentCell As EntityCell = Me(intRow, intCol)
                    Me._Cells.Remove(Me.GetKey(CurrentCell.Row, CurrentCell.Col))
                    CurrentCell.Row = intRow + prmCount
                    Me._Cells(Me.GetKey(intRow + prmCount, intCol)) = CurrentCell

                Next intCol
            Next intRow

            'すぽっと行を挿入
            For intInsertRow As Integer = 0 To prmCount - 1
                For intCol As Integer = 0 To Me.ColCount - 1
                    ' New rows take the keys prmRow to prmRow + prmCount - 1 opened by the shift.
                    _Cells.Add(Me.GetKey(prmRow + intInsertRow, intCol), New EntityCell(Me, prmRow + intInsertRow, intCol))
                Next intCol
            Next intInsertRow

        End If

        Me.RowCount += prmCount

    End Sub

    ''' <summary>
    ''' 行削除
    ''' </summary>
    ''' <param name="prmFrom">開始行</param>
    ''' <param name="prmTo">終了行</param>
    ''' <remarks></remarks>
    Public Sub DeleteRow(
        ByVal prmFrom As Integer,
        ByVal prmTo As Integer)

        ' Same ordering as DeleteCol: spans shrink before cells are removed, so a 3-row merge
        ' losing its middle row drops to RowSpan 2.
        For intDelRow As Integer = prmTo To prmFrom Step -1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim MergeRow As Integer = Me.GetMergedRow(intDelRow, intCol)
                If MergeRow <> -1 Then
                    Dim Cell As EntityCell = Me(MergeRow, intCol)
                    Cell.RowSpan = Cell.RowSpan - 1
                End If
            Next intCol
        Next intDelRow

        For intDelRow As Integer = prmFrom To prmTo
            For intCol As Integer = 0 To Me.ColCount - 1
                Me._Cells.Remove(Me.GetKey(intDelRow, intCol))
            Next intCol
        Next intDelRow

        ' Rows below the range move up by its size; top-down order works because each target key
        ' was already freed.
        For intRow As Integer = prmTo + 1 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim CurrentCell As EntityCell = Me(intRow, intCol)
                Me._Cells.Remove(Me.GetKey(CurrentCell.Row, CurrentCell.Col))
                CurrentCell.Row = intRow - ((prmTo - prmFrom) + 1)
                Me._Cells(Me.GetKey(CurrentCell.Row, CurrentCell.Col)) = CurrentCell
            Next intCol
        Next intRow

        Me.RowCount = Me.RowCount - ((prmTo - prmFrom) + 1)

    End Sub

    ''' <summary>
    ''' Row番号を返す (Position of Row)（１ではなく０からスタートです。）
    ''' </summary>
    ''' <param name="intRow">起点とする行位置</param>
    ''' <param name="intCol">起点とする列位置</param>
    ''' <remarks></remarks>
    Public Function GetMergedRow(
        ByVal intRow As Integer,
        ByVal intCol As Integer) As Integer

        ' Only a flagged cell, one covered by another cell's span, can have an origin; origins
        ' themselves give -1.
        If Me(intRow, intCol).IsMerged = False Then Return -1

        ' Walks upward past other covered cells to the first unflagged one, which is the origin
        ' only if its RowSpan exceeds 1; otherwise -1. With origin (0,1) of RowSpan 3,
        ' GetMergedRow(2,1) returns 0.
        For intMerge As Integer = intRow - 1 To 0 Step -1
            If Me(intMerge, intCol).IsMerged = False Then
                If Me(intMerge, intCol).RowSpan > 1 Then
                    Return intMerge
                Else
                    Return -1
                End If
            End If
        Next intMerge

        ' Reached when no unflagged cell lies above, for example at row 0.
        Return -1

    End Function

    ''' <summary>
    ''' Col番号を返す (Position of Col)
    ''' </summary>
    ''' <param name="intRow">起点とする行位置</param>
    ''' <param name="intCol">起点とする列位置</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMergedCol(
        ByVal intRow As Integer,
        ByVal intCol As Integer) As Integer

        ' Column counterpart of GetMergedRow: walks left along the row and tests ColSpan instead
        ' of RowSpan.
        If Me(intRow, intCol).IsMerged = False Then Return -1

        For intMerge As Integer = intCol - 1 To 0 Step -1
            If Me(intRow, intMerge).IsMerged = False Then
                If Me(intRow, intMerge).ColSpan > 1 Then
                    Return intMerge
                Else
                    Return -1
                End If
            End If
        Next intMerge

        Return -1

    End Function

    ''' <summary>
    ''' Cellsを複写する
    ''' </summary>
    ''' <param name="prmSource"></param>
    ''' <remarks></remarks>
    Public Sub Copy(ByVal prmSource As EntityCells)

        ' Iterates over this grid's size, so the source must have at least as many rows and
        ' columns.
        For intRow As Integer = 0 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim Me_Cell As EntityCell = Me(intRow, intCol)
                Dim Source_Cell As EntityCell = prmSource(intRow, intCol)
                Call Me_Cell.Copy(Source_Cell)
            Next intCol
        Next intRow
    End Sub

    ''' <summary>
    ''' セル全体の作図処理をする
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Public Sub Draw(
        ByVal g As Graphics,
        ByVal prmStyle As Entity.Enum作図スタイル)

        For intRow As Integer = 0 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim Cell As EntityCell = Me(intRow, intCol)

                ' Only unflagged cells are drawn, so the flags from SetMergedFlag must be current.
                If Cell.IsMerged = True Then
                    'マージされているセルは作図しない
                Else
                    Cell.Draw(g, prmStyle, True, False, False)
                End If

            Next intCol

        Next intRow

    End Sub

    ''' <summary>
    ''' セル全体のテキスト描画をする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DrawText(ByVal g As Graphics)

        For intRow As Integer = 0 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim Cell As EntityCell = Me(intRow, intCol)

                If Cell.IsMerged = True Then
                    'マージされているセルは作図しない
                Else
                    Cell.DrawText(g)
                End If

            Next intCol

        Next intRow

    End Sub

    ''' <summary>
    ''' セルのRectangleプロパティをセットする
    ''' </summary>
    ''' <param name="RowHeight">行高さ配列</param>
    ''' <param name="ColWidth">列幅配列</param>
    ''' <remarks></remarks>
    Public Sub SetCellRectangle(ByVal RowHeight As List(Of Single),
                                ByVal ColWidth As List(Of Single))

        ' The running origin moves right across each row and down after each row; both lists need
        ' an entry for every row and column, including those reached by a span.
        Dim FillRect As New RectangleF
        FillRect.X = 0
        FillRect.Y = 0

        For intRow As Integer = 0 To Me.RowCount - 1
            FillRect.X = 0

            For intCol As Integer = 0 To Me.ColCount - 1

                Dim Cell As EntityCell = Me(intRow, intCol)

                '結合考慮サイズの計算
                '---------------------
                Dim dblWidth As Single = 0
                Dim dblHeight As Single = 0

                ' DrawRect sums every row and column the span covers, while Rectangle keeps the
                ' single grid cell. With RowHeight {10,20}, ColWidth {30,40} and cell (0,0)
                ' ColSpan 2, DrawRect is (0,0,70,10) and Rectangle (0,0,30,10).
                For i As Integer = intRow To intRow + Cell.RowSpan - 1
                    dblHeight += RowHeight(i)
                Next
                For j As Integer = intCol To intCol + Cell.ColSpan - 1
                    dblWidth += ColWidth(j)
                Next

                Cell.DrawRect = New RectangleF(
                    FillRect.X,
                    FillRect.Y,
                    dblWidth,
                    dblHeight)

                Cell.Rectangle = New RectangleF(
                    FillRect.X,
                    FillRect.Y,
                    ColWidth(intCol),
                    RowHeight(intRow))

                ' The advance uses the single column width, so covered cells still get their own
                ' Rectangle.
                FillRect.X += ColWidth(intCol)

            Next intCol

            FillRect.Y += RowHeight(intRow)

        Next intRow

    End Sub

    ''' <summary>
    ''' セルのマージフラグをセットする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetMergedFlag()
        ' Flags are cleared first so spans that shrank or vanished leave no stale marks.
        For intRow As Integer = 0 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim Cell As EntityCell = Me(intRow, intCol)
                Cell.IsMerged = False
                Cell.MergeCell = Nothing
            Next
        Next

        For intRow As Integer = 0 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim Cell As EntityCell = Me(intRow, intCol)

                ' A covered cell cannot start its own merge; row-by-row scanning reaches each
                ' origin before the cells it covers.
                If Cell.IsMerged = True Then Continue For

                For intRowSpan As Integer = intRow To intRow + Cell.RowSpan - 1
                    For intColSpan As Integer = intCol To intCol + Cell.ColSpan - 1

                        ' The origin stays unflagged; every other cell in its RowSpan by ColSpan
                        ' block points back to it through MergeCell.
                        If intRow = intRowSpan AndAlso intCol = intColSpan Then
                            Continue For
                        Else
                            Dim MergeCell As EntityCell = Me(intRowSpan, intColSpan)
                            MergeCell.IsMerged = True
                            MergeCell.MergeCell = Cell
                        End If
                    Next
                Next
            Next
        Next


    End Sub

    ''' <summary>
    ''' Cellsで管理するCellの中で物理座標を含むCellの存在をチェックする
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Find(ByVal p As PointF) As SelectedCells

        '各セルの当たり判定
        For intRow As Integer = 0 To Me.RowCount - 1
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim Cell As EntityCell = Me(intRow, intCol)
                ' Cell rectangles are local to the entity, so the parent's P1 is added to reach
                ' the coordinates of p, and each side widens by SPOIT_SIZE so points just outside
                ' a border still hit.
                Dim CellRect As New RectangleF(
                    Cell.Rectangle.Left + Me._Parent.P1.X - Entity.SPOIT_SIZE,
                    Cell.Rectangle.Top + Me._Parent.P1.Y - Entity.SPOIT_SIZE,
                    Cell.Rectangle.Width + Entity.SPOIT_SIZE * 2,
                    Cell.Rectangle.Height + Entity.SPOIT_SIZE * 2)
                If CellRect.Contains(p) Then

                    ' For a label, any hit in this pass selects that cell directly.
                    If Me.MyEntity.Type = Entity.Enum図形種別.ラベル Then
                        Dim IsSelectedEntity As New SelectedCells
                        IsSelectedEntity.選択種別 = SelectedCells.Enum選択種別.セル
                        IsSelectedEntity.Entity = Me.MyEntity
                        IsSelectedEntity.Row = intRow
                        IsSelectedEntity.Col = intCol
                        Return IsSelectedEntity
                    End If

                    ' Tests go from most specific: a square twice SPOIT_SIZE wide at the top-left
                    ' of cell (0,0) selects the whole entity, a band that high along row 0 selects
                    ' a column, and a band that wide along column 0 selects a row.
                    If intRow = 0 AndAlso intCol = 0 Then
                        Dim CornerRect As New RectangleF(
                            CellRect.Left,
                            CellRect.Top,
                            Entity.SPOIT_SIZE * 2,
                            Entity.SPOIT_SIZE * 2)

                        If CornerRect.Contains(p) Then
                            Dim IsSelectedEntity As New SelectedCells
                            IsSelectedEntity.選択種別 = SelectedCells.Enum選択種別.全体
                            IsSelectedEntity.Entity = Me.MyEntity
                            IsSelectedEntity.Row = 0
                            IsSelectedEntity.Col = 0
                            Return IsSelectedEntity
                        End If
                    End If

                    If intRow = 0 Then
                        Dim CornerRect As New RectangleF(
                            CellRect.Left,
                            CellRect.Top,
                            CellRect.Width,
                            Entity.SPOIT_SIZE * 2)

                        If CornerRect.Contains(p) Then
                            Dim IsSelectedEntity As New SelectedCells
                            IsSelectedEntity.選択種別 = SelectedCells.Enum選択種別.列
                            IsSelectedEntity.Entity = Me.MyEntity
                            IsSelectedEntity.Row = 0
                            IsSelectedEntity.Col = intCol
                            Return IsSelectedEntity
                        End If
                    End If

                End If

                ' This test sits outside the containment check, but the band is built from
                ' CellRect, so a point inside it lies within CellRect anyway.
                If intCol = 0 Then
                    Dim CornerRect As New RectangleF(
                        CellRect.Left,
                        CellRect.Top,
                        Entity.SPOIT_SIZE * 2,
                        CellRect.Height)

                    If CornerRect.Contains(p) Then
                        Dim IsSelectedEntity As New SelectedCells
                        IsSelectedEntity.選択種別 = SelectedCells.Enum選択種別.行
                        IsSelectedEntity.Entity = Me.MyEntity
                        IsSelectedEntity.Row = intRow
                        IsSelectedEntity.Col = 0
                        Return IsSelectedEntity
                    End If
                End If

            Next
        Next

        '結合考慮の当たり判定

        For intRow As Integer = 0 To Me.RowCount - 1
            ' Runs only when no header band matched; it tests DrawRect of unflagged cells, so a
            ' point inside a merged block selects its origin.
            For intCol As Integer = 0 To Me.ColCount - 1
                Dim Cell As EntityCell = Me(intRow, intCol)

                If Cell.IsMerged = True Then Continue For

                Dim CellRect As New RectangleF(
                    Cell.DrawRect.Left + Me._Parent.P1.X - Entity.SPOIT_SIZE,
                    Cell.DrawRect.Top + Me._Parent.P1.Y - Entity.SPOIT_SIZE,
                    Cell.DrawRect.Width + Entity.SPOIT_SIZE * 2,
                    Cell.DrawRect.Height + Entity.SPOIT_SIZE * 2)

                If CellRect.Contains(p) = True Then
                    Dim IsSelectedEntity As New SelectedCells
                    IsSelectedEntity.選択種別 = SelectedCells.Enum選択種別.セル
                    IsSelectedEntity.Entity = Me.MyEntity
                    IsSelectedEntity.Row = intRow
                    IsSelectedEntity.Col = intCol
                    Return IsSelectedEntity
                End If
            Next
        Next

        ' Nothing means neither a cell nor a band contains the point.
        Return Nothing

    End Function

    ''' <summary>
    ''' CellsコレクションのKeyを質問
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetKey(
        ByVal intRow As Integer,
        ByVal intCol As String) As Object

        ' GetKey(2, 3) gives "2_3"; the separator keeps row 1 column 23 and row 12 column 3 apart.
        Return intRow.ToString & "_" & intCol.ToString

    End Function

End Class
