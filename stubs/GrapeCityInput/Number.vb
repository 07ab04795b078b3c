' Stand-in for GrapeCity InputMan's Number control (GrapeCity.Win.Input.Interop.Number): a TextBox
' that holds a numeric Value (Nothing = no value) kept inside MinValue..MaxValue and ValueSign,
' shown with Format while focused and DisplayFormat otherwise, with spin buttons and Up/Down keys.

Imports System.ComponentModel

Namespace Global.GrapeCity.Win.Input.Interop

    Public Class Number
        Inherits TextBox
        Implements ISupportInitialize

        Private _value As Decimal? = Nothing
        Private _announced As Decimal? = Nothing   ' value last reported by ValueChanged
        Private _min As Decimal = Decimal.MinValue
        Private _max As Decimal = Decimal.MaxValue
        Private _sign As ValueSign = ValueSign.Normal
        Private _clearAction As ClearAction = ClearAction.EmptyString
        Private _format As NumberFormat
        Private _display As NumberDisplayFormat
        Private _spin As Spin
        Private _dropDown As New DropDown()
        Private ReadOnly _calculator As New PopUpCalculator()
        Private _hAlign As AlignHorizontal = AlignHorizontal.Right
        Private ReadOnly _buttons As SpinButtons
        Private _showingText As Boolean     ' True while the control itself writes Text
        Private _initializing As Boolean

        Public Event ValueChanged As EventHandler
        Public Event SpinUp As EventHandler
        Public Event SpinDown As EventHandler

        Public Sub New()
            MyBase.New()
            _buttons = New SpinButtons(Me)
            Format = New NumberFormat()
            DisplayFormat = New NumberDisplayFormat()
            Spin = New Spin()
            MyBase.TextAlign = HorizontalAlignment.Right
        End Sub

