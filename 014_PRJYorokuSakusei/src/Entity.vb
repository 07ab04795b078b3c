' Models one shape on the layout (a line, a box, a table or a label) as two corner points, border
' settings and, for tables and labels, row heights, column widths and an EntityCells grid. Editing
' runs in a fixed order: GetMoveType hit-tests a point to pick a handle, CheckMove snaps and
' clamps the pending offset in a YorokuMoveInfo to the grid and the owning Entities' Space
' margins, Draw previews the shape at that offset, and Complete writes the offset into the points
' and the outer row or column sizes. Every row or column edit keeps RowHeight, ColWidth and Cells
' the same length and ends with UpdateP2 and SetCellRectangle, usually with SetMergedFlag too.
' SaveXML writes the state as properties, with the *String properties turning borders and size
' lists into tab-separated text and back.
Option Compare Text
Option Strict Off
Imports System.Drawing.Drawing2D
Imports System.Drawing

''' <summary>
''' 図形
''' </summary>
Partial Public Class Entity

#Region "Enum"

    ''' <summary>
    ''' 作図スタイル
    ''' </summary>
    Public Enum Enum作図スタイル
        ''' <summary>
        ''' 通常
        ''' </summary>
        通常
        ''' <summary>
        ''' ハイライト
        ''' </summary>
        ハイライト
        ''' <summary>
        ''' ドラッグ中
        ''' </summary>
        ドラッグ
        ''' <summary>
        ''' コピー中
        ''' </summary>
        コピー
        ''' <summary>
        ''' 選択中
        ''' </summary>
        選択
    End Enum

    ''' <summary>
    ''' Shape kinds, written as Type by SaveXML. Tables and labels share the cell-grid paths in
    ''' Copy, AddCol/AddRow, Draw, DrawText, Complete, CheckMove and SaveXML. Lines are hit-tested
    ''' by distance to the segment, and their start and end may cross. Boxes, tables and labels must
    ''' keep P1 above and to the left of P2.
    ''' </summary>
    Public Enum Enum図形種別
        ''' <summary>
        ''' 種別の違う図形を選択中(SelectionList.GetEntityType)
        ''' </summary>
        複数種類 = 0
        線 = 1
        四角
        表
        ラベル
    End Enum

    ''' <summary>
    ''' Handle kinds GetMoveType reports and CheckMove, Draw and Complete act on. 始点 and 終点 are line
    ''' ends, the eight compass values are corners and edges of the other kinds, 行 and 列 are
    ''' interior table borders whose index goes in Row or Col, and 移動 drags the whole shape.
    ''' </summary>
    Public Enum Enum移動種別
        なし = 0
        始点 = 1
        終点 = 2
        左上 = 3
        上 = 4
        右上 = 5
        右 = 6
        右下 = 7
        下 = 8
        左下 = 9
        左 = 10
        行 = 11
        列 = 12
        移動 = 13
        範囲選択 = 14
    End Enum

#End Region

#Region "Field"

    ''' <summary>
    ''' Hit tolerance in drawing units. HitTest grows the bounding box by this much on every side,
    ''' so a box spanning x 10 to 20 is hit from 9 to 21. GetMoveType uses the same radius around
    ''' corners, edges and interior borders.
    ''' </summary>
    Public Shared ReadOnly SPOIT_SIZE As Single = 1

    ''' <summary>
    ''' Owning collection. It supplies the Space margins used as bounds, Scaling for screen drawing,
    ''' and the ValueManager that Draw consults for mode and record flags.
    ''' </summary>
    Private _Entities As Entities

    Public Sub New(ByVal prmEntities As Entities)
        _Entities = prmEntities
    End Sub

    Public ReadOnly Property MyEntities As Entities
        Get
            Return _Entities
        End Get
    End Property

    Public Property Index As Integer = -1
    Public Property Type As Enum図形種別

    Private _P1 As PointF
    ''' <summary>
    ''' These flags turn True only through the P1 and P2 setters, or the Left/Top/Right/Bottom
    ''' setters that call them. Draw and DrawText do nothing until both are set. Methods that write
    ''' _P1 or _P2 directly, such as AddCol, the Kinto methods and Complete, leave the flags
    ''' unchanged.
    ''' </summary>
    Private _P1Flag As Boolean = False
    Private _P2 As PointF
    Private _P2Flag As Boolean = False

    Public ReadOnly Property HaveP1 As Boolean
        Get
            Return _P1Flag
        End Get
    End Property

    Public Property P1 As PointF
        Get
            Return _P1
        End Get
        Set(value As PointF)
            _P1Flag = True
            _P1 = value
        End Set
    End Property

    Public ReadOnly Property HaveP2 As Boolean
        Get
            Return _P2Flag
        End Get
    End Property

    Public Property P2 As PointF
        Get
            Return _P2
        End Get
        Set(value As PointF)
            _P2Flag = True
            _P2 = value
        End Set
    End Property

    ''' <summary>
    ''' Left, Top, Right and Bottom are raw P1 and P2 coordinates with no ordering. For boxes,
    ''' tables and labels, CheckMove refuses resizes that would put P1 right of or below P2.
    ''' SaveXML writes them and YorokuXml.LoadXML sets them back; the setters go through P1 and P2,
    ''' so a loaded shape counts as having both points.
    ''' </summary>
    Public Property Left As Single
        Get
            Return _P1.X
        End Get
        Set(value As Single)
            Me.P1 = New PointF(value, _P1.Y)
        End Set
    End Property

    Public Property Top As Single
        Get
            Return _P1.Y
        End Get
        Set(value As Single)
            Me.P1 = New PointF(_P1.X, value)
        End Set
    End Property

    Public Property Right As Single
        Get
            Return _P2.X
        End Get
        Set(value As Single)
            Me.P2 = New PointF(value, _P2.Y)
        End Set
    End Property

    Public Property Bottom As Single
        Get
            Return _P2.Y
        End Get
        Set(value As Single)
            Me.P2 = New PointF(_P2.X, value)
        End Set
    End Property

    ''' <summary>
    ''' 罫線
    ''' </summary>
    Public Property Keisen As New YorokuKeisen(YorokuKeisen.Enum線種.実線)

    ''' <summary>
    ''' 罫線の文字列
    ''' </summary>
    Public Property KeisenString As String
        Get
            ' Writes the six border fields in a fixed order (left, top, right, bottom, then the
            ' two diagonals) with a tab between each and no trailing tab. The setter reads them
            ' back in that same order.
            Dim result As String = String.Empty

            result &= Keisen.Left.ToString & vbTab
            result &= Keisen.Top.ToString & vbTab
            result &= Keisen.Right.ToString & vbTab
            result &= Keisen.Bottom.ToString & vbTab
            result &= Keisen.LeftTopToRightBottom.ToString & vbTab
            result &= Keisen.RightTopToLeftBottom.ToString

            Return result
        End Get
        Set(value As String)
            ' The string needs at least six tab-separated parts, each read through
            ' YorokuKeisen.ToValue. Parts after the sixth are ignored.
            Dim Values() As String = value.Split(vbTab)
            Keisen.Left = YorokuKeisen.ToValue(Values(0))
            Keisen.Top = YorokuKeisen.ToValue(Values(1))
            Keisen.Right = YorokuKeisen.ToValue(Values(2))
            Keisen.Bottom = YorokuKeisen.ToValue(Values(3))
            Keisen.LeftTopToRightBottom = YorokuKeisen.ToValue(Values(4))
            Keisen.RightTopToLeftBottom = YorokuKeisen.ToValue(Values(5))
        End Set
    End Property

    ''' <summary>
    ''' 行数
    ''' </summary>
    Public Property RowCount As Integer = -1

    ''' <summary>
    ''' 列数
    ''' </summary>
    Public Property ColCount As Integer = -1

    ''' <summary>
    ''' 行の高さリスト
    ''' </summary>
    Public Property RowHeight As List(Of Single) = Nothing

    ''' <summary>
    ''' 列の幅リスト
    ''' </summary>
    Public Property ColWidth As List(Of Single) = Nothing

    ''' <summary>
    ''' 行の高さの文字列
    ''' </summary>
    Public Property RowHeightString As String
        Get
            Dim result As String = String.Empty

            ' Joins the heights with tabs and puts no tab before the first, so {5, 7.5} becomes
            ' "5<tab>7.5". ToString and the setter's CSng both use the current culture, so text
            ' written and read under the same culture round-trips.
            For datIndex As Integer = 0 To RowHeight.Count - 1
                If datIndex <> 0 Then
                    result &= vbTab
                End If
                result &= RowHeight(datIndex).ToString
            Next

            Return result
        End Get
        Set(value As String)
            ' The setter replaces the list instead of editing it, so a reference to the old list
            ' taken before the call no longer matches the entity. Every part must convert with
            ' CSng, so a value with nothing convertible in it raises an error instead of giving an
            ' empty list.
            RowHeight = New List(Of Single)
            Dim Values() As String = value.Split(vbTab)
            For Each stmp As String In Values
                RowHeight.Add(CSng(stmp))
            Next
        End Set
    End Property

    ''' <summary>
    ''' 列の幅の文字列
    ''' </summary>
    Public Property ColWidthString As String
        Get
            Dim result As String = String.Empty

            For datIndex As Integer = 0 To ColWidth.Count - 1
                If datIndex <> 0 Then
                    result &= vbTab
                End If
                result &= ColWidth(datIndex).ToString
            Next

            Return result
        End Get
        Set(value As String)
            ' Same format and replacement rule as RowHeightString, applied to column widths.
            ColWidth = New List(Of Single)
            Dim Values() As String = value.Split(vbTab)
            For Each stmp As String In Values
                ColWidth.Add(CSng(stmp))
            Next
        End Set
    End Property

    ''' <summary>
    ''' セル
    ''' </summary>
    Public Property Cells As EntityCells = Nothing

    ''' <summary>
    ''' セルの文字列
    ''' </summary>
    Public Property CellString As String
        Get
            Return Cells.ToString
        End Get
        Set(value As String)
            ' RowCount, ColCount, RowHeight and ColWidth must already hold this table's values
            ' here: the new grid is sized from the two counts and placed from the two lists.
            ' SaveXML writes all four ahead of CellString. After later edits the live counts are
            ' Cells.RowCount and Cells.ColCount, which SaveXML writes, so the RowCount and
            ' ColCount properties only matter as inputs to this setter.
            Cells = New EntityCells(Me, RowCount, ColCount)
            Cells.Parse(value)
            Cells.SetMergedFlag()
            Cells.SetCellRectangle(RowHeight, ColWidth)
        End Set
    End Property

    ''' <summary>
    ''' 透明ペンツールを使って目に見えなくする
    ''' </summary>
    Public Property Transparent As Boolean = True

    ''' <summary>
    ''' Together with DisplayHenNyugaku, this marks a line for conditional display. Draw shows such
    ''' lines in brown while editing in 書式設定 mode on screen. In 指導要録 mode Draw hides them depending
    ''' on the current record.
    ''' </summary>
    Public Property DisplayNyugaku As Boolean = False

    Public Property DisplayHenNyugaku As Boolean = False

