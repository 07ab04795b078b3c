' Extends the spreadsheet control into a grid whose columns are defined in code and whose body
' rows are bound to data objects through reflection. Callers add column definitions with
' DefineColumn, call Initialize to build the header rows, the spacer columns and one shared cell
' type per column, then fill rows with SetData or AddRow and write them back with SaveData. Sheet
' column 0 and the last column are narrow locked spacers, so ColumnList entry i always lives in
' sheet column i + 1, and the delete, count and color helpers treat sheet column 1 as the row
' check column. Editing behavior hooks the base events: handlers are attached to the editing
' control when editing starts and removed when it ends, and they share the flags _EnterKey,
' _RightButton, _CursorColumn and _ExcelPaste. Each row's Tag holds its bound object and each
' cell's Tag holds the value last loaded, which IsModified compares with the current value.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.VisualBasic
Imports ComControl
Imports ComShare
Imports ExcelCreator.Shared.v10
Imports ExcelCreator.Xls.Creator.v10
Imports FarPoint.Win

Public Class ComSpread
    Inherits FarPoint.Win.Spread.FpSpread


    ''' <summary>
    ''' Border color given to the text, number and combo editors in OnEditModeOn, so the cell being
    ''' edited stands out from the orange focus frame.
    ''' </summary>
    Protected ReadOnly ActiveBorderColor As Color = Color.FromArgb(CType((CType(255, Byte)), Integer), CType((CType(182, Byte)), Integer), CType((CType(68, Byte)), Integer))
    ''' <summary>
    ''' 使用不可のセル色
    ''' </summary>
    Protected ReadOnly DisableBackColor As Color = Color.FromArgb(220, 220, 220)
    ''' <summary>
    ''' Background of the header rows built in Initialize; also used for the outer left side of the
    ''' first header cell and the outer right side of the last, so the header edge blends in.
    ''' </summary>
    Protected ReadOnly HeaderBackColor As Color = Color.FromArgb(60, 144, 105)

#Region "イベント"
    ''' <summary>
    ''' Sheet1をチェックした時のイベント
    ''' </summary>
    Public Event CheckedChanged()

    ''' <summary>
    ''' Raised once for each non-empty item written to an unlocked, non-check cell during a paste
    ''' started from the Excel menu item. Handlers can rewrite PasteValue, set ErrorValue to trigger
    ''' the summary message, or set Cancel to stop the whole paste at that cell.
    ''' </summary>
    Public Event CheckPasteValue(ByVal e As PasteItemEventArgs)

    ''' <summary>
    ''' Sheet1を全員に貼り付けが選択された場合に発生するイベント
    ''' </summary>
    ''' <param name="strPasteText"></param>
    Public Event PasteAllJido(strPasteText As String)

    ''' <summary>
    ''' Re-raised from the combo editor's SelectedIndexChanged while a combo cell is being edited.
    ''' </summary>
    Public Event SelectedIndexChanged()

#End Region

    ''' <summary>
    ''' Read only by Initialize, which passes it to SetContextMenu; setting EXCEL貼付け after
    ''' Initialize changes no menu unless SetContextMenu is called again.
    ''' </summary>
    Private _ExcelPasteEnabled As Boolean = False
    <System.ComponentModel.DefaultValue(False)> _
    Public Property EXCEL貼付け() As Boolean
        Get
            Return Me._ExcelPasteEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._ExcelPasteEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Like _ExcelPasteEnabled, read only when Initialize calls SetContextMenu, so it must be set
    ''' before Initialize to add the 全員に貼り付け menu item.
    ''' </summary>
    Private _AllJidoPaste As Boolean = False
    <System.ComponentModel.DefaultValue(False)> _
    Public Property 全員に貼り付け() As Boolean
        Get
            Return Me._AllJidoPaste
        End Get
        Set(ByVal value As Boolean)
            Me._AllJidoPaste = value
        End Set
    End Property

    ''' <summary>
    ''' スプレッドシートを定義するリスト
    ''' </summary>
    Public ColumnList As New List(Of ComColumnType)

    ''' <summary>
    ''' Set by DeleteData when it removes at least one row; once set, IsModified() reports the sheet
    ''' as changed.
    ''' </summary>
    Protected _DeletedRow As Boolean = False
    ''' <summary>
    ''' Height given to every body row by AddRow and counted once per row by SetSpreadSize; set from
    ''' Initialize's intHeight argument.
    ''' </summary>
    Protected _RowHeight As Integer = 32
    Protected _ReadOnly As Boolean = False
    ''' <summary>
    ''' Per-paste switch, separate from _ExcelPasteEnabled: ContextMenuExcel sets it before calling
    ''' OnClipboardPasting so the multi-cell path runs, and OnClipboardPasting resets it to False on
    ''' every exit from that path.
    ''' </summary>
    Protected _ExcelPaste As Boolean = False
    ''' <summary>
    ''' Remembers whether the last mouse press on the editing control was the right button, so
    ''' EditingControlClick does not cycle values on a right click.
    ''' </summary>
    Protected _RightButton As Boolean = False
    ''' <summary>
    ''' One-shot flag: EditingControlKeyDown sets it on Enter and EditingControlDropDown consumes
    ''' it, cancelling the drop-down that the same Enter would otherwise open.
    ''' </summary>
    Protected _EnterKey As Boolean = False
    Public Property RightLintPos As List(Of Integer) = Nothing


    ''' <summary>
    ''' True when Enter and Tab advance across columns, False when they advance down rows; the
    ''' auto-advance in EditingControlKeyPress and EditingControlKeyUp follows the same direction.
    ''' </summary>
    Protected _CursorColumn As Boolean = True
    ''' <summary>
    ''' Built by SetContextMenu and shown from OnCellClick and through the editing controls'
    ''' ContextMenuStrip, because the control's own ContextMenuStrip is cleared.
    ''' </summary>
    Protected _ContextMenu As ContextMenuStrip = Nothing

    ''' <summary>
    ''' Indexer
    ''' </summary>
    ''' <param name="intCol"></param>
    Default Public ReadOnly Property ColumnType(ByVal intCol As Integer) As ComColumnType
        Get
            ' intCol is a ColumnList index, not a sheet column; the column it describes sits in
            ' sheet column intCol + 1.
            Return ColumnList(intCol)
        End Get
    End Property

    Default Public ReadOnly Property ColumnType(ByVal strPropertyName As String) As ComColumnType
        Get
            ' A name that is not defined gives -1 from FindByPropery, which the list rejects with
            ' an exception, so only defined property names may be passed here.
            Return ColumnList(FindByPropery(strPropertyName))
        End Get
    End Property

