' Provides an input box drawn as a rounded outline or a resource bitmap, with an inner text box
' that is shown only while editing or holding text. All painting goes through one cached bitmap
' that CreateImage rebuilds whenever size, colors, focus or caption change, and OnPaint just draws
' it. While the text box is hidden, the caption is painted into that bitmap in its place. A click
' or focus shows the text box, and losing focus with empty text hides it again. Key handlers
' filter typed and pasted characters and move focus on Enter, while SetData and SaveData copy the
' text to and from a named property of a data object by reflection.
Imports System.Reflection

Public Class ComYorokuEdit

  '------------------------------------------------------------------------------------------------------------
  '変数定義
  '------------------------------------------------------------------------------------------------------------
  Private _MessageFlag As Boolean = False                                                   'エンターキー押下時にメッセージを表示するかどうか

  '------------------------------------------------------------------------------------------------------------
  ' イメージ作成時に必要な変数
  '------------------------------------------------------------------------------------------------------------
  Private _Image As Bitmap = Nothing
  Private _CustomMenu As ContextMenuStrip                                                        'カスタムコンテキストメニュー
  ''' <summary>
  ''' Selects the palette in GetBackColor and GetBorderColor: 1 picks the first set of colors and
  ''' every other value picks the second.
  ''' </summary>
  Private _ColorType As Integer = 1                                                         'デフォルトカラー
  ''' <summary>
  ''' When non-empty, the control is drawn from the resource bitmap of this name instead of a
  ''' generated outline, and the control size follows that bitmap.
  ''' </summary>
  Private _ImageName As String = ""                                                         '取り込み画像名称(拡張子を除く)
  ''' <summary>
  ''' Left offset of the caption, and of the text box when Radius is -1; 0 means half the control
  ''' height, so a 30-pixel-high control starts at x 15.
  ''' </summary>
  Private _DrawX As Integer = 0                                                             'キャプション描画X座標


  '------------------------------------------------------------------------------------------------------------
  '共通プロパティで使用する変数
  '------------------------------------------------------------------------------------------------------------
  Private _Caption As String = ""                                                           'キャプション表示
  ''' <summary>
  ''' Any typed character found in this string is rejected by TextBox_KeyPress; empty turns the
  ''' check off.
  ''' </summary>
  Private _ValidCharacter As String = ""                                                    '使用可能文字
  ''' <summary>
  ''' When non-empty, this is the list of allowed characters: typed or pasted characters not in it
  ''' are rejected. NumValue sets it to the ten digits.
  ''' </summary>
  Private _InvalidCharacter As String = ""                                                  '使用不能文字
  Private _Radius As Integer = 4                                                            '角丸半径
  Private _BorderSize As Integer = 2                                                        '枠線の幅
  Private _DataProperty As String = ""                                                      'データプロパティ

  ''' <summary>
  ''' Text recorded by SetData or SetValue; IsModified compares the current text against it.
  ''' </summary>
  Private _OriginalValue As String = String.Empty                                           'オリジナル値
  Private _NumValue As Boolean = False                                                      '数字limit
  Public _Alignment As HorizontalAlignment = HorizontalAlignment.Left                       '水平配置
  ''' <summary>
  ''' MinValue and MaxValue bound numeric input in Validating and in the paste check, only while
  ''' NumValue is set.
  ''' </summary>
  Private _MinValue As Integer = 0                                                          '最小値
  Private _MaxValue As Integer = 99999                                                      '最大値

  ''' <summary>
  ''' Control focused on Enter; when Nothing, a Tab keystroke is sent instead.
  ''' </summary>
  Private _NextControl As Control = Nothing                                                 '遷移コントロール
  Private _MultiLine As Boolean = False                                                     '複数行プロパティ
  Private _Hurigana As ComYorokuEdit = Nothing                                              'ふりがな入力コントロール

  '------------------------------------------------------------------------------------------------------------
  'コンストラクタ定義
  '------------------------------------------------------------------------------------------------------------
  Public Sub New()
    'この呼び出しは、Windows フォーム デザイナで必要です。
    InitializeComponent()

    Me.BackColor = Color.Transparent
    Me.DoubleBuffered = True                    'ダブルバッファプロパティを有効化しちらつきを抑える

    'コンテキストメニュー作成
    _CustomMenu = New ContextMenuStrip
    ' Replaces the text box's own menu; cut, copy and paste replay keyboard shortcuts rather than
    ' calling the text box directly.
    _CustomMenu.Items.Add("切り取り", Nothing, New EventHandler(AddressOf ContextMenuCut))
    _CustomMenu.Items.Add("コピー", Nothing, New EventHandler(AddressOf ContextMenuCopy))
    _CustomMenu.Items.Add("貼り付け", Nothing, New EventHandler(AddressOf ContextMenuPaste))
    _CustomMenu.Items.Add("クリア", Nothing, New EventHandler(AddressOf ContextMenuClear))

    'テキストボックス調整
    _TextBox.ForeColor = ComGraphics.ForeColor
    ' Starts hidden so the caption painted into the background bitmap shows until the user clicks,
    ' focus arrives or text is set.
    _TextBox.Visible = False
    _TextBox.ContextMenuStrip = _CustomMenu
    AddHandler _TextBox.GotFocus, AddressOf TextBox_GotFocus
    AddHandler _TextBox.LostFocus, AddressOf TextBox_LostFocus
    AddHandler _TextBox.KeyDown, AddressOf TextBox_KeyDown
    AddHandler _TextBox.KeyPress, AddressOf TextBox_KeyPress
    AddHandler _TextBox.TextChanged, AddressOf TextBox_TextChanged
    AddHandler _TextBox.Validating, AddressOf TextBox_Validating
  End Sub

  '------------------------------------------------------------------------------------------------------------
  ' プロパティ
  '------------------------------------------------------------------------------------------------------------
  <System.ComponentModel.DefaultValue(1)> _
  Public Property 色タイプ() As Integer
    Get
      Return _ColorType
    End Get
    Set(ByVal value As Integer)
      _ColorType = value
      ' The palette choice is baked into the cached bitmap, so it must be rebuilt.
      Call CreateImage()
    End Set
  End Property

  <System.ComponentModel.DefaultValue("")> _
  Public Property ImageName() As String
    Get
      Return _ImageName
    End Get
    Set(ByVal value As String)
      _ImageName = value
      Call CreateImage()
      ' With an image name the control is resized to the bitmap; this raises OnSizeChanged, which
      ' rebuilds the bitmap and lays out the text box again.
      Me.Size = _Image.Size
      Call ResizeTextBox()
      Me.Invalidate()
    End Set
  End Property

  <System.ComponentModel.DefaultValue(0)> _
  Public Property DrawX() As Integer
    Get
      Return _DrawX
    End Get
    Set(ByVal value As Integer)
      _DrawX = value
      Call CreateImage()
      Me.Invalidate()
      ' DrawX also sets the text box's left edge when Radius is -1.
      Call ResizeTextBox()
    End Set
  End Property

  <System.ComponentModel.DefaultValue("")> _
  Public Property Caption() As String
    Get
      Return _Caption
    End Get
    Set(ByVal value As String)
      _Caption = value
      ' The caption is drawn only while the text box is hidden, so a change made during editing
      ' shows after the box hides again.
      Call CreateImage()
    End Set
  End Property

  Public Property TextValue() As String
    Get
      Return _TextBox.Text
    End Get
    Set(ByVal value As String)
      ' Non-empty text reveals the text box, but an empty value does not hide it; hiding happens
      ' only in TextBox_LostFocus.
      _TextBox.Text = value
      If Not String.IsNullOrEmpty(_TextBox.Text) Then
        _TextBox.Visible = True
      End If
    End Set
  End Property

  Public Property PasswordChar() As Char
    Get
      Return _TextBox.PasswordChar
    End Get
    Set(ByVal value As Char)
      _TextBox.PasswordChar = value
    End Set
  End Property

  Public Property MaxLength() As Integer
    Get
      Return _TextBox.MaxLength
    End Get
    Set(ByVal value As Integer)
      _TextBox.MaxLength = value
    End Set
  End Property

  <System.ComponentModel.DefaultValue("")> _
  Public Property ValidCharacter() As String
    Get
      Return _ValidCharacter
    End Get
    Set(ByVal value As String)
      _ValidCharacter = value
    End Set
  End Property

  <System.ComponentModel.DefaultValue("")> _
  Public Property InvalidCharacter() As String
    Get
      Return _InvalidCharacter
    End Get
    Set(ByVal value As String)
      _InvalidCharacter = value
    End Set
  End Property

  <System.ComponentModel.DefaultValue(4)> _
  Public Property Radius() As Integer
    Get
      Return _Radius
    End Get
    Set(ByVal value As Integer)
      _Radius = value
      Call ResizeTextBox()
      Call CreateImage()
    End Set
  End Property

  <System.ComponentModel.DefaultValue(2)> _
  Public Property BorderSize() As Integer
    Get
      Return _BorderSize
    End Get
    Set(ByVal value As Integer)
      _BorderSize = value
      Call ResizeTextBox()
      Call CreateImage()
    End Set
  End Property

  <System.ComponentModel.DefaultValue("")> _
  Public Property DataProperty() As String
    Get
      Return _DataProperty
    End Get
    Set(ByVal value As String)
      _DataProperty = value
    End Set
  End Property

  <System.ComponentModel.DefaultValue(False)> _
  Public Property NumValue() As Boolean
    Get
      Return _NumValue
    End Get
    Set(ByVal value As Boolean)
      _NumValue = value
      ' Turning on makes the digits the allowed-character list and disables the IME, which
      ' OnImeModeChanged forwards to the inner text box; turning off clears InvalidCharacter,
      ' dropping any list set earlier.
      If _NumValue Then
        Me.InvalidCharacter = "1234567890"
        Me.ImeMode = Windows.Forms.ImeMode.Disable
      Else
        Me.InvalidCharacter = String.Empty
        Me.ImeMode = Windows.Forms.ImeMode.NoControl
      End If
    End Set
  End Property

  <System.ComponentModel.DefaultValue("Left")> _
  Public Property Alignment() As HorizontalAlignment
    Get
      Return _Alignment
    End Get
    Set(ByVal value As HorizontalAlignment)
      _Alignment = value
      _TextBox.TextAlign = _Alignment
    End Set
  End Property

  <System.ComponentModel.DefaultValue(0)> _
  Public Property MinValue() As Integer
    Get
      Return _MinValue
    End Get
    Set(ByVal value As Integer)
      _MinValue = value
    End Set
  End Property

  <System.ComponentModel.DefaultValue(99999)> _
  Public Property MaxValue() As Integer
    Get
      Return _MaxValue
    End Get
    Set(ByVal value As Integer)
      _MaxValue = value
    End Set
  End Property

  Public ReadOnly Property IsModified() As Boolean
    Get
      ' Before any SetData or SetValue the original is empty, so any entered text counts as
      ' modified.
      If _OriginalValue <> TextValue Then
        Return True
      Else
        Return False
      End If
    End Get
  End Property
  <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")> _
  Public Property NextControl() As Control
    Get
      Return _NextControl
    End Get
    Set(ByVal value As Control)
      _NextControl = value
    End Set
  End Property

  <System.ComponentModel.DefaultValue(False)> _
  Public Property MultiLine() As Boolean
    Get
      Return _MultiLine
    End Get
    Set(ByVal value As Boolean)
      _MultiLine = value
      _TextBox.Multiline = _MultiLine
      ' Vertical scroll bars are set whichever value is given; a text box shows them only in
      ' multi-line mode.
      _TextBox.ScrollBars = ScrollBars.Vertical
      Call ResizeTextBox()
    End Set
  End Property

  <System.ComponentModel.DefaultValue(GetType(ComYorokuEdit), "Nothing")> _
  Public Property ふりがな() As ComYorokuEdit
    Get
      Return _Hurigana
    End Get
    Set(ByVal value As ComYorokuEdit)
      _Hurigana = value
      ' The same reference is passed on to the inner text box.
      _TextBox.Hurigana = value
    End Set
  End Property

  <System.ComponentModel.DefaultValue(False)> _
  Public Property LengthAsByte() As Boolean
    Get
      Return _TextBox.LengthAsByte
    End Get
    Set(ByVal value As Boolean)
      _TextBox.LengthAsByte = value
    End Set
  End Property

