' Draws a rounded, combo-box-style user control into an off-screen bitmap and opens a
' ComYorokuDropDown list on a click or F4, with an optional text box for typed entry when Editable
' is on. Each change of selection, focus, colours, size or font leads to MakeImage, which redraws
' the _Image buffer that OnPaint copies to the screen. OpenDropDown sets _Opend and builds the
' list, ItemSelected takes the chosen index back from it, and DropDownClosed clears _Opend again.
' SetData and SetValue load a value and keep it in _OriginalValue for IsModified, while SaveData
' writes the current value back by reflection to the property named in DataProperty.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Public Class ComYorokuCombobox

    Inherits System.Windows.Forms.UserControl

#Region "変数"
    ''' <summary>
    ''' Off-screen buffer sized to the client area; MakeImage draws into it and OnPaint copies it,
    ''' so both do nothing while it is Nothing (after ClearImage).
    ''' </summary>
    Private _Image As Bitmap = Nothing
    ''' <summary>
    ''' The list currently or last shown; OpenDropDown disposes the previous one and its font before
    ''' creating a new one.
    ''' </summary>
    Private _DropDown As ComYorokuDropDown = Nothing
    ''' <summary>
    ''' True from OpenDropDown until DropDownClosed; it stops a second OpenDropDown and makes a
    ''' click on the open control only reset the flag.
    ''' </summary>
    Private _Opend As Boolean = False
    ''' <summary>
    ''' Set in MakeImage to the client width minus twice _Radius, then used as the text clip width
    ''' and passed to the drop-down as DrawWidth.
    ''' </summary>
    Private _DispWidth As Integer = 0
    ''' <summary>
    ''' Value 1 picks the first ComGraphics colour pair in GetBackColor and GetBorderColor; every
    ''' other value picks the second pair.
    ''' </summary>
    Private _ColorType As Integer = 1
    Private _Items As New List(Of ComYorokuDropDownItem)
    ''' <summary>
    ''' -1 means no selection; otherwise an index into _Items, kept in range by the SelectedIndex
    ''' setter.
    ''' </summary>
    Private _SelectedIndex As Integer = -1
    Private _InnerBackColor As Color = Color.White
    Private _BorderWidth As Integer = 2
    Private _Radius As Integer = 4
    Private _DisplayItems As Integer = 10
    Private _DropDownItemBackColor As Color = Color.FromArgb(250, 245, 230)
    Private _DropDownHoverBackColor As Color = Color.FromArgb(255, 235, 125)
    Private _DataProperty As String = ""
    ''' <summary>
    ''' In Editable mode this holds the loaded text as a String, otherwise the matched item object;
    ''' IsModified compares against it accordingly.
    ''' </summary>
    Private _OriginalValue As Object = Nothing
    Private _Editable As Boolean = False
    Private _NumValue As Boolean = False
    Private _MinValue As Integer = 0
    Private _MaxValue As Integer = 99999
    ''' <summary>
    ''' Target of Enter; when Nothing, Enter sends a Tab keystroke instead.
    ''' </summary>
    Private _NextControl As Control = Nothing
    ''' <summary>
    ''' True shows the list below the control, False anchors it at the control's top-left corner.
    ''' </summary>
    Private _Under As Boolean = True
    ''' <summary>
    ''' Zero makes the list as wide as the control's client area.
    ''' </summary>
    Private _ListWidth As Integer = 0
#End Region

    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event PressEnterKey(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event TextChangedEx(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.ForeColor = Color.FromArgb(51, 51, 51)
        Me.BackColor = Color.Transparent

        'ダブルバッファを有効にする
        Me.DoubleBuffered = True
        Me.Font = New Font("メイリオ", 12, FontStyle.Bold)

        _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        ' The text box starts hidden and is shown only in Editable mode, on focus, on a click, or
        ' when a value is loaded.
        _TextBox.ForeColor = ComGraphics.ForeColor
        _TextBox.Visible = False
        AddHandler _TextBox.GotFocus, AddressOf Me.TextBox_GotFocus
        AddHandler _TextBox.LostFocus, AddressOf Me.TextBox_LostFocus
        AddHandler _TextBox.KeyDown, AddressOf Me.TextBox_KeyDown
        AddHandler _TextBox.KeyPress, AddressOf Me.TextBox_KeyPress
        AddHandler _TextBox.TextChanged, AddressOf Me.TextBox_TextChanged
        AddHandler _TextBox.Validating, AddressOf Me.TextBox_Validating

    End Sub

#Region "プロパティ"
    ''' <summary>
    ''' 色タイププロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(1)> _
    Public Property 色タイプ() As Integer
        Get
            ' The setter redraws at once because the colour pair is chosen inside MakeImage.
            Return _ColorType
        End Get
        Set(ByVal Value As Integer)
            _ColorType = Value
            MakeImage()
        End Set
    End Property

    ''' <summary>
    ''' 選択値(Text)を取得する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Text() As String
        Get
            ' Returns the selected item's display text and ignores anything typed into the text
            ' box, even in Editable mode.
            Dim Value As String = String.Empty
            If SelectedItem Is Nothing = False Then
                Value = SelectedItem.ToString()
            End If
            Return Value
        End Get
    End Property

    ''' <summary>
    ''' 明細項目プロパティ(CellTypeComboBoxのアイテムコレクションに相当)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Items() As List(Of ComYorokuDropDownItem)
        Get
            Return _Items
        End Get
    End Property

    ''' <summary>
    ''' 選択している項目の インデックス プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedIndex() As Integer
        Get
            Return _SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            ' -1 clears the selection, and in Editable mode empties the text box too. An
            ' out-of-range value, such as 5 with three items, is ignored silently. This setter
            ' never raises SelectedIndexChanged.
            If Value = -1 Then
                _SelectedIndex = -1
                If _Editable Then TextValue = String.Empty
                MakeImage()
            ElseIf Value >= 0 AndAlso Value < _Items.Count Then
                _SelectedIndex = Value
                ' Editable mode copies the item's Value, not its display text, into the text box.
                If _Editable Then TextValue = CStr(SelectedValue)
                MakeImage()
            End If
        End Set
    End Property

    ''' <summary>
    ''' 選択している項目の取得および設定。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedItem() As ComYorokuDropDownItem
        Get
            If _SelectedIndex = -1 Then
                Return Nothing
            Else
                Return _Items(_SelectedIndex)
            End If
        End Get
        Set(ByVal Value As ComYorokuDropDownItem)
            ' Matches by reference identity, so an item not in _Items leaves the selection
            ' unchanged; unlike SelectedIndex, it does not touch the text box.
            If _Items.Contains(Value) Then
                For ii As Integer = 0 To _Items.Count - 1
                    If _Items(ii) Is Value Then
                        _SelectedIndex = ii
                        MakeImage()
                        Exit For
                    End If
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' コンボボックスから選択している項目の値プロパティを取得、および設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectedValue() As Object
        Get
            If SelectedItem Is Nothing Then
                Return Nothing
            Else
                Return SelectedItem.Value
            End If
        End Get
        Set(ByVal Value As Object)
            ' Searchs for value in Items and select it
            For i As Integer = 0 To Items.Count - 1
                ' The first item whose own Equals accepts the given object wins, and selection
                ' goes through SelectedIndex so the text box is updated; no match leaves the
                ' selection as it was.
                If Items(i).Equals(Value) Then
                    SelectedIndex = i
                    Return
                End If
            Next
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(Color), "White")> _
    Public Property InnerBackColor() As Color
        Get
            Return _InnerBackColor
        End Get
        Set(ByVal Value As Color)
            _InnerBackColor = Value
            MakeImage()
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(2)> _
     Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal Value As Integer)
            _BorderWidth = Value
            MakeImage()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ボタンの半径プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(4)> _
     Public Property Radius() As Integer
        Get
            Return _Radius
        End Get
        Set(ByVal Value As Integer)
            _Radius = Value
            MakeImage()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ドロップダウン項目数プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(10)> _
    Public Property DisplayItems() As Integer
        Get
            Return _DisplayItems
        End Get
        Set(ByVal Value As Integer)
            ' Read only when OpenDropDown builds the list, so a change affects the next opening.
            _DisplayItems = Value
        End Set
    End Property

    ''' <summary>
    ''' 明細項目エリアの色プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(GetType(Color), "250,245,230")> _
     Public Property DropDownItemBackColor() As Color
        Get
            Return _DropDownItemBackColor
        End Get
        Set(ByVal Value As Color)
            _DropDownItemBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' 明細項目エリアでマウスオーバー時の色プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(GetType(Color), "255,235,125")> _
    Public Property DropDownHoverBackColor() As Color
        Get
            Return _DropDownHoverBackColor
        End Get
        Set(ByVal Value As Color)
            _DropDownHoverBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' データバインドプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue("")> _
    Public Property DataProperty() As String
        Get
            Return _DataProperty
        End Get
        Set(ByVal Value As String)
            _DataProperty = Value
        End Set
    End Property

    ''' <summary>
    ''' IsModifiedプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsModified() As Boolean
        Get
            ' With no original value (nothing loaded yet), an editable control counts as
            ' unmodified.
            If _Editable Then
                If _OriginalValue Is Nothing OrElse TextValue = _OriginalValue.ToString = True Then
                    '変更なし
                Else
                    '変更あり
                    Return True
                End If
            Else
                ' Reference comparison with the item stored by SetValue; before any SetValue
                ' _OriginalValue is Nothing, so any selection reports a change.
                If SelectedItem Is _OriginalValue = False Then
                    '変更あり
                    Return True
                End If
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' テキストボックスの入力値プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TextValue() As String
        Get
            Return _TextBox.Text
        End Get
        Set(ByVal Value As String)
            ' Ignored unless Editable. An empty string clears the box but leaves its visibility as
            ' it was; non-empty text also positions and shows it.
            If _Editable Then
                _TextBox.Text = Value
                If Not String.IsNullOrEmpty(_TextBox.Text) Then
                    ResizeTextBox()
                    _TextBox.Visible = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' 最大入力文字数プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MaxLength() As Integer
        Get
            Return _TextBox.MaxLength
        End Get
        Set(ByVal Value As Integer)
            _TextBox.MaxLength = Value
        End Set
    End Property

    ''' <summary>
    ''' 入力値可否状態プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property Editable() As Boolean
        Get
            Return _Editable
        End Get
        Set(ByVal Value As Boolean)
            ' Hiding the box here means it reappears only on focus, a click, SetValue or a
            ' non-empty TextValue.
            _Editable = Value

            _TextBox.Visible = False
        End Set
    End Property

    ''' <summary>
    ''' 数値専用プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property NumValue() As Boolean
        Get
            Return _NumValue
        End Get
        Set(ByVal Value As Boolean)
            _NumValue = Value
            ' Turning the IME off flows to the text box through OnImeModeChanged; setting False
            ' later does not restore the previous mode.
            If _NumValue = True Then
                Me.ImeMode = Windows.Forms.ImeMode.Disable
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)> _
    Public Property MinValue() As Integer
        Get
            Return _MinValue
        End Get
        Set(ByVal Value As Integer)
            _MinValue = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(99999)> _
    Public Property MaxValue() As Integer
        Get
            Return _MaxValue
        End Get
        Set(ByVal Value As Integer)
            _MaxValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Enterキー押下時に移動するコントロールプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")> _
    Public Property NextControl() As Control
        Get
            Return _NextControl
        End Get
        Set(ByVal Value As Control)
            _NextControl = Value
        End Set
    End Property

    ''' <summary>
    ''' スクロールバー優先表示プロパティ
    ''' True:下方向 False:上方向
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property Under() As Boolean
        Get
            Return _Under
        End Get
        Set(ByVal Value As Boolean)
            _Under = Value
        End Set
    End Property

    ''' <summary>
    ''' ドロップダウンに表示する幅プロパティ
    ''' 0:設定なし(コントロール幅)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(0)> _
    Public Property ListWidth() As Integer
        Get
            Return _ListWidth
        End Get
        Set(ByVal Value As Integer)
            _ListWidth = Value
        End Set
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' Paints only the prepared buffer; all drawing work is done earlier by MakeImage.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If _Image Is Nothing Then
            'Nop
        Else
            e.Graphics.DrawImage(_Image, 0, 0)
        End If
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)

        If _Image Is Nothing Then
            'Nop
        Else
            ' The old buffer is released before a new one is made at the new client size, then
            ' redrawn before the base handler runs.
            _Image.Dispose()
        End If
        _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        MakeImage()
        MyBase.OnSizeChanged(e)
    End Sub

    Protected Overrides Sub OnBackColorChanged(ByVal e As System.EventArgs)
        MyBase.OnBackColorChanged(e)

        MakeImage()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
        MyBase.OnForeColorChanged(e)

        MakeImage()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)

        ' The text box follows the control's font, and its height is the font height, so it must
        ' be resized here.
        _TextBox.Font = Me.Font
        ResizeTextBox()
        MakeImage()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnImeModeChanged(ByVal e As System.EventArgs)
        MyBase.OnImeModeChanged(e)

        ' Forwards the IME mode to the text box, because keyboard input actually lands there.
        _TextBox.ImeMode = Me.ImeMode
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Focus is taken first so the active-control check below can pass on a normal click.
        Me.Focus()

        If Me.FindForm.ActiveControl Is Me = False Then
            '別ユーザコントロールでのクリック(ウィンドウのActiveが入ってない場合)
            Exit Sub
        End If
        ' With no items there is nothing to show, so neither the list nor the text box opens.
        If _Items.Count <= 0 Then
            Exit Sub
        End If
        If _Editable Then
            ' In Editable mode a click left of the last 40 pixels starts typing; only the arrow
            ' area at the right opens the list. With a width of 200, X below 160 shows the text
            ' box.
            If e.Location.X < Me.ClientSize.Width - 40 Then
                ResizeTextBox()
                _TextBox.Visible = True
                _TextBox.Focus()
                Exit Sub
            End If
        End If
        If _Opend = False Then
            OpenDropDown()
        Else
            ' A click while the list is flagged open only resets the flag rather than reopening
            ' it.
            _Opend = False
        End If
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
        MakeImage()
    End Sub

    ''' <summary>
    ''' ドロップダウンメニューを開く
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OpenDropDown()

        If _Opend Then
            Exit Sub
        End If

        ' The font was created by an earlier OpenDropDown call, so it is disposed here together
        ' with the old list.
        If _DropDown Is Nothing = False Then
            _DropDown.Font.Dispose()
            _DropDown.Dispose()
        End If

        ' Set before MakeImage so the redraw and any re-entry see the list as open.
        _Opend = True
        _DropDown = New ComYorokuDropDown()

        MakeImage()
        Me.Invalidate()

        AddHandler _DropDown.Closed, AddressOf Me.DropDownClosed
        AddHandler _DropDown.ItemSelected, AddressOf Me.ItemSelected

        ' The list always uses its own fixed font and colours, independent of this control's Font,
        ' DropDownItemBackColor and DropDownHoverBackColor.
        _DropDown.Font = New Font("メイリオ", 10.5, FontStyle.Bold)
        _DropDown.Items = _Items
        _DropDown.DisplayItems = _DisplayItems
        _DropDown.Radius = _Radius
        _DropDown.DrawX = _Radius + 4
        _DropDown.DrawWidth = _DispWidth
        _DropDown.ForeColor = Color.FromArgb(51, 51, 51)
        _DropDown.BackColor = Color.White
        _DropDown.BorderWidth = _BorderWidth
        _DropDown.BorderColor = ComGraphics.ActiveBorderColor
        If _ListWidth = 0 Then
            _DropDown.ListWidth = Me.ClientSize.Width
        Else
            _DropDown.ListWidth = _ListWidth
        End If
        ' The drop-down receives an index, not an item; ItemSelected reads the index back from the
        ' same property.
        _DropDown.SelectedItem = _SelectedIndex
        _DropDown.ItemBackColor = Color.FromArgb(237, 237, 237)
        _DropDown.HoverBackColor = Color.FromArgb(196, 221, 210)
        _DropDown.Under = _Under

        Dim ShowPoint As Point
        If _Under Then
            ' Below: the list starts at the control's bottom-left corner, converted to screen
            ' coordinates.
            ShowPoint = New Point(0, Me.Size.Height)
        Else
            ShowPoint = New Point(0, 0)
        End If

        _DropDown.ShowDropDown(Me.PointToScreen(ShowPoint))
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        ' In Editable mode focus is passed straight to the text box so typing goes there.
        If _Editable Then
            ResizeTextBox()
            _TextBox.Visible = True
            _TextBox.Focus()
        End If
        ' Redrawn so the active border and back colours appear.
        MakeImage()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        MakeImage()
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.F4 Then
            OpenDropDown()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            If _NextControl Is Nothing Then
                ' With no NextControl, Enter moves focus as Tab would, by sending a Tab keystroke
                ' and waiting for it to be processed.
                System.Windows.Forms.SendKeys.SendWait("{TAB}")
            Else
                _NextControl.Focus()
            End If
            ' Enter is marked handled but still passed on to the base OnKeyDown below; F4 returns
            ' before it.
            e.Handled = True
        End If
        MyBase.OnKeyDown(e)
    End Sub
#End Region

    ''' <summary>
    ''' 画面再描画イメージ作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeImage()
        ' Exits while the buffer is cleared, for example after ClearImage.
        If _Image Is Nothing Then Exit Sub

        Using g As Graphics = Graphics.FromImage(_Image)

            ' The whole rounded shape is first filled in the border colour; the inner shape drawn
            ' next is inset by _BorderWidth, leaving a ring that width wide. A width of 0 skips
            ' the ring.
            If _BorderWidth <> 0 Then
                '枠線Path
                Dim BorderPath As GraphicsPath = ComGraphics.GetControlPath(Me.ClientRectangle, _Radius, 0, False, False)
                'まず縁をBorderColorで塗りつぶす
                Using BorderBrush As New SolidBrush(GetBorderColor()), BorderPen As New Pen(GetBorderColor(), 1)
                    g.FillPath(BorderBrush, BorderPath)
                    'BorderPathの描画
                    g.DrawPath(BorderPen, BorderPath)
                End Using
                BorderPath.Dispose()
            End If

            'コントロール用Path
            Dim ControlPath As GraphicsPath = ComGraphics.GetControlPath(Me.ClientRectangle, _Radius, _BorderWidth, False, False)
            '次に内側をInnerColorで塗る
            Using InnerBrush As New SolidBrush(GetBackColor()), InnerPen As New Pen(GetBackColor(), 1)
                g.FillPath(InnerBrush, ControlPath)
                g.DrawPath(InnerPen, ControlPath)
            End Using

            ' Example: a client width of 200 with radius 4 gives 192.
            _DispWidth = Me.ClientSize.Width - 2 * _Radius

            Dim ArrowImage As Bitmap = My.Resources.pulldown_s_right_nml
            If ArrowImage Is Nothing = False Then
                ' The arrow is drawn when there are items or nothing is selected, aligned to the
                ' inner right edge and centred vertically.
                If _Items.Count > 0 OrElse Me.SelectedIndex = -1 Then

                    '矢印描画
                    Dim LeftPos As Integer = Me.ClientSize.Width - _BorderWidth - ArrowImage.Width
                    ' Example: a height of 30 with a 16-pixel arrow gives a top of 15 - 8 = 7.
                    Dim TopPos As Integer = CType((Me.ClientSize.Height / 2) - (ArrowImage.Size.Height / 2), Integer)
                    ' Clipping to the inner path keeps the arrow inside the rounded border.
                    g.SetClip(ControlPath)
                    g.DrawImage(ArrowImage, LeftPos, TopPos)
                End If
                ArrowImage.Dispose()
            End If
            ControlPath.Dispose()

            'テキストボックスが見えているときは消す
            _TextBox.BackColor = GetBackColor()

            ' The selected item is painted only while the text box is hidden, so the two never
            ' overlap.
            If Me.SelectedItem Is Nothing = False AndAlso _TextBox.Visible = False Then
                ' Example: a font height of 24.3 rounds up to 25; with a client height of 30 the
                ' text top is 15 - 12.5 = 2.5, which CInt rounds to 2.
                Dim FontBottom As Integer = Math.Ceiling(Me.Font.GetHeight)
                Dim TextX As Integer = _Radius + 4
                'フォントの描画範囲を設定
                Dim ItemRect As New Rectangle(_Radius, 0,
                                              _DispWidth, Me.ClientSize.Height)
                Dim FontPath As New GraphicsPath()
                FontPath.StartFigure()
                FontPath.AddRectangle(ItemRect)
                FontPath.CloseFigure()
                g.SetClip(FontPath)

                Dim item As ComYorokuDropDownItem = Me.SelectedItem
                ' An item with an icon resource name is shown as that icon instead of its text.
                If Not String.IsNullOrEmpty(item.IconImage) Then
                    Dim bmp As Bitmap = DirectCast(My.Resources.ResourceManager.GetObject(item.IconImage, My.Resources.Culture), Bitmap)
                    g.DrawImage(bmp, TextX, CInt((Me.ClientSize.Height / 2) - (bmp.Height / 2)))
                    TextX += bmp.Width + 2
                    bmp.Dispose()
                Else
                    Using TextBrush As New SolidBrush(Me.ForeColor)
                        g.DrawString(Me.SelectedItem.ToString(), Me.Font, TextBrush, TextX, CInt((Me.ClientSize.Height / 2) - (FontBottom / 2)))
                    End Using
                End If
            End If
        End Using

        ' Pixels exactly Color.Black are made transparent in the buffer before the control is
        ' invalidated.
        _Image.MakeTransparent(Color.Black)
        Me.Invalidate()
    End Sub

#Region "ドロップダウンメニュー"
    Private Sub DropDownClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs)
        ' Clears the flag set by OpenDropDown and redraws, so the control can be opened again.
        _Opend = False

        MakeImage()
        Me.Invalidate()
    End Sub

    Private Sub ItemSelected(ByVal sender As Object, ByVal blnEnter As Boolean)

        ' Goes through the SelectedIndex setter, which checks the range and in Editable mode
        ' already fills the text box.
        Me.SelectedIndex = _DropDown.SelectedItem

        If _Editable Then
            ResizeTextBox()
            ' Editable mode shows the item's Value rather than its display text and makes the box
            ' visible.
            _TextBox.Text = Me.SelectedItem.Value.ToString()
            _TextBox.Visible = True
        End If

        ' Raised whenever the user picks from the list, even if it is the same item as before.
        RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)

        MakeImage()
        Me.Invalidate()

        ' blnEnter is true when the pick came from Enter in the list; focus then moves on, but
        ' only to an explicit NextControl.
        If blnEnter AndAlso Not _NextControl Is Nothing Then
            _NextControl.Focus()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' データをコントロールに設定する
    ''' </summary>
    ''' <remarks>DataPropertyのプロパティの値をコントロールに設定する。</remarks>
    Public Sub SetData(ByVal DAT As Object)
        'プロパティ名が設定されていないときは何もしない
        If String.IsNullOrEmpty(_DataProperty) Then
            ' Without a property name nothing is loaded and _OriginalValue keeps its previous
            ' value.
            Return
        End If

        'プロパティの値を取得
        Dim values As Object = DAT.GetType().InvokeMember(_DataProperty, Reflection.BindingFlags.GetProperty, Nothing, DAT, Nothing)

        '値を設定
        SetValue(values)
    End Sub

    ''' <summary>
    ''' Loads a value and records it as the original for IsModified; it raises no
    ''' SelectedIndexChanged.
    ''' </summary>
    Public Sub SetValue(ByVal v As Object)
        If _Editable Then
            'テキスト表示
            ResizeTextBox()
            ' Convert.ToString turns Nothing into an empty string, so a null value leaves an empty
            ' box.
            _TextBox.Text = Convert.ToString(v)
            _TextBox.Visible = True
            _OriginalValue = Convert.ToString(v)
        Else
            Dim Found As Boolean = False
            'コンボボックスで値に一致する項目を選択
            For Each Item As ComYorokuDropDownItem In Items
                ' The first item whose Equals accepts v is selected; later duplicates are never
                ' reached.
                If Item.Equals(v) Then
                    SelectedItem = Item
                    _OriginalValue = Item
                    Found = True

                    MakeImage()
                    Me.Invalidate()
                    Exit For
                End If
            Next

            'コンボボックス内に該当する項目が存在しないとき
            If Found = False Then
                ' An unmatched value clears both the selection and the original, so IsModified
                ' then reports False until something is chosen.
                SelectedIndex = -1
                _OriginalValue = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' コントロールの値をデータに設定する
    ''' </summary>
    ''' <remarks>コントロールの値をDataPropertyのプロパティ値として設定する。</remarks>
    Public Sub SaveData(ByVal DAT As Object)
        'プロパティ名が設定されていないときは何もしない
        If String.IsNullOrEmpty(_DataProperty) Then
            Exit Sub
        End If

        ' DAT must expose a public property named by DataProperty; an Int32 property and every
        ' other type are written in different ways.
        Dim Prop As Reflection.PropertyInfo = DAT.GetType().GetProperty(_DataProperty)

        If Prop.PropertyType Is GetType(System.Int32) Then
            If _Editable Then
                'DBがIntのためユーザ入力したTextを数値に変換してセットする
                DAT.GetType().InvokeMember(_DataProperty, System.Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {CInt(_TextBox.Text)})
            Else
                If Me.SelectedItem Is Nothing Then
                    ' No selection is saved as -1 to an Int32 property and as an empty string
                    ' otherwise.
                    DAT.GetType().InvokeMember(_DataProperty, System.Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {-1})
                Else
                    DAT.GetType().InvokeMember(_DataProperty, System.Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {Me.SelectedItem.Value})
                End If
            End If
        Else
            If _Editable Then
                DAT.GetType().InvokeMember(_DataProperty, System.Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {_TextBox.Text})
            Else
                If Me.SelectedItem Is Nothing Then
                    DAT.GetType().InvokeMember(_DataProperty, System.Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {""})
                Else
                    DAT.GetType().InvokeMember(_DataProperty, System.Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {Me.SelectedItem.Value})
                End If
            End If
        End If
    End Sub

#Region "テキストボックス"
    ''' <summary>
    ''' Fits the text box to one line of the current font and centres it vertically inside the
    ''' border.
    ''' </summary>
    Private Sub ResizeTextBox()
        Dim FontBottom As Integer = Math.Ceiling(Me.Font.GetHeight)
        ' Radius -1 treats the ends as half-circles: the box starts half the height in and is the
        ' height narrower. Example: 200x30 gives a width of 170 at X 15.
        If _Radius = -1 Then
            Dim Half As Integer = CType(Me.Size.Height / 2, Integer)
            _TextBox.Size = New Size(Me.Size.Width - Me.Size.Height, FontBottom)
            _TextBox.Location = New Point(Half, (Me.Size.Height - FontBottom) / 2)
        Else
            ' Otherwise it starts 4 pixels inside the border and leaves room at the right for the
            ' arrow. Example: width 200 with border 2 gives 200 - 4 - 24 = 172 at X 6.
            _TextBox.Size = New Size(Me.Size.Width - _BorderWidth * 2 - 24, FontBottom)
            _TextBox.Location = New Point(_BorderWidth + 4, (Me.Size.Height - FontBottom) / 2)
        End If

    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' The text box's focus changes the active colours chosen by GetBackColor and
        ' GetBorderColor, so the frame is redrawn.
        MakeImage()
        Me.Invalidate()
    End Sub

    Private Sub TextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        MakeImage()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' TextBoxのKeyDownイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">KeyEventArgs</param>
    ''' <remarks></remarks>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only unmodified keys are handled; Shift+Enter, Ctrl+F4 and similar reach the text box
        ' untouched.
        If e.Control = False AndAlso _
            e.Shift = False AndAlso _
            e.Alt = False Then
            If _TextBox.Multiline = False Then

                If e.KeyCode = Keys.Enter Then

                    ' Redraws before focus leaves, then SuppressKeyPress stops the Enter character
                    ' from reaching the box.
                    MakeImage()
                    Me.Invalidate()
                    If _NextControl Is Nothing Then
                        System.Windows.Forms.SendKeys.SendWait("{TAB}")
                    Else
                        _NextControl.Focus()
                    End If
                    e.SuppressKeyPress = True
                    Exit Sub

                End If
            End If

            If e.KeyCode = Keys.F4 Then
                ' F4 opens the list from the text box as well, matching OnKeyDown on the control.
                OpenDropDown()
                e.SuppressKeyPress = True
            Else

            End If

        Else
        End If

    End Sub

    ''' <summary>
    ''' TextBoxのKeyPressイベントハンドラ
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">KeyPressEventEgs</param>
    ''' <remarks></remarks>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) = False Then
            If Me.NumValue Then
                ' In numeric mode only ASCII digits 0-9 are accepted, so a minus sign, a decimal
                ' point and full-width digits are dropped; control characters such as Backspace
                ' pass.
                If "1234567890".IndexOf(e.KeyChar) = -1 Then
                    e.Handled = True
                End If
            Else
            End If
        Else
            '制御文字の場合は、何もしない
        End If
    End Sub

    ''' <summary>
    ''' テキストが変更された時に発生
    ''' </summary>
    ''' <param name="sender">イベントソース</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent TextChangedEx(Me, EventArgs.Empty)
    End Sub

    Private Sub TextBox_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' Read before any clamping so that only typed text triggers the event below.
        Dim blnTyped As Boolean = _TextBox.Modified     'clamping below may clear the flag
        If Me.NumValue Then
            ' Empty numeric input cancels validation, which keeps focus in the box until a number
            ' is entered.
            If String.IsNullOrEmpty(_TextBox.Text) Then
                e.Cancel = True
                Exit Sub
            End If
            Try
                ' Out-of-range numbers are replaced by the nearer limit. Example: with the
                ' defaults 0 and 99999, typing 123456 becomes 99999.
                If CInt(_TextBox.Text) < _MinValue Then
                    _TextBox.Text = _MinValue.ToString()
                End If
                If CInt(_TextBox.Text) > _MaxValue Then
                    _TextBox.Text = CStr(_MaxValue)
                End If
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                ' Text that does not convert to an Int32, for example a pasted non-number or a
                ' too-long digit string, cancels validation instead of being clamped.
                e.Cancel = True
                Exit Sub
            End Try
        End If
        ' The event is raised only when text was typed into the box since it was last passed on.
        ' Mono validates every control when a form closes, the hidden box of a list-mode combo too.
        If Not blnTyped Then Exit Sub
        ' Resetting the flag means the event fires once per round of typing, not on every later
        ' validation.
        _TextBox.Modified = False
        RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "色取得"
    Private Function GetBackColor() As Color
        If Me.Enabled Then
            ' Focus on either the control or its text box gives the active colours; disabled
            ' always gives a fixed grey.
            If Me.Focused OrElse _TextBox.Focused Then
                Return ComGraphics.ActiveBackColor
            Else
                If _ColorType = 1 Then
                    Return ComGraphics.BackColor1
                Else
                    Return ComGraphics.BackColor2
                End If
            End If
        Else
            Return Color.FromArgb(220, 220, 220)
        End If
    End Function

    Private Function GetBorderColor() As Color
        If Me.Enabled Then
            ' Same rules as GetBackColor, for the border ring drawn first in MakeImage.
            If Me.Focused OrElse _TextBox.Focused Then
                Return ComGraphics.ActiveBorderColor
            Else
                If _ColorType = 1 Then
                    Return ComGraphics.BorderColor1
                Else
                    Return ComGraphics.BorderColor2
                End If
            End If
        Else
            Return Color.LightGray
        End If
    End Function
#End Region

    ''' <summary>
    ''' Imageをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearImage()
        ' After this, MakeImage and OnPaint draw nothing until OnSizeChanged creates a new buffer.
        If _Image Is Nothing Then
            'Nop
        Else
            _Image.Dispose()
            _Image = Nothing
        End If
    End Sub

End Class
