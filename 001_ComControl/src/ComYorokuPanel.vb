' A panel that paints a rounded, filled background from a cached bitmap. It renders that bitmap at
' twice the client size and scales it down when painting, which smooths the curved edges. The size
' and FillColor trigger a rebuild, and OnPaint only blits the cache.
Imports System.ComponentModel

''' <summary>
''' The corner radius here is fixed at 4 and has no public setter, so only FillColor and size change
''' the drawing.
''' </summary>
Public Class ComYorokuPanel
    Inherits Panel

    '描画用のイメージ
    Dim _Image As Bitmap = Nothing
    'コントロールの角の丸みを表す値
    Dim _Radius As Integer = 4
    '塗りつぶしの色
    Dim _FillColor As Color = Color.FromArgb(240, 234, 222)

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New()
        Me.DoubleBuffered = True
    End Sub
#End Region

#Region "プロパティ"
    <DefaultValue(GetType(Color), "240,234,222")>
    Public Property FillColor() As Color
        Get
            Return _FillColor
        End Get
        Set(value As Color)
            _FillColor = value
            'イメージを新規作成する
            CreateImage()
            Me.Invalidate()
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
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        ' The double-size bitmap is drawn into the client area with bicubic interpolation,
        ' averaging the edge pixels into a smoother curve.
        e.Graphics.DrawImage(_Image, 0, 0, Me.ClientSize.Width, Me.ClientSize.Height)
    End Sub

    'サイズ変更
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        ' A new size needs a new bitmap at twice the new dimensions.
        MyBase.OnSizeChanged(e)
        'イメージを新規作成する
        CreateImage()
        'コントロール再描画
        Me.Invalidate()
    End Sub
#End Region

#Region "イメージ作成"
    ''' <summary>
    ''' Skips work when either dimension is zero, since a bitmap cannot be created with zero size;
    ''' the old image is then kept.
    ''' </summary>
    Private Sub CreateImage()
        '描画内容が不正な場合は実行しない
        If Me.ClientSize.Width = 0 OrElse Me.ClientSize.Height = 0 Then
            Exit Sub
        End If

        '背景を描画する
        If _Image Is Nothing = False Then
            _Image.Dispose
        End If
        ' Everything is drawn at double scale. For example, a 100x50 client gives a 200x100 bitmap
        ' with the radius doubled from 4 to 8.
        _Image = New Bitmap(Me.ClientSize.Width*2, Me.ClientSize.Height*2)
        Dim g As Graphics = Graphics.FromImage(_Image)
        Try
            g.FillRectangle(Brushes.Black, New Rectangle(0, 0, _Image.Width, _Image.Height))

            '内側を塗る
            Dim background As Drawing2D.GraphicsPath = ComGraphics.GetControlPath(New Rectangle(0, 0, _Image.Width, _Image.Height), _Radius * 2, 0, False, False)
            ' Filling and outlining with the same color covers the path edge fully. The black
            ' outside the rounded path is then made transparent, so a pure black FillColor would
            ' vanish too.
            Using fillBrush As New SolidBrush(_FillColor)
                g.FillPath(fillBrush, background)
            End Using
            Using edgePen As New Pen(_FillColor, 1)
                g.DrawPath(edgePen, background)
            End Using

        Finally
            If g Is Nothing = False Then
                g.Dispose()
            End If
        End Try

        '不要な背景部分を透過にする
        _Image.MakeTransparent(Color.Black)

    End Sub
#End Region

#Region "描画データのクリア"
    ''' <summary>
    ''' コントロールイメージのクリア
    ''' </summary>
    Public Sub ClearImage()
        ' Drops the cached bitmap; the next paint rebuilds it.
        If _Image IsNot Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If
    End Sub
#End Region

End Class