#Region " オーバーライドメソッド "
  '------------------------------------------------------------------------------------------------------------
  'オーバーライドメソッド
  '------------------------------------------------------------------------------------------------------------
  Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    ' Rebuilt lazily after ClearImage has released the bitmap.
    If _Image Is Nothing Then Call CreateImage()

    e.Graphics.DrawImage(_Image, 0, 0)
  End Sub
  Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
    MyBase.OnSizeChanged(e)
    Call CreateImage()

    '画像が設定されている場合は新しい画像に合わせてサイズを調整する
    If Not String.IsNullOrEmpty(_ImageName) Then
      If Not _Image Is Nothing Then
        Me.Size = _Image.Size
      End If
    End If

    Call ResizeTextBox()
  End Sub
  Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
    MyBase.OnFontChanged(e)

    ' The text box height is derived from the font, so layout is recomputed before the caption is
    ' redrawn in the new font.
    _TextBox.Font = Me.Font
    Call ResizeTextBox()

    If Not String.IsNullOrEmpty(_Caption) Then
      Call CreateImage()
    End If
  End Sub
  Protected Overrides Sub OnForeColorChanged(ByVal e As System.EventArgs)
    MyBase.OnForeColorChanged(e)
    If Not String.IsNullOrEmpty(_Caption) Then
      Call CreateImage()
    End If
  End Sub
  Protected Overrides Sub OnImeModeChanged(ByVal e As System.EventArgs)
    MyBase.OnImeModeChanged(e)
    _TextBox.ImeMode = Me.ImeMode
  End Sub
  Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
    MyBase.OnEnabledChanged(e)
    _TextBox.BackColor = GetBackColor()

    ' Disabled state switches both fill and border to grays, which must be baked into the bitmap.
    Call CreateImage()
  End Sub
  Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
    MyBase.OnMouseClick(e)
    ' A click anywhere, including on the caption, opens the text box; the rebuilt bitmap drops the
    ' caption and uses the focus colors.
    _TextBox.Visible = True
    _TextBox.Focus()

    Call CreateImage()
    Me.Invalidate()
  End Sub
  Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
    MyBase.OnGotFocus(e)

    ' Focus arriving at the outer control, for example by tabbing, is handed on to the inner text
    ' box.
    _TextBox.Visible = True
    _TextBox.Focus()

    Call CreateImage()
    Me.Invalidate()
  End Sub

