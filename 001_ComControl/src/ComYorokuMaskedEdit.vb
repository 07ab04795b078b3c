''' <summary>
''' A custom-drawn input control that paints a cached bitmap (a rounded frame, or a named resource
''' image) behind an embedded masked text box. The text box is visible only while it has focus or
''' holds text; otherwise Caption is drawn onto the bitmap as a placeholder. Almost every state
''' change (size, font, color type, focus, enabled) ends in CreateImage, which rebuilds the bitmap
''' from the current focus, enabled and visibility state, and usually also in ResizeTextBox, which
''' places the text box inside the frame. SetData and SaveData move the text to and from the object
''' property named by DataProperty through reflection, and SetData or SetValue record the baseline
''' that IsModified compares against.
''' </summary>
Public Class ComYorokuMaskedEdit
    '定数宣言
    Dim _MessageFlag As Boolean = False '移動した場合、自動的にメッセージを発行する
    '変数定義
    '長押し
    Public Shadows Event PressEnterKey(ByVal sender As Object, ByVal e As System.EventArgs)
    '値が変わった
    Public Shadows Event TextChangedEx(ByVal sender As Object, ByVal e As System.EventArgs)
    '描画用のイメージ
    Dim _Image As Bitmap = Nothing
    'コンテキストメニュー
    Dim _CustomMenu As ContextMenuStrip
    '以下、Public変数を定義
    '色タイプ(1:白地、2:グレー地)
    Dim _ColorType As Integer = 1
    '背景に表示する画像のファイル名
    Dim _ImageName As String = ""
    '画像の横方向の描画位置
    Dim _DrawX As Integer = 0
    'ラジオボタンの項目
    Dim _Caption As String = ""
    'コントロールの角の丸みを表す値
    Dim _Radius As Integer = 4
    'コントロールの境界線の太さ
    Dim _BorderSize As Integer = 2
    'このコントロールに対応するDTOのプロパティ名
    Dim _DataProperty As String = ""
    '変更されたかどうかをチェックするために、最初の値を保持
    Dim _OriginalValue As String = String.Empty
    'テキストボックスの寄せ方
    Public _Alignment As HorizontalAlignment = HorizontalAlignment.Left
    '次のコントロール
    Dim _NextControl As Control = Nothing

#Region "コンストラクタ"
    ''' <summary>
    ''' Builds the control, creates a four-item context menu for the inner text box and hooks its
    ''' focus, key and text events. The text box starts hidden so that an empty control shows only
    ''' its frame and caption.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。  
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        'コントロールのスタイル設定(ダブルバッファ)
        Me.BackColor = Color.Transparent
        ' The transparent back color and double buffering let the rounded corners of the cached
        ' bitmap show the parent behind them without flicker when OnPaint blits the image.
        Me.DoubleBuffered = True
        '以下、コントロールに組み込むテキストボックスの書式設定
        'コンテキストメニューを作成
        _CustomMenu = New ContextMenuStrip
        'メニュー項目を追加
        _CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
        _CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        _CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
        _CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
        ' Each menu handler (cut, copy, paste, clear) is attached to the text box's own menu, so
        ' the menu only appears when the text box is right-clicked.
        _TextBox.ForeColor = ComGraphics.ForeColor
        _TextBox.Visible = False
        _TextBox.ContextMenuStrip = _CustomMenu
        ' Focus changes on the inner box, not on this container, drive the redraw between normal
        ' and active colors, and the empty-box hiding rule.
        AddHandler _TextBox.GotFocus, AddressOf TextBox_GotFocus
        AddHandler _TextBox.LostFocus, AddressOf TextBox_LostFocus
        AddHandler _TextBox.KeyDown, AddressOf TextBox_KeyDown
        AddHandler _TextBox.TextChanged, AddressOf TextBox_TextChanged
    End Sub
#End Region

#Region "プロパティ"
    <System.ComponentModel.DefaultValue(1)>
    Public Property 色タイプ() As Integer
        Get
            Return _ColorType
        End Get
        Set(ByVal value As Integer)
            _ColorType = value
            ' The caption and colors are baked into the bitmap, so any change to them needs a
            ' rebuild before it shows.
            CreateImage()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")>
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)
            _ImageName = value
            CreateImage()
            ' With a resource image the control snaps to the image's size, and the text box is
            ' then laid out for that size; the resource named by ImageName must exist for this to
            ' succeed.
            Me.Size = _Image.Size
            ResizeTextBox()
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)>
    Public Property DrawX() As Integer
        Get
            Return _DrawX
        End Get
        Set(ByVal value As Integer)
            _DrawX = value
            CreateImage()
            Me.Invalidate()
            ResizeTextBox()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            CreateImage()
        End Set
    End Property

    Public Property TextValue() As String
        Get
            Return _TextBox.Text
        End Get
        Set(ByVal value As String)
            _TextBox.Text = value
            ' Any non-empty value reveals the text box so the value is shown instead of the
            ' caption. Assigning an empty string does not hide it again; only losing focus with
            ' empty text does.
            If Not String.IsNullOrEmpty(_TextBox.Text) Then
                _TextBox.Visible = True
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(4)>
    Public Property Radius() As Integer
        Get
            Return _Radius
        End Get
        Set(ByVal value As Integer)
            _Radius = value
            ResizeTextBox()
            CreateImage()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(2)>
    Public Property BorderSize() As Integer
        Get
            Return _BorderSize
        End Get
        Set(ByVal value As Integer)
            _BorderSize = value
            ResizeTextBox()
            CreateImage()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")>
    Public Property DataProperty() As String
        Get
            Return _DataProperty
        End Get
        Set(ByVal value As String)
            _DataProperty = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("Left")>
    Public Shadows Property Alignment() As HorizontalAlignment
        Get
            Return _Alignment
        End Get
        Set(ByVal value As HorizontalAlignment)
            _Alignment = value
            '下位のコントロールコントロール呼び出し
            _TextBox.TextAlign = _Alignment
        End Set
    End Property

    Public ReadOnly Property IsModified() As Boolean
        Get
            ' The baseline is whatever SetData or SetValue last stored. Before either is called,
            ' the baseline is String.Empty, so any typed text counts as a change.
            If _OriginalValue <> TextValue Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

