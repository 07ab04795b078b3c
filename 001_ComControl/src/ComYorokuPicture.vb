''' <summary>
''' Provides three PictureBox-based controls that build their own bitmaps from named resource images
''' and then paint them. ComYorokuPicture can copy a frame resource, fit a content image from a
''' resource or a file into an ellipse inset by FrameSize inside that frame, and write a centred
''' caption onto the result. It can also tile the result across the client area.
''' ComYorokuPictureBorder reuses that class but overrides CreateImage to stack a top image,
''' LineCount copies of a middle image and a bottom image. ComYorokuPictureEx builds a nine-part
''' bitmap at the client size from corner, edge and centre resources. In each class, setters and
''' size changes call CreateImage, which disposes the old bitmap before building a new one, and
''' OnPaint only draws the cached result.
''' </summary>
Public Class ComYorokuPicture
    Inherits PictureBox

#Region " プロパティ定義 "

    '***********************************************
    '* プロパティ定義
    '***********************************************

    '** フレームの画像名
    Protected _Image As Bitmap
    ''' <summary>
    ''' Client-sized bitmap that Tiling fills with repeated copies of _Image. While tiling is on,
    ''' OnPaint draws it and DrawImage returns it in place of _Image.
    ''' </summary>
    Protected _FullImage As Bitmap
    ''' <summary>
    ''' Resource name of the frame bitmap. When set, the frame is copied into _Image first, and the
    ''' content image is clipped into an ellipse inside it.
    ''' </summary>
    Private _FrameImage As String
    ''' <summary>
    ''' Inset in pixels between each edge of the frame and the elliptical content area.
    ''' </summary>
    Private _FrameSize As Integer
    ''' <summary>
    ''' _ImageName (a resource name) and _ImageFile (a disk path) are alternative content sources.
    ''' Each setter empties the other, and CreateImage prefers the resource name when both are
    ''' filled.
    ''' </summary>
    Protected _ImageName As String
    Protected _ImageFile As String
    Private _MinimumLocation As Point
    Private _ShowImage As Boolean = True
    ''' <summary>
    ''' When true, CreateImage and OnSizeChanged rebuild _FullImage, and OnPaint draws it unscaled.
    ''' </summary>
    Private _Tiling As Boolean

    <ComponentModel.DefaultValue("")>
    Public Property FrameImage() As String
        Get
            Return _FrameImage
        End Get
        Set(ByVal value As String)

            ' The bitmap is rebuilt only on a real change, so assigning the same name again does
            ' not dispose and reload it.
            If _FrameImage <> value Then

                '** フレーム画像設定
                _FrameImage = value

                CreateImage()

                '** 描画イメージがある場合、サイズを合わせる
                If Not _Image Is Nothing Then
                    ' Unlike ImageName and ImageFile, a frame change always resizes the control to
                    ' the composed bitmap, so the frame decides the control's size.
                    Me.Size = _Image.Size
                End If

                Me.Invalidate()

            End If

        End Set
    End Property

    <ComponentModel.DefaultValue(2)>
    Public Property FrameSize() As Integer
        Get
            Return _FrameSize
        End Get
        Set(ByVal value As Integer)

            '** フレームサイズ設定
            _FrameSize = value

            ' The rebuilt bitmap is not invalidated here, so it appears on the control's next
            ' paint.
            CreateImage()

        End Set
    End Property


    <ComponentModel.DefaultValue("")>
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)

            If _ImageName <> value Then

                ' Records whether a bitmap existed before the rebuild. The control is resized only
                ' when an image first appears, so a size chosen later is kept on further changes.
                Dim isb_UseImage As Boolean = False

                '** イメージ名をクリア
                _ImageName = value
                ' Clearing the file path leaves the resource name as the only content source for
                ' CreateImage.
                _ImageFile = String.Empty

                '** イメージがある場合
                If Not _Image Is Nothing Then
                    isb_UseImage = True
                End If

                '** 描画イメージを作成
                CreateImage()

                '** イメージを設定する場合
                If Not _Image Is Nothing Then

                    '** 描画イメージがない状態でイメージがある場合、サイズを設定
                    If isb_UseImage = False Then
                        Me.Size = _Image.Size
                    End If

                End If

                Me.Invalidate()

            End If

        End Set
    End Property

    <ComponentModel.DefaultValue("")>
    Public Property ImageFile() As String
        Get
            Return _ImageFile
        End Get
        Set(ByVal value As String)

            ' A path that does not exist is ignored entirely, and the old file, name and bitmap
            ' stay as they were.
            If System.IO.File.Exists(value) = True Then
                If _ImageFile <> value Then

                    Dim isb_UseImage As Boolean = False

                    '** イメージ名をクリア
                    _ImageFile = value
                    ' CreateImage checks _ImageName first, so a leftover resource name would win
                    ' over the new file.
                    _ImageName = String.Empty

                    '** イメージがある場合
                    If Not _Image Is Nothing Then
                        isb_UseImage = True
                    End If

                    '** 描画イメージを作成
                    CreateImage()

                    '** イメージを設定する場合
                    If Not _Image Is Nothing Then

                        '** 描画イメージがない状態でイメージがある場合、サイズを設定
                        If isb_UseImage = False Then
                            Me.Size = _Image.Size
                        End If

                    End If

                    Me.Invalidate()

                End If
            End If

        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public ReadOnly Property DrawImage() As Bitmap
        Get
            ' Returns the live cached bitmap, not a copy. The next CreateImage or Tiling call
            ' disposes it.
            If _Tiling = True Then
                Return _FullImage
            Else
                Return _Image
            End If
        End Get
    End Property

    <ComponentModel.DefaultValue(GetType(Point), "0,0")>
    Public Property MinimumLocation() As Point
        Get
            Return _MinimumLocation
        End Get
        Set(ByVal value As Point)
            _MinimumLocation = value
        End Set
    End Property

    <ComponentModel.DefaultValue(True)>
    Public Property イメージ表示() As Boolean
        Get
            Return _ShowImage
        End Get
        Set(ByVal value As Boolean)
            _ShowImage = value
        End Set
    End Property

    <ComponentModel.DefaultValue(False)>
    Public Property タイル貼り() As Boolean
        Get
            Return _Tiling
        End Get
        Set(ByVal value As Boolean)
            _Tiling = value
            ' Turning tiling on builds _FullImage at once. Turning it off keeps the old
            ' _FullImage, which OnPaint and DrawImage then ignore.
            If _Tiling = True Then
                Tiling()
            End If
        End Set
    End Property

