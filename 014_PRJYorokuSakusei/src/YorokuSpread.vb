' Grid control that shows a list of data objects as editable rows below two locked header rows,
' driven by a list of column definitions. Callers register columns with DefineColumn in display
' order, then call Initialize, then SetData. The ColumnList index must match the sheet column
' index, because every handler looks entries up by column number. SetData reads each object's
' properties by reflection and keeps the loaded values in cell tags and the object in the row tag;
' IsModified compares against those tags and SaveData writes back into the objects. Column 1 acts
' as a per-row check box that locks or unlocks the enabled columns from index 2 on, and the
' editor's context menu adds clear and an Excel paste.
Option Compare Text
Imports System.Collections.Generic

Public Class YorokuSpread
    Inherits FarPoint.Win.Spread.FpSpread

    Private ColumnList As List(Of YorokuColumnType) = New List(Of YorokuColumnType)
    ''' <summary>
    ''' Built by SetContextMenu and attached to each text editor as it opens. It stays Nothing until
    ''' SetContextMenu runs.
    ''' </summary>
    Private _ContextMenu As ContextMenuStrip = Nothing
    ''' <summary>
    ''' Chooses the branch in OnClipboardPasting. It is True only during ContextMenuExcel's direct
    ''' call, so an ordinary Ctrl+V takes the standard path.
    ''' </summary>
    Private _ExcelPaste As Boolean = False
    Private _OriginalPasteString As String = String.Empty
    Private _OriginalStringSet As Boolean = False

    Protected Overrides Sub OnEditModeOn(ByVal e As System.EventArgs)
        ' After the base opens the editor, a general editor is tinted light yellow, given a top
        ' margin and the custom menu. Other editor types are left as they are.
        MyBase.OnEditModeOn(e)
        If TypeOf Me.EditingControl Is FarPoint.Win.Spread.CellType.GeneralEditor Then
            Dim editor As FarPoint.Win.Spread.CellType.GeneralEditor
            editor = CType(Me.EditingControl, FarPoint.Win.Spread.CellType.GeneralEditor)
            editor.BackColor = Color.FromArgb(255, 255, 128)
            editor.MarginTop = 4
            editor.ContextMenuStrip = _ContextMenu
        End If
    End Sub

    Protected Overrides Sub OnLeaveCell(ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs)
        MyBase.OnLeaveCell(e)

        ' Check box cells get the same yellow tint as open editors while they are current. The
        ' cell being left is reset to the default color and the target cell is tinted. Both
        ' look-ups index ColumnList by column, so it needs an entry for each column.
        If ColumnList(e.Column).ColumnType = YorokuColumnType.Enum列タイプ.チェックボックス Then
            Me.ActiveSheet.Cells(e.Row, e.Column).BackColor = Color.Empty
        End If
        If ColumnList(e.NewColumn).ColumnType = YorokuColumnType.Enum列タイプ.チェックボックス Then
            Me.ActiveSheet.Cells(e.NewRow, e.NewColumn).BackColor = Color.FromArgb(255, 255, 128)
        End If
    End Sub

    Protected Overrides Sub OnButtonClicked(ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        MyBase.OnButtonClicked(e)

        ' Column 1 is the row's enable flag. Checking it unlocks the enabled columns from index 2
        ' on and restores their color; unchecking locks them, removes them from tabbing and grays
        ' them. Columns 0 and 1 and disabled columns are not touched. SetData applies the same
        ' rule when loading.
        If e.Column = 1 Then
            If CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value) Then
                For i As Integer = 2 To Me.ActiveSheet.ColumnCount - 1
                    If ColumnList(i).Enabled = True Then
                        ActiveSheet.Cells(e.Row, i).Locked = False
                        ActiveSheet.Cells(e.Row, i).TabStop = True
                        ActiveSheet.Cells(e.Row, i).BackColor = Color.Empty
                    End If
                Next
            Else
                For i As Integer = 2 To Me.ActiveSheet.ColumnCount - 1
                    If ColumnList(i).Enabled = True Then
                        ActiveSheet.Cells(e.Row, i).Locked = True
                        ActiveSheet.Cells(e.Row, i).TabStop = False
                        ActiveSheet.Cells(e.Row, i).BackColor = Color.LightGray
                    End If
                Next
            End If
        End If
    End Sub

    Protected Overrides Sub OnCellClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        MyBase.OnCellClick(e)
    End Sub

    Private Sub ContextMenuCut(ByVal sender As Object, ByVal e As EventArgs)
        ' Cut, copy and paste send the standard shortcut to the focused control, so the open
        ' editor carries out the clipboard operation itself.
        System.Windows.Forms.SendKeys.SendWait("^x")
    End Sub

    Private Sub ContextMenuCopy(ByVal sender As Object, ByVal e As EventArgs)
        System.Windows.Forms.SendKeys.SendWait("^c")
    End Sub

    Private Sub ContextMenuPaste(ByVal sender As Object, ByVal e As EventArgs)
        ' Clearing the flag sends the resulting Ctrl+V through the standard paste branch.
        _ExcelPaste = False
        System.Windows.Forms.SendKeys.SendWait("^v")
    End Sub

    Private Sub ContextMenuClear(ByVal sender As Object, ByVal e As EventArgs)
        ' Only the text of an editor that has focus is emptied. With no open or focused editor
        ' nothing happens.
        If Not EditingControl Is Nothing AndAlso EditingControl.Focused Then
            EditingControl.Text = String.Empty
        End If
    End Sub

    Private Sub ContextMenuExcel(ByVal sender As Object, ByVal e As EventArgs)
        ' Runs the paste logic directly with fresh arguments while the flag is set, then resets
        ' the flag so later pastes are ordinary again.
        _ExcelPaste = True
        Dim pasteevent As New FarPoint.Win.Spread.ClipboardPastingEventArgs
        OnClipboardPasting(pasteevent)
        _ExcelPaste = False
    End Sub

    Protected Overrides Sub OnClipboardPasting(ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs)
        '6/10追加 ExcelのデータをSpreadに貼り付ける
        If Clipboard.ContainsText = False Then
            ' Clipboard content without text is ignored by marking the event handled.
            e.Handled = True
            Exit Sub
        End If

        ' Pasting starts at the active cell. When that cell is in the header rows, the method
        ' returns without calling the base handler or marking the event handled.
        Dim r As Integer = ActiveSheet.ActiveRowIndex
        Dim c As Integer = ActiveSheet.ActiveColumnIndex

        'フリーズ行範囲は編集不可
        If r < ActiveSheet.FrozenRowCount Then Exit Sub

        '6/7ファイルに保存するとき改行コードが2つ付くのを回避する処理
        Dim str As String = Clipboard.GetText
        ' When the text is longer than two characters and ends in CRLF, everything from the last
        ' CRLF on is dropped. For example, "12" followed by CRLF becomes "12". Text of two
        ' characters or fewer is kept as is.
        If str.Length > 2 Then
            If str.Substring(str.Length - 2, 2) = vbCrLf Then
                str = str.Substring(0, str.LastIndexOf(vbCrLf))
            End If
        End If
        ' Each array in the result is treated below as one row of cell values, read left to right.
        Dim list As List(Of String()) = ComShare.clsUtil.PasteTextHenkanEx(str)

        '6/10追加 Excelから貼り付けでないなら通常の貼り付け(Ctrl + v)と同様の処理
        If _ExcelPaste = False Then
            '標準の貼り付け処理を実行する
            MyBase.OnClipboardPasting(e)

        Else

            '6/10 リストが0ならイベント終了
            If list.Count = 0 Then
                e.Handled = True
                Exit Sub
            End If

            '以降はExcelから貼り付けの場合

            Dim clip_r As Integer = c
            Dim c_end As Boolean = False

            For index As Integer = 0 To list.Count - 1

                Dim clip_row() As String = list(index)

                ' Rows past the sheet's last row are dropped, and values past the last column are
                ' dropped within a row. No rows or columns are added.
                If r > ActiveSheet.RowCount - 1 Then
                    '最終行よりも下の領域に張り付かない
                    Exit For
                End If
                For clip_c As Integer = 0 To clip_row.Length - 1
                    If c > ActiveSheet.ColumnCount - 1 Then
                        Exit For
                    End If
                    ' An empty value leaves the target cell unchanged but still advances the
                    ' column, so later values keep their positions.
                    If clip_row(clip_c).Length = 0 Then
                        'Excelからブランク設定の場合はスルー
                    Else
                        ' Locked cells are skipped. Text cells take the string as is. Any other
                        ' cell type, such as a check box, becomes True only for "1" and False for
                        ' everything else.
                        If ActiveSheet.Cells(r, c).Locked = False Then
                            If TypeOf (ActiveSheet.Cells(r, c).CellType) Is FarPoint.Win.Spread.CellType.TextCellType Then
                                ActiveSheet.Cells(r, c).Value = clip_row(clip_c)
                            Else
                                If clip_row(clip_c) = "1" Then
                                    ActiveSheet.Cells(r, c).Value = True
                                Else
                                    ActiveSheet.Cells(r, c).Value = False
                                End If
                            End If
                        End If
                    End If
                    c = c + 1
                Next
                r = r + 1
                c = clip_r
            Next
            ' The active cell ends on the row after the last pasted one, clamped to the last row,
            ' in the starting column. For example, pasting two rows at row 2, column 3 on a
            ' five-row sheet leaves row 4, column 3 active.
            If r > ActiveSheet.RowCount - 1 Then
                r = ActiveSheet.RowCount - 1
            End If
            ActiveSheet.SetActiveCell(r, c)

            e.Handled = True
            Exit Sub
        End If

    End Sub

    Public Sub DefineColumn(ByVal prmType As YorokuColumnType, _
                            Optional ByVal blnClear As Boolean = False)
        ' Columns are appended in call order, so call order defines the column index. Passing
        ' blnClear True starts a new list. Every column must be defined before Initialize, which
        ' sizes the sheet from this list.
        If blnClear = True Then
            ColumnList.Clear()
        End If
        ColumnList.Add(prmType)
    End Sub

    Public Sub Initialize()
        Me.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.BorderStyle = BorderStyle.FixedSingle
        Me.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        ' Permanent edit mode is set here, before SetContextMenu runs at the end, so the full edit
        ' menu with the Excel paste item is built.
        Me.EditModePermanent = True
        Me.AllowUserZoom = False

        Me.ActiveSheet.RowHeader.Visible = False
        Me.ActiveSheet.ColumnHeader.Visible = False

        Me.ActiveSheet.GrayAreaBackColor = Color.FromArgb(237, 237, 237)
        ' Only the two header rows exist at first, and both are frozen. SetData inserts data rows
        ' after them, and the other methods treat rows from FrozenRowCount on as data.
        Me.ActiveSheet.RowCount = 2
        Me.ActiveSheet.FrozenRowCount = 2
        Me.ActiveSheet.ColumnCount = ColumnList.Count

        'リターンキーでカラム移動
        Dim im As New FarPoint.Win.Spread.InputMap
        ' Enter moves to the next column and wraps to the next row, both when a child such as the
        ' editor has focus and when the grid itself has it.
        im = Me.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        im = Me.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)

        Me.ActiveSheet.Rows(0).Height = 22
        Me.ActiveSheet.Rows(1).Height = 22

        For i As Integer = 0 To ColumnList.Count - 1
            Me.ActiveSheet.Columns(i).Width = ColumnList(i).Width
        Next

        'フリーズ行
        Dim cellType As FarPoint.Win.Spread.CellType.TextCellType

        ' Header rows get a wrapping multiline text type and centered text. They are locked,
        ' skipped by Tab and given a fixed background color.
        For r As Integer = 0 To 1
            '入力エリアをWordWrap
            cellType = New FarPoint.Win.Spread.CellType.TextCellType()
            cellType.WordWrap = True
            cellType.Multiline = True

            Me.ActiveSheet.Rows(r).Font = New Font("ＭＳ ゴシック", 9.75)
            Me.ActiveSheet.Rows(r).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            Me.ActiveSheet.Rows(r).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            Me.ActiveSheet.Rows(r).CellType = cellType
            Me.ActiveSheet.Rows(r).TabStop = False
            Me.ActiveSheet.Rows(r).Locked = True
            Me.ActiveSheet.Rows(r).ForeColor = Color.Black
            Me.ActiveSheet.Rows(r).BackColor = Color.FromArgb(209, 185, 139)
        Next
        For c As Integer = 0 To ColumnList.Count - 1
            Me.ActiveSheet.Cells(0, c).Border = New FarPoint.Win.LineBorder(System.Drawing.Color.Black, 1)
            Me.ActiveSheet.Cells(1, c).Border = New FarPoint.Win.LineBorder(System.Drawing.Color.Black, 1)
        Next

        SetContextMenu(True)
    End Sub

    Public Sub SetSpreadSize(ByVal intRows As Integer)
        ' Height allows 22 pixels per data row plus the header rows, plus 2; for example, intRows
        ' 5 with two frozen rows gives 7 × 22 + 2 = 156. Width sums the column widths and adds 20
        ' unless the vertical scroll bar policy is Never, otherwise 2. The 22 matches the row
        ' heights set in Initialize and SetData.
        Dim intHeight As Integer = 0
        Dim intWidth As Integer = 0

        '高さ(※行数変更があったときはあわせてSizeを変更する必要あり)
        For i As Integer = 0 To intRows + ActiveSheet.FrozenRowCount - 1
            intHeight = intHeight + 22
        Next
        intHeight = intHeight + 2

        '幅
        For i As Integer = 0 To Me.ActiveSheet.ColumnCount - 1
            intWidth = intWidth + ActiveSheet.Columns(i).Width
        Next
        If Me.VerticalScrollBarPolicy <> FarPoint.Win.Spread.ScrollBarPolicy.Never Then
            intWidth = intWidth + 20
        Else
            intWidth = intWidth + 2
        End If

        Me.Size = New Drawing.Size(intWidth, intHeight)
    End Sub

    Public Sub SetContextMenu(ByVal blnExcel As Boolean)
        ' Each call builds a new menu. In permanent edit mode it offers cut, copy, paste, clear
        ' and, when blnExcel is True, the Excel paste; otherwise it offers only copy. The grid's
        ' own menu is removed, so the menu appears only in editors opened after this call.
        _ContextMenu = New ContextMenuStrip

        If EditModePermanent Then
            _ContextMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
            _ContextMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
            _ContextMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
            _ContextMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)

            If blnExcel Then
                _ContextMenu.Items.Add("Excelから貼り付け", Nothing, AddressOf ContextMenuExcel)
            End If
        Else
            _ContextMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        End If

        MyBase.ContextMenuStrip = Nothing
    End Sub

    Public Sub SetData(ByVal prmList As PRJ_DBAccess.LIST_BASE)
        ' New rows are inserted right after the header rows, one per list item, and filled in list
        ' order.
        Dim rowStart As Integer = ActiveSheet.FrozenRowCount
        ActiveSheet.AddRows(rowStart, prmList.Count)

        For Each listdata In prmList
            For col As Integer = 0 To ColumnList.Count - 1

                ' Enabled text columns are unlocked and tabbable, while disabled ones are grayed
                ' and locked. Each cell gets its own text type that carries the column's length
                ' limit and wrapping setting.
                Select Case ColumnList(col).ColumnType
                    Case YorokuColumnType.Enum列タイプ.テキスト
                        If ColumnList(col).Enabled = True Then
                            ActiveSheet.Cells(rowStart, col).Locked = False
                            ActiveSheet.Cells(rowStart, col).TabStop = True
                        Else
                            ActiveSheet.Cells(rowStart, col).BackColor = Color.LightGray
                            ActiveSheet.Cells(rowStart, col).Locked = True
                            ActiveSheet.Cells(rowStart, col).TabStop = False
                        End If
                        ActiveSheet.Cells(rowStart, col).ForeColor = Color.Black
                        ActiveSheet.Cells(rowStart, col).Font = New Font("ＭＳ ゴシック", 9.75)
                        ActiveSheet.Cells(rowStart, col).ImeMode = ColumnList(col).ImeMode
                        ActiveSheet.Cells(rowStart, col).HorizontalAlignment = ColumnList(col).HAlignment
                        ActiveSheet.Cells(rowStart, col).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

                        Dim cellType As FarPoint.Win.Spread.CellType.TextCellType
                        cellType = New FarPoint.Win.Spread.CellType.TextCellType()
                        cellType.MaxLength = ColumnList(col).MaxLength
                        cellType.WordWrap = ColumnList(col).Wordrap
                        cellType.Multiline = ColumnList(col).Wordrap
                        ActiveSheet.Cells(rowStart, col).CellType = cellType

                    Case YorokuColumnType.Enum列タイプ.チェックボックス
                        Dim cellType As New FarPoint.Win.Spread.CellType.CheckBoxCellType
                        ActiveSheet.Cells(rowStart, col).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        ActiveSheet.Cells(rowStart, col).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        ActiveSheet.Cells(rowStart, col).CellType = cellType
                End Select

                ' The "#" column shows a 1-based row number. With two header rows, the first data
                ' row, index 2, shows "1".
                If ColumnList(col).PropertyName = "#" Then
                    ActiveSheet.Cells(rowStart, col).Value = (rowStart - 1).ToString

                Else
                    ' Any other column reads the item's property of the same name by reflection.
                    ' For check box columns, a value of 1 means checked and anything else means
                    ' unchecked.
                    Dim val As Object = listdata.GetType.InvokeMember(ColumnList(col).PropertyName, System.Reflection.BindingFlags.GetProperty, Nothing, listdata, Nothing)

                    If ColumnList(col).ColumnType = YorokuColumnType.Enum列タイプ.チェックボックス Then
                        If val = 1 Then
                            ActiveSheet.Cells(rowStart, col).Value = True
                        Else
                            ActiveSheet.Cells(rowStart, col).Value = False
                        End If
                    Else
                        ActiveSheet.Cells(rowStart, col).Value = val
                    End If

                    ' The loaded value is kept in the cell tag as the baseline IsModified compares
                    ' with, and the item itself goes into the row tag for SaveData.
                    ActiveSheet.Cells(rowStart, col).Tag = ActiveSheet.Cells(rowStart, col).Value
                End If
            Next
            ActiveSheet.Rows(rowStart).Tag = listdata
            ActiveSheet.Rows(rowStart).Height = 22

            For i As Integer = 0 To ColumnList.Count - 1
                ActiveSheet.Cells(rowStart, i).Border = New FarPoint.Win.LineBorder(System.Drawing.Color.Black, 1)
            Next

            rowStart = rowStart + 1
        Next

        ' After loading, every data row whose column 1 is unchecked has its enabled columns from
        ' index 2 locked and grayed. This is the same state OnButtonClicked sets on unchecking.
        For r As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If Not ActiveSheet.Cells(r, 1).Value Then
                For i As Integer = 2 To Me.ActiveSheet.ColumnCount - 1
                    If ColumnList(i).Enabled = True Then
                        ActiveSheet.Cells(r, i).Locked = True
                        ActiveSheet.Cells(r, i).TabStop = False
                        ActiveSheet.Cells(r, i).BackColor = Color.LightGray
                    End If
                Next
            End If
        Next
    End Sub

    Public Sub SaveData()
        Dim rowTag As Object = Nothing

        ' Each data row's cell values are written back into the object in its row tag by setting
        ' the properties of the same name through reflection. Check boxes become 1 or 0, and the
        ' "#" column is skipped. Rows need a tag object, as SetData provides.
        For row As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            rowTag = ActiveSheet.Rows(row).Tag
            For col As Integer = 0 To ColumnList.Count - 1
                If ColumnList(col).PropertyName = "#" Then
                    '行番号
                Else
                    If ColumnList(col).ColumnType = YorokuColumnType.Enum列タイプ.チェックボックス Then
                        Dim val As Integer = 0
                        If ActiveSheet.Cells(row, col).Value Then
                            val = 1
                        End If
                        rowTag.GetType.InvokeMember(ColumnList(col).PropertyName,
                                        System.Reflection.BindingFlags.SetProperty, Nothing,
                                        rowTag, New Object() {val})
                    Else
                        rowTag.GetType.InvokeMember(ColumnList(col).PropertyName,
                                        System.Reflection.BindingFlags.SetProperty, Nothing,
                                        rowTag, New Object() {ActiveSheet.Cells(row, col).Value})
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first difference found. That is a data row without a row tag, a text
    ''' cell whose value differs from its tag, or a check box whose value differs from its tag. For
    ''' text, Nothing counts as empty, and Option Compare Text makes the comparison
    ''' case-insensitive. Disabled columns are not compared.
    ''' </summary>
    Public Function IsModified() As Boolean
        Dim val As String
        Dim tagVal As String

        For r As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If ActiveSheet.Rows(r).Tag Is Nothing Then Return True

            For c As Integer = 0 To ColumnList.Count - 1
                If ColumnList(c).Enabled = False Then
                Else

                    Select Case ColumnList(c).ColumnType
                        Case YorokuColumnType.Enum列タイプ.テキスト
                            val = String.Empty
                            tagVal = String.Empty
                            If Not ActiveSheet.Cells(r, c).Value Is Nothing Then
                                val = ActiveSheet.Cells(r, c).Value
                            End If
                            If Not ActiveSheet.Cells(r, c).Tag Is Nothing Then
                                tagVal = ActiveSheet.Cells(r, c).Tag.ToString
                            End If
                            If val <> tagVal Then Return True

                        Case YorokuColumnType.Enum列タイプ.チェックボックス
                            If ActiveSheet.Cells(r, c).Value <> ActiveSheet.Cells(r, c).Tag Then Return True

                    End Select

                End If
            Next
        Next

        Return False
    End Function

End Class