#End Region

#Region "イベント"
    ''' <summary>
    ''' 次のコントロール
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(Control), "Nothing")>
    Public Property NextControl() As Control
        Get
            Return _NextControl
        End Get
        Set(ByVal Value As Control)
            _NextControl = Value
        End Set
    End Property

#End Region

#Region "MaskedTextBoxプロパティ"
    ''' <summary>
    ''' Passes straight through to the inner masked text box, so mask rules and their input checks
    ''' come from that control.
    ''' </summary>
    Public Property Mask() As String
        Get
            Return _TextBox.Mask
        End Get
        Set(value As String)
            _TextBox.Mask = value
        End Set
    End Property
#End Region

#Region "描画イベントを処理"
    'コントロール外観描画
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        'イメージがない場合は新規に作成
        If _Image Is Nothing Then
            'イメージを新規作成する
            CreateImage()
        End If
        '毎回作る場合、処理が重くなるため、キャッシュした内容を表示する
        e.Graphics.DrawImage(_Image, 0, 0)
    End Sub

    'サイズ変更
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        ' The bitmap is rebuilt at the new client size. When a resource image is used, the size is
        ' forced back to the image size; setting Size to its current value raises no further
        ' SizeChanged, so this does not loop.
        MyBase.OnSizeChanged(e)
        'イメージを新規作成する
        CreateImage()
        '便宜上Sizeのプロパティを使用してセット
        If Not String.IsNullOrEmpty(_ImageName) Then
            If _Image Is Nothing = False Then
                Me.Size = _Image.Size
            End If
        End If

        '_TextBoxのサイズ変更
        ResizeTextBox()
    End Sub

    'フォント変更
    Protected Overrides Sub OnFontChanged(e As EventArgs)
        ' The inner box takes the same font, and its height follows the new font height in
        ' ResizeTextBox. The bitmap is only redrawn when a caption is painted into it.
        MyBase.OnFontChanged(e)
        '下位のコントロールコントロール呼び出し
        _TextBox.Font = Font
        '_TextBoxのサイズ変更
        ResizeTextBox()
        If Not String.IsNullOrEmpty(_Caption) Then
            'イメージを新規作成する
            CreateImage()
        End If
    End Sub

    'ForeColor の変更通知
    Protected Overrides Sub OnForeColorChanged(e As EventArgs)
        MyBase.OnForeColorChanged(e)
        If Not String.IsNullOrEmpty(_Caption) Then
            'イメージを新規作成する
            CreateImage()
        End If
    End Sub

    'ImeMove の変更通知
    Protected Overrides Sub OnImeModeChanged(e As EventArgs)
        MyBase.OnImeModeChanged(e)
        '下位のコントロールコントロール呼び出し
        _TextBox.ImeMode = ImeMode
    End Sub

    'Enabled の変更通知
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        ' The disabled state changes both back and border colors (see GetBackColor and
        ' GetBorderColor), so the box color and the frame are refreshed together.
        MyBase.OnEnabledChanged(e)
        '下位のコントロールコントロール呼び出し
        _TextBox.BackColor = GetBackColor()
        'イメージを新規作成する
        CreateImage()
    End Sub

    'クリック
    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        ' Clicking anywhere on the frame reveals and focuses the text box. The image is rebuilt
        ' after Focus so that the focused colors and the "active" resource are chosen.
        MyBase.OnMouseClick(e)
        _TextBox.Visible = True
        _TextBox.Focus()
        CreateImage()
        Me.Invalidate()
    End Sub

    'フォーカス
    Protected Overrides Sub OnGotFocus(e As EventArgs)
        ' Focus given to the container, for example by tabbing, is handed on to the inner text box
        ' in the same way as a click.
        MyBase.OnGotFocus(e)
        _TextBox.Visible = True
        _TextBox.Focus()
        CreateImage()
        Me.Invalidate()
    End Sub
