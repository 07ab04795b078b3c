' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' The in-cell editors: GeneralEditor for text and numbers, FpCombo for combo cells. Keys an
' editor does not use itself go to the grid's WhenAncestorOfFocused input map.

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Text box editor of text and number cells.</summary>
    Public Class GeneralEditor
        Inherits TextBox

        Friend Owner As FpSpread
        Friend NumericOnly As Boolean
        Private _marginTop As Integer = -1
        Private _marginLeft As Integer = 1
        Private _border As IBorder
        Private ReadOnly _down As New HashSet(Of Keys)

        Friend Sub New()
            BorderStyle = BorderStyle.None
            AutoSize = False
        End Sub

        ''' <summary>Gap above the text inside the cell; until set, single-line text is centred.</summary>
        Public Property MarginTop As Integer
            Get
                Return Math.Max(0, _marginTop)
            End Get
            Set(value As Integer)
                _marginTop = Math.Max(0, value)
                If Owner IsNot Nothing Then Owner.LayoutEditor()
            End Set
        End Property

        Public Property MarginLeft As Integer
            Get
                Return _marginLeft
            End Get
            Set(value As Integer)
                _marginLeft = Math.Max(0, value)
                If Owner IsNot Nothing Then Owner.LayoutEditor()
            End Set
        End Property

        ''' <summary>Drawn by the grid around the cell being edited.</summary>
        Public Property Border As IBorder
            Get
                Return _border
            End Get
            Set(value As IBorder)
                _border = value
                If Owner IsNot Nothing Then
                    Owner.LayoutEditor()
                    Owner.Invalidate()
                End If
            End Set
        End Property

        Friend ReadOnly Property MarginTopSet As Boolean
            Get
                Return _marginTop >= 0
            End Get
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            If Owner IsNot Nothing AndAlso Owner.EditorClaimsKey(keyData) Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData = (Keys.Control Or Keys.V) OrElse keyData = (Keys.Shift Or Keys.Insert) Then
                If Owner Is Nothing OrElse Not Owner.EditorPaste(Me) Then PastePlain()
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub WndProc(ByRef m As Message)
            If Not EditorMenu.Show(Me, m) Then MyBase.WndProc(m)
        End Sub

        Private Sub PastePlain()
            If Not Clipboard.ContainsText() Then Return
            Dim t = Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf)
            If Not Multiline Then t = t.Replace(vbCrLf, " ").Replace(vbLf, " ")
            SelectedText = t
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _down.Add(e.KeyCode)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse Owner Is Nothing Then Return
            If Multiline AndAlso e.KeyCode = Keys.Enter AndAlso (e.Control OrElse e.Alt) Then
                SelectedText = vbCrLf
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            If Owner.ProcessEditorKey(Me, e) Then
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End Sub

        ''' <summary>A key released here that went down elsewhere (before a move) raises no KeyUp.</summary>
        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            If Not _down.Remove(e.KeyCode) Then Return
            MyBase.OnKeyUp(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Not NumericOnly OrElse Char.IsControl(e.KeyChar) Then Return
            If Not (Char.IsDigit(e.KeyChar) OrElse "-+.,".IndexOf(e.KeyChar) >= 0) Then e.Handled = True
        End Sub
    End Class

    ''' <summary>
    ''' The editors show their ContextMenuStrip themselves on WM_CONTEXTMENU: Mono's text box
    ''' shows its own built-in menu there instead of the strip.
    ''' </summary>
    Friend Module EditorMenu
        Private Const WM_CONTEXTMENU As Integer = &H7B

        Friend Function Show(editor As TextBox, m As Message) As Boolean
            If m.Msg <> WM_CONTEXTMENU OrElse editor.ContextMenuStrip Is Nothing Then Return False
            editor.ContextMenuStrip.Show(editor, editor.PointToClient(Cursor.Position))
            Return True
        End Function
    End Module

End Namespace

Namespace FarPoint.Win

    ''' <summary>Editor of combo cells: a text box with a drop-down list of the items.</summary>
    Public Class FpCombo
        Inherits TextBox

        Friend Owner As Spread.FpSpread
        Friend Items As String() = New String() {}
        Friend Editable As Boolean
        Private _index As Integer = -1
        Private _marginTop As Integer = -1
        Private _border As IBorder
        Private _list As ComboList
        Private ReadOnly _down As New HashSet(Of Keys)

        ''' <summary>Raised before the list opens; setting Cancel keeps it closed.</summary>
        Public Event DropDown As EventHandler(Of DropDownEventArgs)
        Public Event SelectedIndexChanged As EventHandler

        Friend Sub New()
            BorderStyle = BorderStyle.None
            AutoSize = False
        End Sub

        Friend Sub Setup(items As String(), editable As Boolean, maxLength As Integer)
            Me.Items = If(items, New String() {})
            Me.Editable = editable
            [ReadOnly] = Not editable
            If maxLength > 0 Then Me.MaxLength = maxLength
        End Sub

        Public Property MarginTop As Integer
            Get
                Return Math.Max(0, _marginTop)
            End Get
            Set(value As Integer)
                _marginTop = Math.Max(0, value)
                If Owner IsNot Nothing Then Owner.LayoutEditor()
            End Set
        End Property

        Friend ReadOnly Property MarginTopSet As Boolean
            Get
                Return _marginTop >= 0
            End Get
        End Property

        Public Property Border As IBorder
            Get
                Return _border
            End Get
            Set(value As IBorder)
                _border = value
                If Owner IsNot Nothing Then
                    Owner.LayoutEditor()
                    Owner.Invalidate()
                End If
            End Set
        End Property

        Public Property DroppedDown As Boolean
            Get
                Return _list IsNot Nothing
            End Get
            Set(value As Boolean)
                If value Then
                    ShowList()
                Else
                    CloseList()
                End If
            End Set
        End Property

        Friend ReadOnly Property SelectedIndex As Integer
            Get
                Return _index
            End Get
        End Property

        ''' <summary>Shows a value without raising SelectedIndexChanged.</summary>
        Friend Sub LoadValue(index As Integer, text As String)
            _index = index
            Me.Text = text
        End Sub

        ''' <summary>The user's choice: the text follows and SelectedIndexChanged is raised.</summary>
        Friend Sub SelectIndex(index As Integer)
            If index < -1 OrElse index >= Items.Length Then Return
            _index = index
            Text = If(index >= 0, Items(index), String.Empty)
            SelectionStart = TextLength
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Editing started by typing: free text when editable, else the first matching item.</summary>
        Friend Sub TypeInitial(s As String)
            If Editable Then
                Text = s
                SelectionStart = TextLength
            Else
                SelectByPrefix(s)
            End If
        End Sub

        Private Sub SelectByPrefix(s As String)
            If String.IsNullOrEmpty(s) OrElse Items.Length = 0 Then Return
            For k = 1 To Items.Length
                Dim i = (Math.Max(_index, -1) + k) Mod Items.Length
                If Items(i) IsNot Nothing AndAlso Items(i).StartsWith(s, StringComparison.CurrentCultureIgnoreCase) Then
                    SelectIndex(i)
                    Return
                End If
            Next
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Editable Then _index = Array.IndexOf(Items, Text)
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        ''' <summary>
        ''' Opens the list below the cell unless a DropDown handler cancels. The list is a child of
        ''' the form and never takes the focus: the editor keeps it and steers the list by keys.
        ''' </summary>
        Friend Sub ShowList()
            If DroppedDown Then Return
            Dim e As New DropDownEventArgs()
            RaiseEvent DropDown(Me, e)
            Dim host = TopLevelControl
            If e.Cancel OrElse Items.Length = 0 OrElse host Is Nothing Then Return
            _list = New ComboList(Me)
            Dim h = Math.Min(Items.Length, ComboList.MaxVisible) * _list.ItemHeight + 2
            Dim w = Math.Max(60, Width + Spread.FpSpread.ComboButtonWidth + 4)
            Dim p = host.PointToClient(PointToScreen(New Point(-2, Height + 1)))
            If p.Y + h > host.ClientSize.Height Then p.Y = Math.Max(0, host.PointToClient(PointToScreen(Point.Empty)).Y - h - 2)
            _list.Bounds = New Rectangle(p.X, p.Y, w, h)
            host.Controls.Add(_list)
            _list.BringToFront()
        End Sub

        Friend Sub CloseList()
            Dim l = _list
            If l Is Nothing Then Return
            _list = Nothing
            If l.Parent IsNot Nothing Then l.Parent.Controls.Remove(l)
            l.Dispose()
            If Owner IsNot Nothing Then Owner.EditorComboClosed(Me)
        End Sub

        Friend Sub Pick(i As Integer)
            SelectIndex(i)
            CloseList()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            CloseList()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then CloseList()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            If Owner IsNot Nothing AndAlso Owner.EditorClaimsKey(keyData) Then Return True
            If (keyData And Keys.KeyCode) = Keys.Enter Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData = (Keys.Control Or Keys.V) OrElse keyData = (Keys.Shift Or Keys.Insert) Then
                If (Owner Is Nothing OrElse Not Owner.EditorPaste(Me)) AndAlso Clipboard.ContainsText() Then
                    Dim t = Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf)
                    If Editable Then
                        SelectedText = t
                    Else
                        Dim i = Array.IndexOf(Items, t)
                        If i >= 0 Then SelectIndex(i)
                    End If
                End If
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub WndProc(ByRef m As Message)
            If Not Spread.CellType.EditorMenu.Show(Me, m) Then MyBase.WndProc(m)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _down.Add(e.KeyCode)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If _list IsNot Nothing AndAlso e.Modifiers = Keys.None AndAlso
               (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.PageDown) Then
                _list.MoveBy(If(e.KeyCode = Keys.Up, -1, If(e.KeyCode = Keys.Down, 1, If(e.KeyCode = Keys.PageUp, -ComboList.MaxVisible, ComboList.MaxVisible))))
            ElseIf _list IsNot Nothing AndAlso (e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab) Then
                ' Enter on a fixed list is offered to DropDown handlers as always (see below).
                If e.KeyCode = Keys.Enter AndAlso Not Editable Then DropDownAllowedOnEnter()
                If _list.Highlight >= 0 Then Pick(_list.Highlight) Else CloseList()
            ElseIf _list IsNot Nothing AndAlso e.KeyCode = Keys.Escape Then
                CloseList()
            ElseIf e.Alt AndAlso (e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) Then
                If _list Is Nothing Then ShowList() Else CloseList()
            ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None AndAlso Not Editable AndAlso Not DropDownAllowedOnEnter() Then
                ' A DropDown handler refused the list on Enter: the key is used up here.
            ElseIf Owner Is Nothing OrElse Not Owner.ProcessEditorKey(Me, e) Then
                Return
            End If
            e.Handled = True
            e.SuppressKeyPress = True
        End Sub

        ''' <summary>
        ''' Enter on a fixed list first offers to open it (raising DropDown). When a handler cancels,
        ''' the key stops here; otherwise the list stays shut and Enter moves as the input map says.
        ''' </summary>
        Private Function DropDownAllowedOnEnter() As Boolean
            Dim a As New DropDownEventArgs()
            RaiseEvent DropDown(Me, a)
            Return Not a.Cancel
        End Function

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            If Not _down.Remove(e.KeyCode) Then Return
            MyBase.OnKeyUp(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Editable OrElse Char.IsControl(e.KeyChar) Then Return
            SelectByPrefix(e.KeyChar.ToString())
            e.Handled = True
        End Sub
    End Class

    ''' <summary>The drop-down list of an FpCombo: drawn items, picked by mouse or by the editor's keys.</summary>
    Friend Class ComboList
        Inherits Control

        Friend Const MaxVisible As Integer = 12
        Private ReadOnly _combo As FpCombo
        Private _top As Integer
        Friend Highlight As Integer

        Friend Sub New(combo As FpCombo)
            _combo = combo
            Highlight = combo.SelectedIndex
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            Font = combo.Font
            KeepVisible()
        End Sub

        Friend ReadOnly Property ItemHeight As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property

        Friend Sub MoveBy(delta As Integer)
            Dim n = _combo.Items.Length
            If n = 0 Then Return
            Highlight = Math.Max(0, Math.Min(n - 1, If(Highlight < 0, 0, Highlight + delta)))
            KeepVisible()
            Invalidate()
        End Sub

        Private Sub KeepVisible()
            If Highlight < 0 Then Return
            If Highlight < _top Then _top = Highlight
            If Highlight >= _top + MaxVisible Then _top = Highlight - MaxVisible + 1
        End Sub

        Private Function IndexAt(y As Integer) As Integer
            Dim i = _top + (y - 1) \ ItemHeight
            Return If(y >= 1 AndAlso i < _combo.Items.Length, i, -1)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.FillRectangle(SystemBrushes.Window, ClientRectangle)
            For k = 0 To MaxVisible - 1
                Dim i = _top + k
                If i >= _combo.Items.Length Then Exit For
                Dim r As New Rectangle(1, 1 + k * ItemHeight, Width - 2, ItemHeight)
                Dim hi = i = Highlight
                If hi Then g.FillRectangle(SystemBrushes.Highlight, r)
                TextRenderer.DrawText(g, _combo.Items(i), Font, r, If(hi, SystemColors.HighlightText, SystemColors.WindowText),
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.NoPrefix)
            Next
            g.DrawRectangle(SystemPens.WindowFrame, 0, 0, Width - 1, Height - 1)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim i = IndexAt(e.Y)
            If i >= 0 AndAlso i <> Highlight Then
                Highlight = i
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim i = IndexAt(e.Y)
            If i >= 0 Then _combo.Pick(i)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            _top = Math.Max(0, Math.Min(_combo.Items.Length - MaxVisible, _top - Math.Sign(e.Delta) * 3))
            Invalidate()
        End Sub
    End Class

End Namespace