#End Region

    ''' <summary>
    ''' コピー
    ''' </summary>
    Public Sub Copy(ByVal prmSource As Entity)
        ' Points go through the P1 and P2 setters, so the copy always counts as having both
        ' points. Keisen gets a new instance, so border edits on the copy do not reach the source.
        Me.Index = prmSource.Index
        Me.Type = prmSource.Type
        Me.P1 = prmSource.P1
        Me.P2 = prmSource.P2
        Me.Keisen = New YorokuKeisen(prmSource.Keisen)
        Me.Transparent = prmSource.Transparent
        Me.DisplayNyugaku = prmSource.DisplayNyugaku
        Me.DisplayHenNyugaku = prmSource.DisplayHenNyugaku

        ' Only tables and labels get their sizes and cells deep-copied. For lines and boxes this
        ' instance keeps whatever RowHeight, ColWidth and Cells it already had. The loops take
        ' their counts from the source's Cells, so the source lists need at least that many
        ' entries.
        If prmSource.Type = Enum図形種別.表 OrElse prmSource.Type = Enum図形種別.ラベル Then
            Me.RowHeight = New List(Of Single)
            Me.ColWidth = New List(Of Single)

            For intRowIndex As Integer = 0 To prmSource.Cells.RowCount - 1
                Me.RowHeight.Add(prmSource.RowHeight(intRowIndex))
            Next
            For intColIndex As Integer = 0 To prmSource.Cells.ColCount - 1
                Me.ColWidth.Add(prmSource.ColWidth(intColIndex))
            Next

            ' The copy's rectangles are set from its own new lists, so resizing one entity later
            ' never moves the other's cells.
            Me.Cells = New EntityCells(Me, prmSource.Cells.RowCount, prmSource.Cells.ColCount)
            Me.Cells.Copy(prmSource.Cells)
            Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)
            Me.Cells.SetMergedFlag()
        End If
    End Sub

    ''' <summary>
    ''' 列を追加する
    ''' </summary>
    ''' <param name="prmCol">追加する列位置（全列：-1、先頭列：0，それ以外：1～）</param>
    ''' <param name="prmCount">追加数</param>
    Public Function AddCol(ByVal prmCol As Integer, ByVal prmCount As Integer) As Boolean
        ' Works out the table width after the insert and keeps the right edge inside 210 minus
        ' Space.Right by shifting the whole table left when needed. It returns False, with nothing
        ' changed, when even the shift would cross Space.Left. Example: Space.Left and Space.Right
        ' both 10, P1.X 150, widths 20 and 20, adding one column at -1. The total becomes 60, and
        ' 150 + 60 = 210 is over 200, so P1.X moves to 200 − 60 = 140.
        Dim sngTotalWidth As Single

        sngTotalWidth = 0
        For intIndex As Integer = 0 To Me.Cells.ColCount - 1
            sngTotalWidth += Me.ColWidth(intIndex)
        Next

        Dim sngAddWidth As Single

        sngAddWidth = 0
        ' New columns copy one existing width. -1 copies the last column and appends, 0 copies the
        ' first and inserts at the front, and k of 1 or more copies column k−1 and inserts at k. A
        ' k past the end fails when ColWidth is indexed.
        If prmCol = -1 Then
            sngAddWidth = Me.ColWidth(Me.ColWidth.Count - 1)
        ElseIf prmCol = 0 Then
            sngAddWidth = Me.ColWidth(0)
        Else
            sngAddWidth = Me.ColWidth(prmCol - 1)
        End If
        sngTotalWidth += sngAddWidth * prmCount

        If (Me._P1.X + sngTotalWidth) > 210 - Me.MyEntities.Space.Right Then
            Dim sngLeft As Single = 210 - Me.MyEntities.Space.Right - sngTotalWidth
            If sngLeft < Me.MyEntities.Space.Left Then
                Return False
            Else
                ' Only P1 moves here. P2 stays at its old position until UpdateP2 runs after the
                ' cells change.
                Me._P1.X = sngLeft
            End If
        End If

        If prmCol = -1 Then
            For intIndex As Integer = 0 To prmCount - 1
                Me.ColWidth.Add(sngAddWidth)
            Next
        ElseIf prmCol = 0 Then
            For intIndex As Integer = 0 To prmCount - 1
                Me.ColWidth.Insert(intIndex, sngAddWidth)
            Next
        Else
            For intIndex As Integer = 0 To prmCount - 1
                Me.ColWidth.Insert(prmCol + intIndex, sngAddWidth)
            Next
        End If
        ' Cells gets the same position and count as ColWidth so both stay the same length.
        ' UpdateP2, SetMergedFlag and SetCellRectangle then follow, just as in the row and delete
        ' methods.
        Me.Cells.AddCol(prmCol, prmCount)
        Me.UpdateP2()

        Me.Cells.SetMergedFlag()
        Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)

        Return True
    End Function

    ''' <summary>
    ''' Removes the inclusive range prmFrom to prmTo, starting from the highest index so earlier
    ''' removals do not shift the ones still to come. With 1 and 3 it removes 3, 2, then 1. The
    ''' table only shrinks and P1 stays put, so no margin check is needed.
    ''' </summary>
    Public Sub DeleteCol(ByVal prmFrom As Integer, ByVal prmTo As Integer)
        For intIndex As Integer = prmTo To prmFrom Step -1
            Me.ColWidth.RemoveAt(intIndex)
        Next
        Me.Cells.DeleteCol(prmFrom, prmTo)
        Me.UpdateP2()

        Me.Cells.SetMergedFlag()
        Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)
    End Sub

    ''' <summary>
    ''' The row version of AddCol, using 297 minus Space.Bottom as the lower limit and Space.Top as
    ''' the upper one. With P1.Y 250, heights totalling 40, one copied row of 10 and Space.Bottom
    ''' 10, the sum 300 is over 287, so P1.Y moves to 287 − 50 = 237.
    ''' </summary>
    Public Function AddRow(ByVal prmRow As Integer, ByVal prmCount As Integer) As Boolean
        Dim sngTotalHeight As Single

        sngTotalHeight = 0
        For intIndex As Integer = 0 To Me.Cells.RowCount - 1
            sngTotalHeight += Me.RowHeight(intIndex)
        Next

        Dim sngAddHeight As Single

        sngAddHeight = 0
        If prmRow = -1 Then
            sngAddHeight = Me.RowHeight(Me.RowHeight.Count - 1)
        ElseIf prmRow = 0 Then
            sngAddHeight = Me.RowHeight(0)
        Else
            sngAddHeight = Me.RowHeight(prmRow - 1)
        End If
        sngTotalHeight += sngAddHeight * prmCount

        If (Me._P1.Y + sngTotalHeight) > 297 - Me.MyEntities.Space.Bottom Then
            Dim sngTop As Single = 297 - Me.MyEntities.Space.Bottom - sngTotalHeight
            If sngTop < Me.MyEntities.Space.Top Then
                Return False
            Else
                Me._P1.Y = sngTop
            End If
        End If

        If prmRow = -1 Then
            For intIndex As Integer = 0 To prmCount - 1
                Me.RowHeight.Add(sngAddHeight)
            Next
        ElseIf prmRow = 0 Then
            For intIndex As Integer = 0 To prmCount - 1
                Me.RowHeight.Insert(intIndex, sngAddHeight)
            Next
        Else
            For intIndex As Integer = 0 To prmCount - 1
                Me.RowHeight.Insert(prmRow + intIndex, sngAddHeight)
            Next
        End If
        Me.Cells.AddRow(prmRow, prmCount)
        Me.UpdateP2()

        Me.Cells.SetMergedFlag()
        Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)

        Return True
    End Function

    ''' <summary>
    ''' Removes rows from prmTo down to prmFrom inclusive, for the same index-shifting reason as
    ''' DeleteCol, then rebuilds the grid and P2.
    ''' </summary>
    Public Sub DeleteRow(ByVal prmFrom As Integer, ByVal prmTo As Integer)
        For intIndex As Integer = prmTo To prmFrom Step -1
            Me.RowHeight.RemoveAt(intIndex)
        Next
        Me.Cells.DeleteRow(prmFrom, prmTo)
        Me.UpdateP2()

        Me.Cells.SetMergedFlag()
        Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)
    End Sub


    ''' <summary>
    ''' 行、列数を指定してセルを初期化する
    ''' </summary>
    ''' <param name="prmRowCount">行数</param>
    ''' <param name="prmColCount">列数</param>
    ''' <param name="prmGridSize">グリッドサイズ</param>
    Public Sub InitalizeCells(ByVal prmRowCount As Integer, ByVal prmColCount As Integer, ByVal prmGridSize As Single)
        ' P1 and P2 must be set before this runs, because the Kinto methods divide the current
        ' width and height among the new rows and columns. Those methods can also move P1 when the
        ' minimum sizes push past a margin.
        Me.Cells = New EntityCells(Me, prmRowCount, prmColCount)

        '-- 行の高さをならす
        Me.KintoRowHeight()
        '-- 列の幅をならす
        Me.KintoColWidth()
        '-- セルの位置を初期化し、結合フラグをクリアする
        Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)
        Me.Cells.SetMergedFlag()
    End Sub

    ''' <summary>
    ''' 行の高さをならす
    ''' </summary>
    Public Sub KintoRowHeight()
        ' Splits the height into rows in steps of 0.5, with the whole remainder on the last row.
        ' Example: height 10 and 3 rows. The average 3.33 rounds down to 3.0, leaving 1.0. Row 1
        ' gets 3.5, which leaves 0.5. Row 2 gets 3.0, since 0.5 is not above 0.5. The last row
        ' takes the 3.5 still left, for a total of 10.
        Dim sngHeight As Single = Me.P2.Y - Me.P1.Y

        Dim sngAve As Single = sngHeight / Me.Cells.RowCount
        ' Each row is at least 0.5 tall. If that makes the table taller than P1 to P2 allows, the
        ' height grows. P1.Y moves up when the taller table would pass 297 minus Space.Bottom. P2
        ' itself is not changed here.
        If sngAve < 0.5 Then
            sngAve = 0.5
            If sngAve * Me.Cells.RowCount > sngHeight Then
                sngHeight = sngAve * Me.Cells.RowCount
                If Me._P1.Y + sngHeight > 297 - Me.MyEntities.Space.Bottom Then
                    Me._P1.Y = 297 - Me.MyEntities.Space.Bottom - sngHeight
                End If
            End If
        Else
            sngAve = CSng(Math.Floor(sngAve / 0.5) * 0.5)
        End If

        ' The remainder from rounding each row down is handed out 0.5 at a time to the leading
        ' rows. Whatever is still left, even less than 0.5, goes to the last row, so the heights
        ' always add up to the working height.
        Dim sngAmari As Single = sngHeight - (sngAve * Me.Cells.RowCount)

        Me.RowHeight = New List(Of Single)

        For intIndex As Integer = 0 To Me.Cells.RowCount - 2
            If sngAmari > 0.5 Then
                Me.RowHeight.Add(CSng(sngAve + 0.5))
                sngAmari = CSng(sngAmari - 0.5)
                sngHeight = CSng(sngHeight - (sngAve + 0.5))
            Else
                Me.RowHeight.Add(sngAve)
                sngHeight -= sngAve
            End If
        Next
        Me.RowHeight.Add(sngHeight)
    End Sub

    ''' <summary>
    ''' 列の幅をならす
    ''' </summary>
    Public Sub KintoColWidth()
        ' The column version of KintoRowHeight. Width 10.2 across 3 columns gives 3.5, 3.5, then
        ' 3.2, and a minimum-size overflow moves P1.X left of 210 minus Space.Right.
        Dim sngWidth As Single = Me.P2.X - Me.P1.X

        Dim sngAve As Single = sngWidth / Me.Cells.ColCount
        If sngAve < 0.5 Then
            sngAve = 0.5
            If sngAve * Me.Cells.ColCount > sngWidth Then
                sngWidth = sngAve * Me.Cells.ColCount
                If Me._P1.X + sngWidth > 210 - Me.MyEntities.Space.Right Then
                    Me._P1.X = 210 - Me.MyEntities.Space.Right - sngWidth
                End If
            End If
        Else
            sngAve = CSng(Math.Floor(sngAve / 0.5) * 0.5)
        End If

        Dim sngAmari As Single = sngWidth - (sngAve * Me.Cells.ColCount)

        Me.ColWidth = New List(Of Single)

        For intIndex As Integer = 0 To Me.Cells.ColCount - 2
            If sngAmari > 0.5 Then
                Me.ColWidth.Add(CSng(sngAve + 0.5))
                sngAmari = CSng(sngAmari - 0.5)
                sngWidth = CSng(sngWidth - (sngAve + 0.5))
            Else
                Me.ColWidth.Add(sngAve)
                sngWidth -= sngAve
            End If
        Next
        Me.ColWidth.Add(sngWidth)
    End Sub


    ''' <summary>
    ''' 図形の矩形
    ''' </summary>
    Private Function MyRectangle() As System.Drawing.RectangleF
        ' Width and height come out negative when P2 is left of or above P1. Only the two-point
        ' HitTest uses this rectangle.
        Return New System.Drawing.RectangleF(Me.P1.X, Me.P1.Y, Me.P2.X - Me.P1.X, Me.P2.Y - Me.P1.Y)
    End Function

    ''' <summary>
    ''' Draws the shape in the given style. When prmInfo carries a move in progress, it draws the
    ''' shape at the offset position without changing the stored points, which only Complete
    ''' updates.
    ''' </summary>
    Public Sub Draw(g As Graphics, prmStyle As Enum作図スタイル, Optional prmInfo As YorokuMoveInfo = Nothing)

        Dim pt1 As PointF
        Dim pt2 As PointF
        Dim c As Color

        If Me._P1Flag = False OrElse Me._P2Flag = False Then
            Exit Sub
        End If

        pt1 = Me._P1
        pt2 = Me._P2

        If (Not prmInfo Is Nothing) AndAlso prmInfo.移動種別 <> Enum移動種別.なし Then
            LocationOffset(prmInfo, pt1, pt2)
        End If

        Select Case Me.Type
            Case Enum図形種別.線
                c = Entity.GetColor(prmStyle, False)

                ' While editing in 書式設定 mode on screen, a normal-style line marked for conditional
                ' display is drawn brown instead of black.
                If prmStyle = Enum作図スタイル.通常 AndAlso Me.MyEntities.ValueManager.Mode = YorokuValueManager.Enumモード.書式設定 AndAlso Me.MyEntities.ValueManager.Print = False AndAlso (Me.DisplayNyugaku = True OrElse Me.DisplayHenNyugaku = True) Then
                    'テスト
                    c = Color.Brown
                End If

                ' In 指導要録 mode a marked line is skipped when there is no D_JIDO or P_GAKUSEKI is
                ' False. Otherwise HennyuFlag 1 hides DisplayNyugaku lines, and any other value
                ' hides DisplayHenNyugaku lines. A line with both flags set is therefore never
                ' drawn in this mode.
                If Me.MyEntities.ValueManager.Mode = YorokuValueManager.Enumモード.指導要録 Then
                    If Me.DisplayNyugaku = True OrElse Me.DisplayHenNyugaku = True Then
                        If Me.MyEntities.ValueManager.D_JIDO Is Nothing Then
                            Exit Sub
                        End If

                        If Me.MyEntities.ValueManager.P_GAKUSEKI = False Then
                            Exit Sub
                        End If

                        If Me.MyEntities.ValueManager.D_JIDO.HennyuFlag = 1 Then
                            If DisplayNyugaku = True Then
                                Exit Sub
                            End If
                        Else
                            If DisplayHenNyugaku = True Then
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                Me.Keisen.Draw(Me.MyEntities, g, pt1, pt2, c)
            Case Enum図形種別.四角
                ' The last Keisen.Draw argument is True only in the 選択 style, and the same style
                ' also sets the colour.
                If prmStyle = Enum作図スタイル.選択 Then
                    Me.Keisen.Draw(Me.MyEntities, g, New RectangleF(pt1.X, pt1.Y, pt2.X - pt1.X, pt2.Y - pt1.Y), Entity.GetColor(prmStyle, False), True)
                Else
                    Me.Keisen.Draw(Me.MyEntities, g, New RectangleF(pt1.X, pt1.Y, pt2.X - pt1.X, pt2.Y - pt1.Y), Entity.GetColor(prmStyle, False), False)
                End If
            Case Enum図形種別.表, Enum図形種別.ラベル
                ' A table or label with no Cells yet, or one being dragged or copied, is drawn
                ' only as a 0.1-wide outline in the style's colour. Otherwise the cells draw
                ' themselves.
                If Me.Cells Is Nothing OrElse prmStyle = Enum作図スタイル.ドラッグ OrElse prmStyle = Enum作図スタイル.コピー Then
                    Using p As New System.Drawing.Pen(Entity.GetColor(prmStyle), 0.1)
                        Dim p1_2 As PointF = Me.MyEntities.Scaling(pt1)
                        Dim p2_2 As PointF = Me.MyEntities.Scaling(pt2)
                        Dim r As RectangleF = YorokuCommon.GetRectangle(p1_2, p2_2)
                        g.DrawRectangle(p, r.Left, r.Top, r.Width, r.Height)
                    End Using
                Else
                    Me.Cells.Draw(g, prmStyle)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Text is drawn only for tables and labels that have both points, so those must already have
    ''' Cells by the time this is called.
    ''' </summary>
    Public Sub DrawText(g As Graphics)
        If Me._P1Flag = False OrElse Me._P2Flag = False Then
            Exit Sub
        End If

        If Me.Type = Enum図形種別.ラベル OrElse Me.Type = Enum図形種別.表 Then
        Else
            Exit Sub
        End If

        Me.Cells.DrawText(g)
    End Sub

    ''' <summary>
    ''' The boundary's y is P1.Y plus the heights of the rows before intRow, plus the drag offset.
    ''' With intRow 2 and heights 5 and 6, that is P1.Y + 11 + offset.Y. The line spans the full
    ''' width from P1.X to P2.X and is scaled for the screen.
    ''' </summary>
    Public Sub DrawRowDragLine(g As Graphics, intRow As Integer, offset As PointF)
        Using p As New System.Drawing.Pen(Entity.GetColor(Entity.Enum作図スタイル.ドラッグ, False, True), 0.1)
            Dim sngTop As Single = 0

            For intIndex As Integer = 0 To intRow - 1
                sngTop += Me.RowHeight(intIndex)
            Next
            sngTop += offset.Y

            Dim p1_2 As PointF = Me.MyEntities.Scaling(New PointF(Me._P1.X, sngTop + Me._P1.Y))
            Dim p2_2 As PointF = Me.MyEntities.Scaling(New PointF(Me._P2.X, sngTop + Me._P1.Y))

            g.DrawLine(p, p1_2, p2_2)
        End Using
    End Sub

    ''' <summary>
    ''' The column version: x is P1.X plus the widths of the columns before intCol, plus offset.X,
    ''' drawn from P1.Y to P2.Y.
    ''' </summary>
    Public Sub DrawColDragLine(g As Graphics, intCol As Integer, offset As PointF)
        Using p As New System.Drawing.Pen(Entity.GetColor(Entity.Enum作図スタイル.ドラッグ, False, True), 0.1)
            Dim sngLeft As Single = 0

            For intIndex As Integer = 0 To intCol - 1
                sngLeft += Me.ColWidth(intIndex)
            Next
            sngLeft += offset.X

            Dim p1_2 As PointF = Me.MyEntities.Scaling(New PointF(sngLeft + Me._P1.X, Me._P1.Y))
            Dim p2_2 As PointF = Me.MyEntities.Scaling(New PointF(sngLeft + Me._P1.X, Me._P2.Y))

            g.DrawLine(p, p1_2, p2_2)
        End Using
    End Sub

    ''' <summary>
    ''' Commits a move that CheckMove has already approved and adjusted. For resizes, the points
    ''' move and a table or label puts the size change into its outer row or column: top handles
    ''' shrink row 0 by offset.Y, and bottom handles grow the last row. Example: dragging 下 by +2
    ''' turns a last row of 5 into 7.
    ''' </summary>
    Public Sub Complete(prmInfo As YorokuMoveInfo)
        If prmInfo.移動種別 <> Enum移動種別.行 AndAlso prmInfo.移動種別 <> Enum移動種別.列 Then
            Dim pt1 As PointF
            Dim pt2 As PointF

            pt1 = Me._P1
            pt2 = Me._P2

            LocationOffset(prmInfo, pt1, pt2)

            Me._P1 = pt1
            Me._P2 = pt2

            If (Me.Type = Enum図形種別.表 OrElse Me.Type = Enum図形種別.ラベル) AndAlso
                prmInfo.移動種別 <> Enum移動種別.移動 Then
                Select Case prmInfo.移動種別
                    Case Enum移動種別.左上, Enum移動種別.上, Enum移動種別.右上
                        Me.RowHeight(0) = Me.RowHeight(0) - prmInfo.Offset.Y
                    Case Enum移動種別.左下, Enum移動種別.下, Enum移動種別.右下
                        Me.RowHeight(Me.RowHeight.Count - 1) = Me.RowHeight(Me.RowHeight.Count - 1) + prmInfo.Offset.Y
                End Select
                Select Case prmInfo.移動種別
                    Case Enum移動種別.左上, Enum移動種別.左, Enum移動種別.左下
                        Me.ColWidth(0) = Me.ColWidth(0) - prmInfo.Offset.X
                    Case Enum移動種別.右上, Enum移動種別.右, Enum移動種別.右下
                        Me.ColWidth(Me.ColWidth.Count - 1) = Me.ColWidth(Me.ColWidth.Count - 1) + prmInfo.Offset.X
                End Select
                Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)
                Me.UpdateP2()
            End If
        Else
            ' Moving interior boundary Row grows the row above and shrinks the row below by the
            ' same amount, so the total height and P1 stay the same. With Row 2, heights 5 and 6
            ' and offset +1, they become 6 and 5.
            If prmInfo.移動種別 = Enum移動種別.行 Then
                Me.RowHeight(prmInfo.Row - 1) = Me.RowHeight(prmInfo.Row - 1) + prmInfo.Offset.Y
                Me.RowHeight(prmInfo.Row) = Me.RowHeight(prmInfo.Row) - prmInfo.Offset.Y
            Else
                Me.ColWidth(prmInfo.Col - 1) = Me.ColWidth(prmInfo.Col - 1) + prmInfo.Offset.X
                Me.ColWidth(prmInfo.Col) = Me.ColWidth(prmInfo.Col) - prmInfo.Offset.X
            End If

            Me.Cells.SetCellRectangle(Me.RowHeight, Me.ColWidth)
            Me.UpdateP2()
        End If
    End Sub

    ''' <summary>
    ''' p1～p2の長さが0.1mm未満の場合、false（不正な図形である）を返す。
    ''' </summary>
    Public Function IsValid() As Boolean
        If YorokuCommon.GetLength(Me._P1, Me._P2) < 0.1 Then
            Return False
        End If

        '-- 直線以外
        If Me.Type <> Enum図形種別.線 Then
            '-- 横幅が0.1mm未満の場合、false（不正な図形である）を返す。
            If Math.Abs(Me._P1.X - Me._P2.X) < 0.1 Then
                Return False
            End If
            '-- 縦幅が0.1mm未満の場合、false（不正な図形である）を返す。
            If Math.Abs(Me._P1.Y - Me._P2.Y) < 0.1 Then
                Return False
            End If
        End If

        Return True
    End Function

    Public Function HitTest(p As PointF) As Boolean
        ' The bounding box is rebuilt with Min and Abs, so the test works whichever way P1 and P2
        ' are ordered, which matters for lines.
        Dim r As New RectangleF(Math.Min(Me._P1.X, Me._P2.X), Math.Min(Me._P1.Y, Me._P2.Y), Math.Abs(Me._P1.X - Me._P2.X), Math.Abs(Me._P1.Y - Me._P2.Y))
        r.Inflate(Entity.SPOIT_SIZE, Entity.SPOIT_SIZE)

        If r.Contains(p) Then
            '-- 直線の場合、スポイトサイズを超えていればfalse（ヒットしなかった）を返す
            If Me.Type = Enum図形種別.線 Then
                If YorokuCommon.GetLength(Me._P1, Me._P2, p) > Entity.SPOIT_SIZE Then
                    Return False
                End If
            End If

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Handles rubber-band selection. A drag made left to right selects anything it touches: lines
    ''' through CheckLineBox, other shapes by overlapping rectangles. A drag made right to left, or
    ''' straight up or down, selects only shapes lying wholly inside the band.
    ''' </summary>
    Public Function HitTest(p1 As PointF, p2 As PointF) As Boolean
        Dim result As Boolean = False
        Dim r1 As RectangleF = YorokuCommon.GetRectangle(p1, p2)

        If p1.X < p2.X Then
            If Me.Type = Enum図形種別.線 Then
                Return YorokuCommon.CheckLineBox(Me._P1, Me._P2, r1)
            Else
                Dim R2 As RectangleF = Me.MyRectangle

                result = R2.IntersectsWith(r1)
            End If
        Else
            Dim r2 As RectangleF = YorokuCommon.GetRectangle(Me._P1, Me._P2)

            If r1.Contains(r2) Then
                result = True
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' The order of the checks sets the priority: corners, then edges, then interior table borders,
    ''' then the whole body. A point near both a corner and an edge therefore reports the corner. A
    ''' miss returns a new YorokuMoveInfo unchanged.
    ''' </summary>
    Public Function GetMoveType(p As PointF) As YorokuMoveInfo
        Dim result As New YorokuMoveInfo

        If Me.HitTest(p) = False Then
            Return result
        End If

        If Me.Type = Enum図形種別.線 Then
            If YorokuCommon.GetLength(Me._P1, p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.始点
                Return result
            End If
            If YorokuCommon.GetLength(Me._P2, p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.終点
                Return result
            End If
        Else
            ' The corner names assume P1 is the top left and P2 the bottom right, which CheckMove
            ' keeps true for every kind except lines.
            If YorokuCommon.GetLength(Me._P1, p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.左上
                Return result
            End If
            If YorokuCommon.GetLength(New PointF(Me._P2.X, Me._P1.Y), p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.右上
                Return result
            End If
            If YorokuCommon.GetLength(Me._P2, p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.右下
                Return result
            End If
            If YorokuCommon.GetLength(New PointF(Me._P1.X, Me._P2.Y), p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.左下
                Return result
            End If
            If YorokuCommon.GetLength(New PointF(Me._P1.X, Me._P1.Y), New PointF(Me._P2.X, Me._P1.Y), p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.上
                Return result
            End If
            If YorokuCommon.GetLength(New PointF(Me._P2.X, Me._P1.Y), New PointF(Me._P2.X, Me._P2.Y), p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.右
                Return result
            End If
            If YorokuCommon.GetLength(New PointF(Me._P1.X, Me._P2.Y), New PointF(Me._P2.X, Me._P2.Y), p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.下
                Return result
            End If
            If YorokuCommon.GetLength(New PointF(Me._P1.X, Me._P1.Y), New PointF(Me._P1.X, Me._P2.Y), p) < Entity.SPOIT_SIZE Then
                result.移動種別 = Enum移動種別.左
                Return result
            End If
            ' Only 表 checks for interior borders. A label is resized or moved as a whole and never
            ' reports 行 or 列.
            If Me.Type = Enum図形種別.表 Then
                Dim sngPos As Single
                Dim dblLength As Single
                Dim intIndex As Integer
                Dim intResultIndex As Integer
                Dim dblResultLen As Single

                '-- 行の境界線は
                sngPos = Me.RowHeight(0)
                ' Both points have x = 0, so this is just the vertical distance from the table's
                ' top to the click.
                dblLength = YorokuCommon.GetLength(New PointF(0, Me._P1.Y), New PointF(0, p.Y))
                ' The starting best distance is twice the tolerance, above any accepted
                ' difference, so the first border within SPOIT_SIZE always wins and a later one
                ' replaces it only when closer. Example: heights 5, 5, 5 and a click 9.6 below the
                ' top. Border 1 at 5 is 4.6 away and is skipped. Border 2 at 10 is 0.4 away, so
                ' Row = 2.
                dblResultLen = Entity.SPOIT_SIZE * 2
                intResultIndex = -1
                For intIndex = 1 To Me.Cells.RowCount - 1
                    If Math.Abs(sngPos - dblLength) < Entity.SPOIT_SIZE Then
                        If Math.Abs(sngPos - dblLength) < dblResultLen Then
                            intResultIndex = intIndex
                            dblResultLen = Math.Abs(sngPos - dblLength)
                        End If
                    End If
                    sngPos += Me.RowHeight(intIndex)
                Next
                If intResultIndex <> -1 Then
                    result.移動種別 = Enum移動種別.行
                    result.Row = intResultIndex
                    Return result
                End If

                '-- 列の境界線は
                sngPos = Me.ColWidth(0)
                dblLength = YorokuCommon.GetLength(New PointF(Me._P1.X, 0), New PointF(p.X, 0))
                intResultIndex = -1
                dblResultLen = Entity.SPOIT_SIZE * 2
                For intIndex = 1 To Me.Cells.ColCount - 1
                    If Math.Abs(sngPos - dblLength) < Entity.SPOIT_SIZE Then
                        If Math.Abs(sngPos - dblLength) < dblResultLen Then
                            intResultIndex = intIndex
                            dblResultLen = Math.Abs(sngPos - dblLength)
                        End If
                    End If
                    sngPos += Me.ColWidth(intIndex)
                Next
                If intResultIndex <> -1 Then
                    result.移動種別 = Enum移動種別.列
                    result.Col = intResultIndex
                    Return result
                End If
            End If
        End If

        result.移動種別 = Enum移動種別.移動
        Return result
    End Function

    ''' <summary>
    ''' Returns False to refuse the move. prmInfo.Offset is rewritten to the snapped and clamped
    ''' offset before the final size checks run, so even a refused move leaves it changed. Callers
    ''' pass the rewritten offset on to Draw and Complete.
    ''' </summary>
    Public Function CheckMove(prmInfo As YorokuMoveInfo, prmGridSize As Single) As Boolean
        If prmInfo.移動種別 <> Enum移動種別.行 AndAlso prmInfo.移動種別 <> Enum移動種別.列 Then

            Dim pt1 As PointF
            Dim pt2 As PointF

            pt1 = Me._P1
            pt2 = Me._P2

            LocationOffset(prmInfo, pt1, pt2)

            Select Case prmInfo.移動種別
                ' A whole-body move snaps the leading edge in each direction: P1 when moving left
                ' or up, P2 when moving right or down. That edge is clamped to the margins, and
                ' its shift becomes the offset for the whole shape. Example: Space.Left 10 and
                ' P1.X 15. Any snapped x below 10 becomes 10, so the x offset is at least −5.
                Case Enum移動種別.移動
                    Dim lngX As Single = 0
                    Dim lngY As Single = 0

                    If prmInfo.Offset.X < 0 Then
                        Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)
                        If p1_2.X < Me.MyEntities.Space.Left Then
                            p1_2 = New PointF(Me.MyEntities.Space.Left, p1_2.Y)
                        End If
                        lngX = p1_2.X - Me._P1.X
                    Else
                        Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                        If p2_2.X > 210 - Me.MyEntities.Space.Right Then
                            p2_2 = New PointF(210 - Me.MyEntities.Space.Right, p2_2.Y)
                        End If
                        lngX = p2_2.X - Me._P2.X
                    End If
                    If prmInfo.Offset.Y < 0 Then
                        Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)
                        If p1_2.Y < Me.MyEntities.Space.Top Then
                            p1_2 = New PointF(p1_2.X, Me.MyEntities.Space.Top)
                        End If
                        lngY = p1_2.Y - Me._P1.Y
                    Else
                        Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                        If p2_2.Y > 297 - Me.MyEntities.Space.Bottom Then
                            p2_2 = New PointF(p2_2.X, 297 - Me.MyEntities.Space.Bottom)
                        End If
                        lngY = p2_2.Y - Me._P2.Y
                    End If
                    prmInfo.Offset = New PointF(lngX, lngY)
                ' Corner and edge resizes snap only the moving coordinates and clamp them to the
                ' margins on their own side. The fixed side's offset component is 0, so the
                ' opposite edge stays where it is.
                Case Enum移動種別.左上
                    Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)
                    If p1_2.X < Me.MyEntities.Space.Left Then
                        p1_2 = New PointF(Me.MyEntities.Space.Left, p1_2.Y)
                    End If
                    If p1_2.Y < Me.MyEntities.Space.Top Then
                        p1_2 = New PointF(p1_2.X, Me.MyEntities.Space.Top)
                    End If
                    prmInfo.Offset = New PointF(p1_2.X - Me._P1.X, p1_2.Y - Me._P1.Y)
                Case Enum移動種別.上
                    Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)

                    If p1_2.Y < Me.MyEntities.Space.Top Then
                        p1_2 = New PointF(p1_2.X, Me.MyEntities.Space.Top)
                    End If
                    prmInfo.Offset = New PointF(0, p1_2.Y - Me._P1.Y)
                Case Enum移動種別.右上
                    Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)
                    Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                    If p1_2.Y < Me.MyEntities.Space.Top Then
                        p1_2 = New PointF(p1_2.X, Me.MyEntities.Space.Top)
                    End If
                    If p2_2.X > 210 - Me.MyEntities.Space.Right Then
                        p2_2 = New PointF(210 - Me.MyEntities.Space.Right, p2_2.Y)
                    End If
                    prmInfo.Offset = New PointF(p2_2.X - Me._P2.X, p1_2.Y - Me._P1.Y)
                Case Enum移動種別.右
                    Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                    If p2_2.X > 210 - Me.MyEntities.Space.Right Then
                        p2_2 = New PointF(210 - Me.MyEntities.Space.Right, p2_2.Y)
                    End If
                    prmInfo.Offset = New PointF(p2_2.X - Me._P2.X, 0)
                Case Enum移動種別.右下
                    Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                    If p2_2.X > 210 - Me.MyEntities.Space.Right Then
                        p2_2 = New PointF(210 - Me.MyEntities.Space.Right, p2_2.Y)
                    End If
                    If p2_2.Y > 297 - Me.MyEntities.Space.Bottom Then
                        p2_2 = New PointF(p2_2.X, 297 - Me.MyEntities.Space.Bottom)
                    End If
                    prmInfo.Offset = New PointF(p2_2.X - Me._P2.X, p2_2.Y - Me._P2.Y)
                Case Enum移動種別.下
                    Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                    If p2_2.Y > 297 - Me.MyEntities.Space.Bottom Then
                        p2_2 = New PointF(p2_2.X, 297 - Me.MyEntities.Space.Bottom)
                    End If
                    prmInfo.Offset = New PointF(0, p2_2.Y - Me._P2.Y)
                Case Enum移動種別.左下
                    Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)
                    Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                    If p1_2.X < Me.MyEntities.Space.Left Then
                        p1_2 = New PointF(Me.MyEntities.Space.Left, p1_2.Y)
                    End If
                    If p2_2.Y > 297 - Me.MyEntities.Space.Bottom Then
                        p2_2 = New PointF(p2_2.X, 297 - Me.MyEntities.Space.Bottom)
                    End If
                    prmInfo.Offset = New PointF(p1_2.X - Me._P1.X, p2_2.Y - Me._P2.Y)
                Case Enum移動種別.左
                    Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)
                    If p1_2.X < Me.MyEntities.Space.Left Then
                        p1_2 = New PointF(Me.MyEntities.Space.Left, p1_2.Y)
                    End If
                    prmInfo.Offset = New PointF(p1_2.X - Me._P1.X, 0)
                ' A line end can go anywhere on the page, so it is clamped on all four sides
                ' instead of just the side it moves toward.
                Case Enum移動種別.始点
                    Dim p1_2 As PointF = YorokuCommon.GridHosei(pt1, prmGridSize)
                    If p1_2.X < Me.MyEntities.Space.Left Then
                        p1_2 = New PointF(Me.MyEntities.Space.Left, p1_2.Y)
                    End If
                    If p1_2.X > 210 - Me.MyEntities.Space.Right Then
                        p1_2 = New PointF(210 - Me.MyEntities.Space.Right, p1_2.Y)
                    End If
                    If p1_2.Y < Me.MyEntities.Space.Top Then
                        p1_2 = New PointF(p1_2.X, Me.MyEntities.Space.Top)
                    End If
                    If p1_2.Y > 297 - Me.MyEntities.Space.Bottom Then
                        p1_2 = New PointF(p1_2.X, 297 - Me.MyEntities.Space.Bottom)
                    End If
                    prmInfo.Offset = New PointF(p1_2.X - Me._P1.X, p1_2.Y - Me._P1.Y)
                Case Enum移動種別.終点
                    Dim p2_2 As PointF = YorokuCommon.GridHosei(pt2, prmGridSize)
                    If p2_2.X < Me.MyEntities.Space.Left Then
                        p2_2 = New PointF(Me.MyEntities.Space.Left, p2_2.Y)
                    End If
                    If p2_2.X > 210 - Me.MyEntities.Space.Right Then
                        p2_2 = New PointF(210 - Me.MyEntities.Space.Right, p2_2.Y)
                    End If
                    If p2_2.Y < Me.MyEntities.Space.Top Then
                        p2_2 = New PointF(p2_2.X, Me.MyEntities.Space.Top)
                    End If
                    If p2_2.Y > 297 - Me.MyEntities.Space.Bottom Then
                        p2_2 = New PointF(p2_2.X, 297 - Me.MyEntities.Space.Bottom)
                    End If
                    prmInfo.Offset = New PointF(p2_2.X - Me._P2.X, p2_2.Y - Me._P2.Y)
            End Select

            LocationOffset(prmInfo, pt1, pt2)

            ' After a resize, every shape except a line must keep P1 left of and above P2, with
            ' each side at least one grid step. A whole-body move cannot change the size, so it is
            ' not checked.
            If Me.Type <> Enum図形種別.線 AndAlso prmInfo.移動種別 <> Enum移動種別.移動 Then
                If pt1.X > pt2.X Then
                    Return False
                End If
                If Math.Abs(pt1.X - pt2.X) < prmGridSize Then
                    Return False
                End If
                If pt1.Y > pt2.Y Then
                    Return False
                End If
                If Math.Abs(pt1.Y - pt2.Y) < prmGridSize Then
                    Return False
                End If
            End If

            ' For tables and labels, Complete puts the resize into the outer row or column. That
            ' row or column must still be at least one grid step. Example: grid 5, ColWidth(0) 6,
            ' dragging the left edge +2 leaves 4, so the move is refused.
            If Me.Type = Enum図形種別.表 OrElse Me.Type = Enum図形種別.ラベル Then
                Select Case prmInfo.移動種別
                    Case Enum移動種別.左上, Enum移動種別.左, Enum移動種別.左下
                        If (Me.ColWidth(0) - prmInfo.Offset.X) < prmGridSize Then
                            Return False
                        End If
                    Case Enum移動種別.右上, Enum移動種別.右, Enum移動種別.右下
                        If (Me.ColWidth(Me.ColWidth.Count - 1) + prmInfo.Offset.X) < prmGridSize Then
                            Return False
                        End If
                End Select
                Select Case prmInfo.移動種別
                    Case Enum移動種別.左上, Enum移動種別.上, Enum移動種別.右上
                        If (Me.RowHeight(0) - prmInfo.Offset.Y) < prmGridSize Then
                            Return False
                        End If
                    Case Enum移動種別.左下, Enum移動種別.下, Enum移動種別.右下
                        If (Me.RowHeight(Me.RowHeight.Count - 1) + prmInfo.Offset.Y) < prmGridSize Then
                            Return False
                        End If
                End Select
            End If
        Else
            ' From is the top of row Row−1, Target is the boundary being dragged, and To is the
            ' bottom of row Row. Example with heights 5, 6, 7 and Row 2: From = P1.Y + 5, Target =
            ' P1.Y + 11, To = P1.Y + 18. The snapped boundary must stay strictly between From and
            ' To, so neither neighbouring row drops to zero height.
            If prmInfo.移動種別 = Enum移動種別.行 Then
                Dim sngFrom As Single
                Dim sngTarget As Single
                Dim sngTo As Single

                sngFrom = Me._P1.Y
                sngTarget = Me._P1.Y
                sngTo = Me._P1.Y
                For intIndex As Integer = 0 To prmInfo.Row - 2
                    sngFrom += Me.RowHeight(intIndex)
                    sngTarget += Me.RowHeight(intIndex)
                    sngTo += Me.RowHeight(intIndex)
                Next
                sngTarget += Me.RowHeight(prmInfo.Row - 1)
                sngTo += Me.RowHeight(prmInfo.Row - 1) + Me.RowHeight(prmInfo.Row)

                Dim p As PointF = YorokuCommon.GridHosei(New PointF(0, sngTarget + prmInfo.Offset.Y), prmGridSize)
                If p.Y <= sngFrom OrElse p.Y >= sngTo Then
                    Return False
                End If
                prmInfo.Offset = New PointF(0, p.Y - sngTarget)
            Else
                ' The column version, using ColWidth and x. The snapped boundary must fall
                ' strictly inside the two columns next to Col.
                Dim sngFrom As Single
                Dim sngTarget As Single
                Dim sngTo As Single

                sngFrom = Me._P1.X
                sngTarget = Me._P1.X
                sngTo = Me._P1.X
                For intIndex As Integer = 0 To prmInfo.Col - 2
                    sngFrom += Me.ColWidth(intIndex)
                    sngTarget += Me.ColWidth(intIndex)
                    sngTo += Me.ColWidth(intIndex)
                Next
                sngTarget += Me.ColWidth(prmInfo.Col - 1)
                sngTo += Me.ColWidth(prmInfo.Col - 1) + Me.ColWidth(prmInfo.Col)

                Dim p As PointF = YorokuCommon.GridHosei(New PointF(sngTarget + prmInfo.Offset.X, 0), prmGridSize)
                If p.X <= sngFrom OrElse p.X >= sngTo Then
                    Return False
                End If
                prmInfo.Offset = New PointF(p.X - sngTarget, 0)
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Maps a draw style to a colour. prmFill and prmMain matter only for 選択: the outline is
    ''' magenta, the main fill yellow and any other fill light blue. ハイライト is cyan either way.
    ''' </summary>
    Public Shared Function GetColor(ByVal prmStyle As Enum作図スタイル, Optional prmFill As Boolean = False, Optional prmMain As Boolean = True) As Color
        Dim co1 As Color = Color.Empty

        Select Case prmStyle
            Case Enum作図スタイル.通常
                co1 = Color.Black
            Case Enum作図スタイル.ハイライト
                If prmFill = False Then
                    co1 = Color.Cyan
                Else
                    co1 = Color.Cyan
                End If
            Case Enum作図スタイル.ドラッグ
                co1 = Color.Red
            Case Enum作図スタイル.コピー
                co1 = Color.Blue
            Case Enum作図スタイル.選択
                If prmFill = False Then
                    co1 = Color.Magenta
                Else
                    If prmMain Then
                        co1 = Color.Yellow
                    Else
                        co1 = Color.LightBlue
                    End If
                End If
        End Select

        Return co1
    End Function

    ''' <summary>
    ''' Adds one Entity node under prmParent. The points are written as Left, Top, Right and Bottom,
    ''' so loading them back through those setters marks both points as present. Tables and labels
    ''' also write their grid, taking the counts from Cells, so Cells must exist. CellString comes
    ''' after the counts and size lists because its setter needs them.
    ''' </summary>
    Public Sub SaveXML(xml As YorokuXml, prmParent As Xml.XmlNode)
        Dim xmlNode As Xml.XmlNode = xml.WriteTag(prmParent, "Entity")
        xml.WriteProperty(xmlNode, "Type", Me.Type)
        xml.WriteProperty(xmlNode, "Left", Me.Left)
        xml.WriteProperty(xmlNode, "Top", Me.Top)
        xml.WriteProperty(xmlNode, "Right", Me.Right)
        xml.WriteProperty(xmlNode, "Bottom", Me.Bottom)
        xml.WriteProperty(xmlNode, "Transparent", Me.Transparent)
        xml.WriteProperty(xmlNode, "DisplayNyugaku", Me.DisplayNyugaku)
        xml.WriteProperty(xmlNode, "DisplayHenNyugaku", Me.DisplayHenNyugaku)
        xml.WriteProperty(xmlNode, "KeisenString", Me.KeisenString)
        If Me.Type = Enum図形種別.表 OrElse Me.Type = Enum図形種別.ラベル Then
            xml.WriteProperty(xmlNode, "RowCount", Me.Cells.RowCount)
            xml.WriteProperty(xmlNode, "ColCount", Me.Cells.ColCount)
            xml.WriteProperty(xmlNode, "RowHeightString", Me.RowHeightString)
            xml.WriteProperty(xmlNode, "ColWidthString", Me.ColWidthString)
            xml.WriteProperty(xmlNode, "CellString", Me.CellString)
        End If
    End Sub

End Class