#End Region

#Region "イメージ作成"
    ''' <summary>
    ''' Rebuilds the cached bitmap and disposes the previous one, then syncs the text box back
    ''' color. The caption is drawn only while the text box is hidden.
    ''' </summary>
    Private Sub CreateImage()
        '画像ファイル名が指定されている場合は、リソースから呼び出し、画像を作成する
        If _Image Is Nothing = False Then
            _Image.Dispose()
        End If

        If Not String.IsNullOrEmpty(_ImageName) Then
            Dim tmpName As String = _ImageName
            ' The active image variant is found by name: for example, with the text box focused, a
            ' resource named "x_nml" becomes "x_active". If the name lacks "nml", the same image
            ' is used in both states.
            If _TextBox.Visible = True AndAlso _TextBox.Focused Then
                tmpName = _ImageName.Replace("nml", "active")
            End If
            ' The resource bitmap is copied and the original disposed, so _Image is an independent
            ' bitmap this control owns and may dispose later.
            Dim img As Bitmap = CType(My.Resources.ResourceManager.GetObject(tmpName, My.Resources.Culture), Bitmap)
            _Image = New Bitmap(img)
            img.Dispose()
        Else
            ' Two paths are built over the client area with the same radius: the outer frame with
            ' no inset, and the inner fill inset by _BorderSize, so the border is the band between
            ' them.
            Dim frame As Drawing2D.GraphicsPath = ComGraphics.GetControlPath(Me.ClientRectangle, _Radius, 0, False, False)
            Dim background As Drawing2D.GraphicsPath = ComGraphics.GetControlPath(Me.ClientRectangle, _Radius, _BorderSize, False, False)
            _Image = New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            Dim g As Graphics = Graphics.FromImage(_Image)
            Try
                '枠線を書く
                g.FillRectangle(Brushes.Black, Me.ClientRectangle)
                ' Black is the key color removed by MakeTransparent below, so the border and back
                ' colors must not be pure black or they would disappear too. Only the black left
                ' outside the rounded frame is meant to vanish.
                Using borderBrush As New SolidBrush(GetBorderColor), borderPen As New Pen(GetBorderColor, 1)
                    g.FillPath(borderBrush, frame)
                    g.DrawPath(borderPen, frame)
                End Using
                '内側を塗る
                Using backBrush As New SolidBrush(GetBackColor), backPen As New Pen(GetBackColor, 1)
                    g.FillPath(backBrush, background)
                    g.DrawPath(backPen, background)
                End Using
            Finally
                If g Is Nothing = False Then
                    g.Dispose()
                End If
                frame.Dispose()
                background.Dispose()
            End Try

            '不要な背景部分を透過にする
            _Image.MakeTransparent(Color.Black)
        End If
        ' The text box sits on top of the image, so it is given the same fill color to blend into
        ' the frame.
        _TextBox.BackColor = GetBackColor()

        'イメージへのテキスト描画
        If Not String.IsNullOrEmpty(_Caption) AndAlso _TextBox.Visible = False Then
            Dim fontHeight As Integer = CInt(Math.Ceiling(Font.GetHeight))
            Dim imageX As Integer
            ' The caption's x position defaults to half the image height, giving a left margin
            ' equal to the vertical centre. For example, a height of 30 starts the text at x = 15,
            ' unless DrawX is set.
            If _DrawX = 0 Then
                imageX = CInt(_Image.Size.Height / 2.0)
            Else
                imageX = _DrawX
            End If
            '以下、テキスト描画
            Dim tg As Graphics = Graphics.FromImage(_Image)
            Try
                ' Vertical centring: with a height of 30 and a font height of 15, (30 - 15) / 2 =
                ' 7.5, and CInt rounds this to 8.
                Dim imageY As Integer = CInt((_Image.Size.Height - fontHeight) / 2.0)
                Using captionBrush As New SolidBrush(ForeColor)
                    tg.DrawString(_Caption, Font, captionBrush, imageX, imageY)
                End Using
            Finally
                If tg Is Nothing = False Then
                    tg.Dispose()
                End If
            End Try
        End If

        'コントロール再描画
        Me.Invalidate()
    End Sub