#Region "EVENT OVER RIDE"

    ''' <summary>
    ''' セル編集開始時のイベント
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnEditModeOn(ByVal e As EventArgs)
        ' The base call runs first so EditingControl already refers to the editor created for the
        ' active cell when it is styled and hooked below.
        MyBase.OnEditModeOn(e)
        Dim rowIndex As Integer = ActiveSheet.ActiveRowIndex
        Dim colIndex As Integer = ActiveSheet.ActiveColumnIndex

        ' The ComTextCellType test also covers the 評価, 評定 and 記録 cell types, which AddRow assigns
        ' through a ComTextCellType cast and which therefore get these text editor handlers too.
        If (TypeOf ActiveSheet.Cells(rowIndex, colIndex).CellType Is ComTextCellType) OrElse
            (TypeOf ActiveSheet.Cells(rowIndex, colIndex).CellType Is NumberCellType) Then

            Dim ctl As GeneralEditor = CType(Me.EditingControl, FarPoint.Win.Spread.CellType.GeneralEditor)
            If TypeOf ActiveSheet.Cells(rowIndex, colIndex).CellType Is ComTextCellType Then
                Dim textCell As ComTextCellType = CType(ActiveSheet.Cells(rowIndex, colIndex).CellType, ComTextCellType)
                ' Multiline editors start 3 px from the top; single-line ones are centered
                ' vertically, e.g. a 32 px row with a font height of 16 gives (32 - 16) / 2 - 2 =
                ' 6.
                If textCell.Multiline Then
                    ctl.MarginTop = 3
                Else
                    ctl.MarginTop = (ActiveSheet.Rows(rowIndex).Height - ActiveSheet.Cells(rowIndex, colIndex).Font.GetHeight) / 2 - 2
                End If
            Else
                ctl.MarginTop = (ActiveSheet.Rows(rowIndex).Height - ActiveSheet.Cells(rowIndex, colIndex).Font.GetHeight) / 2 - 2
            End If

            ctl.MarginLeft = 2
            ctl.Border = New FarPoint.Win.LineBorder(ActiveBorderColor, 1)
            ctl.BackColor = Color.FromArgb(CType((CType(255, Byte)), Integer), CType((CType(245, Byte)), Integer), CType((CType(229, Byte)), Integer))
            ctl.ContextMenuStrip = _ContextMenu
            ' Every handler added in this branch is removed in OnEditModeOff under the same
            ' cell-type test; keeping both lists in step stops handlers from stacking up and
            ' firing several times on later edits.
            AddHandler Me.EditingControl.KeyPress, AddressOf EditingControlKeyPress
            AddHandler Me.EditingControl.MouseDown, AddressOf EditingControlMouseDown
            AddHandler Me.EditingControl.Click, AddressOf EditingControlClick
            AddHandler Me.EditingControl.TextChanged, AddressOf EditingControlTextChanged
            AddHandler Me.EditingControl.KeyDown, AddressOf EditingControlKeyDown
            ' EditChange belongs to the whole control, so it is attached per edit session and
            ' detached in OnEditModeOff; ComSpread_EditChange uses it to hold the byte-length
            ' limit while typing.
            AddHandler MyBase.EditChange, AddressOf ComSpread_EditChange

        ElseIf TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is ComComboBoxCellType Then
            Dim ctl As FpCombo = CType(Me.EditingControl, FpCombo)

            ' Starts the combo editor with no text selected.
            ctl.SelectionLength = 0
            ctl.Border = New FarPoint.Win.LineBorder(ActiveBorderColor, 1)
            ctl.BackColor = Color.FromArgb(CType((CType(255, Byte)), Integer), CType((CType(245, Byte)), Integer), CType((CType(229, Byte)), Integer))
            ctl.MarginTop = (ActiveSheet.Rows(rowIndex).Height - ActiveSheet.Cells(rowIndex, colIndex).Font.GetHeight) / 2 - 2
            ctl.ContextMenuStrip = _ContextMenu
            AddHandler Me.EditingControl.KeyDown, AddressOf EditingControlKeyDown
            AddHandler Me.EditingControl.KeyUp, AddressOf EditingControlKeyUp

            ' DropDown lets EditingControlDropDown cancel the list that Enter would open;
            ' SelectedIndexChanged is forwarded to this control's own event.
            AddHandler ctl.DropDown, AddressOf EditingControlDropDown
            AddHandler ctl.SelectedIndexChanged, AddressOf EditingControlSelectedIndexChanged
        End If

    End Sub

    Protected Overrides Sub OnEditModeOff(ByVal e As EventArgs)
        ' The active row can point past the end after rows are removed, or be -1 after an empty
        ' list was loaded. In that case this returns before touching cells and also skips the
        ' base call.
        If ActiveSheet.ActiveRowIndex < 0 OrElse ActiveSheet.ActiveRowIndex >= ActiveSheet.RowCount Then
            Return
        End If

        If (TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is ComTextCellType) OrElse
            TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is NumberCellType Then

            ' The editor may already be gone, in which case there is nothing to detach; the
            ' cell-type tests mirror those in OnEditModeOn so each handler added there is removed
            ' here.
            If Not EditingControl Is Nothing Then

                RemoveHandler Me.EditingControl.KeyPress, AddressOf EditingControlKeyPress
                RemoveHandler Me.EditingControl.MouseDown, AddressOf EditingControlMouseDown
                RemoveHandler Me.EditingControl.Click, AddressOf EditingControlClick
                RemoveHandler Me.EditingControl.TextChanged, AddressOf EditingControlTextChanged
                RemoveHandler Me.EditingControl.KeyDown, AddressOf EditingControlKeyDown
                RemoveHandler MyBase.EditChange, AddressOf ComSpread_EditChange

            End If

        ElseIf TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is ComComboBoxCellType Then

            If Not EditingControl Is Nothing Then

                Dim ctl As FpCombo = CType(Me.EditingControl, FpCombo)

                RemoveHandler Me.EditingControl.KeyUp, AddressOf EditingControlKeyUp
                RemoveHandler Me.EditingControl.KeyDown, AddressOf EditingControlKeyDown
                RemoveHandler ctl.DropDown, AddressOf EditingControlDropDown
                RemoveHandler ctl.SelectedIndexChanged, AddressOf EditingControlSelectedIndexChanged


            End If
        End If

        MyBase.OnEditModeOff(e)

    End Sub

    ''' <summary>
    ''' Right clicks serve as the menu trigger because SetContextMenu clears the control's own
    ''' ContextMenuStrip; left clicks on a check cell in sheet column 1 toggle it.
    ''' </summary>
    Protected Overrides Sub OnCellClick(e As CellClickEventArgs)

        If e.Button = MouseButtons.Right Then
            ' In permanent edit mode a right click on a locked cell shows no menu, and right
            ' clicks on header rows never do.
            If EditModePermanent AndAlso Me.ActiveSheet.Cells(e.Row, e.Column).Locked Then
                Return
            End If
            If e.Row < ActiveSheet.FrozenRowCount Then
                Return
            End If

            ' Moving the active cell first makes the menu's cut, copy and paste keystrokes act on
            ' the clicked cell.
            If EditModePermanent Then
                SetActiveCell(e.Row, e.Column)
            End If

            If Not _ContextMenu Is Nothing Then
                _ContextMenu.Show(Me, e.X, e.Y)
            End If

        End If

        ' Right clicks on check cells end here without reaching the base handler. Left clicks
        ' toggle only sheet column 1, where Nothing or False becomes True and True becomes False,
        ' then the row color is refreshed and CheckedChanged is raised.
        If TypeOf ActiveSheet.Cells(e.Row, e.Column).CellType Is ComCheckBoxCellType Then
            If e.Button = MouseButtons.Right Then
                Return
            End If

            If e.Column = 1 Then
                If ActiveSheet.Cells(e.Row, e.Column).Value Is Nothing OrElse Not CType(ActiveSheet.Cells(e.Row, e.Column).Value, Boolean) Then
                    ActiveSheet.Cells(e.Row, e.Column).Value = True
                Else
                    ActiveSheet.Cells(e.Row, e.Column).Value = False
                End If
                SetBackColor(e.Row)

                '2014/06/11 イベント発生（編集後のデータを反映させる処理）
                RaiseEvent CheckedChanged()

            End If
        End If

        MyBase.OnCellClick(e)

    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Ctrl+X and Ctrl+V are swallowed on check, image and combo cells so cut or paste cannot
        ' overwrite them; every other key goes to the base handler.
        If TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is ComCheckBoxCellType OrElse
            TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is ComImageCellType OrElse
            TypeOf ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType Is ComComboBoxCellType Then


            If (e.KeyCode = Keys.X OrElse e.KeyCode = Keys.V) AndAlso e.Control Then
                e.SuppressKeyPress = True
                Return
            End If
        End If

        MyBase.OnKeyDown(e)

    End Sub

    ''' <summary>
    ''' Filters keystrokes in text editors and gives the 評価, 評定 and 記録 cell types one-key entry: the
    ''' key is passed through the cell type's Convert, the result is written straight to the cell
    ''' and, unless the key is a space, the cursor advances in the direction set by _CursorColumn.
    ''' Control characters such as Backspace are not filtered.
    ''' </summary>
    Protected Overridable Sub EditingControlKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        Dim intRow As Integer = ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex

        If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComTextCellType Then
            Dim textCell As ComTextCellType = CType(ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex).CellType, ComTextCellType)
            If Not Char.IsControl(e.KeyChar) Then
                ' When InvalidChar is set, a character that does not appear in it is swallowed, so
                ' InvalidChar acts as the set of characters let through; with InvalidChar empty
                ' every printable character passes.
                If Not String.IsNullOrEmpty(textCell.InvalidChar) Then
                    If textCell.InvalidChar.IndexOf(e.KeyChar) = -1 Then
                        e.Handled = True
                        Return
                    End If
                End If
                If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComHyokaCellType Then
                    Dim ctlType As ComHyokaCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComHyokaCellType)
                    ActiveSheet.Cells(intRow, intCol).Value = ctlType.Convert(e.KeyChar)
                    ' A space still writes the converted value but leaves the cursor on the cell.
                    If e.KeyChar <> " " Then
                        If _CursorColumn Then
                            GetActionMap.Get(SpreadActions.MoveToNextColumnWrap).PerformAction(GetRootWorkbook)
                        Else
                            GetActionMap.Get(SpreadActions.MoveToNextRowWrap).PerformAction(GetRootWorkbook)
                        End If
                    End If
                    ' Marking the key handled keeps the editor from also inserting the typed
                    ' character after the cell value was set directly.
                    e.Handled = True
                ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComHyoteiCellType Then
                    Dim ctlType As ComHyoteiCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComHyoteiCellType)
                    ActiveSheet.Cells(intRow, intCol).Value = ctlType.Convert(e.KeyChar)
                    If e.KeyChar <> " " Then
                        If _CursorColumn Then
                            GetActionMap.Get(SpreadActions.MoveToNextColumnWrap).PerformAction(GetRootWorkbook)
                        Else
                            GetActionMap.Get(SpreadActions.MoveToNextRowWrap).PerformAction(GetRootWorkbook)
                        End If
                    End If
                    e.Handled = True
                ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComKirokuCellType Then
                    Dim ctlType As ComKirokuCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComKirokuCellType)
                    ActiveSheet.Cells(intRow, intCol).Value = ctlType.Convert(e.KeyChar)
                    If e.KeyChar <> " " Then
                        If _CursorColumn Then
                            GetActionMap.Get(SpreadActions.MoveToNextColumnWrap).PerformAction(GetRootWorkbook)
                        Else
                            GetActionMap.Get(SpreadActions.MoveToNextRowWrap).PerformAction(GetRootWorkbook)
                        End If
                    End If
                    e.Handled = True


                End If
            End If
        End If

    End Sub

    Protected Overridable Sub EditingControlMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        ' Recorded on every press, so a later left press clears the flag again.
        If e.Button = MouseButtons.Right Then
            _RightButton = True
        Else
            _RightButton = False
        End If

    End Sub

    ''' <summary>
    ''' Clearing the text of a column that names a Hurigana column also clears that column in the
    ''' same row, so a reading does not remain after its text is gone; readings are only added
    ''' through EditingControlKeyDown.
    ''' </summary>
    Protected Overridable Sub EditingControlTextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' GetActiveProperty needs an active column of 1 or more, and the string indexer needs that
        ' property to be defined.
        If String.IsNullOrEmpty(Me(GetActiveProperty()).Hurigana) Then Return

        Dim ctl As GeneralEditor = CType(Me.EditingControl, FarPoint.Win.Spread.CellType.GeneralEditor)
        If String.IsNullOrEmpty(ctl.Text) Then
            ' Hurigana holds a property name; its ColumnList index plus one gives the sheet column
            ' to clear.
            Dim colIndex As Integer = FindByPropery(Me(GetActiveProperty()).Hurigana) + 1
            ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, colIndex).Value = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' 編集中の値を変更する前イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Overridable Sub ComSpread_EditChange(sender As Object, e As EditorNotifyEventArgs)
        ' Keeps a byte-limited text cell within MaxLength while typing by deleting characters just
        ' before the caret. For six characters that LenB counts as one each, MaxLength 4 and the
        ' caret at the end, two characters before the caret are removed and the caret ends at 4.
        ' The loop stops at caret 0 or when MaxLength is 0, which means no limit.
        If TypeOf e.View.GetSheetView().GetCellType(e.Row, e.Column) Is ComTextCellType Then
            Dim cellType As ComTextCellType = CType(e.View.GetSheetView().GetCellType(e.Row, e.Column), ComTextCellType)
            If cellType.LengthAsByte Then

                Dim text As String = e.EditingControl.Text
                Dim col As Integer = CType(e.EditingControl, GeneralEditor).SelectionStart

                Do While cellType.MaxLength <> 0 AndAlso col > 0 AndAlso ComShare.clsUtil.LenB(text) > cellType.MaxLength
                    text = text.Remove(col - 1, 1)
                    col = col - 1
                Loop

                ' Text and caret are written back even when nothing was removed.
                e.EditingControl.Text = text
                CType(e.EditingControl, GeneralEditor).SelectionStart = col

            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter only sets the one-shot _EnterKey flag and returns. For a column with a Hurigana
    ''' target, other keys read the IME's committed reading, convert it to wide characters and
    ''' hiragana, and append it to the target column, trimmed to that column's MaxLength.
    ''' </summary>
    Protected Overridable Sub EditingControlKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Return Then
            _EnterKey = True
            Return
        End If

        If String.IsNullOrEmpty(Me(GetActiveProperty()).Hurigana) Then Return

        Dim IMMContextID As Integer = 0
        Dim CandListSize As Integer = 0
        Dim CandLists() As Byte = Nothing
        Dim CandStr, sVal As String
        CandStr = String.Empty
        sVal = String.Empty

        'GetIMMContext
        IMMContextID = ImmGetContext(Me.EditingControl.Handle.ToInt32())
        'GetCandList size
        CandListSize = ImmGetCompositionString(IMMContextID, GCS_RESULTREADSTR, Nothing, 0)

        'If the candiate list size > 0 then get it
        If CandListSize > 0 Then
            ' The first call returned the reading's size in bytes; the buffer gets exactly that
            ' many bytes, which are decoded with the system default code page.
            ReDim CandLists(CandListSize - 1)
            ImmGetCompositionString(IMMContextID, GCS_RESULTREADSTR, CandLists(0), CandListSize)
            sVal = System.Text.Encoding.Default.GetString(CandLists)
            sVal = StrConv(sVal, VbStrConv.Wide)
            sVal = StrConv(sVal, VbStrConv.Hiragana)
        End If

        'Release the Reg.
        ImmReleaseContext(Me.EditingControl.Handle.ToInt32(), IMMContextID)

        ' The reading is appended only for keys the IME processed; for other keys sVal becomes
        ' empty and the target cell is merely re-trimmed.
        If e.KeyCode <> Keys.ProcessKey Then
            sVal = String.Empty
        End If

        Dim col As Integer = FindByPropery(Me(GetActiveProperty()).Hurigana) + 1
        ' Appending to the current cell value means each committed reading is added at the end of
        ' the target text.
        sVal = ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, col).Value + sVal

        ' The target cell is cast to ComTextCellType, so a Hurigana target column must be a text
        ' column.
        Dim cellType As ComTextCellType = CType(ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, col).CellType, ComTextCellType)
        If cellType.MaxLength <> 0 Then
            If cellType.LengthAsByte Then
                ' バイト数基準の場合
                Do While ComShare.clsUtil.LenB(sVal) > cellType.MaxLength
                    ' Byte mode trims one character at a time from the end until LenB fits;
                    ' character mode cuts to MaxLength characters, e.g. 12 characters with
                    ' MaxLength 10 keep the first 10. MaxLength 0 skips trimming.
                    sVal = sVal.Remove(sVal.Length - 1)
                Loop
            Else
                ' 文字数基準の場合
                If sVal.Length > cellType.MaxLength Then
                    sVal = sVal.Substring(0, cellType.MaxLength)
                End If
            End If
        End If
        ActiveSheet.Cells(ActiveSheet.ActiveRowIndex, col).Value = sVal

    End Sub

    ''' <summary>
    ''' Only attached for combo editors. Enter on a ドロップダウンリスト column advances the cursor in the
    ''' _CursorColumn direction and is marked handled; F4 opens the list.
    ''' </summary>
    Protected Overridable Sub EditingControlKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then

            Dim strColumn As String = GetActiveProperty()

            If Me(strColumn).ColumnType = ComColumnType.Enum列タイプ.ドロップダウンリスト Then
                If _CursorColumn Then
                    GetActionMap.Get(SpreadActions.MoveToNextColumnWrap).PerformAction(GetRootWorkbook)
                Else
                    GetActionMap.Get(SpreadActions.MoveToNextRowWrap).PerformAction(GetRootWorkbook)
                End If

                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            Dim dd As FpCombo = CType(Me.EditingControl, FpCombo)
            dd.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Cancels the drop-down only when Enter started it, then clears the flag so the next drop-down
    ''' is allowed.
    ''' </summary>
    Private Sub EditingControlDropDown(sender As Object, e As DropDownEventArgs)
        e.Cancel = _EnterKey
        _EnterKey = False
    End Sub

    Private Sub EditingControlSelectedIndexChanged(sender As Object, e As EventArgs)
        RaiseEvent SelectedIndexChanged()
    End Sub

    ''' <summary>
    ''' 評価、評定、記録の列をクリックで値を切り替え
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Overridable Sub EditingControlClick(ByVal sender As Object, ByVal e As EventArgs)
        ' A right press was recorded by EditingControlMouseDown; clicks that follow it leave the
        ' value unchanged.
        If _RightButton Then
            Return
        End If

        Dim rowIndex As Integer = ActiveSheet.ActiveRowIndex
        Dim colIndex As Integer = ActiveSheet.ActiveColumnIndex

        ' colIndex - 1 maps the sheet column back to its ColumnList entry. 評価 cycles A, B, C,
        ' empty and back to A; 評定 cycles 3, 2, 1, empty and back to 3; 記録 toggles between ○ and
        ' empty. Any other text is left as it is.
        If ColumnList(colIndex - 1).ColumnType = ComColumnType.Enum列タイプ.評価 Then
            Dim strText As String = ActiveSheet.Cells(rowIndex, colIndex).Text
            If strText = "A" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = "B"
            ElseIf strText = "B" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = "C"
            ElseIf strText = "C" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = ""
            ElseIf strText = "" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = "A"

            End If
        ElseIf ColumnList(colIndex - 1).ColumnType = ComColumnType.Enum列タイプ.評定 Then
            Dim strText As String = ActiveSheet.Cells(rowIndex, colIndex).Text
            If strText = "3" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = "2"
            ElseIf strText = "2" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = "1"
            ElseIf strText = "1" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = ""
            ElseIf strText = "" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = "3"

            End If
        ElseIf ColumnList(colIndex - 1).ColumnType = ComColumnType.Enum列タイプ.記録 Then
            Dim strText As String = ActiveSheet.Cells(rowIndex, colIndex).Text
            If strText = "○" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = ""
            ElseIf strText = "" Then
                ActiveSheet.Cells(rowIndex, colIndex).Value = "○"
            End If

        End If


    End Sub


    ''' <summary>
    ''' スペースを押した時にチェックボックスを操作
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' Header rows and spacer column 0 are ignored entirely, including the base handler.
        Dim intRow As Integer = ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex

        If intRow < ActiveSheet.FrozenRowCount OrElse intCol < 1 Then
            Return
        End If

        ' A space on any check column flips it (Nothing or False to True, True to False) and
        ' raises CheckedChanged; only sheet column 1 also repaints the row.
        If ColumnList(intCol - 1).ColumnType = ComColumnType.Enum列タイプ.チェックボックス Then
            If Not Char.IsControl(e.KeyChar) Then
                If e.KeyChar = " " Then
                    If ActiveSheet.Cells(intRow, intCol).Value Is Nothing OrElse Not CType(ActiveSheet.Cells(intRow, intCol).Value, Boolean) Then
                        ActiveSheet.Cells(intRow, intCol).Value = True
                    Else
                        ActiveSheet.Cells(intRow, intCol).Value = False
                    End If
                    If intCol = 1 Then
                        SetBackColor(intRow)
                    End If

                    '2014/06/11 イベント発生（編集後のデータを反映させる処理）
                    RaiseEvent CheckedChanged()

                End If
            End If
        End If

        MyBase.OnKeyPress(e)

    End Sub


    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        Dim intRow As Integer = ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex

        ' A number outside CustomMinValue..CustomMaxValue is clamped. For example, with a range of
        ' 0..100, 150 becomes 100. The text is parsed as an Integer, and non-integer text throws.
        ' With no active cell (-1 after an empty list was loaded) there is nothing to clamp.
        If intRow >= 0 AndAlso TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComNumberCellType Then
            If ActiveSheet.Cells(intRow, intCol).Value IsNot Nothing AndAlso Not String.IsNullOrEmpty(ActiveSheet.Cells(intRow, intCol).Value.ToString) Then
                Dim intValue As Integer = CType(ActiveSheet.Cells(intRow, intCol).Value.ToString, Integer)
                Dim CellType As ComNumberCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComNumberCellType)
                ' Both bounds are compared with the value read before either write, so a value
                ' already inside the range causes no write.
                If intValue < CellType.CustomMinValue Then
                    ActiveSheet.Cells(intRow, intCol).Value = CellType.CustomMinValue
                End If
                If intValue > CellType.CustomMaxValue Then
                    ActiveSheet.Cells(intRow, intCol).Value = CellType.CustomMaxValue
                End If
            End If
        End If

        MyBase.OnValidating(e)
    End Sub

    Protected Overrides Sub OnEnterCell(ByVal e As EnterCellEventArgs)
        MyBase.OnEnterCell(e)

    End Sub

    Protected Overrides Sub OnLeaveCell(ByVal e As LeaveCellEventArgs)
        ' Moving into a header row is cancelled. The cell being left gets the same clamp as
        ' OnValidating; there is none to leave when the active cell is -1.
        If e.NewRow < ActiveSheet.FrozenRowCount Then
            e.Cancel = True
            Return
        End If

        If e.Row >= 0 AndAlso TypeOf ActiveSheet.Cells(e.Row, e.Column).CellType Is ComNumberCellType Then
            If ActiveSheet.Cells(e.Row, e.Column).Value IsNot Nothing AndAlso Not String.IsNullOrEmpty(ActiveSheet.Cells(e.Row, e.Column).Value.ToString) Then
                Dim intValue As Integer = CType(ActiveSheet.Cells(e.Row, e.Column).Value.ToString, Integer)
                Dim CellType As ComNumberCellType = CType(ActiveSheet.Cells(e.Row, e.Column).CellType, ComNumberCellType)
                If intValue < CellType.CustomMinValue Then
                    ActiveSheet.Cells(e.Row, e.Column).Value = CellType.CustomMinValue
                End If
                If intValue > CellType.CustomMaxValue Then
                    ActiveSheet.Cells(e.Row, e.Column).Value = CellType.CustomMaxValue
                End If
            End If
        End If

        MyBase.OnLeaveCell(e)
    End Sub

    ''' <summary>
    ''' In row selection mode the highlight is painted by hand: the row-level BackColor of every
    ''' body row is reset, then the row of the first selection gets SelectionBackColor. Header rows
    ''' are left alone, and other selection units go straight to the base handler.
    ''' </summary>
    Protected Overrides Sub OnSelectionChanged(ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs)
        If ActiveSheet.SelectionUnit <> SelectionUnit.Row Then
            MyBase.OnSelectionChanged(e)
            Return
        End If

        ActiveSheet.Rows(ActiveSheet.FrozenRowCount, ActiveSheet.RowCount - 1).BackColor = Color.Empty

        Dim Selections() As CellRange = ActiveSheet.GetSelections
        ' An empty selection leaves every body row unpainted.
        If Selections(0).RowCount = 0 Then
            MyBase.OnSelectionChanged(e)
            Return
        End If
        ActiveSheet.Rows(Selections(0).Row).BackColor = ActiveSheet.SelectionBackColor

        MyBase.OnSelectionChanged(e)

    End Sub

    ''' <summary>
    ''' Two paths. An ordinary paste validates the whole clipboard text against the active cell and,
    ''' if it fails, marks the event handled so nothing is pasted. A paste started by
    ''' ContextMenuExcel splits the text into rows and items and writes them cell by cell from the
    ''' active cell, raising CheckPasteValue for each item.
    ''' </summary>
    Protected Overrides Sub OnClipboardPasting(ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs)

        ' Clipboard content without text is ignored.
        If Not Clipboard.ContainsText() Then
            e.Handled = True
            Return
        End If

        Dim intStartCol As Integer
        Dim intStartRow = ActiveSheet.ActiveRowIndex
        Dim intCurCol = ActiveSheet.ActiveColumnIndex
        If intStartRow < ActiveSheet.FrozenRowCount Then
            Return
        End If

        Dim strText As String = Clipboard.GetText

        ' A trailing CR LF, as left after the last copied row, is dropped so it does not turn into
        ' an extra empty row: a, Tab, b, CR LF becomes a, Tab, b. Text of two characters or fewer
        ' is kept as it is.
        If strText.Length > 2 Then
            If strText.Substring(strText.Length - 2, 2) = vbCrLf Then
                strText = strText.Substring(0, strText.LastIndexOf(vbCrLf))
            End If
        End If

        ' listAll holds one string array per pasted row, and each string is one item of that row.
        Dim listAll As List(Of String()) = clsUtil.PasteTextHenkanEx(strText)

        If Not _ExcelPaste Then
            If Not ActiveSheet.Cells(intStartRow, intCurCol).Locked Then
                If Not CheckPasteString(intStartRow, intCurCol, strText) Then
                    e.Handled = True
                End If

            End If
        Else
            e.Handled = True
            If listAll.Count = 0 Then
                _ExcelPaste = False
                Return
            End If

            intStartCol = intCurCol
            Dim bolError As Boolean = False

            ' Rows past the last sheet row and items past the last data column (ColumnCount - 2,
            ' just before the right spacer) are dropped. With 5 data columns and a start in sheet
            ' column 4, only two items of each row are used.
            For intRow As Integer = 0 To listAll.Count - 1
                If intStartRow > ActiveSheet.RowCount - 1 Then
                    Exit For
                End If

                For Each strItem As String In listAll(intRow)
                    If intCurCol > ActiveSheet.ColumnCount - 2 Then
                        Exit For
                    End If

                    ' Non-empty items go only to unlocked, non-check cells: an invalid value
                    ' becomes empty and sets bolError, then CheckPasteValue may rewrite, flag or
                    ' cancel. An empty item is written as it is, without the lock or type test.
                    If strItem.Length <> 0 Then
                        If Not ActiveSheet.Cells(intStartRow, intCurCol).Locked AndAlso Not TypeOf ActiveSheet.Cells(intStartRow, intCurCol).CellType Is ComCheckBoxCellType Then
                            If Not CheckPasteString(intStartRow, intCurCol, strItem) Then
                                strItem = String.Empty
                                bolError = True
                            End If

                            Dim e2 As New PasteItemEventArgs(intStartRow, ColumnList(intCurCol - 1).PropertyName, strItem)
                            RaiseEvent CheckPasteValue(e2)
                            ' Cancel leaves the cursor on the current cell, writes nothing further
                            ' and shows no message.
                            If e2.Cancel Then
                                SetActiveCell(intStartRow, intCurCol)
                                _ExcelPaste = False
                                Return
                            End If

                            If e2.ErrorValue = True Then
                                bolError = True
                            End If

                            ' Byte-limited text is trimmed from the end until LenB fits MaxLength;
                            ' character limits are not applied on this path.
                            If TypeOf ActiveSheet.Cells(intStartRow, intCurCol).CellType Is ComTextCellType Then
                                Dim cellType As ComTextCellType = CType(ActiveSheet.Cells(intStartRow, intCurCol).CellType, ComTextCellType)
                                If cellType.LengthAsByte Then
                                    ' バイト数基準の場合
                                    Dim strValue As String = e2.PasteValue
                                    Do While ComShare.clsUtil.LenB(strValue) > cellType.MaxLength
                                        strValue = strValue.Remove(strValue.Length - 1, 1)
                                    Loop
                                    e2.PasteValue = strValue
                                End If
                            End If

                            ActiveSheet.Cells(intStartRow, intCurCol).Value = e2.PasteValue
                        End If

                    Else
                        ActiveSheet.Cells(intStartRow, intCurCol).Value = strItem

                    End If
                    intCurCol += 1
                Next
                ' Each pasted row restarts at the starting column on the next sheet row.
                intStartRow += 1
                intCurCol = intStartCol
            Next

            ' _ExcelPaste is still True here because every earlier exit from this path returned,
            ' so the message is shown once for the whole paste when any item was rejected or
            ' flagged.
            If bolError AndAlso _ExcelPaste Then
                '貼り付け時に表示されるメッセージ
                ComControl.ComYorokuMessageA.ShowMessage(Me.FindForm(), "EXCELからの貼り付け", "入力規則に反しているデータは貼り付けませんでした。")
                Me.Focus()
            End If
            _ExcelPaste = False

            ' intStartRow now points one past the last pasted row and intCurCol back at the start
            ' column; the row is clamped so the cursor lands on the last sheet row when the paste
            ' reached the end.
            If intStartRow > ActiveSheet.RowCount - 1 Then
                intStartRow = ActiveSheet.RowCount - 1
            End If

            SetActiveCell(intStartRow, intCurCol)

        End If

    End Sub

#End Region

    ''' <summary>
    ''' The menu commands replay the keyboard shortcuts with SendKeys so the focused editor or the
    ''' sheet handles them as if they were typed.
    ''' </summary>
    Private Sub ContextMenuCut(sender As Object, e As EventArgs)
        SendKeys.SendWait("^x")
    End Sub

    Private Sub ContextMenuCopy(sender As Object, e As EventArgs)
        SendKeys.SendWait("^c")
    End Sub

    ''' <summary>
    ''' Clearing _ExcelPaste makes the resulting paste take the single-cell validation path of
    ''' OnClipboardPasting.
    ''' </summary>
    Private Sub ContextMenuPaste(sender As Object, e As EventArgs)
        _ExcelPaste = False
        SendKeys.SendWait("^v")
    End Sub

    ''' <summary>
    ''' Clears only the text of a focused editor; with no active editor nothing happens.
    ''' </summary>
    Private Sub ContextMenuClear(sender As Object, e As EventArgs)
        If Not Me.EditingControl Is Nothing AndAlso Me.EditingControl.Focused Then
            Me.EditingControl.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Calls OnClipboardPasting directly with a fresh event args object instead of sending a paste
    ''' keystroke.
    ''' </summary>
    Private Sub ContextMenuExcel(sender As Object, e As EventArgs)
        _ExcelPaste = True
        Dim e2 As New FarPoint.Win.Spread.ClipboardPastingEventArgs
        OnClipboardPasting(e2)
    End Sub

    ''' <summary>
    ''' Pastes nothing itself: after the same clipboard and header-row checks as a paste, it hands
    ''' the raw clipboard text to PasteAllJido handlers.
    ''' </summary>
    Private Sub ContextMenuAllJido(sender As Object, e As EventArgs)
        If Not Clipboard.ContainsText() Then
            Return
        End If

        Dim intStartRow = ActiveSheet.ActiveRowIndex
        Dim intCurCol = ActiveSheet.ActiveColumnIndex
        If intStartRow < ActiveSheet.FrozenRowCount Then
            Return
        End If

        Dim strText As String = Clipboard.GetText
        RaiseEvent PasteAllJido(strText)
    End Sub


    ''' <summary>
    ''' 列を定義
    ''' </summary>
    ''' <param name="prmType"></param>
    ''' <param name="blnClear"></param>
    Public Sub DefineColumn(ByVal prmType As ComColumnType, Optional ByVal blnClear As Boolean = False)
        ' Column definitions must be added before Initialize, which sizes the sheet and builds
        ' cell types from ColumnList; blnClear starts a fresh list.
        If blnClear Then
            ColumnList.Clear()
        End If
        ColumnList.Add(prmType)
    End Sub

    ''' <summary>
    ''' セルの種類を編集可／不可にわけ、アプリケーションのレシピにカスタマイズする
    ''' </summary>
    ''' <param name="blnReadOnly">編集時：False,検索時：True</param>
    Public Sub Initialize(Optional ByVal blnReadOnly As Boolean = False, Optional ByVal intHeaderRows As Integer = 2, Optional intHeight As Integer = 32)
        ' Call order: DefineColumn for each column, SetSelectionUnitRow if wanted, then
        ' Initialize, then AddRow or SetData. AddRow reads SelectionUnit and EditModePermanent,
        ' and this method reads SelectionUnit when blnReadOnly is True.
        _RowHeight = intHeight
        _ReadOnly = blnReadOnly
        Me.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.AlwaysSecondaryButton
        Me.FocusRenderer = New SolidFocusIndicatorRenderer(Color.Orange, 1)
        Me.BorderStyle = BorderStyle.None
        Me.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.AllowUserZoom = False

        ' Editable sheets keep an editor open on the active cell; read-only sheets hide the focus
        ' frame in row selection mode and show an orange one otherwise.
        If Not blnReadOnly Then
            EditModePermanent = True
        Else
            EditModePermanent = False

            If ActiveSheet.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row Then
                Me.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
            Else
                Me.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(Color.Orange, 1)
            End If

        End If

        Dim im As InputMap = New InputMap()
        im = Me.GetInputMap(InputMapMode.WhenAncestorOfFocused)

        ' Enter moves to the next column, wrapping to the next row, both when the sheet or one of
        ' its children has focus; Tab keeps the base mapping until MoveToNextColumn or
        ' MoveToNextRow is called.
        im.Put(New Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)

        im = Me.GetInputMap(InputMapMode.WhenFocused)

        im.Put(New Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)

        ActiveSheet.RowHeader.Visible = False
        ActiveSheet.ColumnHeader.Visible = False
        ActiveSheet.GrayAreaBackColor = Color.FromArgb(CType((CType(237, Byte)), Integer), CType((CType(237, Byte)), Integer), CType((CType(237, Byte)), Integer))

        ' The sheet is reset to just the header rows, which are frozen so they stay in view;
        ' FrozenRowCount then marks where body rows start for every loop in this class.
        ActiveSheet.RowCount = intHeaderRows
        ActiveSheet.FrozenRowCount = intHeaderRows
        ' Two extra columns: sheet column 0 and the last column are locked 1 px spacers that Tab
        ' skips, so ColumnList(i) sits at sheet column i + 1. With 4 definitions the sheet has 6
        ' columns and data in columns 1 to 4.
        ActiveSheet.ColumnCount = ColumnList.Count + 2

        ActiveSheet.Columns(0).Locked = True
        ActiveSheet.Columns(0).TabStop = False
        ActiveSheet.Columns(ActiveSheet.ColumnCount - 1).Locked = True
        ActiveSheet.Columns(ActiveSheet.ColumnCount - 1).TabStop = False

        ActiveSheet.Columns(0, ActiveSheet.ColumnCount - 1).Width = 1

        For i As Integer = 1 To ColumnList.Count
            ' Each title goes into row 0 and spans all header rows; SetHeader can later replace
            ' this for multi-row headings.
            ActiveSheet.Columns(i).Width = ColumnList(i - 1).Width
            ActiveSheet.Cells(0, i).Value = ColumnList(i - 1).Title
            ActiveSheet.Cells(0, i).RowSpan = intHeaderRows
        Next i


        ' One wrapping, multiline text cell type instance is shared by every header cell.
        Dim ct As New ComTextCellType
        ct.WordWrap = True
        ct.Multiline = True
        For intRow As Integer = 0 To intHeaderRows - 1
            ActiveSheet.Rows(intRow).Height = 30
            ActiveSheet.Rows(intRow).Font = New Font("メイリオ", 9)
            ActiveSheet.Rows(intRow).HorizontalAlignment = CellHorizontalAlignment.Center
            ActiveSheet.Rows(intRow).VerticalAlignment = CellVerticalAlignment.Center
            ActiveSheet.Rows(intRow).TabStop = False
            ActiveSheet.Rows(intRow).Locked = True
            ActiveSheet.Rows(intRow).ForeColor = Color.White
            ActiveSheet.Rows(intRow).BackColor = HeaderBackColor

            For i As Integer = 1 To ColumnList.Count
                ActiveSheet.Cells(intRow, i).CellType = ct
            Next

        Next

        ' Only row 0 gets borders: white inner sides, with the outer left of the first column and
        ' the outer right of the last drawn in the header color.
        Dim bs1 As New ComplexBorderSide(HeaderBackColor)
        Dim bs2 As New ComplexBorderSide(Color.White)
        For i As Integer = 1 To ColumnList.Count
            If i = 1 Then
                ActiveSheet.Cells(0, i).Border = New ComplexBorder(bs1, bs2, bs2, bs2)
            ElseIf i = ColumnList.Count Then
                ActiveSheet.Cells(0, i).Border = New ComplexBorder(Nothing, bs2, bs1, bs2)
            Else
                ActiveSheet.Cells(0, i).Border = New ComplexBorder(Nothing, bs2, bs2, bs2)
            End If
        Next

        ' Each definition gets its own cell type object, kept on ct2.CellType; AddRow reuses that
        ' same instance for every row of the column, so changing its settings later affects all
        ' rows of that column.
        For Each ct2 As ComColumnType In ColumnList
            Select Case ct2.ColumnType
                Case ComColumnType.Enum列タイプ.テキスト
                    If ct2.Vertical Then
                        Dim CellType As New ComVerticalTextCell
                        CellType.MaxLength = ct2.MaxLength
                        CellType.WordWrap = True
                        CellType.Multiline = ct2.Wordrap
                        CellType.InvalidChar = ct2.InvalidChar
                        ct2.CellType = CellType
                    Else
                        Dim CellType As New ComTextCellType
                        CellType.MaxLength = ct2.MaxLength
                        CellType.WordWrap = True
                        CellType.Multiline = ct2.Wordrap
                        CellType.InvalidChar = ct2.InvalidChar
                        CellType.LengthAsByte = ct2.LengthAsByte
                        ' Multiline text gets a vertical scroll bar; the vertical text cell type
                        ' gets no LengthAsByte setting.
                        If CellType.Multiline Then
                            CellType.ScrollBars = ScrollBars.Vertical
                        End If
                        ct2.CellType = CellType
                    End If
                Case ComColumnType.Enum列タイプ.評価
                    Dim CellType As New ComHyokaCellType
                    ct2.CellType = CellType
                Case ComColumnType.Enum列タイプ.評定
                    Dim CellType As New ComHyoteiCellType
                    ct2.CellType = CellType
                Case ComColumnType.Enum列タイプ.記録
                    Dim CellType As New ComKirokuCellType
                    ct2.CellType = CellType
                Case ComColumnType.Enum列タイプ.ドロップダウンリスト,
                    ComColumnType.Enum列タイプ.ドロップダウン
                    Dim CellType As New ComComboBoxCellType
                    CellType.MaxLength = ct2.MaxLength
                    CellType.Items = ct2.TextList
                    CellType.ItemData = ct2.ValueList

                    ' ドロップダウン allows typing and uses an automatic editor value; ドロップダウンリスト is
                    ' list-only and stores the item index.
                    If ct2.ColumnType = ComColumnType.Enum列タイプ.ドロップダウン Then
                        CellType.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Auto
                        CellType.Editable = True
                    Else
                        CellType.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.Index
                        CellType.Editable = False
                    End If
                    ct2.CellType = CellType
                Case ComColumnType.Enum列タイプ.チェックボックス
                    Dim CellType As New ComCheckBoxCellType
                    CellType.OffImage = My.Resources.ckbox_s_off
                    CellType.OnImage = My.Resources.ckbox_s_on
                    ct2.CellType = CellType
                Case ComColumnType.Enum列タイプ.数値
                    Dim CellType As New ComNumberCellType
                    CellType.DropDownButton = False
                    CellType.SpinButton = False
                    ' The custom bounds are enforced by the clamp in OnValidating and OnLeaveCell;
                    ' decimals are fixed at 0, matching the Integer parsing there.
                    CellType.CustomMinValue = ct2.MinValue
                    CellType.CustomMaxValue = ct2.MaxValue
                    CellType.DecimalPlaces = 0
                    ct2.CellType = CellType

                Case ComColumnType.Enum列タイプ.イメージ
                    Dim CellType As New ComImageCellType
                    ' The bitmap is looked up by ImageName in the resource manager; a name with no
                    ' resource yields Nothing.
                    CellType.Image = CType(My.Resources.ResourceManager.GetObject(ct2.ImageName, My.Resources.Culture), Bitmap)
                    ct2.CellType = CellType
            End Select

        Next
        ' Runs after EditModePermanent is set above, because that setting decides which menu items
        ' are created.
        SetContextMenu(_ExcelPasteEnabled, _AllJidoPaste)

    End Sub

    ''' <summary>
    ''' コンテキストメニューの作成
    ''' </summary>
    Public Sub SetContextMenu(ByVal blnExcel As Boolean, ByVal blnAllJido As Boolean)

        ' Each call replaces the previous menu; editors opened afterwards pick up the new one in
        ' OnEditModeOn.
        _ContextMenu = New ContextMenuStrip

        ' Editable sheets get cut, copy, paste and clear plus the optional Excel and 全員に貼り付け
        ' items; read-only sheets get copy alone.
        If EditModePermanent Then
            _ContextMenu.Items.Add("切り取り", Nothing, AddressOf Me.ContextMenuCut)
            _ContextMenu.Items.Add("コピー", Nothing, AddressOf Me.ContextMenuCopy)
            _ContextMenu.Items.Add("貼り付け", Nothing, AddressOf Me.ContextMenuPaste)
            _ContextMenu.Items.Add("クリア", Nothing, AddressOf Me.ContextMenuClear)

            If blnExcel Then
                _ContextMenu.Items.Add("Excelから貼り付け", Nothing, AddressOf Me.ContextMenuExcel)
            End If
            If blnAllJido Then
                _ContextMenu.Items.Add("全員に貼り付け", Nothing, AddressOf Me.ContextMenuAllJido)
            End If

        Else
            _ContextMenu.Items.Add("コピー", Nothing, AddressOf Me.ContextMenuCopy)
        End If

        ' Clearing the control's own menu leaves OnCellClick as the only place that shows
        ' _ContextMenu over the sheet itself.
        Me.ContextMenuStrip = Nothing
        AddHandler _ContextMenu.Opening, AddressOf Me.ContextMenuOpening

    End Sub

    ''' <summary>
    ''' コンテキストメニュー表示前
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The menu is suppressed when there are no body rows, and on check or image cells,
        ' matching the cut and paste blocking in OnKeyDown.
        If ActiveSheet.RowCount <= ActiveSheet.FrozenRowCount Then
            e.Cancel = True
            Return
        End If

        Dim intRow As Integer = ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex
        If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComCheckBoxCellType Then
            e.Cancel = True
        ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComImageCellType Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' 列に見出しを付ける
    ''' </summary>
    ''' <param name="intRow">見出しの行</param>
    ''' <param name="strPropertyName">プロパティ</param>
    ''' <param name="strTitle">見出し</param>
    ''' <param name="intRowSpan">列の使用する行数</param>
    ''' <param name="intColSpan">列の使用する列数</param>
    Public Sub SetHeader(ByVal intRow As Integer, ByVal strPropertyName As String, ByVal strTitle As String _
        , ByVal intRowSpan As Integer, ByVal intColSpan As Integer, Optional ByVal blnVertical As Boolean = False)

        ' The column is found by property name; an unknown name gives -1 and therefore sheet
        ' column 0.
        Dim col As Integer = FindByPropery(strPropertyName) + 1
        ActiveSheet.Cells(intRow, col).Value = strTitle
        ActiveSheet.Cells(intRow, col).RowSpan = intRowSpan
        ActiveSheet.Cells(intRow, col).ColumnSpan = intColSpan
        ActiveSheet.Cells(intRow, col).VerticalAlignment = CellVerticalAlignment.Center
        If blnVertical Then
            Dim ct As New ComVerticalTextCell
            ActiveSheet.Cells(intRow, col).CellType = ct
        End If

    End Sub

    ''' <summary>
    ''' オブジェクトリストからシートに設定
    ''' </summary>
    ''' <param name="prmList"></param>
    Public Sub SetData(ByVal prmList As PRJ_DBAccess.LIST_BASE)
        ' Ends any open edit first so the editor handlers are detached before the rows under it
        ' are discarded.
        OnEditModeOff(EventArgs.Empty)

        ' All body rows are removed; the header rows stay.
        ActiveSheet.RowCount = ActiveSheet.FrozenRowCount

        For Each objTag As Object In prmList
            Dim intDelFlag As Integer
            ' Objects with DelFlag = 1 are left out; reading DelFlag is best effort, so objects
            ' without that property, or whose read fails, are shown.
            Try
                intDelFlag = objTag.GetType.InvokeMember("DelFlag", Reflection.BindingFlags.GetProperty, Nothing, objTag, Nothing)
                If intDelFlag = 1 Then
                    Continue For
                End If
            Catch ex As Exception

            End Try

            Dim row As Integer = AddRow()
            SetData(row, objTag)
        Next

        ' With rows loaded, an editable sheet starts on the first unlocked column of the first
        ' body row and a read-only one on sheet column 1, and StartCellEditing opens an editor
        ' there at once.
        If ActiveSheet.RowCount > ActiveSheet.FrozenRowCount Then
            If EditModePermanent Then
                For j As Integer = 1 To ActiveSheet.ColumnCount - 1
                    If Not ActiveSheet.Cells(ActiveSheet.FrozenRowCount, j).Locked Then
                        SetActiveCell(ActiveSheet.FrozenRowCount, j)
                        Exit For
                    End If
                Next
            Else
                SetActiveCell(ActiveSheet.FrozenRowCount, 1)
            End If

            Me.Focus()
            Me.StartCellEditing(EventArgs.Empty, False)

        Else
            ' OnEditModeOff, OnLeaveCell and OnValidating skip their cell reads while these are -1.
            ActiveSheet.ActiveRowIndex = -1
            ActiveSheet.ActiveColumnIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' オブジェクトリストからシートに設定
    ''' </summary>
    Public Sub Redraw()
        ' Reloads every bound row from its object, which also resets each cell's Tag so IsModified
        ' compares against the object again, then reapplies the check-row coloring to all body
        ' rows.
        For i As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If ActiveSheet.Rows(i).Tag IsNot Nothing Then SetData(i, ActiveSheet.Rows(i).Tag)
            SetBackColor(i)
        Next
    End Sub


    ''' <summary>
    ''' オブジェクトから行に設定
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="obj">オブジェクト</param>
    Public Sub SetData(ByVal intRow As Integer, ByVal obj As Object)

        ' Fills sheet row intRow from obj by reflection and records each loaded value in the
        ' cell's Tag for IsModified. Unbound check columns start False, unbound image columns hold
        ' "1", and other columns whose property name is empty or begins with "#" become empty.
        For i As Integer = 0 To ColumnList.Count - 1
            If (ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.チェックボックス AndAlso String.IsNullOrEmpty(ColumnList(i).PropertyName)) Then
                ActiveSheet.Cells(intRow, i + 1).Value = False
            ElseIf (ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.イメージ AndAlso String.IsNullOrEmpty(ColumnList(i).PropertyName)) Then
                ActiveSheet.Cells(intRow, i + 1).Value = "1"
                ActiveSheet.Cells(intRow, i + 1).Tag = "1"

            ElseIf Not String.IsNullOrEmpty(ColumnList(i).PropertyName) AndAlso ColumnList(i).PropertyName.Substring(0, 1) <> "#" Then
                Dim obj2 As Object = obj.GetType.InvokeMember(ColumnList(i).PropertyName, Reflection.BindingFlags.GetProperty, Nothing, obj, Nothing)

                If ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.数値 Then

                    ' The value -1 stands for no value, the same code SaveData writes for an empty
                    ' numeric cell, so an empty number round-trips as an empty cell.
                    If CInt(obj2.ToString) = -1 Then
                        ActiveSheet.Cells(intRow, i + 1).Value = Nothing
                        ActiveSheet.Cells(intRow, i + 1).Tag = Nothing
                    Else
                        ActiveSheet.Cells(intRow, i + 1).Value = obj2.ToString
                        ActiveSheet.Cells(intRow, i + 1).Tag = obj2.ToString
                    End If

                ElseIf ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.チェックボックス Then
                    ' A stored 1 shows as checked and anything else as unchecked; SaveData writes
                    ' 1 and 0 back.
                    If CInt(obj2.ToString) = 1 Then
                        ActiveSheet.Cells(intRow, i + 1).Value = True
                        ActiveSheet.Cells(intRow, i + 1).Tag = True
                    Else
                        ActiveSheet.Cells(intRow, i + 1).Value = False
                        ActiveSheet.Cells(intRow, i + 1).Tag = False
                    End If
                Else
                    ' Other columns show the property's ToString and keep the same text as the
                    ' Tag; the property value must not be Nothing, since ToString is called on it.
                    ActiveSheet.Cells(intRow, i + 1).Value = obj2.ToString
                    ActiveSheet.Cells(intRow, i + 1).Tag = obj2.ToString
                End If

            Else
                ActiveSheet.Cells(intRow, i + 1).Value = String.Empty
                ActiveSheet.Cells(intRow, i + 1).Tag = String.Empty
            End If
        Next
        ' The row Tag ties the sheet row to its object for SaveData, Redraw, GetCheckedData,
        ' DeleteData and the row moves.
        ActiveSheet.Rows(intRow).Tag = obj

    End Sub

    ''' <summary>
    ''' シートの内容をデータベースに保存
    ''' </summary>
    ''' <param name="prmList">保存先のDBリスト</param>
    Public Sub SaveData(ByVal prmList As PRJ_DBAccess.LIST_BASE, Optional ByVal strOrder As String = "")

        ' Writes each non-empty body row back to its object, creating one with prmList.AddNew for
        ' a row with no Tag, then reloads the row so its cell Tags match what was saved. Rows that
        ' IsEmptyLine reports as empty are skipped entirely, even when they are bound.
        For CurRow As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If IsEmptyLine(CurRow) Then
                Continue For
            End If
            Dim objTag As Object = ActiveSheet.Rows(CurRow).Tag
            If objTag Is Nothing Then
                objTag = prmList.AddNew
            End If

            For i As Integer = 0 To ColumnList.Count - 1
                ' Only bound, enabled columns are written and text cells marked NoCheck are
                ' skipped; a property that is missing or read-only on the object is ignored.
                If Not String.IsNullOrEmpty(ColumnList(i).PropertyName) AndAlso ColumnList(i).Enabled Then
                    If TypeOf ActiveSheet.Cells(CurRow, i + 1).CellType Is ComTextCellType AndAlso CType(ActiveSheet.Cells(CurRow, i + 1).CellType, ComTextCellType).NoCheck Then
                        Continue For
                    End If

                    Dim pi As System.Reflection.PropertyInfo = objTag.GetType.GetProperty(ColumnList(i).PropertyName)

                    If pi IsNot Nothing AndAlso pi.CanWrite Then

                        Dim pi1 As System.Reflection.PropertyInfo = objTag.GetType.GetProperty("Modified")

                        If Not pi1 Is Nothing Then
                            ' If the object exposes a Modified list and this cell differs from its
                            ' loaded value, every column's property name is added to that list,
                            ' not only this one, each at most once.
                            If IsModified(CurRow, i) Then
                                Dim strList As List(Of String) = CType(pi1.GetValue(objTag), List(Of String))

                                For j As Integer = 0 To ColumnList.Count - 1
                                    If Not strList.Contains(ColumnList(j).PropertyName) Then
                                        strList.Add(ColumnList(j).PropertyName)
                                    End If
                                Next
                            End If
                        End If

                        ' Integer properties: check columns store 1 when checked and 0 otherwise;
                        ' other columns store -1 for an empty cell, else CInt of the value. Other
                        ' property types get the cell value itself, or an empty string for
                        ' Nothing.
                        If pi.PropertyType Is GetType(Integer) Then
                            If ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.チェックボックス Then
                                If Not (Not ActiveSheet.Cells(CurRow, i + 1).Value Is Nothing AndAlso CType(ActiveSheet.Cells(CurRow, i + 1).Value, Boolean)) Then
                                    objTag.GetType.InvokeMember(ColumnList(i).PropertyName, Reflection.BindingFlags.SetProperty, Nothing, objTag, New Object() {0})

                                Else
                                    objTag.GetType.InvokeMember(ColumnList(i).PropertyName, Reflection.BindingFlags.SetProperty, Nothing, objTag, New Object() {1})
                                End If
                            Else
                                If ActiveSheet.Cells(CurRow, i + 1).Value Is Nothing OrElse String.IsNullOrEmpty(ActiveSheet.Cells(CurRow, i + 1).Value.ToString()) Then
                                    objTag.GetType.InvokeMember(ColumnList(i).PropertyName, Reflection.BindingFlags.SetProperty, Nothing, objTag, New Object() {-1})
                                Else
                                    objTag.GetType.InvokeMember(ColumnList(i).PropertyName, Reflection.BindingFlags.SetProperty, Nothing, objTag, New Object() {CInt(ActiveSheet.Cells(CurRow, i + 1).Value)})
                                End If
                            End If

                        Else
                            If ActiveSheet.Cells(CurRow, i + 1).Value Is Nothing Then
                                objTag.GetType.InvokeMember(ColumnList(i).PropertyName, Reflection.BindingFlags.SetProperty, Nothing, objTag, New Object() {String.Empty})
                            Else
                                objTag.GetType.InvokeMember(ColumnList(i).PropertyName, Reflection.BindingFlags.SetProperty, Nothing, objTag, New Object() {ActiveSheet.Cells(CurRow, i + 1).Value})

                            End If

                        End If
                    End If
                End If
            Next

            ' strOrder names a property that receives the 1-based display position: the first body
            ' row gets 1, the next 2, and so on, with skipped empty rows still counted in the
            ' numbering.
            If Not String.IsNullOrEmpty(strOrder) Then

                '表示順を書き込み
                objTag.GetType.InvokeMember(strOrder _
                                        , Reflection.BindingFlags.SetProperty _
                                        , Nothing _
                                        , objTag _
                                        , New Object() {CurRow - ActiveSheet.FrozenRowCount + 1})

            End If
            ' Reloading refreshes the row and cell Tags, so IsModified then sees the saved row as
            ' unchanged.
            SetData(CurRow, objTag)
        Next

    End Sub

    ''' <summary>
    ''' シートに行を追加
    ''' </summary>
    ''' <param name="objValues">追加する行の値</param>
    Public Function AddRow(ByVal ParamArray objValues() As Object) As Integer
        ' Appends one row after the last, styles each data column by its type and returns the new
        ' row index.
        ActiveSheet.AddRows(ActiveSheet.RowCount, 1)
        Dim intRow = ActiveSheet.RowCount - 1
        ActiveSheet.Rows(intRow).Height = _RowHeight

        Dim bs1 As New ComplexBorderSide(Color.FromArgb(CType((CType(190, Byte)), Integer), CType((CType(190, Byte)), Integer), CType((CType(190, Byte)), Integer)))
        Dim bs2 As New ComplexBorderSide(Color.FromArgb(CType((CType(228, Byte)), Integer), CType((CType(228, Byte)), Integer), CType((CType(228, Byte)), Integer)))

        Dim c As ComColumnType
        For i As Integer = 1 To ColumnList.Count
            c = ColumnList(i - 1)
            Select Case c.ColumnType
                Case ComColumnType.Enum列タイプ.テキスト,
                    ComColumnType.Enum列タイプ.評価,
                    ComColumnType.Enum列タイプ.評定,
                    ComColumnType.Enum列タイプ.記録

                    ' Text-like and numeric cells are editable only when the column is enabled,
                    ' the sheet is not in row selection mode and EditModePermanent is on; in row
                    ' selection mode even disabled columns keep the normal look, though they stay
                    ' locked.
                    If c.Enabled OrElse ActiveSheet.SelectionUnit = SelectionUnit.Row Then
                        ActiveSheet.Cells(intRow, i).ForeColor = Color.FromArgb(CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer))
                        If ActiveSheet.SelectionUnit = SelectionUnit.Row OrElse Not EditModePermanent Then
                            ActiveSheet.Cells(intRow, i).Locked = True
                            ActiveSheet.Cells(intRow, i).TabStop = False
                        Else
                            ActiveSheet.Cells(intRow, i).Locked = False
                            ActiveSheet.Cells(intRow, i).TabStop = True
                        End If
                    Else
                        ActiveSheet.Cells(intRow, i).ForeColor = Color.FromArgb(CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer))
                        ActiveSheet.Cells(intRow, i).BackColor = DisableBackColor
                        ActiveSheet.Cells(intRow, i).Locked = True
                        ActiveSheet.Cells(intRow, i).TabStop = False

                    End If
                    ActiveSheet.Cells(intRow, i).Font = New Font("メイリオ", 10.5!, FontStyle.Bold)
                    ActiveSheet.Cells(intRow, i).ImeMode = c.ImeMode
                    ActiveSheet.Cells(intRow, i).HorizontalAlignment = c.HAlignment
                    ActiveSheet.Cells(intRow, i).VerticalAlignment = CellVerticalAlignment.Center
                    ' The shared cell type built in Initialize is assigned; the cast requires the
                    ' 評価, 評定 and 記録 cell types to be text cell types.
                    ActiveSheet.Cells(intRow, i).CellType = CType(c.CellType, ComTextCellType)
                    ' Wrapped columns align to the top instead of the center.
                    If c.Wordrap Then
                        ActiveSheet.Cells(intRow, i).VerticalAlignment = CellVerticalAlignment.Top
                    End If

                Case ComColumnType.Enum列タイプ.ドロップダウンリスト,
                    ComColumnType.Enum列タイプ.ドロップダウン

                    If c.Enabled Then
                        ActiveSheet.Cells(intRow, i).ForeColor = Color.FromArgb(CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer))
                        ActiveSheet.Cells(intRow, i).Locked = False
                        ActiveSheet.Cells(intRow, i).TabStop = True
                    Else
                        ActiveSheet.Cells(intRow, i).ForeColor = Color.FromArgb(CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer))
                        ActiveSheet.Cells(intRow, i).BackColor = DisableBackColor
                        ActiveSheet.Cells(intRow, i).Locked = True
                        ActiveSheet.Cells(intRow, i).TabStop = False
                    End If
                    ActiveSheet.Cells(intRow, i).Font = New Font("メイリオ", 10.5!, FontStyle.Bold)
                    ActiveSheet.Cells(intRow, i).ImeMode = c.ImeMode
                    ActiveSheet.Cells(intRow, i).HorizontalAlignment = c.HAlignment
                    ActiveSheet.Cells(intRow, i).VerticalAlignment = CellVerticalAlignment.Center
                    ActiveSheet.Cells(intRow, i).CellType = CType(c.CellType, ComComboBoxCellType)
                ' Check cells get only their cell type here, with no font, color or lock settings.
                Case ComColumnType.Enum列タイプ.チェックボックス
                    ActiveSheet.Cells(intRow, i).CellType = CType(c.CellType, ComCheckBoxCellType)
                Case ComColumnType.Enum列タイプ.数値
                    If c.Enabled OrElse ActiveSheet.SelectionUnit = SelectionUnit.Row Then
                        ActiveSheet.Cells(intRow, i).ForeColor = Color.FromArgb(CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer))
                        If ActiveSheet.SelectionUnit = SelectionUnit.Row OrElse Not EditModePermanent Then
                            ActiveSheet.Cells(intRow, i).Locked = True
                            ActiveSheet.Cells(intRow, i).TabStop = False
                        Else
                            ActiveSheet.Cells(intRow, i).Locked = False
                            ActiveSheet.Cells(intRow, i).TabStop = True
                        End If
                    Else
                        ActiveSheet.Cells(intRow, i).ForeColor = Color.FromArgb(CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer), CType((CType(51, Byte)), Integer))
                        ActiveSheet.Cells(intRow, i).BackColor = DisableBackColor
                        ActiveSheet.Cells(intRow, i).Locked = True
                        ActiveSheet.Cells(intRow, i).TabStop = False

                    End If
                    ActiveSheet.Cells(intRow, i).Font = New Font("メイリオ", 10.5!, FontStyle.Bold)
                    ActiveSheet.Cells(intRow, i).ImeMode = c.ImeMode
                    ActiveSheet.Cells(intRow, i).HorizontalAlignment = c.HAlignment
                    ActiveSheet.Cells(intRow, i).VerticalAlignment = CellVerticalAlignment.Center
                    ActiveSheet.Cells(intRow, i).CellType = CType(c.CellType, NumberCellType)
                Case ComColumnType.Enum列タイプ.イメージ
                    ActiveSheet.Cells(intRow, i).CellType = CType(c.CellType, ComImageCellType)
                    If Not c.Enabled Then
                        ActiveSheet.Cells(intRow, i).Locked = True
                        ActiveSheet.Cells(intRow, i).TabStop = False
                    End If
                    ' Unbound image cells hold "1", the same value SetData writes for them.
                    If String.IsNullOrEmpty(c.PropertyName) Then
                        ActiveSheet.Cells(intRow, i).Value = "1"
                    End If

            End Select
            ActiveSheet.Cells(intRow, i).CellPadding = New FarPoint.Win.Spread.CellPadding(2, 2, 2, 2)
            Dim bs3 As New ComplexBorderSide(Color.FromArgb(CType((CType(254, Byte)), Integer), CType((CType(255, Byte)), Integer), CType((CType(255, Byte)), Integer)))
            ' Columns left of FrozenColumnCount get the lighter bs2 lines and their own
            ' background; bs3, a near-white side, is used where a column has no RightBorder so the
            ' line to its neighbor hardly shows.
            If i < ActiveSheet.FrozenColumnCount Then
                If i = 1 Then
                    ActiveSheet.Cells(intRow, i).Border = New ComplexBorder(bs2, Nothing, bs2, bs2)
                Else
                    If c.RightBorder Then
                        ActiveSheet.Cells(intRow, i).Border = New ComplexBorder(Nothing, Nothing, bs2, bs2)
                    Else
                        ActiveSheet.Cells(intRow, i).Border = New ComplexBorder(Nothing, Nothing, bs3, bs2)
                    End If
                End If
            Else
                If c.RightBorder Then
                    ActiveSheet.Cells(intRow, i).Border = New ComplexBorder(Nothing, Nothing, bs1, bs1)
                Else
                    ActiveSheet.Cells(intRow, i).Border = New ComplexBorder(Nothing, Nothing, bs3, bs1)
                End If

            End If
            If i < ActiveSheet.FrozenColumnCount Then
                ActiveSheet.Cells(intRow, i).BackColor = Color.FromArgb(CType((CType(244, Byte)), Integer), CType((CType(243, Byte)), Integer), CType((CType(243, Byte)), Integer))
            End If

        Next
        '値をシートに設定
        If Not objValues Is Nothing Then
            ' Values fill the data columns from sheet column 1 in order; extra values are ignored
            ' and missing ones leave cells as styled. AddRow(1, 2) sets only sheet columns 1 and
            ' 2.
            For i As Integer = 1 To ColumnList.Count
                If i > objValues.Length Then Exit For

                ActiveSheet.Cells(intRow, i).Value = objValues(i - 1)
            Next
        End If

        Return intRow
    End Function

    ''' <summary>
    ''' 行を削除
    ''' </summary>
    Public Sub DeleteData()

        ' Rows are walked bottom-up so removing one does not shift rows still to be visited. A row
        ' is removed when sheet column 1 holds True, and its object, if any, gets DelFlag = 1 so a
        ' later SetData from the same list leaves it out.
        For CurRow As Integer = ActiveSheet.RowCount - 1 To ActiveSheet.FrozenRowCount Step -1
            Dim objTag As Object = ActiveSheet.Rows(CurRow).Tag

            If ActiveSheet.Cells(CurRow, 1).Value IsNot Nothing AndAlso CType(ActiveSheet.Cells(CurRow, 1).Value, Boolean) Then
                If objTag IsNot Nothing Then
                    objTag.GetType.InvokeMember("DelFlag", Reflection.BindingFlags.SetProperty, Nothing, objTag, New Object() {1})
                End If

                ActiveSheet.Rows.Remove(CurRow, 1)
                _DeletedRow = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' 行に含まれるチェックボックス列を全行選択または削除
    ''' </summary>
    ''' <param name="blnFlag">選択:True　削除:False</param>
    Public Sub SetCheck(ByVal blnFlag As Boolean)
        Dim intRow As Integer

        ' Sets sheet column 1 of every body row to blnFlag and repaints each row.
        For intRow = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            ActiveSheet.Cells(intRow, 1).Value = blnFlag
            SetBackColor(intRow)
        Next

    End Sub

    ''' <summary>
    ''' シートの状態をチェック
    ''' </summary>
    ''' <returns>変更されている場合：Ture</returns>
    Public Function IsModified() As Boolean

        If _DeletedRow Then
            Return True
        End If

        ' A row with no Tag was added in the sheet and counts as a change. Cells are compared from
        ' ColumnList index 1, so the first defined column (sheet column 1) never makes the sheet
        ' modified on its own.
        For CurRow As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If ActiveSheet.Rows(CurRow).Tag Is Nothing Then
                Return True
            End If
            For i As Integer = 1 To ColumnList.Count - 1
                If IsModified(CurRow, i) Then
                    Return True
                End If
            Next
        Next CurRow

        Return False

    End Function

    ''' <summary>
    ''' 属性値とシートの値の差異をチェック
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="intCol"></param>
    ''' <returns>差異がある場合：Ture</returns>
    Public Function IsModified(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        ' intCol is a ColumnList index. Disabled and NoCheck columns never count as modified, and
        ' a row without an object always does.
        If Not ColumnList(intCol).Enabled Then
            Return False
        End If

        If TypeOf ActiveSheet.Cells(intRow, intCol + 1).CellType Is ComTextCellType Then
            Dim cellType As ComTextCellType = CType(ActiveSheet.Cells(intRow, intCol + 1).CellType, ComTextCellType)
            If cellType.NoCheck Then Return False
        End If

        Dim obj As Object = ActiveSheet.Rows(intRow).Tag

        If obj Is Nothing Then
            Return True
        End If

        ' The comparison is by string: the Tag from SetData against the current value's ToString,
        ' with Nothing treated as empty. A Tag of "5" and a value of integer 5 match, and a Tag of
        ' True and a value of True both give "True". With no Tag, any non-Nothing value counts as
        ' a change.
        If ActiveSheet.Cells(intRow, intCol + 1).Tag IsNot Nothing Then
            Dim str As String = String.Empty
            If ActiveSheet.Cells(intRow, intCol + 1).Value IsNot Nothing Then
                str = ActiveSheet.Cells(intRow, intCol + 1).Value.ToString
            End If
            If ActiveSheet.Cells(intRow, intCol + 1).Tag.ToString <> str Then
                Return True
            End If
        Else
            If ActiveSheet.Cells(intRow, intCol + 1).Value IsNot Nothing Then
                Return True
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' チェックボックスがONになっている行数を取得
    ''' </summary>
    ''' <returns>行数</returns>
    Public Function GetCheckedCount() As Integer
        ' Counts body rows whose sheet column 1 holds True.
        Dim intCount As Integer = 0

        For i As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If ActiveSheet.Cells(i, 1).Value IsNot Nothing AndAlso CType(ActiveSheet.Cells(i, 1).Value, Boolean) Then
                intCount = intCount + 1
            End If
        Next

        Return intCount

    End Function

    ''' <summary>
    ''' チェックボックスがONになっている行を削除
    ''' </summary>
    Public Sub DeleteCheckedRow()

        ' Same bottom-up walk as DeleteData, but objects are not flagged and _DeletedRow is not
        ' set, so these removals alone do not make IsModified return True.
        For CurRow As Integer = ActiveSheet.RowCount - 1 To ActiveSheet.FrozenRowCount Step -1
            If ActiveSheet.Cells(CurRow, 1).Value IsNot Nothing AndAlso CType(ActiveSheet.Cells(CurRow, 1).Value, Boolean) Then
                ActiveSheet.Rows.Remove(CurRow, 1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' プロパティ名から列の番号を求める
    ''' </summary>
    ''' <param name="strPropertyName">プロパティ名</param>
    ''' <returns>列の番号</returns>
    Public Function FindByPropery(ByVal strPropertyName As String) As Integer
        ' Returns the first ColumnList index whose PropertyName matches exactly, or -1. Callers
        ' add 1 to get the sheet column, so an unknown name lands on spacer column 0.
        For i As Integer = 0 To ColumnList.Count - 1
            If ColumnList(i).PropertyName = strPropertyName Then
                Return i
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' セルの使用可能／不可を設定する
    ''' </summary>
    ''' <param name="prmRow">対象の行</param>
    ''' <param name="strPropertyName">列のプロパティ</param>
    ''' <param name="blnFlag">True:使用可能／False:使用不可</param>
    Public Sub EnabledCell(ByVal prmRow As Integer,
                         ByVal strPropertyName As String,
                         ByVal blnFlag As Boolean)

        ' Locks or unlocks one cell and sets its gray or default background; TabStop is left as it
        ' was.
        Dim col As Integer = FindByPropery(strPropertyName) + 1
        ActiveSheet.Cells(prmRow, col).Locked = Not blnFlag

        If blnFlag Then
            ActiveSheet.Cells(prmRow, col).BackColor = Color.Empty
        Else
            ActiveSheet.Cells(prmRow, col).BackColor = DisableBackColor
        End If

    End Sub

    ''' <summary>
    ''' チェックボックスにチェックが入っているか否かによって背景色を設定する
    ''' </summary>
    ''' <param name="prmRow"></param>
    Public Sub SetBackColor(ByVal prmRow As Integer)
        ' Unchecked rows: enabled and image columns get the default background and a near-white
        ' right side, disabled columns go gray with a gray right side. Checked rows: every column
        ' gets the check highlight and, where RightBorder is off, a matching right side. The loop
        ' starts at ColumnList index 1, so sheet column 1 keeps its color.
        If Not (ActiveSheet.Cells(prmRow, 1).Value IsNot Nothing AndAlso CType(ActiveSheet.Cells(prmRow, 1).Value, Boolean)) Then
            For i As Integer = 1 To ColumnList.Count - 1
                If ColumnList(i).Enabled OrElse ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.イメージ Then
                    ActiveSheet.Cells(prmRow, i + 1).BackColor = Color.Empty
                Else
                    ActiveSheet.Cells(prmRow, i + 1).BackColor = DisableBackColor
                End If
                If Not ColumnList(i).RightBorder Then
                    ' The border is rebuilt from the one AddRow set, keeping left, top and bottom,
                    ' so the row must have been created by AddRow.
                    Dim cborder As ComplexBorder = ActiveSheet.Cells(prmRow, i + 1).Border
                    If ColumnList(i).Enabled OrElse ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.イメージ Then
                        ActiveSheet.Cells(prmRow, i + 1).Border = New ComplexBorder(cborder.Left, cborder.Top, New ComplexBorderSide(Color.FromArgb(254, 255, 255)), cborder.Bottom)
                    Else
                        ActiveSheet.Cells(prmRow, i + 1).Border = New ComplexBorder(cborder.Left, cborder.Top, New ComplexBorderSide(ActiveSheet.Cells(prmRow, i + 1).BackColor), cborder.Bottom)
                    End If
                End If

            Next
        Else
            For i As Integer = 1 To ColumnList.Count - 1
                ActiveSheet.Cells(prmRow, i + 1).BackColor = Color.FromArgb(CType((CType(231, Byte)), Integer), CType((CType(236, Byte)), Integer), CType((CType(230, Byte)), Integer))

                If Not ColumnList(i).RightBorder Then
                    Dim cborder As ComplexBorder = ActiveSheet.Cells(prmRow, i + 1).Border
                    ActiveSheet.Cells(prmRow, i + 1).Border = New ComplexBorder(cborder.Left, cborder.Top, New ComplexBorderSide(ActiveSheet.Cells(prmRow, i + 1).BackColor), cborder.Bottom)
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' チェックボックスにチェックが入っている行のデータを返す
    ''' </summary>
    ''' <returns>オブジェクトリスト</returns>
    Public Function GetCheckedData() As List(Of Object)
        ' Returns the Tag of each checked row in sheet order; an unbound checked row adds a
        ' Nothing entry.
        Dim lst As New List(Of Object)

        For i As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If ActiveSheet.Cells(i, 1).Value IsNot Nothing AndAlso CType(ActiveSheet.Cells(i, 1).Value, Boolean) Then
                lst.Add(ActiveSheet.Rows(i).Tag)
            End If
        Next

        Return lst
    End Function


    ''' <summary>
    ''' Tabキー、Enterキーで右に移動
    ''' </summary>
    Public Sub MoveToNextColumn()
        ' Both input maps are remapped so Tab and Enter move right with wrap whether the sheet or
        ' its editor has focus; _CursorColumn keeps the one-key entry and combo Enter moving the
        ' same way. The new InputMap is only a placeholder replaced by GetInputMap.
        Dim im As New InputMap()
        im = Me.GetInputMap(InputMapMode.WhenAncestorOfFocused)

        im.Remove(New Keystroke(Keys.Tab, Keys.None))
        im.Remove(New Keystroke(Keys.Return, Keys.None))

        im.Put(New Keystroke(Keys.Tab, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        im.Put(New Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)

        im = Me.GetInputMap(InputMapMode.WhenFocused)

        im.Remove(New Keystroke(Keys.Tab, Keys.None))
        im.Remove(New Keystroke(Keys.Return, Keys.None))

        im.Put(New Keystroke(Keys.Tab, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)
        im.Put(New Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextColumnWrap)

        _CursorColumn = True
    End Sub

    ''' <summary>
    ''' Tabキー、Enterキーで下に移動
    ''' </summary>
    Public Sub MoveToNextRow()
        ' Mirror of MoveToNextColumn: Tab and Enter move down with wrap, and _CursorColumn
        ' switches the auto-advance to rows.
        Dim im As New InputMap()
        im = Me.GetInputMap(InputMapMode.WhenAncestorOfFocused)

        im.Remove(New Keystroke(Keys.Tab, Keys.None))
        im.Remove(New Keystroke(Keys.Return, Keys.None))

        im.Put(New Keystroke(Keys.Tab, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRowWrap)
        im.Put(New Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRowWrap)

        im = Me.GetInputMap(InputMapMode.WhenFocused)

        im.Remove(New Keystroke(Keys.Tab, Keys.None))
        im.Remove(New Keystroke(Keys.Return, Keys.None))

        im.Put(New Keystroke(Keys.Tab, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRowWrap)
        im.Put(New Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRowWrap)

        _CursorColumn = False
    End Sub

    ''' <summary>
    ''' シート中で、Tagに設定されているオブジェクトが切り替わる
    ''' </summary>
    Public Sub UpRow()
        ' Swaps the active row with the one above: row Tags and the values of sheet columns 1 to
        ' ColumnCount - 2 change places, while cell Tags, styles and lock states stay with the
        ' position. After a swap IsModified compares each moved value with the other row's loaded
        ' value, so swapping two different rows reports changes. The first body row cannot move
        ' up.
        Dim intRow As Integer = ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex

        If intRow <= ActiveSheet.FrozenRowCount Then
            Return
        End If

        Dim intPreRow As Integer = intRow - 1
        Dim objRow As Object = ActiveSheet.Rows(intRow).Tag
        Dim objPre As Object = ActiveSheet.Rows(intPreRow).Tag
        ActiveSheet.Rows(intRow).Tag = objPre
        ActiveSheet.Rows(intPreRow).Tag = objRow

        For i As Integer = 1 To ActiveSheet.ColumnCount - 2
            Dim objValue As Object = ActiveSheet.Cells(intRow, i).Value
            Dim objValuePre As Object = ActiveSheet.Cells(intPreRow, i).Value

            ActiveSheet.Cells(intRow, i).Value = objValuePre
            ActiveSheet.Cells(intPreRow, i).Value = objValue
        Next

        SetActiveCell(intPreRow, intCol)

        Me.Focus()
    End Sub

    ''' <summary>
    ''' シート中で、Tagに設定されているオブジェクトが切り替わる
    ''' </summary>
    Public Sub DownRow()
        ' Mirror of UpRow with the row below; the last row cannot move down and header rows are
        ' refused.
        Dim intRow As Integer = ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex

        If intRow < ActiveSheet.FrozenRowCount OrElse intRow >= ActiveSheet.RowCount - 1 Then
            Return
        End If

        Dim intNextRow As Integer = intRow + 1
        Dim objRow As Object = ActiveSheet.Rows(intRow).Tag
        Dim objNext As Object = ActiveSheet.Rows(intNextRow).Tag
        ActiveSheet.Rows(intRow).Tag = objNext
        ActiveSheet.Rows(intNextRow).Tag = objRow

        For i As Integer = 1 To ActiveSheet.ColumnCount - 2
            Dim objValue As Object = ActiveSheet.Cells(intRow, i).Value
            Dim objValueNext As Object = ActiveSheet.Cells(intNextRow, i).Value

            ActiveSheet.Cells(intRow, i).Value = objValueNext
            ActiveSheet.Cells(intNextRow, i).Value = objValue
        Next
        SetActiveCell(intNextRow, intCol)
        Me.Focus()
    End Sub


    ''' <summary>
    ''' 行、列の数値を取得
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="strPropertyName">列属性</param>
    ''' <returns>数値</returns>
    Public Function GetIntegerValue(ByVal intRow As Integer, ByVal strPropertyName As String) As Integer
        ' Nothing or empty text reads as 0; other values are converted with CType, which throws
        ' for text that is not a number.
        Dim col As Integer = FindByPropery(strPropertyName)

        If ActiveSheet.Cells(intRow, col + 1).Value Is Nothing Then
            Return 0
        Else
            If String.IsNullOrEmpty(ActiveSheet.Cells(intRow, col + 1).Value.ToString) Then
                Return 0
            Else
                Return CType(ActiveSheet.Cells(intRow, col + 1).Value, Integer)
            End If
        End If
    End Function

    ''' <summary>
    ''' 行、列の文字列を取得
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="strPropertyName">列属性</param>
    ''' <returns>文字列</returns>
    Public Function GetStringValue(ByVal intRow As Integer, ByVal strPropertyName As String) As String
        Dim col As Integer = FindByPropery(strPropertyName)

        ' Nothing reads as an empty string; any other value is returned through ToString.
        If ActiveSheet.Cells(intRow, col + 1).Value Is Nothing Then
            Return String.Empty
        Else
            Return ActiveSheet.Cells(intRow, col + 1).Value.ToString
        End If
    End Function

    ''' <summary>
    ''' 指定されたセルに値が入っているか否か
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <param name="strPropertyName">プロパティ名</param>
    ''' <returns>値が入っている：True</returns>
    Public Function HaveValue(ByVal intRow As Integer, ByVal strPropertyName As String) As Boolean
        Dim col As Integer = FindByPropery(strPropertyName)

        ' Both Nothing and a value whose ToString is empty count as no value.
        If ActiveSheet.Cells(intRow, col + 1).Value Is Nothing OrElse String.IsNullOrEmpty(ActiveSheet.Cells(intRow, col + 1).Value.ToString) Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' 指定プロパティのオブジェクトを返す
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="strProperty">プロパティ名</param>
    ''' <returns>Cellオブジェクト</returns>
    Public Function Cell(ByVal intRow As Integer, ByVal strProperty As String) As FarPoint.Win.Spread.Cell
        Dim col As Integer = FindByPropery(strProperty)

        ' Unlike the other lookups, an unknown property returns Nothing instead of reaching sheet
        ' column 0.
        If col = -1 Then Return Nothing _
        Else Return ActiveSheet.Cells(intRow, col + 1)

    End Function

    ''' <summary>
    ''' Activeセルを設定する
    ''' </summary>
    ''' <param name="intNewRow"></param>
    ''' <param name="intNewCol"></param>
    Public Sub SetActiveCell(ByVal intNewRow As Integer, ByVal intNewCol As Integer)

        ' Moves the active cell while running this control's leave and enter logic, so a number
        ' left behind is clamped just as when the user moves. The move is made whatever
        ' OnLeaveCell puts in Cancel.
        Dim intRow As Integer = ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = ActiveSheet.ActiveColumnIndex

        Dim args As New LeaveCellEventArgs(New FarPoint.Win.Spread.SpreadView(Me), intRow, intCol, intNewRow, intNewCol)
        OnLeaveCell(args)

        ActiveSheet.SetActiveCell(intNewRow, intNewCol)

        Dim args2 As New EnterCellEventArgs(New FarPoint.Win.Spread.SpreadView(Me), intNewRow, intNewCol)
        OnEnterCell(args2)

    End Sub

    ''' <summary>
    ''' Activeセルを設定する
    ''' </summary>
    ''' <param name="intNewRow"></param>
    ''' <param name="strPropertyName"></param>
    Public Sub SetActiveCell(ByVal intNewRow As Integer, ByVal strPropertyName As String)
        ' Unknown names give -1 and therefore sheet column 0.
        Dim intNewCol As Integer = FindByPropery(strPropertyName)

        SetActiveCell(intNewRow, intNewCol + 1)

    End Sub

    ''' <summary>
    ''' 行選択モードに変更
    ''' </summary>
    Public Sub SetSelectionUnitRow()
        ' Call before Initialize and AddRow: AddRow reads SelectionUnit to lock all text and
        ' number cells, and Initialize reads it to pick the focus renderer for a read-only sheet.
        ActiveSheet.SelectionUnit = SelectionUnit.Row
        ActiveSheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.ColorSelection
        ' The same color SetBackColor gives checked rows.
        ActiveSheet.SelectionBackColor = Color.FromArgb(231, 236, 230)
        ActiveSheet.SelectionPolicy = Model.SelectionPolicy.Single
    End Sub

    Public Sub SelectTopRow()
        ' Selects and paints the first body row, starting from spacer column 0; with no body rows
        ' it returns with the selection cleared.
        ActiveSheet.ClearSelection()

        If ActiveSheet.RowCount = ActiveSheet.FrozenRowCount Then
            Return
        End If

        ActiveSheet.SetActiveCell(ActiveSheet.FrozenRowCount, 0)
        ActiveSheet.AddSelection(ActiveSheet.FrozenRowCount, 0, 1, 1)
        ActiveSheet.Rows(ActiveSheet.FrozenRowCount).BackColor = ActiveSheet.SelectionBackColor

    End Sub

    ''' <summary>
    ''' 選択された行のデータを取得
    ''' </summary>
    Public Function GetSelectedRowData() As Object
        Dim Selections() As CellRange = ActiveSheet.GetSelections
        ' Returns the object of the first selected row, or Nothing when nothing is selected.
        If Selections.Length = 0 OrElse Selections(0).RowCount = 0 Then
            Return Nothing
        End If
        Return ActiveSheet.Rows(Selections(0).Row).Tag

    End Function

    Public Sub CopyToExcel(exl As ComExcel, _
                       ByVal intSprRow As Integer, _
                       ByVal intSprCol As Integer, _
                       ByVal intExlRow As Integer, _
                       ByVal intExlCol As Integer)

        ' Copies one sheet row, from sheet column intSprCol to the last data column, into one
        ' Excel row from column intExlCol; with intSprCol 1 and intExlCol 3, sheet column 1 goes
        ' to Excel column 3, column 2 to 4, and so on. A cell spanning several columns is merged
        ' across as many Excel cells.
        For c As Integer = intSprCol To ActiveSheet.ColumnCount - 2
            Dim col As Integer = c - intSprCol + intExlCol
            exl.Cell(clsUtil.ExlR1C1ToA1(intExlRow, col)).Value = ActiveSheet.Cells(intSprRow, c).Value

            If ActiveSheet.Cells(intSprRow, c).ColumnSpan <> 1 Then
                Dim col2 As Integer = col + ActiveSheet.Cells(intSprRow, c).ColumnSpan - 1
                exl.Cell(clsUtil.ExlR1C1ToA1(intExlRow, col, intExlRow, col2)).Attr.MergeCells = True
                ' Merged cells always get 22; otherwise the code maps Left to 21, Center to 22,
                ' Right to 23 and anything else to 22.
                exl.Cell(clsUtil.ExlR1C1ToA1(intExlRow, col)).Attr.HorizontalAlignment = 22
            Else
                Select Case ActiveSheet.Cells(intSprRow, c).HorizontalAlignment
                    Case CellHorizontalAlignment.Left
                        exl.Cell(clsUtil.ExlR1C1ToA1(intExlRow, col)).Attr.HorizontalAlignment = 21
                    Case CellHorizontalAlignment.Center
                        exl.Cell(clsUtil.ExlR1C1ToA1(intExlRow, col)).Attr.HorizontalAlignment = 22
                    Case CellHorizontalAlignment.Right
                        exl.Cell(clsUtil.ExlR1C1ToA1(intExlRow, col)).Attr.HorizontalAlignment = 23
                    Case Else
                        exl.Cell(clsUtil.ExlR1C1ToA1(intExlRow, col)).Attr.HorizontalAlignment = 22
                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Excelにコピー
    ''' </summary>
    ''' <param name="exl"></param>
    ''' <param name="intExlRow"></param>
    ''' <param name="intExlCol"></param>
    Public Function CopyToExcel(ByVal exl As ComExcel, ByVal intExlRow As Integer, ByVal intExlCol As Integer) As Size
        ' Copies all body rows from (intExlRow, intExlCol), one Excel row per sheet row; image
        ' columns are skipped without leaving a gap and checked check cells become レ. The width
        ' returned counts the non-image columns; the height is the last Excel row used: starting
        ' at row 5 with 3 body rows writes rows 5 to 7 and returns 7, and with no body rows it
        ' returns 4.
        Dim intCols As Integer = 0
        For i As Integer = 1 To ActiveSheet.ColumnCount - 2
            If Not ColumnList(i - 1).ColumnType = ComColumnType.Enum列タイプ.イメージ Then
                intCols += 1
            End If
        Next

        With exl
            For intSprRow As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
                Dim intCol As Integer = intExlCol
                For i As Integer = 1 To ActiveSheet.ColumnCount - 2
                    If ColumnList(i - 1).ColumnType = ComColumnType.Enum列タイプ.チェックボックス Then
                        If Not ActiveSheet.Cells(intSprRow, i).Value Is Nothing AndAlso CType(ActiveSheet.Cells(intSprRow, i).Value, Boolean) Then
                            .Cell(clsUtil.ExlR1C1ToA1(intExlRow, intCol)).Value = "レ"
                        Else
                            .Cell(clsUtil.ExlR1C1ToA1(intExlRow, intCol)).Value = String.Empty
                        End If

                    Else
                        If ColumnList(i - 1).ColumnType = ComColumnType.Enum列タイプ.イメージ Then
                            Continue For
                        End If

                        .Cell(clsUtil.ExlR1C1ToA1(intExlRow, intCol)).Value = ActiveSheet.Cells(intSprRow, i).Value

                    End If
                    intCol += 1

                Next
                intExlRow += 1
            Next
        End With

        Return New Size(intCols, intExlRow - 1)

    End Function
    ''' <summary>
    ''' 列属性を返す
    ''' </summary>
    Public Function GetActiveProperty() As String
        ' The active column must be 1 or more; on spacer column 0 the index is -1 and the list
        ' lookup throws.
        Return ColumnList(ActiveSheet.ActiveColumnIndex - 1).PropertyName
    End Function

    ''' <summary>
    ''' シートの大きさを行数に合わせて設定
    ''' </summary>
    ''' <param name="intRows">行数</param>
    Public Sub SetSpreadSize(ByVal intRows As Integer)
        ' Sizes the control to show the header rows plus intRows body rows: two 30 px header rows
        ' and intRows 5 at the default 32 px give 60 + 160 = 220 in height. The width is all
        ' columns, spacers included, plus 16 when a vertical scroll bar may appear, else 2.
        Dim intHeight As Integer = 0
        Dim intWidth As Integer = 0

        For i As Integer = 0 To ActiveSheet.FrozenRowCount - 1
            intHeight += ActiveSheet.Rows(i).Height
        Next

        For i As Integer = 1 To intRows
            intHeight += _RowHeight
        Next

        For i As Integer = 0 To ActiveSheet.ColumnCount - 1
            intWidth += ActiveSheet.Columns(i).Width
        Next

        If Me.VerticalScrollBarPolicy <> FarPoint.Win.Spread.ScrollBarPolicy.Never Then
            intWidth += 16
        Else
            intWidth += 2
        End If

        Me.Size = New Size(intWidth, intHeight)

    End Sub

    ''' <summary>
    ''' Validates strText for the target cell type and, for the 評価, 評定, 記録 and combo types, rewrites
    ''' it through ByRef to the form Convert returns. Text and number types are only validated,
    ''' check cells always fail and other types pass unchanged. The 評価, 評定 and 記録 tests come before
    ''' the text test because those types also pass as ComTextCellType.
    ''' </summary>
    Private Function CheckPasteString(ByVal intRow As Integer, ByVal intCol As Integer, ByRef strText As String) As Boolean
        If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComHyokaCellType Then
            Dim CellType As ComHyokaCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComHyokaCellType)
            If Not CellType.IsValidValue(strText) Then
                Return False
            End If
            strText = CellType.Convert(strText)
        ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComHyoteiCellType Then
            Dim CellType As ComHyoteiCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComHyoteiCellType)
            If Not CellType.IsValidValue(strText) Then
                Return False
            End If
            strText = CellType.Convert(strText)
        ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComKirokuCellType Then
            Dim CellType As ComKirokuCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComKirokuCellType)
            If Not CellType.IsValidValue(strText) Then
                Return False
            End If
            strText = CellType.Convert(strText)
        ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComTextCellType Then
            Dim CellType As ComTextCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComTextCellType)
            If Not CellType.IsValidValue(strText) Then
                Return False
            End If
        ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComNumberCellType Then
            Dim CellType As ComNumberCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComNumberCellType)
            If Not CellType.IsValidValue(strText) Then
                Return False
            End If
        ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComComboBoxCellType Then
            Dim CellType As ComComboBoxCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComComboBoxCellType)
            If Not CellType.IsValidValue(strText) Then
                Return False
            End If
            strText = CellType.Convert(strText)
        ElseIf TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComCheckBoxCellType Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' シートの幅を効率よく変更
    ''' </summary>
    Public Overridable Sub ColumnWidthHosei()
        ' Gives columns of width 0 an equal share of the space left: the client width minus the
        ' other columns and 18, split evenly, with the remainder handed out one pixel each from
        ' the left. With 182 px left and 3 zero-width columns, the widths become 61, 61 and 60.
        ' Nothing happens when no column has width 0.
        Dim intZeroCount = 0
        Dim intWidth As Integer = 0
        For i As Integer = 0 To ActiveSheet.ColumnCount - 1
            If ActiveSheet.Columns(i).Width = 0 Then
                intZeroCount += 1
            Else
                intWidth += ActiveSheet.Columns(i).Width
            End If
        Next
        If intZeroCount = 0 Then
            Return
        End If
        intWidth = Me.ClientSize.Width - intWidth - 18
        Dim intFix As Integer = Math.Floor(intWidth / intZeroCount)
        Dim intAmari As Integer = intWidth - intFix * intZeroCount
        For i As Integer = 0 To ActiveSheet.ColumnCount - 1
            If ActiveSheet.Columns(i).Width = 0 Then
                ActiveSheet.Columns(i).Width = intFix
                If intAmari > 0 Then
                    ActiveSheet.Columns(i).Width += 1
                    intAmari -= 1
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' 必須項目でデータがないこと
    ''' </summary>
    ''' <param name="prmForm"></param>
    ''' <param name="intRow"></param>
    ''' <param name="strPropertyName"></param>
    ''' <param name="strTitle"></param>
    ''' <param name="strName"></param>
    Public Function CheckNotInput(ByVal prmForm As Form,
                                  ByVal intRow As Integer,
                                  ByVal strPropertyName As String,
                                  ByVal strTitle As String,
                                  ByVal strName As String) As Boolean

        ' An empty row passes. Otherwise a missing value shows a message naming strName, or the
        ' column title when strName is empty, moves the cursor to the cell and returns False.
        Dim intCol As Integer = FindByPropery(strPropertyName)

        '入力されていなければメッセージを表示
        If IsEmptyLine(intRow) Then Return True

        If Not HaveValue(intRow, strPropertyName) Then
            If String.IsNullOrEmpty(strName) Then
                strName = Me.ColumnList(intCol).Title
            End If

            ComYorokuMessageA.ShowMessage(prmForm, strTitle, "{0}が入力されていません。",
                                  New String() {strName})
            SetActiveCell(intRow, intCol + 1)
            Me.Focus()
            Return False
        End If

        Return True

    End Function

    Public Function CheckNotInputEx(ByVal prmForm As Form,
                                  ByVal intRow As Integer,
                                  ByVal strPropertyName As String,
                                  ByVal strTitle As String,
                                  ByVal strName As String) As Boolean
        ' Same as CheckNotInput, except strName is shown as the entire message and there is no
        ' title fallback.
        Dim intCol As Integer = FindByPropery(strPropertyName)

        '入力されていなければメッセージを表示
        If IsEmptyLine(intRow) Then Return True

        If Not HaveValue(intRow, strPropertyName) Then
            ComYorokuMessageA.ShowMessage(prmForm, strTitle, "{0}",
                                  New String() {strName})
            SetActiveCell(intRow, intCol + 1)
            Me.Focus()
            Return False
        End If

        Return True

    End Function

    Public Function CheckNotInput(ByVal prmForm As Form,
                                  ByVal intRow As Integer,
                                  ByVal strPropertyName As String,
                                  ByVal intMinLength As Integer,
                                  ByVal strTitle As String,
                                  ByVal strName As String) As Boolean

        Dim intCol As Integer = FindByPropery(strPropertyName)

        '入力されていなければメッセージを表示
        If IsEmptyLine(intRow) Then Return True

        ' Also fails when the text is shorter than intMinLength characters: with intMinLength 3,
        ' "ab" fails and "abc" passes.
        If Not HaveValue(intRow, strPropertyName) OrElse GetStringValue(intRow, strPropertyName).Length < intMinLength Then

            If String.IsNullOrEmpty(strName) Then
                strName = Me.ColumnList(intCol).Title
            End If

            ComYorokuMessageA.ShowMessage(prmForm, strTitle, "{0}には{1}文字以上入力してください。",
                                  New String() {strName, intMinLength.ToString})
            SetActiveCell(intRow, intCol + 1)
            Me.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' 日付の妥当性をチェック時
    ''' </summary>
    ''' <param name="prmForm"></param>
    ''' <param name="intRow"></param>
    ''' <param name="strYear"></param>
    ''' <param name="strMonth"></param>
    ''' <param name="strDay"></param>
    ''' <param name="strTitle"></param>
    ''' <param name="strName"></param>
    Public Function CheckDateValue(ByVal prmForm As Form,
                                  ByVal intRow As Integer,
                                  ByVal strYear As String,
                                  ByVal strMonth As String,
                                  ByVal strDay As String,
                                  ByVal strTitle As String,
                                  ByVal strName As String) As Boolean
        ' Checks only when year, month and day all have values, so a partly filled date passes
        ' here; on failure the cursor goes to the day column.
        Dim intYearCol As Integer = FindByPropery(strYear)
        Dim intMonthCol As Integer = FindByPropery(strMonth)
        Dim intDayCol As Integer = FindByPropery(strDay)

        If IsEmptyLine(intRow) Then Return True

        If HaveValue(intRow, strYear) AndAlso HaveValue(intRow, strMonth) AndAlso HaveValue(intRow, strDay) Then
            Dim strY As String = GetStringValue(intRow, strYear)
            Dim strM As String = GetStringValue(intRow, strMonth)
            Dim strD As String = GetStringValue(intRow, strDay)

            If clsUtil.IsDateCheck(strY, strM, strD) = False Then
                ComYorokuMessageA.ShowMessage(prmForm, strTitle, "{0}が間違っています。",
                                  New String() {strName})
                SetActiveCell(intRow, intDayCol + 1)
                Me.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' 重複しているデータを検知する
    ''' </summary>
    ''' <param name="prmForm"></param>
    ''' <param name="strPropertyName"></param>
    ''' <param name="strTitle"></param>
    Public Function CheckDuplicate(ByVal prmForm As Form, ByVal strPropertyName As String, ByVal strTitle As String, ByVal strName As String) As Boolean

        ' Each non-empty row is compared, by string form, with every earlier non-empty row; the
        ' first match reports the later row and stops. Two rows that are non-empty elsewhere but
        ' both blank in this column count as duplicates, since both convert to an empty string.
        Dim intCol As Integer = FindByPropery(strPropertyName)

        For i As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            If IsEmptyLine(i) Then Continue For

            For j As Integer = i - 1 To ActiveSheet.FrozenRowCount Step -1
                If IsEmptyLine(j) Then Continue For

                If Convert.ToString(ActiveSheet.Cells(i, intCol + 1).Value) = Convert.ToString(ActiveSheet.Cells(j, intCol + 1).Value) Then
                    If String.IsNullOrEmpty(strName) Then
                        strName = Me.ColumnList(intCol).Title
                    End If
                    ComYorokuMessageA.ShowMessage(prmForm, strTitle, "{0}が重複しています。",
                                      New String() {strName})
                    SetActiveCell(i, intCol + 1)
                    Me.Focus()
                    Return False
                End If
            Next
        Next

        Return True

    End Function

    ''' <summary>
    ''' 行にデータが存在するか？
    ''' </summary>
    ''' <param name="intRow"></param>
    Public Function IsEmptyLine(ByVal intRow As Integer) As Boolean

        ' A row is empty when every bound column is Nothing or has empty text; unbound columns are
        ' ignored. A bound check column holding False gives the text "False", so such a row is not
        ' empty.
        For i As Integer = 0 To ColumnList.Count - 1
            Dim cl As ComColumnType = ColumnList(i)

            '入力されていなければスキップ
            If String.IsNullOrEmpty(cl.PropertyName) Then Continue For
            If ActiveSheet.Cells(intRow, i + 1).Value Is Nothing Then Continue For
            If String.IsNullOrEmpty(ActiveSheet.Cells(intRow, i + 1).Value.ToString) Then Continue For

            Return False
        Next

        Return True

    End Function

#Region "IME制御（プロパティ作成では反映されないため、コードから設定）"
    ''' <summary>
    ''' Win32 IME calls used by EditingControlKeyDown to read the reading of committed text; each
    ''' context taken with ImmGetContext is released with ImmReleaseContext.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Imm32.dll", EntryPoint:="ImmGetContext", CharSet:=Runtime.InteropServices.CharSet.Ansi)> _
    Private Shared Function ImmGetContext(ByVal hWnd As Integer) As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("Imm32.dll", EntryPoint:="ImmGetCompositionString", CharSet:=Runtime.InteropServices.CharSet.Ansi)> _
    Private Shared Function ImmGetCompositionString(ByVal hIMC As Integer, ByVal dwIndex As Integer, ByRef lpBuf As Byte, ByVal dwBufLen As Integer) As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("Imm32.dll", EntryPoint:="ImmReleaseContext", CharSet:=Runtime.InteropServices.CharSet.Ansi)> _
    Private Shared Function ImmReleaseContext(ByVal hWnd As Integer, ByVal hIMC As Integer) As Integer
    End Function

#End Region

    Private Const WM_IME_COMPOSITION As Integer = &H10F
    Private ReadOnly GCS_RESULTSTR As Integer = &H800
    ''' <summary>
    ''' Passed to ImmGetCompositionString to ask for the reading of the committed result string.
    ''' </summary>
    Private ReadOnly GCS_RESULTREADSTR As Integer = &H200


End Class
