' Edits the border lines of the selected shape: either a rectangle entity's own Keisen, or the
' cells of a table-like entity inside the first selection's row and column range. Radio buttons
' rdbLineType0..8 pick the current line style. Check boxes chkPlace1..8 stand for left, top,
' right, bottom, inner horizontal, inner vertical and the two diagonals. Each box's Tag holds that
' edge's line style, and the box is checked when its Tag equals the current style. Setting
' Selections loads the tags and picks a style; user clicks rewrite the tags, and
' UpdateSelectedEntity then writes them back with an undo entry and a preview redraw.
Option Compare Text

Public Class KeisenStyleBox

    Private _Selections As SelectionList = Nothing
    <System.ComponentModel.Browsable(False)> _
    Public Property Selections() As SelectionList
        Get
            Return _Selections
        End Get
        Set(ByVal Value As SelectionList)
            ' Nothing is ignored and the previous selection stays. Otherwise Item(0) must exist,
            ' because every read below uses the first selection only.
            If Value Is Nothing Then Return

            _Selections = Value

            ' Raised so that the CheckedChanged handlers fired by the assignments below do not
            ' treat them as user edits and call UpdateSelectedEntity.
            _LoadFlag = True

            rdbLineType1.Checked = True
            chkPlace5.Visible = True
            chkPlace6.Visible = True
            btnInside.Visible = True

            '四角でのプロパティ設定なら、罫線をセットする
            If _Selections.Item(0).Entity.Type = Entity.Enum図形種別.四角 Then
                ' SetKeisenStyle must run before the SetKeisenTag calls. SetKeisenTag compares
                ' each edge against the style that GetLineStyle reads from the radio button chosen
                ' here.
                SetKeisenStyle(_Selections.Item(0).Entity.Keisen.Left, _
                               _Selections.Item(0).Entity.Keisen.Top, _
                               _Selections.Item(0).Entity.Keisen.Right, _
                               _Selections.Item(0).Entity.Keisen.Bottom, _
                               _Selections.Item(0).Entity.Keisen.LeftTopToRightBottom, _
                               _Selections.Item(0).Entity.Keisen.RightTopToLeftBottom)

                '内側罫線は使用しない
                chkPlace5.Visible = False
                chkPlace6.Visible = False
                btnInside.Visible = False

                SetKeisenTag(_Selections.Item(0).Entity.Keisen.Left, chkPlace1)
                SetKeisenTag(_Selections.Item(0).Entity.Keisen.Top, chkPlace2)
                SetKeisenTag(_Selections.Item(0).Entity.Keisen.Right, chkPlace3)
                SetKeisenTag(_Selections.Item(0).Entity.Keisen.Bottom, chkPlace4)
                SetKeisenTag(_Selections.Item(0).Entity.Keisen.LeftTopToRightBottom, chkPlace7)
                SetKeisenTag(_Selections.Item(0).Entity.Keisen.RightTopToLeftBottom, chkPlace8)
            Else
                Dim i As Integer, j As Integer, minRow As Integer, maxRow As Integer

                ' Inner horizontal lines need at least two rows, and inner vertical lines need at
                ' least two columns. btnInside is hidden only when neither is available.
                If _Selections.Item(0).Rows = 1 Then chkPlace5.Visible = False
                If _Selections.Item(0).Cols = 1 Then chkPlace6.Visible = False
                If chkPlace5.Visible = False AndAlso chkPlace6.Visible = False Then btnInside.Visible = False

                minRow = _Selections.Item(0).MinRow
                maxRow = _Selections.Item(0).MaxRow
                i = _Selections.Item(0).MinCol
                j = _Selections.Item(0).MaxCol

                ' Each outer edge is read from a cell on that edge: left and top from the top-left
                ' cell, right from the top-right cell, and bottom from the bottom-left cell. The
                ' inner lines come from the top-left cell's Bottom and Right. For example, with
                ' rows 2..4 and cols 1..3, right is read from Cells(2,3) and bottom from
                ' Cells(4,1).
                SetKeisenStyle(_Selections.Item(0).Entity.Cells(minRow, i).Keisen.Left, _
                               _Selections.Item(0).Entity.Cells(minRow, i).Keisen.Top, _
                               _Selections.Item(0).Entity.Cells(minRow, j).Keisen.Right, _
                               _Selections.Item(0).Entity.Cells(maxRow, i).Keisen.Bottom, _
                               _Selections.Item(0).Entity.Cells(minRow, i).Keisen.LeftTopToRightBottom, _
                               _Selections.Item(0).Entity.Cells(minRow, i).Keisen.RightTopToLeftBottom, _
                               _Selections.Item(0).Entity.Cells(minRow, i).Keisen.Bottom, _
                               _Selections.Item(0).Entity.Cells(minRow, i).Keisen.Right)

                SetKeisenTag(_Selections.Item(0).Entity.Cells(minRow, i).Keisen.Left, chkPlace1)
                SetKeisenTag(_Selections.Item(0).Entity.Cells(minRow, i).Keisen.Top, chkPlace2)
                SetKeisenTag(_Selections.Item(0).Entity.Cells(minRow, j).Keisen.Right, chkPlace3)
                SetKeisenTag(_Selections.Item(0).Entity.Cells(maxRow, i).Keisen.Bottom, chkPlace4)
                SetKeisenTag(_Selections.Item(0).Entity.Cells(minRow, i).Keisen.Bottom, chkPlace5)
                SetKeisenTag(_Selections.Item(0).Entity.Cells(minRow, i).Keisen.Right, chkPlace6)
                SetKeisenTag(_Selections.Item(0).Entity.Cells(minRow, i).Keisen.LeftTopToRightBottom, chkPlace7)
                SetKeisenTag(_Selections.Item(0).Entity.Cells(minRow, i).Keisen.RightTopToLeftBottom, chkPlace8)
            End If

            _LoadFlag = False
        End Set
    End Property