#End Region

#Region " ネームプレート用 "

    '***********************************************
    '* ネームプレート用
    '***********************************************

    Private _Caption As String
    ''' <summary>
    ''' Pixel offsets added to the centred caption position. Negative values move the text left or
    ''' up.
    ''' </summary>
    Private _DisplayPositionX As Integer
    Private _DisplayPositionY As Integer
    ''' <summary>
    ''' Point size of the bold font that CreateImage uses for the caption.
    ''' </summary>
    Private _FontSize As Single
    Private _CaptionColor As Color

    <ComponentModel.DefaultValue("")>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            ' Every caption setter rebuilds the bitmap, because the text is drawn into _Image
            ' rather than in OnPaint. None of them invalidates, so the change shows on the next
            ' paint.
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(0)>
    Public Property DisplayPositionX() As Integer
        Get
            Return _DisplayPositionX
        End Get
        Set(ByVal value As Integer)
            _DisplayPositionX = value
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(0)>
    Public Property DisplayPositionY() As Integer
        Get
            Return _DisplayPositionY
        End Get
        Set(ByVal value As Integer)
            _DisplayPositionY = value
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(9)>
    Public Property FontSize() As Single
        Get
            Return _FontSize
        End Get
        Set(ByVal value As Single)
            _FontSize = value
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Color), "White")>
    Public Property CaptionColor() As Color
        Get
            Return _CaptionColor
        End Get
        Set(ByVal value As Color)
            _CaptionColor = value
            CreateImage()
        End Set
    End Property

#End Region

#Region " イメージ ストレッチ "

    '***********************************************
    '* イメージ ストレッチ
    '***********************************************

    Private _Stretch As Boolean

    <ComponentModel.DefaultValue(False)>
    Public Property Stretch() As Boolean
        Get
            Return _Stretch
        End Get
        Set(ByVal value As Boolean)
            _Stretch = value
            CreateImage()
            Me.Invalidate()
        End Set
    End Property

#End Region

#Region " 描画 "

    '***********************************************
    '* 描画処理
    '***********************************************

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

        ' At run time a hidden control skips painting. In the designer it always paints, so the
        ' composed image stays visible while editing.
        If Not Me.DesignMode Then
            If Me.Visible = False Then
                Return
            End If
        End If

        If _Image Is Nothing Then
            ' With no composed bitmap, the base PictureBox painting runs, so its own Image and
            ' background still appear.
            MyBase.OnPaint(pe)
        Else
            '** タイル貼りの場合、貼り付け
            If _Tiling = True Then
                ' The tiled bitmap already has the client size, so it is drawn at its natural
                ' size.
                pe.Graphics.DrawImage(_FullImage, 0, 0)
            Else
                ' The single composed bitmap is scaled to fill the client area, so a control
                ' larger than the image stretches it.
                pe.Graphics.DrawImage(_Image, 0, 0, Me.ClientSize.Width, Me.ClientSize.Height)
            End If
        End If

    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)

        '** タイル貼りの場合、貼り付け
        If _Tiling = True Then
            ' The tiled bitmap depends on ClientSize, so every resize rebuilds it.
            Tiling()
        End If

    End Sub

#End Region

#Region " タイル貼り処理 "

    '***********************************************
    '* タイル貼り処理
    '***********************************************

    Protected Overridable Sub CreateImage()

        ' Releases the previous bitmap before building a new one. Setting _Image to Nothing next
        ' means an early exit leaves no disposed bitmap referenced.
        If Not _Image Is Nothing Then
            _Image.Dispose()
        End If

        _Image = Nothing

        '** フレームイメージを取得
        If Not String.IsNullOrEmpty(_FrameImage) Then
            ' Copies the resource into a new Bitmap, so drawing content and caption into _Image
            ' leaves the resource object unchanged.
            _Image = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_FrameImage, My.Resources.Culture), Bitmap))
        End If

        Dim imgBmp As Bitmap = Nothing

        '** イメージ または イメージ名が存在する場合
        If (String.IsNullOrEmpty(_ImageName) = False OrElse
            String.IsNullOrEmpty(_ImageFile) = False) Then

            If String.IsNullOrEmpty(_ImageName) = False Then
                ' The resource name takes precedence over the file path when both are set.
                imgBmp = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName, My.Resources.Culture), Bitmap))
            Else
                ' Image.FromFile keeps the file open until imgBmp is disposed below.
                imgBmp = CType(Image.FromFile(_ImageFile), Bitmap)
            End If

        End If

        If imgBmp IsNot Nothing Then

            '** テンプレートイメージにイメージを合わせる
            If Not _Image Is Nothing Then

                ' Content area inset by _FrameSize on every side. For example, a 100x80 frame with
                ' _FrameSize 2 gives the rectangle (2,2,96,76).
                Dim rec As Rectangle = New Rectangle(_FrameSize, _FrameSize, _Image.Size.Width - 2 * _FrameSize, _Image.Height - 2 * _FrameSize)
                ' Elliptical path used as a clip, so the content appears only inside an oval
                ' opening in the frame.
                Dim path As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath

                '** パスの開始
                path.StartFigure()

                '** はめ込み用の楕円作成
                path.AddEllipse(rec)

                '** 図形の終了 
                path.CloseFigure()

                '** Bitmapをマスクするためのグラフィックスオブジェクトを生成 
                Using gr As Graphics = System.Drawing.Graphics.FromImage(_Image)

                    '** 上で作ったGraphicsPath上の描画結果が表示されるようにする 
                    gr.SetClip(path)

                    ' The content is scaled to the inset rectangle whatever its own size, and the
                    ' clip trims the corners that fall outside the ellipse.
                    gr.DrawImage(imgBmp, _FrameSize, _FrameSize, _Image.Size.Width - 2 * _FrameSize, _Image.Height - 2 * _FrameSize)

                End Using

                path.Dispose()

            Else
                ' Without a frame, a copy of the content becomes _Image at its own size. The copy
                ' lets imgBmp be disposed next, which also releases a file opened by FromFile.
                _Image = New Bitmap(imgBmp)
            End If
  
            imgBmp.Dispose()

            '** キャプション設定
            If String.IsNullOrEmpty(_Caption) = False Then

                ' A caption is drawn only in this branch, so a frame with no content image shows
                ' no caption. The text is drawn into _Image itself.
                Using g As Graphics = Graphics.FromImage(_Image)

                    Using fnt As Font = New Font("メイリオ", _FontSize, FontStyle.Bold)

                        ' Measures the caption with a layout width of 1000 pixels, so longer text
                        ' wraps in the measurement.
                        Dim sizeF As SizeF = g.MeasureString(_Caption, fnt, 1000)

                        ' Centres on the control's Size rather than the bitmap's size, then adds
                        ' the offsets. For example, a 200x100 control with text 60 wide and a font
                        ' height of 20 places the text at (70,40) before offsets.
                        Dim intX As Integer = CInt(Me.Size.Width / 2 - sizeF.Width / 2) + _DisplayPositionX
                        Dim intY As Integer = CInt(Me.Size.Height / 2 - fnt.GetHeight() / 2) + _DisplayPositionY

                        Using brs As SolidBrush = New SolidBrush(_CaptionColor)
                            g.DrawString(_Caption, fnt, brs, intX, intY)
                        End Using

                    End Using

                End Using

            End If

        End If

        ' Tiling runs after the caption, so every tile carries the finished image.
        If _Tiling = True Then
            Tiling()
        End If

    End Sub

    ''' <summary>
    ''' Fills _FullImage row by row with copies of _Image, starting at the top-left corner, and the
    ''' bitmap bounds cut off tiles at the right and bottom edges. For example, a 250x120 client
    ''' with a 100x50 tile draws columns at 0, 100 and 200 on rows 0, 50 and 100, nine draws in all.
    ''' </summary>
    Private Sub Tiling()

        '** フォーム非表示
        If Me.FindForm IsNot Nothing AndAlso
           Me.FindForm.WindowState = FormWindowState.Minimized Then
            ' While the form is minimized, the rebuild is skipped and the previous _FullImage
            ' stays. The next size change rebuilds it.
            Return
        End If

        ' With no composed image there is nothing to tile, and any old _FullImage is left as it
        ' is.
        If _Image Is Nothing Then
            Return
        End If

        If Not _FullImage Is Nothing Then
            _FullImage.Dispose()
        End If
        ' Sized to the current client area, so the tiled result matches what OnPaint draws at
        ' (0,0).
        _FullImage = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        Dim t As Integer = 0

        Using g As Graphics = Graphics.FromImage(_FullImage)

            ' Each loop stops once the next tile would start at or beyond the client edge.
            Do Until Me.ClientSize.Height <= t

                Dim l As Integer = 0

                Do Until Me.ClientSize.Width <= l
                    g.DrawImage(_Image, l, t)
                    l = l + _Image.Width
                Loop

                t = t + _Image.Height
            Loop

        End Using

    End Sub

