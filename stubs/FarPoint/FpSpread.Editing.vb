' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' The grid's editing, keyboard, actions, selection and clipboard.
'
' Editing: the editor writes every change straight into its cell (so the cell's value is always
' current), and a value set on the cell in code is shown in the editor at once. Enter/Tab moves
' go through the input maps; Tab and Enter "Wrap" moves skip cells whose TabStop is off.

Imports CT = FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread

        Private _mapFocused As InputMap
        Private _mapAncestor As InputMap
        Private _editor As Control
        Private _editRow As Integer
        Private _editCol As Integer
        Private _editOriginal As Object
        Private _syncing As Boolean
        Private _committing As Boolean
        Private _stopping As Boolean
        Private _anchorR As Integer
        Private _anchorC As Integer
        Private _extR As Integer
        Private _extC As Integer

#Region "Public members"

        ''' <summary>The editor of the cell in edit mode, or Nothing.</summary>
        Public ReadOnly Property EditingControl As Control
            Get
                Return _editor
            End Get
        End Property

        Public Sub StartCellEditing(e As EventArgs, selectAll As Boolean)
            BeginEdit(Nothing, selectAll)
        End Sub

        Public Function GetInputMap(mode As InputMapMode) As InputMap
            Return If(mode = InputMapMode.WhenFocused, _mapFocused, _mapAncestor)
        End Function

        ''' <summary>
        ''' In this stub operationMode is ignored, so one map per InputMapMode serves every
        ''' operation mode. FarPoint Spread keeps separate input maps for each OperationMode.
        ''' </summary>
        Public Sub SetInputMap(mode As InputMapMode, operationMode As OperationMode, map As InputMap)
            If map Is Nothing Then map = New InputMap()
            If mode = InputMapMode.WhenFocused Then _mapFocused = map Else _mapAncestor = map
        End Sub

        Public Function GetActionMap() As ActionMap
            Return _actions
        End Function

        ''' <summary>The view to pass to SpreadAction.PerformAction.</summary>
        Public Function GetRootWorkbook() As SpreadView
            Return _root
        End Function

        ''' <summary>
        ''' The body is empty in this stub, so an override that calls the base method raises no
        ''' EditModeOn event. In FarPoint Spread this method raises that event.
        ''' </summary>
        Protected Overridable Sub OnEditModeOn(e As EventArgs)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so calling the base method raises no EditModeOff event.
        ''' In FarPoint Spread this method raises that event.
        ''' </summary>
        Protected Overridable Sub OnEditModeOff(e As EventArgs)
        End Sub

        Protected Overridable Sub OnCellClick(e As CellClickEventArgs)
            RaiseEvent CellClick(Me, e)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so no EnterCell event reaches handlers. In FarPoint
        ''' Spread this method raises EnterCell.
        ''' </summary>
        Protected Overridable Sub OnEnterCell(e As EnterCellEventArgs)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so no LeaveCell event is raised and Cancel can only be
        ''' set by an override. In FarPoint Spread handlers of the LeaveCell event can cancel the
        ''' move.
        ''' </summary>
        Protected Overridable Sub OnLeaveCell(e As LeaveCellEventArgs)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so no SelectionChanged event is raised. In FarPoint
        ''' Spread this method raises that event.
        ''' </summary>
        Protected Overridable Sub OnSelectionChanged(e As SelectionChangedEventArgs)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so no ClipboardPasting event is raised and Handled stays
        ''' False unless an override sets it. In FarPoint Spread event handlers can set it.
        ''' </summary>
        Protected Overridable Sub OnClipboardPasting(e As ClipboardPastingEventArgs)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so no ComboCloseUp event is raised. In FarPoint Spread
        ''' this method raises that event.
        ''' </summary>
        Protected Overridable Sub OnComboCloseUp(e As EditorNotifyEventArgs)
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so no ButtonClicked event is raised. In FarPoint Spread
        ''' this method raises that event.
        ''' </summary>
        Protected Overridable Sub OnButtonClicked(e As EditorNotifyEventArgs)
        End Sub

#End Region

#Region "Active cell"

        ''' <summary>A user move: LeaveCell (which may cancel), edit end, EnterCell, edit start.</summary>
        Friend Function MoveTo(r As Integer, c As Integer) As Boolean
            Dim s = ActiveSheet
            If Not s.IsValidCell(r, c) Then Return False
            Dim sp = s.SpanAt(r, c)
            If sp IsNot Nothing Then
                r = sp.Row
                c = sp.Column
            End If
            Dim oldR = s.ActiveRowIndex, oldC = s.ActiveColumnIndex
            If r <> oldR OrElse c <> oldC Then
                Dim le As New LeaveCellEventArgs(_root, oldR, oldC, r, c)
                OnLeaveCell(le)
                If le.Cancel Then Return False
                StopEditing(True)
                s.SetActiveFields(r, c)
                EnsureVisible(r, c)
                OnEnterCell(New EnterCellEventArgs(_root, r, c))
            End If
            SelectSingle(s, s.ActiveRowIndex, s.ActiveColumnIndex)
            If _editModePermanent AndAlso _editor Is Nothing Then BeginEdit(Nothing, False)
            Invalidate()
            Return True
        End Function

        ''' <summary>SheetView.SetActiveCell: moves without the leave and enter events.</summary>
        Friend Sub SheetSetActive(s As SheetView, r As Integer, c As Integer)
            If s IsNot ActiveSheet Then
                s.SetActiveFields(r, c)
                Return
            End If
            If r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex AndAlso _editor IsNot Nothing Then Return
            StopEditing(True)
            s.SetActiveFields(r, c)
            s.Selections.Clear()
            _anchorR = r
            _anchorC = c
            _extR = r
            _extC = c
            If s.IsValidCell(r, c) Then
                EnsureVisible(r, c)
                If _editModePermanent Then BeginEdit(Nothing, False)
            End If
            Invalidate()
        End Sub

        Friend Sub BeforeStructureChange(s As SheetView)
            If s IsNot ActiveSheet Then Return
            StopEditing(True)
            s.Selections.Clear()
        End Sub

        ''' <summary>Values were set in code: show them in the open editor.</summary>
        Friend Sub CellValuesSet(s As SheetView, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            If s IsNot ActiveSheet Then Return
            If _editor IsNot Nothing AndAlso Not _committing AndAlso _editRow >= r1 AndAlso _editRow <= r2 AndAlso
               _editCol >= c1 AndAlso _editCol <= c2 Then
                Dim d = s.GetCell(_editRow, _editCol, False)
                _syncing = True
                Try
                    s.CellTypeOrDefault(_editRow, _editCol).LoadEditor(_editor, If(d Is Nothing, Nothing, d.Value))
                    Dim tb = TryCast(_editor, TextBox)
                    If tb IsNot Nothing Then tb.SelectionStart = tb.TextLength
                Finally
                    _syncing = False
                End Try
            End If
            Invalidate()
        End Sub

#End Region

#Region "Editing"

        ''' <summary>Opens the editor on the active cell; False when the cell cannot be edited.</summary>
        Friend Function BeginEdit(initial As String, selectAll As Boolean) As Boolean
            If _editor IsNot Nothing Then Return True
            If _stopping Then Return False
            Dim s = ActiveSheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            If Not s.IsValidCell(r, c) OrElse s.EffLocked(r, c) Then Return False
            If s.RowHeightOf(r) <= 0 OrElse s.ColWidthOf(c) <= 0 Then Return False
            Dim ct = s.CellTypeOrDefault(r, c)
            Dim ctl = ct.CreateEditor()
            If ctl Is Nothing Then Return False
            Dim d = s.GetCell(r, c, False)
            Dim value = If(d Is Nothing, Nothing, d.Value)
            EnsureVisible(r, c)

            ctl.Font = s.EffFont(r, c)
            ctl.ForeColor = s.EffForeColor(r, c)
            ctl.BackColor = s.EffBackColor(r, c)
            ctl.ImeMode = If(d IsNot Nothing AndAlso d.ImeMode.HasValue, d.ImeMode.Value, ImeMode.NoControl)
            Dim tb = TryCast(ctl, TextBox)
            If tb IsNot Nothing Then
                Select Case s.EffHAlign(r, c)
                    Case CellHorizontalAlignment.Left : tb.TextAlign = HorizontalAlignment.Left
                    Case CellHorizontalAlignment.Center : tb.TextAlign = HorizontalAlignment.Center
                    Case CellHorizontalAlignment.Right : tb.TextAlign = HorizontalAlignment.Right
                    Case Else : tb.TextAlign = If(ct.GeneralAlignment = StringAlignment.Far, HorizontalAlignment.Right, HorizontalAlignment.Left)
                End Select
            End If
            If TypeOf ctl Is CT.GeneralEditor Then DirectCast(ctl, CT.GeneralEditor).Owner = Me
            If TypeOf ctl Is FpCombo Then DirectCast(ctl, FpCombo).Owner = Me
            _syncing = True
            Try
                ct.LoadEditor(ctl, value)
            Finally
                _syncing = False
            End Try

            _editor = ctl
            _editRow = r
            _editCol = c
            _editOriginal = value
            AddHandler ctl.TextChanged, AddressOf EditorTextChanged
            Controls.Add(ctl)
            ctl.BringToFront()
            LayoutEditor()
            OnEditModeOn(EventArgs.Empty)
            If _editor IsNot ctl Then Return False
            LayoutEditor()
            If ContainsFocus AndAlso ctl.CanFocus Then ctl.Focus()
            If tb IsNot Nothing Then
                If initial IsNot Nothing Then
                    If TypeOf ctl Is FpCombo Then
                        DirectCast(ctl, FpCombo).TypeInitial(initial)
                    Else
                        tb.Text = initial
                        tb.SelectionStart = tb.TextLength
                    End If
                ElseIf selectAll OrElse Not ct.FocusAtEnd Then
                    tb.SelectAll()
                Else
                    tb.SelectionStart = tb.TextLength
                    tb.SelectionLength = 0
                End If
            End If
            Invalidate()
            Return True
        End Function

        ''' <summary>Closes the editor; commit False puts back the value the cell had before.</summary>
        Friend Sub StopEditing(commit As Boolean)
            If _editor Is Nothing OrElse _stopping Then Return
            _stopping = True
            Try
                Dim ctl = _editor
                Dim s = ActiveSheet
                If Not commit AndAlso s.IsValidCell(_editRow, _editCol) Then
                    s.GetCell(_editRow, _editCol, True).Value = _editOriginal
                End If
                Dim combo = TryCast(ctl, FpCombo)
                If combo IsNot Nothing AndAlso combo.DroppedDown Then combo.DroppedDown = False
                OnEditModeOff(EventArgs.Empty)
                Dim hadFocus = ctl.ContainsFocus
                RemoveHandler ctl.TextChanged, AddressOf EditorTextChanged
                _editor = Nothing
                If hadFocus AndAlso CanFocus Then Focus()
                Controls.Remove(ctl)
                ' The editor may be inside one of its own event handlers, so it is disposed later.
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ctl.Dispose)) Else ctl.Dispose()
            Finally
                _stopping = False
            End Try
            Invalidate()
        End Sub

        Private Sub CancelEdit()
            If _editor Is Nothing Then Return
            StopEditing(False)
            If _editModePermanent Then BeginEdit(Nothing, False)
        End Sub

        Private Sub EditorTextChanged(sender As Object, e As EventArgs)
            If _syncing OrElse sender IsNot _editor Then Return
            RaiseEvent EditChange(Me, New EditorNotifyEventArgs(_root, _editor, _editRow, _editCol))
            If _editor Is Nothing OrElse sender IsNot _editor Then Return
            Dim s = ActiveSheet
            If Not s.IsValidCell(_editRow, _editCol) Then Return
            Dim v = s.CellTypeOrDefault(_editRow, _editCol).ReadEditor(_editor)
            _committing = True
            Try
                s.GetCell(_editRow, _editCol, True).Value = v
            Finally
                _committing = False
            End Try
        End Sub

        ''' <summary>Places the editor inside its cell, after its margins and border.</summary>
        Friend Sub LayoutEditor()
            If _editor Is Nothing Then Return
            EnsureLayout()
            Dim s = ActiveSheet
            If Not s.IsValidCell(_editRow, _editCol) Then Return
            Dim rect = BlockRect(s, _editRow, _editCol)
            Dim region = RegionOf(_editRow, _editCol)
            If rect.X < region.X OrElse rect.Y < region.Y OrElse rect.X >= region.Right OrElse rect.Y >= region.Bottom Then
                _editor.Bounds = New Rectangle(-10000, -10000, Math.Max(1, rect.Width), Math.Max(1, rect.Height))
                Return
            End If
            Dim bi = BorderPainter.Inset(EditorBorder())
            Dim ml = bi + 1, mt = -1, bw = 0, multi = False
            Dim ge = TryCast(_editor, CT.GeneralEditor)
            Dim combo = TryCast(_editor, FpCombo)
            If ge IsNot Nothing Then
                ml = Math.Max(ge.MarginLeft, bi)
                If ge.MarginTopSet Then mt = ge.MarginTop
                multi = ge.Multiline
            ElseIf combo IsNot Nothing Then
                ml = Math.Max(2, bi)
                If combo.MarginTopSet Then mt = combo.MarginTop
                bw = ComboButtonWidth + 1
            End If
            If mt < 0 Then mt = If(multi, 2, Math.Max(1, (rect.Height - _editor.Font.Height) \ 2 - 1))
            mt = Math.Max(mt, bi)
            Dim b As New Rectangle(rect.X + ml, rect.Y + mt, Math.Max(1, rect.Width - ml - bi - 1 - bw), Math.Max(1, rect.Height - mt - bi - 1))
            If _editor.Bounds <> b Then _editor.Bounds = b
        End Sub

        Friend Sub EditorComboClosed(combo As FpCombo)
            If combo IsNot _editor Then Return
            OnComboCloseUp(New EditorNotifyEventArgs(_root, combo, _editRow, _editCol))
        End Sub

        Private Sub ShowComboList()
            Dim combo = TryCast(_editor, FpCombo)
            If combo Is Nothing AndAlso _editor Is Nothing AndAlso
               TypeOf ActiveSheet.EffCellType(ActiveSheet.ActiveRowIndex, ActiveSheet.ActiveColumnIndex) Is CT.ComboBoxCellType Then
                BeginEdit(Nothing, False)
                combo = TryCast(_editor, FpCombo)
            End If
            If combo IsNot Nothing Then combo.ShowList()
        End Sub

        Private Sub ToggleCheck(r As Integer, c As Integer)
            Dim s = ActiveSheet
            Dim d = s.GetCell(r, c, False)
            s.Cells(r, c).Value = Not CT.CheckBoxCellType.IsTrue(If(d Is Nothing, Nothing, d.Value))
            OnButtonClicked(New EditorNotifyEventArgs(_root, Nothing, r, c))
        End Sub

#End Region

#Region "Keyboard"

        Private Shared Function KeystrokeOf(keyData As Keys) As Keystroke
            Return New Keystroke(keyData And Keys.KeyCode, keyData And Keys.Modifiers)
        End Function

        Friend Function EditorClaimsKey(keyData As Keys) As Boolean
            Return _mapAncestor.Find(KeystrokeOf(keyData)) IsNot Nothing
        End Function

        ''' <summary>Runs the WhenAncestorOfFocused action of a key the editor does not use itself.</summary>
        Friend Function ProcessEditorKey(editor As Control, e As KeyEventArgs) As Boolean
            Dim tb = TryCast(editor, TextBox)
            If tb IsNot Nothing AndAlso EditorWantsKey(tb, e) Then Return False
            Dim act = _mapAncestor.Find(New Keystroke(e.KeyCode, e.Modifiers))
            If act Is Nothing Then Return False
            DoAction(act.ToString())
            Return True
        End Function

        ''' <summary>Caret keys stay in the editor until the caret is at the edge of the text.</summary>
        Private Shared Function EditorWantsKey(tb As TextBox, e As KeyEventArgs) As Boolean
            If e.Control OrElse e.Alt Then Return False
            Select Case e.KeyCode
                Case Keys.Left
                    Return e.Shift OrElse tb.SelectionStart > 0 OrElse tb.SelectionLength > 0
                Case Keys.Right
                    Return e.Shift OrElse tb.SelectionStart < tb.TextLength OrElse tb.SelectionLength > 0
                Case Keys.Home, Keys.End
                    Return True
                Case Keys.Up
                    Return tb.Multiline AndAlso tb.GetLineFromCharIndex(tb.SelectionStart) > 0
                Case Keys.Down
                    Return tb.Multiline AndAlso tb.GetLineFromCharIndex(tb.SelectionStart) < tb.GetLineFromCharIndex(tb.TextLength)
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Paste in an editor: ClipboardPasting is raised first; text of several cells is pasted into
        ''' the grid. False means a single value, which the editor inserts itself.
        ''' </summary>
        Friend Function EditorPaste(editor As Control) As Boolean
            Dim e As New ClipboardPastingEventArgs()
            OnClipboardPasting(e)
            If e.Handled OrElse Not Clipboard.ContainsText() Then Return True
            Dim text = Clipboard.GetText()
            Dim body = text.TrimEnd(ControlChars.Cr, ControlChars.Lf)
            Dim tb = TryCast(editor, TextBox)
            Dim multi = tb IsNot Nothing AndAlso tb.Multiline
            If body.Contains(ControlChars.Tab) OrElse (Not multi AndAlso body.Contains(ControlChars.Lf)) Then
                PasteText(text)
                Return True
            End If
            Return False
        End Function

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Dim ks = KeystrokeOf(keyData)
            If _mapFocused.Find(ks) IsNot Nothing OrElse _mapAncestor.Find(ks) IsNot Nothing Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse e.SuppressKeyPress Then Return
            Dim ks As New Keystroke(e.KeyCode, e.Modifiers)
            Dim act = If(_mapFocused.Find(ks), _mapAncestor.Find(ks))
            If act Is Nothing Then Return
            e.Handled = True
            e.SuppressKeyPress = True
            DoAction(act.ToString())
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse _editor IsNot Nothing Then Return
            Dim act = _mapFocused.Find(New Keystroke(e.KeyChar))
            If act IsNot Nothing Then
                e.Handled = True
                DoAction(act.ToString(), e.KeyChar.ToString())
                Return
            End If
            If Char.IsControl(e.KeyChar) Then Return
            Dim s = ActiveSheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            If Not s.IsValidCell(r, c) OrElse s.EffLocked(r, c) Then Return
            Dim ct = s.CellTypeOrDefault(r, c)
            If TypeOf ct Is CT.CheckBoxCellType Then
                If e.KeyChar = " "c Then ToggleCheck(r, c)
                e.Handled = True
            ElseIf TypeOf ct Is CT.NumberCellType AndAlso Not (Char.IsDigit(e.KeyChar) OrElse "-+.".IndexOf(e.KeyChar) >= 0) Then
                e.Handled = True
            ElseIf BeginEdit(e.KeyChar.ToString(), False) Then
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            If _stopping Then Return
            If _editor IsNot Nothing Then
                If _editor.CanFocus Then _editor.Focus()
            ElseIf _editModePermanent AndAlso Not _clickFocus Then
                BeginEdit(Nothing, False)
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            If Not _editModePermanent Then StopEditing(True)
        End Sub

        Private Sub ResetInputMaps()
            Dim f As New InputMap()
            Dim none = Keys.None, ctrl = Keys.Control, shift = Keys.Shift
            f.Put(New Keystroke(Keys.F2, none), SpreadActions.StartEditing)
            f.Put(New Keystroke(Keys.Back, none), SpreadActions.StartEditing)
            f.Put(New Keystroke("="c), SpreadActions.StartEditingFormula)
            f.Put(New Keystroke(Keys.Delete, none), SpreadActions.ClearCell)
            f.Put(New Keystroke(Keys.C, ctrl), SpreadActions.ClipboardCopy)
            f.Put(New Keystroke(Keys.Insert, ctrl), SpreadActions.ClipboardCopy)
            f.Put(New Keystroke(Keys.X, ctrl), SpreadActions.ClipboardCut)
            f.Put(New Keystroke(Keys.Delete, shift), SpreadActions.ClipboardCut)
            f.Put(New Keystroke(Keys.V, ctrl), SpreadActions.ClipboardPasteAll)
            f.Put(New Keystroke(Keys.Insert, shift), SpreadActions.ClipboardPasteAll)
            f.Put(New Keystroke(Keys.Space, shift), SpreadActions.SelectRow)
            f.Put(New Keystroke(Keys.Z, ctrl), SpreadActions.Undo)
            f.Put(New Keystroke(Keys.Y, ctrl), SpreadActions.Redo)
            _mapFocused = New InputMap() With {.Parent = f}

            Dim a As New InputMap()
            a.Put(New Keystroke(Keys.Up, none), SpreadActions.MoveToPreviousRow)
            a.Put(New Keystroke(Keys.Down, none), SpreadActions.MoveToNextRow)
            a.Put(New Keystroke(Keys.Left, none), SpreadActions.MoveToPreviousColumnVisual)
            a.Put(New Keystroke(Keys.Right, none), SpreadActions.MoveToNextColumnVisual)
            a.Put(New Keystroke(Keys.Up, shift), SpreadActions.ExtendToPreviousRow)
            a.Put(New Keystroke(Keys.Down, shift), SpreadActions.ExtendToNextRow)
            a.Put(New Keystroke(Keys.Left, shift), SpreadActions.ExtendToPreviousColumnVisual)
            a.Put(New Keystroke(Keys.Right, shift), SpreadActions.ExtendToNextColumnVisual)
            a.Put(New Keystroke(Keys.PageUp, none), SpreadActions.MoveToPreviousPageOfRows)
            a.Put(New Keystroke(Keys.PageDown, none), SpreadActions.MoveToNextPageOfRows)
            a.Put(New Keystroke(Keys.PageUp, ctrl), SpreadActions.MoveToPreviousPageOfColumns)
            a.Put(New Keystroke(Keys.PageDown, ctrl), SpreadActions.MoveToNextPageOfColumns)
            a.Put(New Keystroke(Keys.PageUp, shift), SpreadActions.ExtendToPreviousPageOfRows)
            a.Put(New Keystroke(Keys.PageDown, shift), SpreadActions.ExtendToNextPageOfRows)
            a.Put(New Keystroke(Keys.Home, none), SpreadActions.MoveToFirstColumn)
            a.Put(New Keystroke(Keys.End, none), SpreadActions.MoveToLastColumn)
            a.Put(New Keystroke(Keys.Home, ctrl), SpreadActions.MoveToFirstCell)
            a.Put(New Keystroke(Keys.End, ctrl), SpreadActions.MoveToLastCell)
            a.Put(New Keystroke(Keys.Home, shift), SpreadActions.ExtendToFirstColumn)
            a.Put(New Keystroke(Keys.End, shift), SpreadActions.ExtendToLastColumn)
            a.Put(New Keystroke(Keys.Home, shift Or ctrl), SpreadActions.ExtendToFirstCell)
            a.Put(New Keystroke(Keys.End, shift Or ctrl), SpreadActions.ExtendToLastCell)
            a.Put(New Keystroke(Keys.Space, ctrl), SpreadActions.SelectColumn)
            a.Put(New Keystroke(Keys.Space, shift Or ctrl), SpreadActions.SelectSheet)
            a.Put(New Keystroke(Keys.Escape, none), SpreadActions.CancelEditing)
            a.Put(New Keystroke(Keys.Enter, none), SpreadActions.MoveToNextRow)
            a.Put(New Keystroke(Keys.Enter, shift), SpreadActions.MoveToPreviousRow)
            a.Put(New Keystroke(Keys.Tab, none), SpreadActions.MoveToNextColumnWrap)
            a.Put(New Keystroke(Keys.Tab, shift), SpreadActions.MoveToPreviousColumnWrap)
            a.Put(New Keystroke(Keys.F4, none), SpreadActions.ShowSubEditor)
            a.Put(New Keystroke(Keys.Down, Keys.Alt), SpreadActions.ComboShowList)
            a.Put(New Keystroke(Keys.Up, Keys.Alt), SpreadActions.ComboShowList)
            _mapAncestor = New InputMap() With {.Parent = a}
        End Sub

#End Region

#Region "Actions"

        Friend Sub DoAction(name As String, Optional typed As String = Nothing)
            Select Case name
                Case SpreadActions.MoveToNextColumnWrap : MoveWrap(True, False)
                Case SpreadActions.MoveToPreviousColumnWrap : MoveWrap(False, False)
                Case SpreadActions.MoveToNextRowWrap : MoveWrap(True, True)
                Case SpreadActions.MoveToNextRow : MoveBy(1, 0)
                Case SpreadActions.MoveToPreviousRow : MoveBy(-1, 0)
                Case SpreadActions.MoveToNextColumnVisual : MoveBy(0, 1)
                Case SpreadActions.MoveToPreviousColumnVisual : MoveBy(0, -1)
                Case SpreadActions.MoveToNextPageOfRows : MoveBy(PageRows(), 0)
                Case SpreadActions.MoveToPreviousPageOfRows : MoveBy(-PageRows(), 0)
                Case SpreadActions.MoveToNextPageOfColumns : MoveBy(0, PageCols())
                Case SpreadActions.MoveToPreviousPageOfColumns : MoveBy(0, -PageCols())
                Case SpreadActions.MoveToFirstColumn : MoveBy(0, -ActiveSheet.ColumnCount)
                Case SpreadActions.MoveToLastColumn : MoveBy(0, ActiveSheet.ColumnCount)
                Case SpreadActions.MoveToFirstCell : MoveBy(-ActiveSheet.RowCount, -ActiveSheet.ColumnCount)
                Case SpreadActions.MoveToLastCell : MoveBy(ActiveSheet.RowCount, ActiveSheet.ColumnCount)
                Case SpreadActions.ExtendToNextRow : ExtendBy(1, 0)
                Case SpreadActions.ExtendToPreviousRow : ExtendBy(-1, 0)
                Case SpreadActions.ExtendToNextColumnVisual : ExtendBy(0, 1)
                Case SpreadActions.ExtendToPreviousColumnVisual : ExtendBy(0, -1)
                Case SpreadActions.ExtendToNextPageOfRows : ExtendBy(PageRows(), 0)
                Case SpreadActions.ExtendToPreviousPageOfRows : ExtendBy(-PageRows(), 0)
                Case SpreadActions.ExtendToNextPageOfColumns : ExtendBy(0, PageCols())
                Case SpreadActions.ExtendToPreviousPageOfColumns : ExtendBy(0, -PageCols())
                Case SpreadActions.ExtendToFirstColumn : ExtendBy(0, -ActiveSheet.ColumnCount)
                Case SpreadActions.ExtendToLastColumn : ExtendBy(0, ActiveSheet.ColumnCount)
                Case SpreadActions.ExtendToFirstCell : ExtendBy(-ActiveSheet.RowCount, -ActiveSheet.ColumnCount)
                Case SpreadActions.ExtendToLastCell : ExtendBy(ActiveSheet.RowCount, ActiveSheet.ColumnCount)
                Case SpreadActions.SelectRow : SelectWhole(True, False)
                Case SpreadActions.SelectColumn : SelectWhole(False, True)
                Case SpreadActions.SelectSheet : SelectWhole(True, True)
                Case SpreadActions.ClipboardCopy : CopySelection(False)
                Case SpreadActions.ClipboardCut : CopySelection(True)
                Case SpreadActions.ClipboardPasteAll : PasteFromClipboard()
                Case SpreadActions.StartEditing : BeginEdit(Nothing, False)
                Case SpreadActions.StartEditingFormula : BeginEdit(If(typed, "="), False)
                Case SpreadActions.StopEditing : If Not _editModePermanent Then StopEditing(True)
                Case SpreadActions.CancelEditing : CancelEdit()
                Case SpreadActions.ClearCell : ClearCells()
                Case SpreadActions.DateTimeNow : SetActiveValue(DateTime.Now)
                Case SpreadActions.ShowSubEditor, SpreadActions.ComboShowList : ShowComboList()
                Case SpreadActions.Undo, SpreadActions.Redo
                    ' The stand-in keeps no undo history; editors undo their own typing.
            End Select
        End Sub

        Private Sub ActiveOrStart(ByRef r As Integer, ByRef c As Integer)
            Dim s = ActiveSheet
            r = Math.Max(0, Math.Min(s.ActiveRowIndex, s.RowCount - 1))
            c = Math.Max(0, Math.Min(s.ActiveColumnIndex, s.ColumnCount - 1))
        End Sub

        Private Function PageRows() As Integer
            EnsureLayout()
            Return Math.Max(1, Fitting(_rowPre, _topRow, ActiveSheet.RowCount, _view.Height - _hdrH - _rowPre(_fr)))
        End Function

        Private Function PageCols() As Integer
            EnsureLayout()
            Return Math.Max(1, Fitting(_colPre, _leftCol, ActiveSheet.ColumnCount, _view.Width - _hdrW - _colPre(_fc)))
        End Function

        ''' <summary>Steps dr rows and dc columns over visible cells, passing over span blocks.</summary>
        Private Function StepFrom(r As Integer, c As Integer, dr As Integer, dc As Integer, ByRef nr As Integer, ByRef nc As Integer) As Boolean
            Dim s = ActiveSheet
            nr = r
            nc = c
            For i = 1 To Math.Abs(dr)
                Dim t = nr
                Do
                    t += Math.Sign(dr)
                Loop While t >= 0 AndAlso t < s.RowCount AndAlso (s.RowHeightOf(t) <= 0 OrElse SameBlock(s, t, nc, nr, nc))
                If t < 0 OrElse t >= s.RowCount Then Exit For
                nr = t
            Next
            For i = 1 To Math.Abs(dc)
                Dim t = nc
                Do
                    t += Math.Sign(dc)
                Loop While t >= 0 AndAlso t < s.ColumnCount AndAlso (s.ColWidthOf(t) <= 0 OrElse SameBlock(s, nr, t, nr, nc))
                If t < 0 OrElse t >= s.ColumnCount Then Exit For
                nc = t
            Next
            Return nr <> r OrElse nc <> c
        End Function

        Private Shared Function SameBlock(s As SheetView, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Boolean
            Dim a = s.SpanAt(r1, c1)
            Return a IsNot Nothing AndAlso a Is s.SpanAt(r2, c2)
        End Function

        Private Sub MoveBy(dr As Integer, dc As Integer)
            Dim s = ActiveSheet
            If s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return
            Dim r, c, nr, nc As Integer
            ActiveOrStart(r, c)
            If StepFrom(r, c, dr, dc, nr, nc) OrElse Not s.IsValidCell(s.ActiveRowIndex, s.ActiveColumnIndex) Then MoveTo(nr, nc)
        End Sub

        ''' <summary>Tab/Enter style move: along the row (or down the column) and on to the next, skipping TabStop-off cells.</summary>
        Private Sub MoveWrap(forward As Boolean, byRow As Boolean)
            Dim s = ActiveSheet
            Dim n = s.RowCount, m = s.ColumnCount
            If n = 0 OrElse m = 0 Then Return
            Dim r, c As Integer
            ActiveOrStart(r, c)
            Dim total = n * m
            Dim pos = If(byRow, c * n + r, r * m + c)
            For i = 1 To total - 1
                Dim k = pos + If(forward, i, -i)
                If k < 0 OrElse k >= total Then Exit For
                Dim nr = If(byRow, k Mod n, k \ m), nc = If(byRow, k \ n, k Mod m)
                If s.RowHeightOf(nr) <= 0 OrElse s.ColWidthOf(nc) <= 0 Then Continue For
                Dim sp = s.SpanAt(nr, nc)
                If sp IsNot Nothing AndAlso (sp.Row <> nr OrElse sp.Column <> nc) Then Continue For
                If Not s.EffTabStop(nr, nc) Then Continue For
                MoveTo(nr, nc)
                Return
            Next
        End Sub

#End Region

#Region "Selection"

        Private Sub SelectSingle(s As SheetView, r As Integer, c As Integer)
            _anchorR = r
            _anchorC = c
            _extR = r
            _extC = c
            s.Selections.Clear()
            If s.IsValidCell(r, c) Then
                If s.SelectionUnit = Model.SelectionUnit.Row Then
                    s.Selections.Add(New Model.CellRange(r, -1, 1, -1))
                Else
                    Dim sp = s.SpanAt(r, c)
                    s.Selections.Add(If(sp, New Model.CellRange(r, c, 1, 1)))
                End If
            End If
            OnSelectionChanged(New SelectionChangedEventArgs(_root))
        End Sub

        Private Sub ExtendBy(dr As Integer, dc As Integer)
            Dim s = ActiveSheet
            If s.SelectionPolicy = Model.SelectionPolicy.Single Then
                MoveBy(dr, dc)
                Return
            End If
            Dim nr, nc As Integer
            StepFrom(Math.Max(0, Math.Min(_extR, s.RowCount - 1)), Math.Max(0, Math.Min(_extC, s.ColumnCount - 1)), dr, dc, nr, nc)
            ExtendSelectionTo(nr, nc)
        End Sub

        Private Sub ExtendSelectionTo(r As Integer, c As Integer)
            Dim s = ActiveSheet
            If Not s.IsValidCell(r, c) Then Return
            _extR = r
            _extC = c
            s.Selections.Clear()
            Dim r1 = Math.Min(_anchorR, r), r2 = Math.Max(_anchorR, r)
            Dim c1 = Math.Min(_anchorC, c), c2 = Math.Max(_anchorC, c)
            If s.SelectionUnit = Model.SelectionUnit.Row Then
                s.Selections.Add(New Model.CellRange(r1, -1, r2 - r1 + 1, -1))
            Else
                s.Selections.Add(New Model.CellRange(r1, c1, r2 - r1 + 1, c2 - c1 + 1))
            End If
            EnsureVisible(r, c)
            OnSelectionChanged(New SelectionChangedEventArgs(_root))
            Invalidate()
        End Sub

        Private Sub SelectWhole(rows As Boolean, cols As Boolean)
            Dim s = ActiveSheet
            Dim r, c As Integer
            ActiveOrStart(r, c)
            s.Selections.Clear()
            s.Selections.Add(New Model.CellRange(If(cols, -1, r), If(rows, -1, c), If(cols, -1, 1), If(rows, -1, 1)))
            OnSelectionChanged(New SelectionChangedEventArgs(_root))
            Invalidate()
        End Sub

        ''' <summary>The first selected block as row and column bounds within the sheet.</summary>
        Private Function SelectedBlock(ByRef r1 As Integer, ByRef c1 As Integer, ByRef r2 As Integer, ByRef c2 As Integer) As Boolean
            Dim s = ActiveSheet
            Dim rng = s.GetSelections()(0)
            Dim wholeRows = rng.Column < 0 OrElse s.SelectionUnit = Model.SelectionUnit.Row
            r1 = If(rng.Row < 0, 0, rng.Row)
            r2 = If(rng.Row < 0, s.RowCount - 1, rng.Row + Math.Max(1, rng.RowCount) - 1)
            c1 = If(wholeRows, 0, rng.Column)
            c2 = If(wholeRows, s.ColumnCount - 1, rng.Column + Math.Max(1, rng.ColumnCount) - 1)
            r1 = Math.Max(0, r1)
            c1 = Math.Max(0, c1)
            r2 = Math.Min(r2, s.RowCount - 1)
            c2 = Math.Min(c2, s.ColumnCount - 1)
            Return rng.RowCount <> 0 AndAlso r2 >= r1 AndAlso c2 >= c1
        End Function

#End Region

#Region "Clipboard and clearing"

        ''' <summary>Copies the selected block as tab-separated lines (as spreadsheets do).</summary>
        Private Sub CopySelection(cut As Boolean)
            Dim r1, c1, r2, c2 As Integer
            If Not SelectedBlock(r1, c1, r2, c2) Then Return
            Dim s = ActiveSheet
            Dim sb As New System.Text.StringBuilder()
            For r = r1 To r2
                For c = c1 To c2
                    If c > c1 Then sb.Append(ControlChars.Tab)
                    sb.Append(s.CellText(r, c))
                Next
                sb.Append(vbCrLf)
            Next
            Try
                Clipboard.SetDataObject(sb.ToString(), True)
            Catch ex As Exception
                Return
            End Try
            If cut Then ClearBlock(r1, c1, r2, c2)
        End Sub

        Private Sub PasteFromClipboard()
            Dim e As New ClipboardPastingEventArgs()
            OnClipboardPasting(e)
            If e.Handled OrElse Not Clipboard.ContainsText() Then Return
            PasteText(Clipboard.GetText())
        End Sub

        ''' <summary>Writes tab-separated lines from the active cell on; locked cells are passed over.</summary>
        Friend Sub PasteText(text As String)
            Dim s = ActiveSheet
            Dim r0 = s.ActiveRowIndex, c0 = s.ActiveColumnIndex
            If Not s.IsValidCell(r0, c0) OrElse String.IsNullOrEmpty(text) Then Return
            Dim body = text.Replace(vbCrLf, vbLf)
            If body.EndsWith(vbLf) Then body = body.Substring(0, body.Length - 1)
            Dim lines = body.Split(ControlChars.Lf)
            For i = 0 To lines.Length - 1
                Dim r = r0 + i
                If r >= s.RowCount Then Exit For
                Dim items = lines(i).Split(ControlChars.Tab)
                For j = 0 To items.Length - 1
                    Dim c = c0 + j
                    If c >= s.ColumnCount Then Exit For
                    If s.EffLocked(r, c) Then Continue For
                    s.Cells(r, c).Text = items(j)
                Next
            Next
            Invalidate()
        End Sub

        Private Sub ClearCells()
            Dim tb = TryCast(_editor, TextBox)
            If tb IsNot Nothing AndAlso Not TypeOf _editor Is FpCombo Then
                tb.Text = String.Empty
                Return
            End If
            Dim r1, c1, r2, c2 As Integer
            If SelectedBlock(r1, c1, r2, c2) Then ClearBlock(r1, c1, r2, c2)
        End Sub

        Private Sub ClearBlock(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Dim s = ActiveSheet
            For r = r1 To r2
                For c = c1 To c2
                    If Not s.EffLocked(r, c) AndAlso s.GetCell(r, c, False) IsNot Nothing Then s.Cells(r, c).Value = Nothing
                Next
            Next
        End Sub

        Private Sub SetActiveValue(value As Object)
            Dim s = ActiveSheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            If s.IsValidCell(r, c) AndAlso Not s.EffLocked(r, c) Then s.Cells(r, c).Value = value
        End Sub

#End Region

    End Class

End Namespace