#Region "Value"
        ''' <summary>The number (boxed Decimal), or Nothing when the box holds no value. Accepts any
        ''' number, a numeric string, Nothing or DBNull.</summary>
        <Bindable(True)>
        Public Property Value As Object
            Get
                If _value.HasValue Then Return _value.Value
                Return Nothing
            End Get
            Set(value As Object)
                SetValueCore(Normalize(ToDecimal(value)), True)
            End Set
        End Property

        Public Property MinValue As Decimal
            Get
                Return _min
            End Get
            Set(value As Decimal)
                _min = value
                If _max < _min Then _max = _min
                If Not _initializing Then SetValueCore(Normalize(_value), True)
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return _max
            End Get
            Set(value As Decimal)
                _max = value
                If _min > _max Then _min = _max
                If Not _initializing Then SetValueCore(Normalize(_value), True)
            End Set
        End Property

        Public Property ValueSign As ValueSign
            Get
                Return _sign
            End Get
            Set(value As ValueSign)
                _sign = value
                If Not _initializing Then SetValueCore(Normalize(_value), True)
            End Set
        End Property

        Public Property ClearAction As ClearAction
            Get
                Return _clearAction
            End Get
            Set(value As ClearAction)
                _clearAction = value
            End Set
        End Property

        Public Property ClipContent As ClipContent = ClipContent.FormattedText

        ''' <summary>Sets the value ClearAction names: no value, zero or MinValue.</summary>
        Public Shadows Sub Clear()
            Select Case _clearAction
                Case ClearAction.Clear, ClearAction.ClearText, ClearAction.EmptyString
                    SetValueCore(Nothing, True)
                Case ClearAction.First
                    SetValueCore(Normalize(_min), True)
                Case Else
                    SetValueCore(Normalize(0D), True)
            End Select
        End Sub

        Protected Overridable Sub OnValueChanged(e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Private Function ToDecimal(v As Object) As Decimal?
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If TypeOf v Is String Then
                If CStr(v).Trim() = "" Then Return Nothing
                Dim d As Decimal? = _format.ParseValue(CStr(v))
                If Not d.HasValue Then d = _display.ParseValue(CStr(v))
                If Not d.HasValue Then Throw New FormatException("'" & CStr(v) & "' is not a number.")
                Return d
            End If
            Return Convert.ToDecimal(v, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Rounds to the places the format shows, then applies ValueSign and Min/Max.</summary>
        Private Function Normalize(v As Decimal?) As Decimal?
            If Not v.HasValue Then Return Nothing
            Dim d As Decimal = Math.Round(v.Value, Math.Min(_format.Decimals, 28), MidpointRounding.AwayFromZero)
            Select Case _sign
                Case ValueSign.NonNegative, ValueSign.Positive
                    If d < 0 Then d = 0
                Case ValueSign.Negative
                    If d > 0 Then d = 0
            End Select
            If d < _min Then d = _min
            If d > _max Then d = _max
            Return d
        End Function

        ''' <summary>Stores the value; announce = False while typing (ValueChanged then waits until the
        ''' value is committed: focus leaving, a spin step, or a value set from code).</summary>
        Private Sub SetValueCore(v As Decimal?, showText As Boolean, Optional announce As Boolean = True)
            _value = v
            If showText Then ShowValue()
            If announce AndAlso Not _initializing AndAlso Not Nullable.Equals(_value, _announced) Then
                _announced = _value
                OnValueChanged(EventArgs.Empty)
            End If
        End Sub

        ''' <summary>Writes the value into Text in the format that fits the focus state.</summary>
        Private Sub ShowValue()
            If _initializing Then Return
            Dim s As String
            If Not _value.HasValue Then
                s = If(Focused, "", _display.Null)
            ElseIf Focused Then
                s = _format.FormatValue(_value.Value)
            Else
                s = _display.FormatValue(_value.Value)
            End If
            If MyBase.Text <> s Then
                _showingText = True
                Try
                    MyBase.Text = s
                    If Focused Then SelectionStart = s.Length
                Finally
                    _showingText = False
                End Try
            End If
        End Sub

        ''' <summary>Takes the typed text as the value, made valid, and shows it formatted.</summary>
        Private Sub CommitText()
            If MyBase.Text.Trim() = "" Then
                Clear()
                Return
            End If
            Dim d As Decimal? = _format.ParseValue(MyBase.Text)
            If Not d.HasValue Then d = _display.ParseValue(MyBase.Text)
            If d.HasValue Then
                SetValueCore(Normalize(d), True)
            Else
                ShowValue()     ' not a number: the previous value stays
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If _initializing AndAlso Not _showingText Then
                ' Text set while a designer initialises (a subclass's string Value): kept as the value.
                _value = _format.ParseValue(MyBase.Text)
            ElseIf Not _showingText Then
                If Focused Then
                    ' Typing: the value follows the text; limits are applied when focus leaves.
                    Dim d As Decimal? = If(MyBase.Text.Trim() = "", Nothing, _format.ParseValue(MyBase.Text))
                    If d.HasValue OrElse MyBase.Text.Trim() = "" Then SetValueCore(d, False, False)
                Else
                    ' Text set from code while unfocused: taken and shown at once.
                    CommitText()
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub
#End Region

#Region "Formats and parts"
        Public Property Format As NumberFormat
            Get
                Return _format
            End Get
            Set(value As NumberFormat)
                If _format IsNot Nothing Then RemoveHandler _format.Changed, AddressOf PartChanged
                _format = If(value, New NumberFormat())
                AddHandler _format.Changed, AddressOf PartChanged
                PartChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DisplayFormat As NumberDisplayFormat
            Get
                Return _display
            End Get
            Set(value As NumberDisplayFormat)
                If _display IsNot Nothing Then RemoveHandler _display.Changed, AddressOf PartChanged
                _display = If(value, New NumberDisplayFormat())
                AddHandler _display.Changed, AddressOf PartChanged
                PartChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Spin As Spin
            Get
                Return _spin
            End Get
            Set(value As Spin)
                If _spin IsNot Nothing Then RemoveHandler _spin.Changed, AddressOf PartChanged
                _spin = If(value, New Spin())
                AddHandler _spin.Changed, AddressOf PartChanged
                PartChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DropDown As DropDown
            Get
                Return _dropDown
            End Get
            Set(value As DropDown)
                _dropDown = If(value, New DropDown())
            End Set
        End Property

        Public ReadOnly Property PopUpCalculator As PopUpCalculator
            Get
                Return _calculator
            End Get
        End Property

        Public Property TextHAlign As AlignHorizontal
            Get
                Return _hAlign
            End Get
            Set(value As AlignHorizontal)
                _hAlign = value
                Select Case value
                    Case AlignHorizontal.Left : MyBase.TextAlign = HorizontalAlignment.Left
                    Case AlignHorizontal.Center : MyBase.TextAlign = HorizontalAlignment.Center
                    Case Else : MyBase.TextAlign = HorizontalAlignment.Right
                End Select
            End Set
        End Property

        ''' <summary>Kept only: a single-line TextBox has no vertical alignment.</summary>
        Public Property TextVAlign As AlignVertical = AlignVertical.Middle

        Private Sub PartChanged(sender As Object, e As EventArgs)
            If _format Is Nothing OrElse _display Is Nothing OrElse _spin Is Nothing Then Return
            UpdateButtons()
            ShowValue()
        End Sub

        Private Function ButtonsWanted() As Boolean
            If _spin Is Nothing Then Return False
            Return _spin.Visible = Visibility.Visible OrElse (_spin.Visible = Visibility.Auto AndAlso Focused)
        End Function

        Private Sub UpdateButtons()
            If _buttons Is Nothing OrElse _spin Is Nothing Then Return
            _buttons.Enabled = _spin.Enabled AndAlso Enabled AndAlso Not [ReadOnly]
            ' The bounds set by layout include the buttons; the text box gives up their width.
            If _fullWidth >= 0 AndAlso Width <> InnerWidth() Then
                SetBounds(Left, Top, _fullWidth, Height, BoundsSpecified.Width)
            Else
                PlaceButtons()
            End If
        End Sub
#End Region

#Region "Spin button placement"
        ' The buttons sit beside the text box in the same parent (a child inside a TextBox would
        ' cover right-aligned text): Width is the box without them, the bounds that layout asks for
        ' (designer Size, anchoring) are box plus buttons.
        Private _fullWidth As Integer = -1

        Private Function InnerWidth() As Integer
            Return If(ButtonsWanted(), Math.Max(1, _fullWidth - _buttons.Width), _fullWidth)
        End Function

        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            If _buttons Is Nothing Then
                MyBase.SetBoundsCore(x, y, width, height, specified)
                Return
            End If
            If (specified And BoundsSpecified.Width) <> 0 OrElse _fullWidth < 0 Then _fullWidth = width
            ' Whenever the buttons are wanted, Width reads back smaller than the width that was
            ' set: 100 set gives 84 read, with the 16-pixel buttons. In InputMan, by contrast,
            ' Width covers the spin buttons as well.
            MyBase.SetBoundsCore(x, y, InnerWidth(), height, specified Or BoundsSpecified.Width)
            PlaceButtons()
        End Sub

        Private Sub PlaceButtons()
            If _buttons Is Nothing Then Return
            ' InputMan draws its spin buttons inside the Number control's own bounds. This stub
            ' instead adds them to the parent's Controls collection as a separate sibling control,
            ' so the parent holds one more child than the form code added.
            If _buttons.Parent IsNot Parent Then
                If _buttons.Parent IsNot Nothing Then _buttons.Parent.Controls.Remove(_buttons)
                If Parent IsNot Nothing Then Parent.Controls.Add(_buttons)
            End If
            _buttons.Visible = ButtonsWanted() AndAlso _ownVisible AndAlso Parent IsNot Nothing
            _buttons.SetBounds(Left + Width, Top, _buttons.Width, Height)
            If _buttons.Visible Then _buttons.BringToFront()
            _buttons.Invalidate()
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            PlaceButtons()
        End Sub

        Private _ownVisible As Boolean = True

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            _ownVisible = value
            MyBase.SetVisibleCore(value)
            PlaceButtons()
        End Sub

        Protected Overrides Sub OnLocationChanged(e As EventArgs)
            MyBase.OnLocationChanged(e)
            PlaceButtons()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _buttons IsNot Nothing Then
                If _buttons.Parent IsNot Nothing Then _buttons.Parent.Controls.Remove(_buttons)
                _buttons.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
#End Region

#Region "Spin"
        Protected Overridable Sub OnSpinUp(e As EventArgs)
            StepValue(_spin.Increment)
            RaiseEvent SpinUp(Me, e)
        End Sub

        Protected Overridable Sub OnSpinDown(e As EventArgs)
            StepValue(-_spin.Increment)
            RaiseEvent SpinDown(Me, e)
        End Sub

        Private Sub StepValue(delta As Decimal)
            Dim typed As Decimal? = _format.ParseValue(MyBase.Text)
            Dim cur As Decimal = If(typed, If(_value, 0D))
            Dim nxt As Decimal
            Try
                nxt = cur + delta
            Catch ex As OverflowException
                nxt = If(delta > 0, _max, _min)
            End Try
            If nxt > _max Then nxt = If(_spin.Wrap AndAlso _min > Decimal.MinValue, _min, _max)
            If nxt < _min Then nxt = If(_spin.Wrap AndAlso _max < Decimal.MaxValue, _max, _min)
            SetValueCore(Normalize(nxt), True)
        End Sub

        ''' <summary>One spin step from a button or key: +1 up, -1 down.</summary>
        Friend Sub DoSpin(direction As Integer)
            If Not _spin.Enabled OrElse [ReadOnly] OrElse Not Enabled Then Return
            If direction > 0 Then OnSpinUp(EventArgs.Empty) Else OnSpinDown(EventArgs.Empty)
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData = Keys.Up OrElse keyData = Keys.Down Then
                If _spin.Enabled AndAlso Not [ReadOnly] Then
                    DoSpin(If(keyData = Keys.Up, 1, -1))
                    Return True
                End If
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function
#End Region

#Region "Input and focus"
        ''' <summary>Lets through digits, one decimal point when the format has places, and a minus
        ''' sign when ValueSign allows negatives. Full-width digits become half-width.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim c As Char = NumberFormat.ToHalfWidth(e.KeyChar.ToString())(0)
            If Not Char.IsControl(c) AndAlso Not [ReadOnly] Then
                Dim point As String = If(String.IsNullOrEmpty(_format.DecimalPoint), ".", _format.DecimalPoint)
                Dim ok As Boolean
                If Char.IsDigit(c) Then
                    ok = True
                ElseIf c.ToString() = point Then
                    ok = _format.Decimals > 0 AndAlso Not MyBase.Text.Remove(SelectionStart, SelectionLength).Contains(point)
                ElseIf c = "-"c Then
                    ok = (_sign = ValueSign.Normal OrElse _sign = ValueSign.Negative) AndAlso SelectionStart = 0 _
                         AndAlso Not MyBase.Text.Remove(SelectionStart, SelectionLength).Contains("-")
                End If
                If ok Then
                    e.KeyChar = c
                Else
                    e.Handled = True
                End If
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            ShowValue()
            UpdateButtons()
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            ShowValue()
            UpdateButtons()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            CommitText()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            CommitText()
            UpdateButtons()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            UpdateButtons()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnReadOnlyChanged(e As EventArgs)
            UpdateButtons()
            MyBase.OnReadOnlyChanged(e)
        End Sub
#End Region

#Region "ISupportInitialize"
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            _value = Normalize(_value)
            _announced = _value
            UpdateButtons()
            ShowValue()
        End Sub
#End Region

    End Class

    ''' <summary>The up/down buttons drawn at the right edge of a Number; held down, they repeat.</summary>
    Friend Class SpinButtons
        Inherits Control

        Private ReadOnly _owner As Number
        Private _pressed As Integer
        Private WithEvents _repeat As New Timer()

        Public Sub New(owner As Number)
            _owner = owner
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
            TabStop = False
            Width = 16
            Cursor = Cursors.Default
            Visible = False
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim h As Integer = ClientSize.Height \ 2
            Dim idle As ButtonState = If(Enabled, ButtonState.Normal, ButtonState.Inactive)
            ControlPaint.DrawScrollButton(e.Graphics, New Rectangle(0, 0, ClientSize.Width, h), ScrollButton.Up,
                                          If(_pressed = 1, ButtonState.Pushed, idle))
            ControlPaint.DrawScrollButton(e.Graphics, New Rectangle(0, h, ClientSize.Width, ClientSize.Height - h), ScrollButton.Down,
                                          If(_pressed = -1, ButtonState.Pushed, idle))
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            If Not _owner.Focused Then _owner.Focus()
            _pressed = If(e.Y < ClientSize.Height \ 2, 1, -1)
            Invalidate()
            _owner.DoSpin(_pressed)
            _repeat.Interval = 400
            _repeat.Start()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            _repeat.Stop()
            _pressed = 0
            Invalidate()
        End Sub

        Private Sub Repeat_Tick(sender As Object, e As EventArgs) Handles _repeat.Tick
            _repeat.Interval = 60
            If _pressed <> 0 Then _owner.DoSpin(_pressed)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _repeat.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