#Region "罫線選択変更"
    Private Sub rdbLineType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLineType0.CheckedChanged, rdbLineType1.CheckedChanged, rdbLineType2.CheckedChanged, rdbLineType3.CheckedChanged, rdbLineType4.CheckedChanged, rdbLineType5.CheckedChanged, rdbLineType6.CheckedChanged, rdbLineType7.CheckedChanged, rdbLineType8.CheckedChanged

        Dim i As Integer, j As YorokuKeisen.Enum線種, chk As CheckBox

        If _LoadFlag Then Exit Sub

        ' Every box that already has a Tag is rechecked against the new style. _LoadFlag is held
        ' during this so chkPlace_CheckedChanged does not write back. Boxes without a Tag are left
        ' alone, and Controls.Find(...)(0) throws if a box of that name is missing.
        j = GetLineStyle()

        For i = 1 To 8
            chk = CType(Controls.Find("chkPlace" & i.ToString(), True)(0), CheckBox)

            If Not chk.Tag Is Nothing Then
                _LoadFlag = True
                If CType(chk.Tag, YorokuKeisen.Enum線種) <> j Then
                    chk.Checked = False
                Else
                    chk.Checked = True
                End If
                _LoadFlag = False
            End If
        Next
    End Sub

    Private Sub chkPlace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPlace1.CheckedChanged, chkPlace2.CheckedChanged, chkPlace3.CheckedChanged, chkPlace4.CheckedChanged, chkPlace5.CheckedChanged, chkPlace6.CheckedChanged, chkPlace7.CheckedChanged, chkPlace8.CheckedChanged

        If _LoadFlag Then Exit Sub

        Dim chk As YorokuCheckBox = CType(sender, YorokuCheckBox)
        Dim j As YorokuKeisen.Enum線種 = GetLineStyle()

        ' Unchecking normally clears the edge to なし. The exception is a box whose Tag differs from
        ' a current style other than なし: that box is checked again without a write-back and takes
        ' the current style through j. Checking a box always stores the current style.
        If chk.Checked = False Then
            '現在選択されている罫線が異なる場合
            '選択スタイルが「無し」また同じ罫線スタイルの場合は「無い」にする

            If CType(chk.Tag, YorokuKeisen.Enum線種) <> j AndAlso j <> YorokuKeisen.Enum線種.なし Then
                _LoadFlag = True
                chk.Checked = True
                _LoadFlag = False
            Else
                j = YorokuKeisen.Enum線種.なし
            End If
        End If

        ' The Tag is what GetKeisenInfo and UpdateSelectedEntity read, so it must be set before
        ' the write-back.
        chk.Tag = j

        UpdateSelectedEntity()
    End Sub

    Private Sub btnOutside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutside.Click
        Dim j As YorokuKeisen.Enum線種 = GetLineStyle()

        ' The flag is held so that each SetKeisenTag change to Checked does not trigger its own
        ' write-back; a single UpdateSelectedEntity follows instead.
        _LoadFlag = True
            SetKeisenTag(j, chkPlace1)
            SetKeisenTag(j, chkPlace2)
            SetKeisenTag(j, chkPlace3)
            SetKeisenTag(j, chkPlace4)
        _LoadFlag = False

        UpdateSelectedEntity()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as btnOutside, but for boxes 5 and 6. Their values reach only table
    ''' cells, because GetKeisenInfo does not read them.
    ''' </summary>
    Private Sub btnInside_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInside.Click
        Dim j As YorokuKeisen.Enum線種 = GetLineStyle()

        _LoadFlag = True
            SetKeisenTag(j, chkPlace5)
            SetKeisenTag(j, chkPlace6)
        _LoadFlag = False

        UpdateSelectedEntity()
    End Sub

    Private Sub SetKeisenTag(ByVal prmLineStyle As YorokuKeisen.Enum線種, ByVal chk As YorokuCheckBox)
        Dim j As YorokuKeisen.Enum線種 = GetLineStyle()

        ' The box is checked only when the given style matches the current radio selection. The
        ' style is always stored in Tag, so Tag holds the edge value even while the box shows
        ' unchecked.
        If prmLineStyle = j Then
            chk.Checked = True
        Else
            chk.Checked = False
        End If

        chk.Tag = prmLineStyle
    End Sub

    ''' <summary>
    ''' Builds a rectangle's border set from the outer and diagonal tags. Boxes 5 and 6 are skipped
    ''' because a rectangle hides them.
    ''' </summary>
    Private Function GetKeisenInfo() As YorokuKeisen
        Dim Kei As YorokuKeisen = New YorokuKeisen()

        Kei.Left = chkPlace1.Tag
        Kei.Top = chkPlace2.Tag
        Kei.Right = chkPlace3.Tag
        Kei.Bottom = chkPlace4.Tag
        Kei.LeftTopToRightBottom = chkPlace7.Tag
        Kei.RightTopToLeftBottom = chkPlace8.Tag

        Return Kei
    End Function

    Private Function GetLineStyle() As YorokuKeisen.Enum線種
        Dim i As Integer, rdb As YorokuLineStyleButton

        ' Returns the LineStyle of the first checked button from rdbLineType0 to rdbLineType8, or
        ' なし when none is checked.
        For i = 0 To 8
            rdb = CType(Controls.Find("rdbLineType" & i.ToString(), True)(0), YorokuLineStyleButton)

            If rdb.Checked Then
                Return rdb.LineStyle
            End If
        Next

        Return YorokuKeisen.Enum線種.なし
    End Function

    Private Sub UpdateSelectedEntity()
        '選択されたすべてのエンティティの上書きを行う
        Dim selItem As SelectedItem

        'Undo用のバッファを取得し、現在の情報をコピーする
        Dim undoBuffer As YorokuUndoRedoBuffer = Selections.Item(0).Entity.MyEntities.UndoRedoManager.GetBuffer()
        ' The first selection's entity is copied, and the copy becomes that selection's entity.
        ' The edits below therefore land on the copy, not on the object registered first with the
        ' undo buffer.
        Dim undoEntity As Entity = New Entity(Selections.Item(0).Entity.MyEntities)
        undoEntity.Copy(Selections.Item(0).Entity)
        undoBuffer.Add(Selections.Item(0).Entity, undoEntity, YorokuUndoRedoBuffer.Enum編集内容.その他)

        '変更後エンティティ保存
        Selections.Item(0).Entity = undoEntity

        If _Selections(0).Entity.Type = Entity.Enum図形種別.四角 Then
            '選択エンティティが四角なら罫線だけを変更する
            Dim Kei As YorokuKeisen = GetKeisenInfo()

            ' Each selected rectangle gets its own new YorokuKeisen built from the same Kei, so no
            ' two entities share one instance.
            For Each selItem In Selections
                selItem.Entity.Keisen = New YorokuKeisen(Kei)
            Next
        Else
            '選択されている箇所だけの罫線変更を行う
            Dim x As Integer, y As Integer, minColNo As Integer, maxColNo As Integer, minRowNo As Integer, maxRowNo As Integer

            ' Each outer edge is written on both sides: on the cell inside the range, and on its
            ' neighbour across the edge unless the range touches the table border. For example,
            ' with rows 2..3 and cols 0..1, the top loop sets Top on Cells(2,0) and Cells(2,1) and
            ' Bottom on Cells(1,0) and Cells(1,1). The left loop has no neighbour because minColNo
            ' is 0.
            minRowNo = _Selections(0).MinRow
            maxRowNo = _Selections(0).MaxRow
            minColNo = _Selections(0).MinCol
            maxColNo = _Selections(0).MaxCol

            For y = minRowNo To maxRowNo
                _Selections(0).Entity.Cells(y, minColNo).Keisen.Left = chkPlace1.Tag

                If minColNo <> 0 Then _Selections(0).Entity.Cells(y, minColNo - 1).Keisen.Right = chkPlace1.Tag
            Next

            For x = minColNo To maxColNo
                _Selections(0).Entity.Cells(minRowNo, x).Keisen.Top = chkPlace2.Tag

                If minRowNo <> 0 Then _Selections(0).Entity.Cells(minRowNo - 1, x).Keisen.Bottom = chkPlace2.Tag
            Next

            For y = minRowNo To maxRowNo
                _Selections(0).Entity.Cells(y, maxColNo).Keisen.Right = chkPlace3.Tag

                If maxColNo <> _Selections(0).Entity.Cells.ColCount - 1 Then _Selections(0).Entity.Cells(y, maxColNo + 1).Keisen.Left = chkPlace3.Tag
            Next

            For x = minColNo To maxColNo
                _Selections(0).Entity.Cells(maxRowNo, x).Keisen.Bottom = chkPlace4.Tag

                If maxRowNo <> Selections(0).Entity.Cells.RowCount - 1 Then _Selections(0).Entity.Cells(maxRowNo + 1, x).Keisen.Top = chkPlace4.Tag
            Next

            ' Each inner horizontal boundary is written on both cells: Bottom of row y and Top of
            ' row y+1. With one row the box is hidden and the loop would be empty anyway.
            If chkPlace5.Visible Then
                '内線は単体でOKにしておく。（内線まで常に変更する）
                For x = minColNo To maxColNo
                    For y = minRowNo To maxRowNo - 1
                        _Selections(0).Entity.Cells(y, x).Keisen.Bottom = chkPlace5.Tag
                        _Selections(0).Entity.Cells(y + 1, x).Keisen.Top = chkPlace5.Tag
                    Next
                Next
            End If

            ' Each inner vertical boundary is written on both cells: Right of column x and Left of
            ' column x+1.
            If chkPlace6.Visible Then
                '内線は単体でOKにしておく。（内線まで常に変更する）
                For y = minRowNo To maxRowNo
                    For x = minColNo To maxColNo - 1
                        _Selections(0).Entity.Cells(y, x).Keisen.Right = chkPlace6.Tag
                        _Selections(0).Entity.Cells(y, x + 1).Keisen.Left = chkPlace6.Tag
                    Next
                Next
            End If

            ' Diagonals belong to a single cell, so every cell in the range gets both.
            For y = minRowNo To maxRowNo
                For x = minColNo To maxColNo
                    _Selections(0).Entity.Cells(y, x).Keisen.LeftTopToRightBottom = chkPlace7.Tag
                    _Selections(0).Entity.Cells(y, x).Keisen.RightTopToLeftBottom = chkPlace8.Tag
                Next
            Next
        End If

        Preview.Redraw()
        _Selections(0).Entity.MyEntities.UndoRedoManager.Notify()
    End Sub

