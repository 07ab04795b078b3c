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
        Private _popup As ToolStripDropDown
        Private _list As ListBox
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
                Return _popup IsNot Nothing AndAlso _popup.Visible
            End Get
            Set(value As Boolean)
                If value Then
                    ShowList()
                ElseIf _popup IsNot Nothing Then
                    _popup.Close()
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

        ''' <summary>Opens the list below the cell unless a DropDown handler cancels.</summary>
        Friend Sub ShowList()
            If DroppedDown Then Return
            Dim e As New DropDownEventArgs()
            RaiseEvent DropDown(Me, e)
            If e.Cancel OrElse Items.Length = 0 Then Return
            _list = New ListBox() With {.IntegralHeight = False, .BorderStyle = BorderStyle.FixedSingle, .Font = Font}
            _list.Items.AddRange(Items)
            If _index >= 0 AndAlso _index < Items.Length Then _list.SelectedIndex = _index
            Dim itemH = Math.Max(12, _list.ItemHeight)
            _list.Size = New Size(Math.Max(60, Width + Spread.FpSpread.ComboButtonWidth + 4), Math.Min(Items.Length, 10) * itemH + 4)
            Dim host As New ToolStripControlHost(_list) With {.AutoSize = False, .Size = _list.Size, .Margin = Padding.Empty, .Padding = Padding.Empty}
            _popup = New ToolStripDropDown() With {.Padding = Padding.Empty, .AutoClose = True}
            _popup.Items.Add(host)
            AddHandler _list.MouseUp, AddressOf ListMouseUp
            AddHandler _list.KeyDown, AddressOf ListKeyDown
            AddHandler _popup.Closed, AddressOf PopupClosed
            _popup.Show(Me, New Point(-2, Height + 1))
            _list.Focus()
        End Sub

        Private Sub ListMouseUp(sender As Object, e As MouseEventArgs)
            Dim i = _list.IndexFromPoint(e.Location)
            If i >= 0 Then Pick(i)
        End Sub

        Private Sub ListKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab Then
                If _list.SelectedIndex >= 0 Then Pick(_list.SelectedIndex) Else _popup.Close()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                _popup.Close()
                e.Handled = True
            End If
        End Sub

        Private Sub Pick(i As Integer)
            SelectIndex(i)
            If _popup IsNot Nothing Then _popup.Close()
        End Sub

        Private Sub PopupClosed(sender As Object, e As ToolStripDropDownClosedEventArgs)
            Dim p = _popup
            _popup = Nothing
            _list = Nothing
            If p IsNot Nothing AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf p.Dispose))
            If Parent IsNot Nothing AndAlso CanFocus Then Focus()
            If Owner IsNot Nothing Then Owner.EditorComboClosed(Me)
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

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _down.Add(e.KeyCode)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If e.Alt AndAlso (e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) Then
                ShowList()
            ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None AndAlso Not Editable Then
                ' Enter on a fixed list asks to open it; handlers of DropDown may refuse.
                ShowList()
            ElseIf Owner Is Nothing OrElse Not Owner.ProcessEditorKey(Me, e) Then
                Return
            End If
            e.Handled = True
            e.SuppressKeyPress = True
        End Sub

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

End Namespace