#End Region

#Region " ClearImage "

    '***********************************************
    '** Public Method
    '***********************************************

    Public Sub ClearImage()

        ' Releases the composed bitmaps but keeps names and settings, so any later call to
        ' CreateImage rebuilds them. Until then, OnPaint falls back to the base PictureBox.
        If Not _Image Is Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If

        If Not _FullImage Is Nothing Then
            _FullImage.Dispose()
            _FullImage = Nothing
        End If

    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The base control is disposed first, then the cached bitmaps are released, whatever the
        ' disposing flag is.
        MyBase.Dispose(disposing)

        If Not _Image Is Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If

        If Not _FullImage Is Nothing Then
            _FullImage.Dispose()
            _FullImage = Nothing
        End If

    End Sub

#End Region

End Class

''' <summary>
''' Vertical strip control that keeps the base caption properties, paint and size logic but replaces
''' the composition. It stacks the UpImageName resource, LineCount copies of the ImageName + "_mid"
''' resource and the ImageName + "_btm" resource.
''' </summary>
Public Class ComYorokuPictureBorder
    Inherits ComYorokuPicture

#Region " プロパティ定義 "

    '***********************************************
    '* プロパティ定義
    '***********************************************

    '** 上辺の画像
    Private _UpImageName As String = ""
    '** イメージ数
    Private _LineCount As Integer = 10

    <ComponentModel.DefaultValue("")> _
    Public Property UpImageName() As String
        Get
            Return _UpImageName
        End Get
        Set(ByVal value As String)

            If _UpImageName <> value Then

                Dim isb_UseImage As Boolean = False

                '** イメージ名をクリア
                _UpImageName = value
                ' Clears the inherited file path. This class's CreateImage reads only resource
                ' names.
                _ImageFile = String.Empty

                '** イメージがある場合
                If Not _Image Is Nothing Then
                    isb_UseImage = True
                End If

                '** 描画イメージを作成
                CreateImage()

                '** 描画イメージがある場合、サイズを設定
                If Not _Image Is Nothing Then
                    ' Unlike the base ImageName setter, this always resizes the control to the
                    ' stacked bitmap, since the height follows from LineCount.
                    Me.Size = _Image.Size
                End If

                Me.Invalidate()

            End If

        End Set
    End Property

    <ComponentModel.DefaultValue(10)> _
    Public Property LineCount() As Integer
        Get
            Return _LineCount
        End Get
        Set(ByVal value As Integer)
            ' Each change restacks the image and resizes the control. For example, with a 10-pixel
            ' top, a 5-pixel middle and an 8-pixel bottom, LineCount 10 gives a height of 68, and
            ' LineCount 0 gives 18.
            _LineCount = value

            '** 描画イメージを作成
            CreateImage()

            '** 描画イメージがある場合
            If Not _Image Is Nothing Then
                Me.Size = _Image.Size
            End If

            Me.Invalidate()

        End Set
    End Property

#End Region

#Region " タイル貼り処理 "

    '***********************************************
    '* タイル貼り処理
    '***********************************************

    Protected Overrides Sub CreateImage()

        ' Replaces the base composition completely, so the base frame, file, ellipse, caption and
        ' tiling steps do not run here. Both UpImageName and ImageName must be non-empty, or
        ' _Image stays Nothing.
        If Not _Image Is Nothing Then
            _Image.Dispose()
        End If

        _Image = Nothing

        Dim imgUp As Bitmap = Nothing
        Dim imgMid As Bitmap = Nothing
        Dim imgBtm As Bitmap = Nothing
        Dim intHeight As Integer

        '** イメージ名があり、上辺の画像名が存在する場合
        If (String.IsNullOrEmpty(_UpImageName) = False AndAlso
            String.IsNullOrEmpty(_ImageName) = False) Then

            '** イメージの再整形
            imgUp = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_UpImageName, My.Resources.Culture), Bitmap))
            ' The middle and bottom parts are found by adding suffixes to ImageName, so the
            ' resource names must follow that pattern.
            imgMid = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_mid", My.Resources.Culture), Bitmap))
            imgBtm = New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_btm", My.Resources.Culture), Bitmap))

            ' Total height is the top height, plus LineCount middle heights, plus the bottom
            ' height. The width comes from the top image alone, so wider middle or bottom parts
            ' are cut off at the right.
            intHeight = CInt(imgUp.Height + imgMid.Height * _LineCount + imgBtm.Height)

            '** 描画イメージ初期化
            _Image = New Bitmap(imgUp.Width, intHeight)

            '** テンプレートイメージにイメージを合わせる
            Using imgGraphic As Graphics = Graphics.FromImage(_Image)

                Dim intTopPos As Integer = 0
                Dim i As Integer

                '** ボタン上部
                imgGraphic.DrawImage(imgUp, 0, intTopPos)
                ' intTopPos tracks the next free row, so each part starts directly below the
                ' previous one.
                intTopPos = intTopPos + imgUp.Height

                '** ボタン中段

                For i = 1 To _LineCount
                    imgGraphic.DrawImage(imgMid, 0, intTopPos)
                    intTopPos = intTopPos + imgMid.Height
                Next

                '** ボタン下部
                imgGraphic.DrawImage(imgBtm, 0, intTopPos)

            End Using

            '** 実態破棄
            imgUp.Dispose()
            imgMid.Dispose()
            imgBtm.Dispose()

        End If

    End Sub

#End Region

End Class

''' <summary>
''' Nine-part control built to its client area. CreateImage loads nine resources named ImageName
''' plus _upper_left through _btm_right, keeps the corners at natural size, repeats the edge pieces
''' along the sides and fills the centre with tiles. OnSizeChanged rebuilds the image on each resize
''' while the form is not minimized.
''' </summary>
Public Class ComYorokuPictureEx
    Inherits PictureBox

#Region " プロパティ定義 "

    '***********************************************
    '* プロパティ定義
    '***********************************************

    '** フレームの画像名
    Private _Image As Bitmap
    Private _FullImage As Bitmap
    Private _FrameImage As String
    Private _FrameSize As Integer
    Private _ImageName As String
    Private _MinimumLocation As Point
    Private _ShowImage As Boolean = True

    <ComponentModel.DefaultValue("")>
    Public Property FrameImage() As String
        Get
            Return _FrameImage
        End Get
        Set(ByVal value As String)

            If _FrameImage <> value Then

                '** フレーム画像設定
                _FrameImage = value

                CreateImage()

                '** 描画イメージがある場合、サイズを合わせる
                If Not _Image Is Nothing Then
                    ' Sets the control's outer Size to the bitmap, which CreateImage built at the
                    ' client size.
                    Me.Size = _Image.Size
                End If

                Me.Invalidate()

            End If

        End Set
    End Property

    <ComponentModel.DefaultValue(2)>
    Public Property FrameSize() As Integer
        Get
            Return _FrameSize
        End Get
        Set(ByVal value As Integer)

            '** フレームサイズ設定
            _FrameSize = value

            CreateImage()

        End Set
    End Property

    <ComponentModel.DefaultValue("")>
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)

            ' Only a changed name triggers a rebuild. The control size is kept, because the bitmap
            ' is built to fit the current client area.
            If _ImageName <> value Then

                Dim isb_UseImage As Boolean = False

                '** イメージ名をクリア
                _ImageName = value

                '** イメージがある場合
                If Not _Image Is Nothing Then
                    isb_UseImage = True
                End If

                '** 描画イメージを作成
                CreateImage()

                Me.Invalidate()

            End If

        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property DrawImage() As Bitmap
        Get
            ' Returns the cached bitmap itself. The next CreateImage, which each resize triggers,
            ' disposes and replaces it.
            Return _Image
        End Get
    End Property

    <ComponentModel.DefaultValue(GetType(Point), "0,0")> _
    Public Property MinimumLocation() As Point
        Get
            Return _MinimumLocation
        End Get
        Set(ByVal value As Point)
            _MinimumLocation = value
        End Set
    End Property

    <ComponentModel.DefaultValue(True)>
    Public Property イメージ表示() As Boolean
        Get
            Return _ShowImage
        End Get
        Set(ByVal value As Boolean)
            _ShowImage = value
        End Set
    End Property

#End Region

    Private _Caption As String
    Private _DisplayPositionX As Integer
    Private _DisplayPositionY As Integer
    Private _FontSize As Single
    Private _CaptionColor As Color

    <ComponentModel.DefaultValue("")>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            ' Caption settings only trigger a rebuild of the nine-part image. This class's
            ' CreateImage draws no caption text.
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(0)>
    Public Property DisplayPositionX() As Integer
        Get
            Return _DisplayPositionX
        End Get
        Set(ByVal value As Integer)
            _DisplayPositionX = value
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(0)>
    Public Property DisplayPositionY() As Integer
        Get
            Return _DisplayPositionY
        End Get
        Set(ByVal value As Integer)
            _DisplayPositionY = value
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(9)>
    Public Property FontSize() As Single
        Get
            Return _FontSize
        End Get
        Set(ByVal value As Single)
            _FontSize = value
            CreateImage()
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Color), "White")>
    Public Property CaptionColor() As Color
        Get
            Return _CaptionColor
        End Get
        Set(ByVal value As Color)
            _CaptionColor = value
            CreateImage()
        End Set
    End Property

#Region " 描画 "

    '***********************************************
    '* 描画処理
    '***********************************************

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)

        If Not Me.DesignMode Then
            If Me.Visible = False Then
                Return
            End If
        End If

        If _Image Is Nothing Then
            MyBase.OnPaint(pe)
        Else
            ' Drawn unscaled, because CreateImage already sized the bitmap to the client area.
            pe.Graphics.DrawImage(_Image, 0, 0)
        End If

    End Sub

#End Region

#Region " サイズ変更 "

    '***********************************************
    '* サイズ変更
    '***********************************************

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)

        '** フォーム非表示の場合処理終了
        If Me.FindForm IsNot Nothing AndAlso
           Me.FindForm.WindowState = FormWindowState.Minimized Then
        Else
            ' The empty Then branch skips the rebuild while the form is minimized. Every other
            ' resize rebuilds the bitmap, so the edges and centre are re-tiled for the new size.
            CreateImage()
        End If

    End Sub

#End Region

#Region " タイル貼り処理 "

    '***********************************************
    '* タイル貼り処理
    '***********************************************

    Private Sub CreateImage()

        If Not _Image Is Nothing Then
            _Image.Dispose()
        End If

        ' _Image stays Nothing when ImageName is empty, so OnPaint falls back to the base
        ' PictureBox.
        _Image = Nothing

        '** イメージ名が存在する場合
        If String.IsNullOrEmpty(_ImageName) = False Then

            '** テンプレートイメージにイメージを合わせる
            Dim imgUpperLeft As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_upper_left", My.Resources.Culture), Bitmap))
            Dim imgUpperMid As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_upper_mid", My.Resources.Culture), Bitmap))
            Dim imgUpperRight As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_upper_right", My.Resources.Culture), Bitmap))
            Dim imgMidLeft As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_mid_left", My.Resources.Culture), Bitmap))
            Dim imgMidMid As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_mid_mid", My.Resources.Culture), Bitmap))
            Dim imgMidRight As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_mid_right", My.Resources.Culture), Bitmap))
            Dim imgBtmLeft As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_btm_left", My.Resources.Culture), Bitmap))
            Dim imgBtmMid As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_btm_mid", My.Resources.Culture), Bitmap))
            Dim imgBtmRight As New Bitmap(CType(My.Resources.ResourceManager.GetObject(_ImageName + "_btm_right", My.Resources.Culture), Bitmap))

            '** 描画イメージの初期化
            _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

            ' The bicubic mode set here affects only scaled draws. The tiling helpers copy pixel
            ' rectangles at 1:1.
            Using imgGraphic As Graphics = Graphics.FromImage(_Image)

                '** 高品質の拡大縮小表示モード
                imgGraphic.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic

                ' Layout comes from the corner sizes. For example, a 200x100 client with 10x10
                ' corners puts the right column at x 190 and the bottom row at y 90, with a centre
                ' 180 wide and 80 high.
                Dim intPositionX_Right As Integer = Me.ClientSize.Width - imgUpperRight.Width
                Dim intPositionY_Bottom As Integer = Me.ClientSize.Height - imgBtmLeft.Height
                Dim intWidth_Mid As Integer = Me.ClientSize.Width - imgUpperLeft.Width - imgUpperRight.Width
                Dim intHeight_Mid As Integer = Me.ClientSize.Height - imgUpperLeft.Height - imgBtmLeft.Height
                Dim intHeight_Bottom As Integer = Me.ClientSize.Height - imgUpperLeft.Height - imgBtmLeft.Height

                '** ボタン上部 左
                imgGraphic.DrawImage(imgUpperLeft, 0, 0)
                imgGraphic.DrawImage(imgUpperRight, intPositionX_Right, 0)
                ' The top edge repeats imgUpperMid between the corners, and the left edge repeats
                ' imgMidLeft between the top and bottom corners.
                TilingX(imgGraphic, imgUpperLeft.Width, 0, intWidth_Mid, imgUpperMid)
                TilingY(imgGraphic, 0, imgUpperLeft.Height, intHeight_Mid, imgMidLeft)
                ' Clips to the centre rectangle, so the last column of centre tiles is cut where
                ' it would overrun the right edge. TilingY already trims each column at the
                ' bottom.
                imgGraphic.SetClip(New Rectangle(imgUpperLeft.Width, imgUpperLeft.Height, intWidth_Mid, intHeight_Mid))
                Dim intMidX As Integer = imgUpperLeft.Width
                ' Each pass fills one full-height column of centre tiles. For example, a 180-wide
                ' centre with 50-wide tiles draws columns at x 10, 60, 110 and 160, and the clip
                ' trims the last.
                Do While intMidX < intPositionX_Right
                    TilingY(imgGraphic, intMidX, imgUpperLeft.Height, intHeight_Mid, imgMidMid)
                    intMidX = intMidX + imgMidMid.Width
                Loop
                ' Removing the clip lets the right edge and the bottom row draw outside the centre
                ' rectangle.
                imgGraphic.ResetClip()
                TilingY(imgGraphic, intPositionX_Right, imgUpperLeft.Height, intHeight_Mid, imgMidRight)

                ' Both bottom corners are placed at intPositionY_Bottom, which is computed from
                ' the height of the bottom-left piece.
                imgGraphic.DrawImage(imgBtmLeft, 0, intPositionY_Bottom)
                imgGraphic.DrawImage(imgBtmRight, intPositionX_Right, intPositionY_Bottom)
                TilingX(imgGraphic, imgUpperLeft.Width, intPositionY_Bottom, intWidth_Mid, imgBtmMid)

                '** 実態破棄
                imgUpperLeft.Dispose()
                imgUpperMid.Dispose()
                imgUpperRight.Dispose()
                imgMidLeft.Dispose()
                imgMidMid.Dispose()
                imgMidRight.Dispose()
                imgBtmLeft.Dispose()
                imgBtmMid.Dispose()
                imgBtmRight.Dispose()

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Repeats objImage to the right from (intX, intY) across intW pixels at 1:1 scale, cropping
    ''' the last piece from the image's left side to the remaining width. For example, intW 25 with
    ''' a 10-wide image draws widths 10, 10 and 5. An intW of zero or less draws nothing.
    ''' </summary>
    Private Sub TilingX(g As Graphics, intX As Integer, intY As Integer, intW As Integer, objImage As Bitmap)

        Do While intW > 0

            Dim rectOutput As Rectangle
            Dim rectInput As Rectangle

            ' An exactly equal width goes to the Else branch, which copies the same full width.
            If intW > objImage.Width Then
                rectOutput = New Rectangle(intX, intY, objImage.Width, objImage.Height)
                rectInput = New Rectangle(0, 0, objImage.Width, objImage.Height)
            Else
                rectOutput = New Rectangle(intX, intY, intW, objImage.Height)
                rectInput = New Rectangle(0, 0, intW, objImage.Height)
            End If

            g.DrawImage(objImage, rectOutput, rectInput, System.Drawing.GraphicsUnit.Pixel)

            '** 画面横位置調整
            intX = intX + objImage.Width
            intW = intW - objImage.Width

        Loop

    End Sub

    ''' <summary>
    ''' Vertical counterpart of TilingX. It repeats objImage downward across intH pixels at the
    ''' image's own width and crops the last piece to the remaining height.
    ''' </summary>
    Private Sub TilingY(g As Graphics, intX As Integer, intY As Integer, intH As Integer, objImage As Bitmap)

        Do While intH > 0

            Dim rectOutput As Rectangle
            Dim rectInput As Rectangle

            If intH > objImage.Height Then
                rectOutput = New Rectangle(intX, intY, objImage.Width, objImage.Height)
                rectInput = New Rectangle(0, 0, objImage.Width, objImage.Height)
            Else
                rectOutput = New Rectangle(intX, intY, objImage.Width, intH)
                rectInput = New Rectangle(0, 0, objImage.Width, intH)
            End If

            g.DrawImage(objImage, rectOutput, rectInput, System.Drawing.GraphicsUnit.Pixel)

            '** 画面縦位置調整
            intY = intY + objImage.Height
            intH = intH - objImage.Height

        Loop

    End Sub

#End Region

#Region " ClearImage "

    '***********************************************
    '** Public Method
    '***********************************************

    Public Sub ClearImage()

        ' Releases the bitmaps but keeps ImageName, so the next resize or setter call recreates
        ' them.
        If Not _Image Is Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If

        If Not _FullImage Is Nothing Then
            _FullImage.Dispose()
            _FullImage = Nothing
        End If

    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Base disposal runs before the bitmaps are released, whatever the disposing flag is.
        MyBase.Dispose(disposing)

        If Not _Image Is Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If

        If Not _FullImage Is Nothing Then
            _FullImage.Dispose()
            _FullImage = Nothing
        End If

    End Sub

#End Region

End Class