#End Region

    ''' <summary>
    ''' Checks the first button among rdbLineType1..8 whose LineStyle matches any of the given
    ''' styles, so priority follows button order, not argument order. For example, if Left matches
    ''' button 5 and Top matches button 2, button 2 is checked. With no match rdbLineType0 is
    ''' checked, and that button is never compared here.
    ''' </summary>
    Private Sub SetKeisenStyle(ByVal ParamArray style() As YorokuKeisen.Enum線種)
        Dim i As Integer, rdb As YorokuLineStyleButton

        For i = 1 To 8
            rdb = CType(Controls.Find("rdbLineType" & i.ToString(), True)(0), YorokuLineStyleButton)

            For Each st As YorokuKeisen.Enum線種 In style
                If rdb.LineStyle = st Then
                    rdb.Checked = True
                    Exit Sub
                End If
            Next
        Next

        rdbLineType0.Checked = True
    End Sub

    ''' <summary>
    ''' This panel is redrawn after every write-back, so it must be assigned before the user edits
    ''' anything.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property Preview() As YorokuPreviewPanel
    ''' <summary>
    ''' True while this control sets check boxes or radio buttons itself. Both CheckedChanged
    ''' handlers return early while it is set.
    ''' </summary>
    Private _LoadFlag As Boolean = False
End Class
