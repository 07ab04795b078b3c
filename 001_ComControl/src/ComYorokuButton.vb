''' <summary>
''' Draws a button face from a bitmap looked up by name in the project resources, picking the
''' normal, hover, pushed or disabled image from the current mouse, key, focus, enabled and checked
''' state. Every state change funnels into CreateImage, which copies the chosen bitmap into _Image,
''' paints the caption onto that copy and invalidates, so OnPaint only has to draw _Image at the
''' origin. Setting NormalImageName sizes the control to the bitmap, and OnSizeChanged then keeps it
''' at that size. Click is raised only through explicit MyBase.OnClick calls: on left mouse click,
''' on mouse down in check mode, or on Enter/Space key-up. After a mouse click, MoveType can move
''' focus to the next control or to NextControl.
''' </summary>
Public Class ComYorokuButton
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 画像
    ''' </summary>
    Protected _Image As System.Drawing.Bitmap = Nothing
    ''' <summary>
    ''' True once the pointer has moved over the enabled control; cleared on leave, on Enabled
    ''' change and in some click and press paths. It selects the hover image when nothing is
    ''' pressed.
    ''' </summary>
    Protected _Hover As Boolean = False
    ''' <summary>
    ''' True only between a left press and its release in non-check mode; it selects the pushed
    ''' image.
    ''' </summary>
    Protected _MouseDown As Boolean = False
    ''' <summary>
    ''' Set only by an unmodified Enter or Space key-down here, so OnKeyUp can tell whether the
    ''' press started on this control.
    ''' </summary>
    Protected _KeyDown As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard: while Click handlers run from OnMouseClick, a nested mouse click is
    ''' ignored.
    ''' </summary>
    Protected _OnClickEvent As Boolean = False

    Public Sub New()

        ' この呼び出しは必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.BackColor = System.Drawing.Color.Transparent
        ' Double buffering avoids flicker because the whole face is redrawn after every state
        ' change; TabStop lets the control take focus and therefore receive key events.
        Me.DoubleBuffered = True
        Me.TabStop = True
    End Sub
    ''' <summary>
    ''' 通常のイメージ
    ''' </summary>
    Protected _NormalImageName As String = ""
    <System.ComponentModel.DefaultValue("")> _
    Public Property NormalImageName() As String
        Get
            Return _NormalImageName
        End Get
        Set(value As String)
            _NormalImageName = value
            ' A non-empty name builds the image and sizes the control to it; an empty name
            ' disposes the image so OnPaint falls back to the base painting over the transparent
            ' background.
            If Not String.IsNullOrEmpty(_NormalImageName) Then
                CreateImage()
                ' If the resource is missing, CreateImage builds a fallback at the current control
                ' size, so the size stays unchanged.
                Me.Size = _Image.Size
            Else
                If _Image IsNot Nothing Then
                    _Image.Dispose()
                End If
                _Image = Nothing
            End If
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' 無効なときに表示するイメージ
    ''' </summary>
    Protected _DisableImageName As String = ""
    <System.ComponentModel.DefaultValue("")> _
    Public Property DisableImageName() As String
        Get
            Return _DisableImageName
        End Get
        Set(value As String)
            ' Stored only; like PushedImageName and HoverImageName it takes effect at the next
            ' CreateImage call, such as on hover, focus or an Enabled change.
            _DisableImageName = value
        End Set
    End Property
    ''' <summary>
    ''' 押された状態のイメージ
    ''' </summary>
    Protected _PushedImageName As String = ""
    <System.ComponentModel.DefaultValue("")> _
    Public Property PushedImageName() As String
        Get
            Return _PushedImageName
        End Get
        Set(value As String)
            _PushedImageName = value
        End Set
    End Property
    ''' <summary>
    ''' カーソルロールオーバー状態のイメージ
    ''' </summary>
    Protected _HoverImageName As String = ""
    <System.ComponentModel.DefaultValue("")> _
    Public Property HoverImageName() As String
        Get
            Return _HoverImageName
        End Get
        Set(value As String)
            _HoverImageName = value
        End Set
    End Property
    ''' <summary>
    ''' 表示するキャプション
    ''' </summary>
    Protected _Caption As String = ""
    ''' <summary>
    ''' キャプション位置
    ''' </summary>
    Protected _CaptionX As Integer = 0
    ''' <summary>
    ''' キャプションY位置
    ''' </summary>
    Private _CaptionOffsetY As Integer = 0


    <System.ComponentModel.DefaultValue("")> _
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            _Caption = value
            ' The caption is baked into the bitmap, so it is redrawn only once a normal image is
            ' set.
            If Not String.IsNullOrEmpty(_NormalImageName) Then
                CreateImage()
            End If
        End Set
    End Property
    ''' <summary>
    ''' キャプション位置設定
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)> _
    Public Property CaptionPosition() As Integer
        Get
            Return _CaptionX
        End Get
        Set(value As Integer)
            ' -1 centres the text and splits it into lines at '$'; 0 starts the text at half the
            ' image height; any other value starts it at the image height plus this value. The
            ' image is rebuilt even when no normal image is set.
            _CaptionX = value
            CreateImage()
        End Set
    End Property
    ''' <summary>
    ''' キャプションY位置
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)> _
    Public Property CaptionOffsetY() As Integer
        Get
            Return _CaptionOffsetY
        End Get
        Set(value As Integer)
            ' Used only in the -1 mode: for one line it moves the layout rectangle down and
            ' shrinks it by this amount; for several lines it is added as an extra gap between
            ' lines.
            _CaptionOffsetY = value
            CreateImage()
        End Set
    End Property


    ''' <summary>
    ''' Chooses where focus goes after a left mouse click is handled.
    ''' </summary>
    Public Enum 遷移タイプ
        なし = 0
        次のコントロール = 1
        指定コントロール = 2
    End Enum
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    ''' <summary>
    ''' Enterキー押下時の遷移タイプ
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(遷移タイプ), "なし")> _
    Public Property MoveType() As 遷移タイプ
        Get
            Return _MoveType
        End Get
        Set(value As 遷移タイプ)
            _MoveType = value
        End Set
    End Property
    ''' <summary>
    ''' 指定コントロール
    ''' </summary>
    Private _NextControl As Control = Nothing
    ''' <summary>
    ''' Read only when MoveType is 指定コントロール; a Nothing value leaves focus where it is.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Control), "Nothing")> _
    Public Property NextControl() As Control
        Get
            Return _NextControl
        End Get
        Set(value As Control)
            _NextControl = value
        End Set
    End Property

    ''' <summary>
    ''' チェックボタン指定されているか
    ''' </summary>
    Protected _CheckButton As Boolean = False
    <System.ComponentModel.DefaultValue(False)> _
    Public Property CheckButton() As Boolean
        Get
            Return _CheckButton
        End Get
        Set(value As Boolean)
            ' In check mode a left press checks the button and raises Click once; the mouse click
            ' itself no longer raises Click. The control never clears Checked itself; only this
            ' property's setter does.
            _CheckButton = value
        End Set
    End Property
    ''' <summary>
    ''' チェックされているか
    ''' </summary>
    Protected _Checked As Boolean = False
    <System.ComponentModel.DefaultValue(False)> _
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(value As Boolean)
            ' While CheckButton is on, a checked control shows the pushed image regardless of
            ' hover or focus.
            _Checked = value
            If Not String.IsNullOrEmpty(_NormalImageName) Then
                CreateImage()
            End If
        End Set
    End Property

    ''' <summary>
    ''' アイコンを表示するか
    ''' </summary>
    Protected _ShowIcon As Boolean = False
    <System.ComponentModel.DefaultValue(False)> _
    Public Property アイコン表示() As Boolean
        Get
            Return _ShowIcon
        End Get
        Set(value As Boolean)
            _ShowIcon = value
            CreateImage()
        End Set
    End Property
    ''' <summary>
    ''' 表示するイメージ
    ''' </summary>
    Protected _IconImage As String = ""
    <System.ComponentModel.DefaultValue("")> _
    Public Property IconImage() As String
        Get
            Return _IconImage
        End Get
        Set(value As String)
            _IconImage = value
            CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' キャプションの最大幅
    ''' </summary>
    Protected _MaximumCaptionSize As Integer = 0
    <System.ComponentModel.DefaultValue(0)> _
    Public Property MaximumCaptionSize() As Integer
        Get
            Return _MaximumCaptionSize
        End Get
        Set(value As Integer)
            ' Only repaints; the smaller font is chosen at the next CreateImage, and only in the 0
            ' and positive caption modes.
            _MaximumCaptionSize = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' メニューボタンの場合はこの番号が使用されます
    ''' </summary>
    Private _MenuButtonNo As Integer = 0
    <System.ComponentModel.DefaultValue(0)> _
    Public Property メニューボタン番号() As Integer
        Get
            Return _MenuButtonNo
        End Get
        Set(value As Integer)
            _MenuButtonNo = value
            Me.Invalidate()
        End Set
    End Property

    Private _UndoRedoAllClear As Boolean = False
    <System.ComponentModel.DefaultValue(False)> _
    Public Property UNDOREDO全クリア() As Boolean
        Get
            Return _UndoRedoAllClear
        End Get
        Set(value As Boolean)
            _UndoRedoAllClear = value
        End Set
    End Property
    ''' <summary>
    ''' 表示イベント
    ''' </summary>
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        ' With no image, the base painting shows the transparent background.
        If _Image Is Nothing Then
            MyBase.OnPaint(e)
            Exit Sub
        End If
        Try
            ' The image is drawn unscaled at the origin; any drawing exception is caught and
            ' ignored.
            e.Graphics.DrawImage(_Image, 0, 0)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' サイズが変更されたとき
    ''' </summary>
    Protected Overrides Sub OnSizeChanged(e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        If _Image IsNot Nothing Then
            ' Keeps the control pinned to the image size, so any resize from a designer or layout
            ' reverts; the nested size change then finds the sizes equal and stops.
            Me.Size = _Image.Size
        End If
    End Sub
    ''' <summary>
    ''' フォントが変わったとき
    ''' </summary>
    Protected Overrides Sub OnFontChanged(e As System.EventArgs)
        MyBase.OnFontChanged(e)
        ' Caption measurement and drawing depend on the font, so the image is rebuilt.
        If Not String.IsNullOrEmpty(_NormalImageName) Then
            CreateImage()
        End If
    End Sub
    ''' <summary>
    ''' Enabledが変わったとき
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(e As System.EventArgs)
        MyBase.OnEnabledChanged(e)
        If Not String.IsNullOrEmpty(_NormalImageName) Then
            ' Clearing press and hover state makes a re-enabled control start from the normal
            ' image; while disabled, the disable image is chosen.
            _MouseDown = False
            _Hover = False
            CreateImage()
        End If
    End Sub


    ''' <summary>
    ''' 場所移動されたとき
    ''' </summary>
    Protected Overrides Sub OnLocationChanged(e As System.EventArgs)
        MyBase.OnLocationChanged(e)
    End Sub
    ''' <summary>
    ''' 前景色変更イベント
    ''' </summary>
    ''' <remarks>イメージされるので再生成</remarks>
    Protected Overrides Sub OnForeColorChanged(e As System.EventArgs)
        MyBase.OnForeColorChanged(e)
        ' ForeColor is painted into the bitmap, so a rebuild is needed only when there is caption
        ' text.
        If Not String.IsNullOrEmpty(_NormalImageName) AndAlso _
           Not String.IsNullOrEmpty(_Caption) Then
            CreateImage()
        End If
    End Sub

    ''' <summary>
    ''' クリックイベント
    ''' </summary>
    Protected Overrides Sub OnClick(e As System.EventArgs)
        'DO NOTHING
    End Sub
    ''' <summary>
    ''' マウスがクリックされたとき
    ''' </summary>
    Protected Overrides Sub OnMouseClick(e As System.Windows.Forms.MouseEventArgs)
        If _OnClickEvent Then
            Exit Sub
        End If
        ' Disabled controls and non-left buttons raise MouseClick but never Click.
        If Not Me.Enabled Then
            MyBase.OnMouseClick(e)
            Exit Sub
        End If
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then
            MyBase.OnMouseClick(e)
            Exit Sub
        End If

        MyBase.OnMouseClick(e)
        If Me.FindForm Is Nothing = False Then
            ' The wait cursor is shown on the form during Click handlers and restored in Finally
            ' even if a handler throws.
            Me.FindForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
        End If
        Try
            ' In check mode Click was already raised on mouse down, so it is not raised again
            ' here.
            If _CheckButton = False Then
                _OnClickEvent = True
                MyBase.OnClick(System.EventArgs.Empty)
            End If
        Finally
            _OnClickEvent = False
            If Me.FindForm Is Nothing = False Then
                Me.FindForm.Cursor = System.Windows.Forms.Cursors.Default
            End If
        End Try


        'Enterキーを押下したときの遷移処理
        If _MoveType <> 遷移タイプ.なし Then
            ' Next control means the next tab stop in tab order, searching nested containers and
            ' wrapping at the end.
            If _MoveType = 遷移タイプ.次のコントロール Then
                Me.FindForm.SelectNextControl(Me, True, True, True, True)
            ElseIf _NextControl Is Nothing = False Then
                _NextControl.Focus()
            End If
        End If
        ' With CausesValidation off, hover is cleared so the face drops back to normal after the
        ' click, until the next mouse move sets hover again.
        If Me.CausesValidation = False Then
            _Hover = False
            CreateImage()
        End If

    End Sub
    ''' <summary>
    ''' フォーカスが取得されたとき
    ''' </summary>
    Protected Overrides Sub OnGotFocus(e As System.EventArgs)
        MyBase.OnGotFocus(e)
        ' Focus changes the picture, since a focused idle control shows the hover image.
        CreateImage()
    End Sub
    ''' <summary>
    ''' フォーカスが失われたとき
    ''' </summary>
    Protected Overrides Sub OnLostFocus(e As System.EventArgs)
        MyBase.OnLostFocus(e)
        CreateImage()
    End Sub
    ''' <summary>
    ''' マウスが範囲外に出たとき
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        ' Leaving a disabled control changes nothing, because its disable image is already shown.
        If Not Me.Enabled Then
            Exit Sub
        End If
        If _Hover Then
            _Hover = False
            CreateImage()
        End If
    End Sub
    ''' <summary>
    ''' マウスが押されたとき
    ''' </summary>
    Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' With CausesValidation on, a press is ignored unless the form's active control is this
        ' one at this point, so no pushed image and no check happen.
        If Me.CausesValidation = True Then
            If Me.FindForm.ActiveControl Is Me = False Then
                _Hover = False
                Exit Sub
            End If
        End If

        If Not Me.Enabled Then
            Exit Sub
        End If
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        ' Normal mode shows the pushed image until release; in check mode only the first press
        ' checks and raises Click, and pressing again while checked does nothing.
        If Not _CheckButton Then
            _MouseDown = True
        Else
            If Not _Checked Then
                _Checked = True
                MyBase.OnClick(System.EventArgs.Empty)
            End If
        End If
        CreateImage()
    End Sub
    ''' <summary>
    ''' マウスの指が離されたとき
    ''' </summary>
    Protected Overrides Sub OnMouseUp(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Not Me.Enabled Then
            Exit Sub
        End If
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        ' Release clears the press even when the pointer has already left the control.
        _MouseDown = False
        CreateImage()
    End Sub
    ''' <summary>
    ''' マウスが動いたとき
    ''' </summary>
    Protected Overrides Sub OnMouseMove(e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Not Me.Enabled Then
            Exit Sub
        End If
        ' Only the first move after entering rebuilds the image, not every move.
        If Not _Hover Then
            _Hover = True
            CreateImage()
        End If
    End Sub
    ''' <summary>
    ''' キーが押されたとき
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As System.Windows.Forms.KeyEventArgs)
        ' Only unmodified Enter or Space count as a press; SuppressKeyPress stops the KeyPress
        ' that would follow.
        If Not e.Alt AndAlso Not e.Control AndAlso Not e.Shift Then
            If e.KeyCode = System.Windows.Forms.Keys.Return OrElse _
               e.KeyCode = System.Windows.Forms.Keys.Space Then
                _KeyDown = True
                CreateImage()
                e.SuppressKeyPress = True
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub
    ''' <summary>
    ''' キーが離されたとき
    ''' </summary>
    Protected Overrides Sub OnKeyUp(e As System.Windows.Forms.KeyEventArgs)
        If Not e.Alt AndAlso Not e.Control AndAlso Not e.Shift Then
            If e.KeyCode = System.Windows.Forms.Keys.Return OrElse _
               e.KeyCode = System.Windows.Forms.Keys.Space Then
                ' The flag is read before clearing, so Click fires only when the key-down also
                ' arrived here; for example, if focus arrives during another control's Enter
                ' key-down, the key-up here does not click.
                Dim kd As Boolean = _KeyDown
                _KeyDown = False
                CreateImage()
                If kd Then
                    MyBase.OnClick(System.EventArgs.Empty)
                End If
                e.SuppressKeyPress = True
            End If
        End If
        MyBase.OnKeyUp(e)
    End Sub
    ''' <summary>
    ''' イメージを生成する
    ''' </summary>
    Protected Overridable Sub CreateImage()
        Dim _BitmapName As String

        ' Order decides the image: disabled gives the disable image; checked in check mode gives
        ' pushed; idle, unfocused and unpressed gives normal; mouse or key press gives pushed;
        ' anything else (hover or focus) gives hover.
        If Me.Enabled Then
            If _CheckButton AndAlso _Checked Then
                _BitmapName = _PushedImageName
            ElseIf Not _MouseDown AndAlso Not _Hover AndAlso _
                   Not Me.Focused AndAlso Not _KeyDown Then
                _BitmapName = _NormalImageName
            ElseIf _MouseDown OrElse _KeyDown Then
                _BitmapName = _PushedImageName
            Else
                _BitmapName = _HoverImageName
            End If
        Else
            _BitmapName = _DisableImageName
        End If

        ' The image is looked up by name; when that name has no resource, the normal image is used
        ' instead.
        Dim bmp As System.Drawing.Bitmap = My.Resources.ResourceManager. _
            GetObject(_BitmapName, My.Resources.Culture)
        If bmp Is Nothing Then
            bmp = My.Resources.ResourceManager. _
            GetObject(_NormalImageName, My.Resources.Culture)
        End If

        ' The previous image is disposed before it is replaced.
        If _Image IsNot Nothing Then
            _Image.Dispose()
        End If

        If bmp IsNot Nothing Then

            ' The caption is drawn on a new copy, and the object returned by the lookup is
            ' disposed.
            _Image = New System.Drawing.Bitmap(bmp)
            bmp.Dispose()

            If Not String.IsNullOrEmpty(_Caption) Then
                '文字色を決定
                Dim foreColor As System.Drawing.Color = Me.ForeColor
                ' Disabled controls draw the caption in silver regardless of ForeColor.
                If Not Me.Enabled Then
                    foreColor = System.Drawing.Color.Silver
                End If
                If Me._CaptionX = -1 Then

                    Using g As System.Drawing.Graphics = _
                            System.Drawing.Graphics.FromImage(_Image)
                        ' '$' separates caption lines.
                        Dim captionList() As String = _Caption.Split("$"c)

                        Dim HeightSize As Integer = Math.Ceiling(Me.Font.GetHeight)
                        Dim sf As New System.Drawing.StringFormat
                        sf.Alignment = StringAlignment.Center
                        sf.LineAlignment = StringAlignment.Center


                        ' Example: a 100x40 image with offset 4 gives the rectangle (0,4,100,36),
                        ' so the text is centred around y 22.
                        If captionList.Length = 1 Then
                            Dim rect As New System.Drawing.Rectangle( _
                                    0, _CaptionOffsetY, _Image.Width, _Image.Height - _CaptionOffsetY)
                            '描画する
                            Using br As New System.Drawing.SolidBrush(foreColor)
                                g.DrawString(_Caption, Me.Font, br, rect, sf)
                            End Using
                        Else


                            ' Each line gets a band one font height tall, starting at y 1; with
                            ' height 15 and offset 2, the bands start at 1, 18 and 35, each
                            ' centred horizontally.
                            Dim PositionY As Integer = 1
                            For Each captionLine As String In _Caption.Split("$"c)
                                'キャプションを描く四角を決定
                                Dim rect As New System.Drawing.Rectangle( _
                                        0, PositionY, _Image.Width, HeightSize)
                                '描画する
                                Using br As New System.Drawing.SolidBrush(foreColor)
                                    g.DrawString(captionLine, Me.Font, br, rect, sf)
                                End Using
                                PositionY += HeightSize + _CaptionOffsetY
                            Next

                        End If
                        sf.Dispose()
                    End Using

                ElseIf Me._CaptionX = 0 Then
                    '真ん中に表示
                    Dim XPos As Integer = Math.Round(_Image.Size.Height / 2)

                    Using g As System.Drawing.Graphics = _
                            System.Drawing.Graphics.FromImage(_Image)
                        Dim Font_ As System.Drawing.Font = Font
                        '幅制限がかかっている場合はフォントサイズを調整する
                        If _MaximumCaptionSize <> 0 Then
                            ' Measures with a 1000-pixel wrap width and drops the size by one
                            ' point until the rounded width fits; intermediate fonts are disposed,
                            ' but the control's own font never is.
                            Do
                                Dim Width As SizeF = g.MeasureString(_Caption, Font_, 1000)
                                If Math.Round(Width.Width) <= _MaximumCaptionSize Then
                                    Exit Do
                                End If
                                Dim smaller As New Font(Me.Font.FontFamily, Font_.SizeInPoints - 1, Font_.Style)
                                If Font_ IsNot Me.Font Then Font_.Dispose()
                                Font_ = smaller
                            Loop
                        End If


                        Dim HeightSize As Integer = Math.Ceiling(Font_.GetHeight)
                        ' Vertical centring: with image height 40 and font height 15, (40-15)/2 =
                        ' 12.5 rounds to 12 under Math.Round's round-to-even.
                        Dim Ypos As Integer = Math.Round((_Image.Size.Height - HeightSize) / 2)
                        '描画する
                        Using br As New System.Drawing.SolidBrush(foreColor)
                            g.DrawString(_Caption, Font_, br, XPos, Ypos)
                        End Using
                        If Font_ IsNot Me.Font Then Font_.Dispose()
                    End Using

                Else
                    'キャプションを描く左上の位置を指定する
                    '左部分
                    'キャプション表示位置の調整
                    Dim XPos As Integer = _Image.Size.Height + _CaptionX


                    Using g As System.Drawing.Graphics = _
                            System.Drawing.Graphics.FromImage(_Image)
                        Dim Font_ As System.Drawing.Font = Font
                        '幅制限がかかっている場合はフォントサイズを調整する
                        If _MaximumCaptionSize <> 0 Then
                            ' Same shrink-to-fit loop as the centred mode.
                            Do
                                Dim Width As SizeF = g.MeasureString(_Caption, Font_, 1000)
                                If Math.Round(Width.Width) <= _MaximumCaptionSize Then
                                    Exit Do
                                End If
                                Dim smaller As New Font(Me.Font.FontFamily, Font_.SizeInPoints - 1, Font_.Style)
                                If Font_ IsNot Me.Font Then Font_.Dispose()
                                Font_ = smaller
                            Loop
                        End If


                        Dim HeightSize As Integer = Math.Ceiling(Font_.GetHeight)
                        ' Same vertical centring as the centred mode.
                        Dim Ypos As Integer = Math.Round((_Image.Size.Height - HeightSize) / 2)
                        '描画する
                        Using br As New System.Drawing.SolidBrush(foreColor)
                            g.DrawString(_Caption, Font_, br, XPos, Ypos)
                        End Using
                        ' Only a font created by the shrink loop is disposed here.
                        If Font_ IsNot Me.Font Then Font_.Dispose()



                    End Using
                End If
            End If
        Else
            '古い機能を使用している
            _Image = New System.Drawing.Bitmap(Me.Size.Width, Me.Size.Height)
            Dim HeightSize As Integer = Math.Ceiling(Me.Font.GetHeight)

            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(_Image)

                Dim Ypos As Integer = Math.Round((_Image.Size.Height - HeightSize) / 2)
                Using br As New System.Drawing.SolidBrush(Drawing.Color.Red)
                    g.FillRectangle(br, Me.ClientRectangle)
                End Using
                Using br As New System.Drawing.SolidBrush(Drawing.Color.White)
                    g.DrawString(_NormalImageName, Me.Font, br, _
                                 CInt(_Image.Size.Height / 2), Ypos)
                End Using
            End Using
        End If

        ' Each rebuild ends with a repaint, so callers need not invalidate.
        Me.Invalidate()

    End Sub
    Public Sub ClearImage()
        ' Disposes and drops the image without repainting; the next paint uses the base painting
        ' until CreateImage runs again.
        If _Image IsNot Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If
    End Sub



End Class