#End Region

#Region "子コントロールのサイズ変更"
    ''' <summary>
    ''' Positions the single-line text box, which is one font height tall, vertically centred. Its
    ''' left edge and width depend on whether Radius is the special value -1.
    ''' </summary>
    Private Sub ResizeTextBox()
        'フォントの高さ
        Dim fontHeight As Integer = CInt(Math.Ceiling(Font.GetHeight))
        ' A Radius of -1 selects the layout for resource images. For example, at 200x30 with DrawX
        ' = 0, the box is 170 wide (200 - 30) and starts at x = 15, matching the caption's x
        ' position in CreateImage.
        If _Radius = -1 Then
            '手動でセットされていなければ、テキストのX開始位置は高さ/2とする
            Dim textBoxY As Integer
            If _DrawX = 0 Then
                textBoxY = CInt(Size.Height / 2.0)
            Else
                textBoxY = _DrawX
            End If
            _TextBox.Size = New Size(Size.Width - Size.Height, fontHeight)
            _TextBox.Location = New Point(textBoxY, CInt((Size.Height - fontHeight) / 2.0))
            Exit Sub
        End If
        '以下の式で設定すると較正がない状態でちょうど良くなる(やや謎)
        _TextBox.Size = New Size(Size.Width - _BorderSize * 2 - 4, fontHeight)
        ' In the framed layout, the box clears the border plus 2 pixels on each side. For example,
        ' a width of 200 with BorderSize 2 gives x = 4 and width 192.
        _TextBox.Location = New Point(_BorderSize + 2, CInt((Size.Height - fontHeight) / 2.0))
    End Sub
#End Region