#End Region


#Region " 内部処理ロジック "
  '------------------------------------------------------------------------------------------------------------
  '内部処理ロジック
  '------------------------------------------------------------------------------------------------------------
  '-----------------------------------------------------------------------
  'イメージ生成
  '-----------------------------------------------------------------------
  Private Sub CreateImage()
    ' Every rebuild allocates a new bitmap, so the previous one is released first.
    If Not _Image Is Nothing Then _Image.Dispose()

    '画像があればイメージ取り込み,なければイメージ作成
    If Not String.IsNullOrEmpty(_ImageName) Then
      Dim ImageName As String = _ImageName

      ' The focused look uses the resource whose name has "nml" replaced by "active"; both names
      ' must exist as bitmap resources.
      If _TextBox.Visible AndAlso _TextBox.Focused Then
        ImageName = _ImageName.Replace("nml", "active")
      End If

      ' The copy in _Image is owned by this control, while the object returned by the lookup is
      ' disposed at once.
      Using b As Bitmap = My.Resources.ResourceManager.GetObject(ImageName, My.Resources.Culture)
        _Image = New Bitmap(b)
      End Using
    Else
      '描画元カスタムコントロールの外形を作成
      Dim gp As Drawing2D.GraphicsPath = ComGraphics.GetControlPath(Me.ClientRectangle, _Radius, 0, False, False)

      '描画先カスタムコントロールの外形を作成
      Dim gp2 As Drawing2D.GraphicsPath = ComGraphics.GetControlPath(Me.ClientRectangle, _Radius, _BorderSize, False, False)

      '描画イメージの生成
      _Image = New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
      ' Black marks the area outside the outline: the outer path gets the border color, the inset
      ' path the background color, and then black is made transparent so the parent shows through
      ' the corners.
      Using g As Graphics = Graphics.FromImage(_Image)
        '背景色を黒で塗りつぶす
        g.FillRectangle(Brushes.Black, Me.ClientRectangle)

        '指定した色で塗りつぶす
        Using br As New SolidBrush(GetBorderColor), pn As New Pen(GetBorderColor, 1)
          g.FillPath(br, gp)
          g.DrawPath(pn, gp)
        End Using
        Using br As New SolidBrush(GetBackColor), pn As New Pen(GetBackColor, 1)
          g.FillPath(br, gp2)
          g.DrawPath(pn, gp2)
        End Using

      End Using
      gp.Dispose()
      gp2.Dispose()

      '黒背景部分を透過色にする
      _Image.MakeTransparent(Color.Black)
    End If

    ' The text box background matches the inner fill so it blends into the outline.
    _TextBox.BackColor = GetBackColor()

    '非表示中のテキストボックスの場合イメージにキャプション文字を描画する
    If Not String.IsNullOrEmpty(_Caption) AndAlso Not _TextBox.Visible Then
      ' The caption is centered vertically: a 30-pixel image with font height 16.5 gives TextH 17
      ' and drawY (30 - 17) / 2 = 6.5, which Integer conversion rounds to even, 6.
      Dim TextH As Integer = Math.Ceiling(Me.Font.GetHeight)
      Dim DrawX As Integer

      If _DrawX = 0 Then
        DrawX = _Image.Size.Height / 2
      Else
        DrawX = _DrawX
      End If

      Using g As Graphics = Graphics.FromImage(_Image)
        Dim drawY As Integer = 0
        drawY = (_Image.Size.Height - TextH) / 2
        Using br As New SolidBrush(Me.ForeColor)
          g.DrawString(_Caption, Me.Font, br, DrawX, drawY)
        End Using
      End Using
    End If

    Me.Invalidate()
  End Sub

  '-----------------------------------------------------------------------
  'テキストボックスのリサイズ
  '-----------------------------------------------------------------------
  '<修 正 履 歴>:  2010/08/11 文字がスクロールする対策
  '-----------------------------------------------------------------------
  Private Sub ResizeTextBox()
    ' Single-line height is one font line rounded up.
    Dim TextH As Integer = Math.Ceiling(Me.Font.GetHeight)

    '複数行の場合
    If _MultiLine Then
      ' Multi-line fills the client height minus both borders and 4 pixels, e.g. 60 - 4 - 4 = 52
      ' with border 2.
      TextH = Me.ClientSize.Height - (_BorderSize * 2) - 4
    End If

    ' Radius -1 leaves side margins of half the height: a 200 by 30 control gets a 170-wide box at
    ' x 15 unless DrawX is set.
    If _Radius = -1 Then
      Dim DrawX As Integer

      If _DrawX = 0 Then
        DrawX = Me.Size.Height / 2
      Else
        DrawX = _DrawX
      End If

      _TextBox.Size = New Size(Me.Size.Width - Me.Size.Height, TextH)
      _TextBox.Location = New Point(DrawX, (Me.Size.Height - TextH) / 2)
    Else

      If _MultiLine Then
        _TextBox.Size = New Size(Me.Size.Width - (_BorderSize * 2), TextH)
        _TextBox.Location = New Point(_BorderSize, (Me.Size.Height - TextH) / 2)
      Else
        ' Single-line leaves the border plus 4 pixels per side: width 200 with border 2 gives a
        ' 188-wide box at x 6.
        _TextBox.Size = New Size(Me.Size.Width - (_BorderSize * 2) - 8, TextH)
        _TextBox.Location = New Point(_BorderSize + 4, (Me.Size.Height - TextH) / 2)
      End If
    End If
  End Sub

  Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
    ' GetBackColor and GetBorderColor now see the text box focused, so the rebuild switches to
    ' active colors or the active image and drops the caption.
    Call CreateImage()
    Me.Invalidate()
  End Sub

  Private Sub TextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
    ' An empty box is hidden again so the caption reappears in the bitmap.
    If String.IsNullOrEmpty(_TextBox.Text) Then
      _TextBox.Visible = False
    End If

    Call CreateImage()
    Me.Invalidate()
  End Sub

  Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    ' Enter handling applies only without modifier keys and on a single-line box; in multi-line
    ' mode Enter stays a new line.
    If Not e.Control AndAlso _
       Not e.Shift AndAlso _
       Not e.Alt Then

      If Not _TextBox.Multiline Then

        '改行キーが押下された場合、フォーカスを変更する
        If e.KeyCode = Keys.Enter Then
          Call CreateImage()
          Me.Invalidate()

          If _NextControl Is Nothing Then
            SendKeys.SendWait("{TAB}")
          Else
            _NextControl.Focus()
          End If

          ' Suppressing keeps Enter from reaching KeyPress and the text box.
          e.SuppressKeyPress = True
          Exit Sub
        End If
      End If
    End If

    ' Ctrl+V is checked against the clipboard text; the context-menu paste sends this same
    ' shortcut.
    If e.Control AndAlso e.KeyCode = Keys.V Then
      ''WindowsVista・7こんにちでは、クリップボードから複数行が取得されます。
      Dim ClipTxt As String = Clipboard.GetText()
      ' Line breaks are removed before checking, so "123" followed by CR LF checks as "123".
      ClipTxt = ClipTxt.Replace(Chr(13) & Chr(10), "")

      '数字しか入力できない場合のチェック
      If _NumValue Then
        Dim NumValue As Integer = 0
        ' With NumValue the whole pasted text must parse as an Integer within MinValue to
        ' MaxValue; "100000" fails against the default maximum 99999.
        If Not Integer.TryParse(ClipTxt, NumValue) Then
          e.SuppressKeyPress = True
          Exit Sub
        ElseIf NumValue < _MinValue OrElse NumValue > _MaxValue Then
          e.SuppressKeyPress = True
          Exit Sub
        End If
      End If

      '貼り付けたテキストが入力不可能な文字列を含んでいないかチェックする
      If Not String.IsNullOrEmpty(_InvalidCharacter) Then
        ' Every pasted character must appear in InvalidCharacter, the same rule KeyPress applies
        ' to typed characters.
        For i As Integer = 0 To ClipTxt.Length - 1
          If _InvalidCharacter.IndexOf(ClipTxt.Substring(i, 1)) = -1 Then
            e.SuppressKeyPress = True
            Exit Sub
          End If
        Next
      End If
    End If

  End Sub

  Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    ' Control characters such as Backspace always pass.
    If Not Char.IsControl(e.KeyChar) Then
      ' Characters outside a non-empty InvalidCharacter are rejected, so with NumValue only digits
      ' get through.
      If Not String.IsNullOrEmpty(_InvalidCharacter) Then
        If _InvalidCharacter.IndexOf(e.KeyChar) = -1 Then
          e.Handled = True
          Exit Sub
        End If
      End If
      ' Characters found in a non-empty ValidCharacter are rejected; both checks can apply to one
      ' key.
      If Not String.IsNullOrEmpty(_ValidCharacter) Then
        If _ValidCharacter.IndexOf(e.KeyChar) <> -1 Then
          e.Handled = True
        Else
        End If
      Else
      End If
    Else
    End If
  End Sub

  Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
    ' Re-raised with this control as sender, so handlers see the composite control rather than the
    ' inner text box.
    RaiseEvent TextChangedEx(Me, EventArgs.Empty)
  End Sub
  Private Sub TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    ' Clamps numeric text as focus leaves: "-5" with MinValue 0 becomes "0"; unparsable text maps
    ' to Integer.MaxValue and so "abc" becomes "99999" with the default maximum.
    If _NumValue Then
      If Not String.IsNullOrEmpty(_TextBox.Text) Then
        Dim NumValue As Integer
        If Not Integer.TryParse(_TextBox.Text, NumValue) Then NumValue = Integer.MaxValue
        If NumValue < _MinValue Then
          _TextBox.Text = _MinValue.ToString
          ' Updating NumValue after clamping to the minimum keeps the maximum check from
          ' overwriting it while MinValue does not exceed MaxValue.
          NumValue = _MinValue
        End If
        If NumValue > _MaxValue Then
          _TextBox.Text = _MaxValue.ToString
        End If
      End If
    End If
  End Sub

  Public Sub SetData(ByVal DAT As Object)
    ' Without DataProperty both SetData and SaveData do nothing.
    If String.IsNullOrEmpty(_DataProperty) Then Exit Sub

    Dim value As Object = DAT.GetType().InvokeMember(_DataProperty, BindingFlags.GetProperty, Nothing, DAT, Nothing)
    Dim strValue As String = If(value Is Nothing, String.Empty, value.ToString)

    If TypeOf value Is Integer Then
      ' An Integer -1 shows as empty; SaveData writes -1 back for empty text, so the pair
      ' round-trips.
      If DirectCast(value, Integer) = -1 Then strValue = System.String.Empty
    End If

    Me.TextValue = strValue
    ' Recording the loaded text makes IsModified false right after loading.
    _OriginalValue = strValue

    If Not String.IsNullOrEmpty(Me.TextValue) Then
      _TextBox.Visible = True

      If _ColorType = 1 Then
        _TextBox.BackColor = ComGraphics.BackColor1
      Else
        _TextBox.BackColor = ComGraphics.BackColor2
      End If
      Call CreateImage()
      Me.Invalidate()
    End If
  End Sub

  ''' <summary>
  ''' データセット時のオリジナル値を設定する
  ''' </summary>
  ''' <param name="strValue">設定する文字列</param>
  Public Sub SetValue(ByVal strValue As String)
    ' Loads like SetData without reflection, so IsModified resets to false.
    Me.TextValue = strValue
    _OriginalValue = strValue
  End Sub


  Public Sub SaveData(ByVal DAT As Object)
    If String.IsNullOrEmpty(_DataProperty) Then Exit Sub

    ' The property must exist on the object's type; Integer properties are converted, every other
    ' type receives the text as is.
    Dim prop As PropertyInfo = DAT.GetType.GetProperty(_DataProperty)
    If prop.PropertyType Is GetType(Integer) Then
      If Me.TextValue Is Nothing OrElse String.IsNullOrEmpty(Me.TextValue) Then
        DAT.GetType().InvokeMember(_DataProperty, BindingFlags.SetProperty, Nothing, DAT, New Object() {-1})
      Else
        ' Non-empty text goes through CInt, so it must be numeric: "42" stores 42.
        DAT.GetType().InvokeMember(_DataProperty, BindingFlags.SetProperty, Nothing, DAT, New Object() {CInt(Me.TextValue)})
      End If
    Else
      DAT.GetType().InvokeMember(_DataProperty, BindingFlags.SetProperty, Nothing, DAT, New Object() {Me.TextValue})
    End If
  End Sub

  Private Function GetBackColor() As Color
    ' Disabled takes priority over focus; focus on either the outer control or the inner text box
    ' selects the active color.
    If Me.Enabled Then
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

  ''' <summary>
  ''' コンテキスト切り取り処理
  ''' </summary>
  Private Sub ContextMenuCut(ByVal sender As Object, ByVal e As EventArgs)
    ' Replays the shortcut as a keystroke so the focused text box performs the cut itself.
    SendKeys.SendWait("^x")

  End Sub

  ''' <summary>
  ''' コンテキストコピー処理
  ''' </summary>
  Private Sub ContextMenuCopy(ByVal sender As Object, ByVal e As EventArgs)
    SendKeys.SendWait("^c")

  End Sub

  ''' <summary>
  ''' コンテキスト貼り付け処理
  ''' </summary>
  Private Sub ContextMenuPaste(ByVal sender As Object, ByVal e As EventArgs)
    ' Sent as Ctrl+V, so a paste into the focused text box meets the clipboard checks in
    ' TextBox_KeyDown.
    SendKeys.SendWait("^v")

  End Sub
  ''' <summary>
  ''' コンテキストクリア処理
  ''' </summary>
  Private Sub ContextMenuClear(ByVal sender As Object, ByVal e As EventArgs)
    ' Clearing leaves the text box visible; it hides only when it loses focus while empty.
    Me.TextValue = String.Empty
  End Sub
  Public Sub ClearImage()
    ' The next paint rebuilds the bitmap through OnPaint.
    If Me._Image IsNot Nothing Then
      Me._Image.Dispose()
      Me._Image = Nothing
    End If
  End Sub

#End Region

#Region " イベント定義 "
  '------------------------------------------------------------------------------------------------------------
  'イベント定義
  '------------------------------------------------------------------------------------------------------------
  Public Delegate Sub PressEnterKeyEventHandler(ByVal sender As Object, ByVal e As EventArgs)
  Public Event PressEnterKey As PressEnterKeyEventHandler

  Public Delegate Sub TextChangedExEventHandler(ByVal sender As Object, ByVal e As EventArgs)
  ''' <summary>
  ''' Raised on every TextChanged of the inner text box.
  ''' </summary>
  Public Event TextChangedEx As TextChangedExEventHandler

#End Region

End Class