#Region "テキストボックスのイベントを処理"
    ''' <summary>
    ''' Rebuilds so the focused (active) colors or image variant appear as soon as the inner box
    ''' gains focus.
    ''' </summary>
    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        CreateImage()
        Me.Invalidate()
    End Sub

    Private Sub TextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' An empty box is hidden on leaving, so CreateImage draws the caption placeholder again; a
        ' box with text stays visible.
        If String.IsNullOrEmpty(_TextBox.Text) Then
            _TextBox.Visible = False
        End If
        CreateImage()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Only a plain Enter, with no Ctrl, Shift or Alt, in a single-line box is handled. Other keys
    ''' pass through to the masked text box unchanged.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Control = False AndAlso e.Shift = False AndAlso e.Alt = False Then
            If _TextBox.Multiline = False Then
                'handled Single line TextBox
                If e.KeyCode = Keys.Enter Then
                    'handled Enter key
                    CreateImage()
                    Me.Invalidate()

                    ' Without an explicit NextControl, a simulated Tab moves focus on in tab
                    ' order; otherwise focus jumps straight to the given control.
                    If _NextControl Is Nothing Then
                        'handled Next Control Nothing
                        SendKeys.SendWait("{TAB}")
                    Else
                        _NextControl.Focus()
                    End If
                    '「ピーッ」と言う音を消す
                    e.SuppressKeyPress = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-raises every text change as TextChangedEx with this control as sender, so handlers see
    ''' the wrapper rather than the inner text box.
    ''' </summary>
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent TextChangedEx(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "DTO⇔コントロール間のデータ受け渡し"
    ''' <summary>
    ''' Reads the property named by DataProperty from DAT through reflection and shows it, storing
    ''' it as the IsModified baseline. Nothing is done when DataProperty is empty.
    ''' </summary>
    Public Sub SetData(ByVal DAT As Object)
        'プロパティ名が未定の場合は処理を行わない
        If String.IsNullOrEmpty(_DataProperty) Then Exit Sub
        Dim w As Object = DAT.GetType().InvokeMember(_DataProperty, System.Reflection.BindingFlags.GetProperty, Nothing, DAT, Nothing)
        'コントロールにセット
        Dim tmpValue As String = If(w Is Nothing, String.Empty, w.ToString())

        ' An Integer value of -1 is shown as empty text; SaveData writes -1 back for empty text,
        ' so the round trip is consistent. A null value also becomes empty text.
        If TypeOf w Is Integer Then
            If DirectCast(w, Integer) = -1 Then
                'nullが入っており、-1に変換された場合は 文字列をクリサアせる
                tmpValue = String.Empty
            End If

        End If
        '値を表示
        TextValue = tmpValue
        _OriginalValue = tmpValue
        '値が設定されていたら表示
        If Not String.IsNullOrEmpty(TextValue) Then
            ' Only a non-empty value reveals the text box and refreshes the image; an empty value
            ' leaves the current visibility and image as they are.
            _TextBox.Visible = True
            '背景色設定
            If _ColorType = 1 Then
                _TextBox.BackColor = ComGraphics.BackColor1
            Else
                _TextBox.BackColor = ComGraphics.BackColor2
            End If
            'イメージ作成
            CreateImage()
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Sets the text and makes it the new baseline, so IsModified is False right after this call.
    ''' </summary>
    Public Sub SetValue(ByVal strValue As String)
        'コントロールにセット
        TextValue = strValue
        _OriginalValue = strValue
    End Sub

    ''' <summary>
    ''' Writes the text back into DAT's property named by DataProperty. Integer properties are
    ''' converted, and all other types receive the string unchanged.
    ''' </summary>
    Public Sub SaveData(ByVal DAT As Object)
        'プロパティ名が未定の場合は処理を行わない
        If String.IsNullOrEmpty(_DataProperty) Then Exit Sub
        Dim propertyInfo As System.Reflection.PropertyInfo = DAT.GetType().GetProperty(_DataProperty)

        If propertyInfo.PropertyType Is GetType(Integer) Then
            ' Empty text is stored as -1 in an Integer property; non-empty text goes through CInt,
            ' which throws if the text is not a valid number.
            If TextValue Is Nothing OrElse String.IsNullOrEmpty(TextValue) Then
                DAT.GetType().InvokeMember(_DataProperty, Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {-1})
            Else
                'intに変換して-1の場合は、Nullとなる
                DAT.GetType().InvokeMember(_DataProperty, Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {CInt(TextValue)})
            End If
        Else
            DAT.GetType().InvokeMember(_DataProperty, Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {TextValue})
        End If
    End Sub
#End Region

#Region "描画に利用する色の取得"
    ''' <summary>
    ''' Priority order: disabled gives a fixed light gray, focus on either the container or the
    ''' inner box gives the active color, and otherwise color type 1 selects the first palette and
    ''' any other value selects the second.
    ''' </summary>
    Private Function GetBackColor() As Color
        If Enabled = True Then
            If Focused = True OrElse _TextBox.Focused = True Then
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

    ''' <summary>
    ''' Follows the same priority order as GetBackColor, so the border and fill always switch state
    ''' together.
    ''' </summary>
    Private Function GetBorderColor() As Color
        If Enabled = True Then
            If Focused = True OrElse _TextBox.Focused = True Then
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

#Region "コンテキストメニューの内容を処理"
    '切り取り
    Private Sub ContextMenuCut(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' These send the keystroke to whichever control has focus rather than calling the text
        ' box's methods directly.
        SendKeys.SendWait("^x")
    End Sub
    'コピー
    Private Sub ContextMenuCopy(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.SendWait("^c")
    End Sub
    '貼り付け
    Private Sub ContextMenuPaste(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.SendWait("^v")
    End Sub
    'クリア
    Private Sub ContextMenuClear(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clearing the text raises TextChanged, so TextChangedEx fires as for typed input.
        _TextBox.Text = String.Empty
    End Sub
#End Region

#Region "描画データのクリア"
    ''' <summary>
    ''' コントロールイメージのクリア
    ''' </summary>
    Public Sub ClearImage()
        ' Drops the cached bitmap; the next OnPaint rebuilds it through CreateImage.
        If _Image IsNot Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If
    End Sub
#End Region

End Class
