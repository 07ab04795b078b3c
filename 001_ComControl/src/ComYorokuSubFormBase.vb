' Draws a rounded form with a title band into an off-screen bitmap, and OnPaint copies that bitmap
' to the screen. The drawing has a white outer shape, a green title band with an optional resource
' icon and title text, and a pale body. Every appearance setter, each resize and each font change
' rebuilds the bitmap through CreateImage, and ImageUpdateMode can suspend this. Pressing in the
' title band and dragging moves the form. Helpers stack the visible child controls vertically,
' line up buttons in the title band or centred along the bottom, and show the form modally over a
' dimmed backdrop.
Option Strict On

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Public Class ComYorokuSubFormBase

    ''' <summary>
    ''' Off-screen bitmap at client size. It is disposed and replaced on resize and disposed and
    ''' cleared on close.
    ''' </summary>
    Private _Image As Image = Nothing
    Protected _TitleForeColor As Color = Color.White
    Protected _TitleSring As String = "タイトル"
    Protected _Radius As Integer = 10
    Protected _TitleHeight As Integer = 58
    Protected _IconImage As String = ""
    Protected _BorderWidth As Integer = 2
    ''' <summary>
    ''' While False, CreateImage and OnSizeChanged return at once, so the old bitmap stays at its
    ''' old size.
    ''' </summary>
    Protected _ImageUpdateMode As Boolean = True

    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        Call Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.DoubleBuffered = True
        Me.Font = New Font("メイリオ", 13.0!, FontStyle.Bold)

        ''フォームの描画に使うイメージオブジェクトを作成
        _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        ' Draws the first frame so the first OnPaint has content.
        CreateImage()

    End Sub
    <DefaultValue(GetType(Color), "White")> _
    Public Property TitleForeColor() As Color
        Get
            Return _TitleForeColor
        End Get
        Set(ByVal value As Color)
            _TitleForeColor = value
            CreateImage()
        End Set
    End Property

    <DefaultValue("タイトル")> _
    Public Property TitleString() As String
        Get
            Return _TitleSring
        End Get
        Set(ByVal value As String)
            _TitleSring = value
            ' Keeps the window Text the same as the drawn title.
            Me.Text = value
            CreateImage()
        End Set
    End Property

    <DefaultValue(10)> _
    Public Property Radius() As Integer
        Get
            Return _Radius
        End Get
        Set(ByVal value As Integer)
            _Radius = value
            CreateImage()
        End Set
    End Property

    <DefaultValue(58)> _
    Public Property TitleHeight() As Integer
        Get
            Return _TitleHeight
        End Get
        Set(ByVal value As Integer)
            ' While an icon name is set, the value given here is ignored and the height follows
            ' the icon instead.
            If String.IsNullOrEmpty(_IconImage) = True Then _TitleHeight = value
            CreateImage()
        End Set
    End Property

    <DefaultValue("")> _
    Public Property IconImage() As String
        Get
            Return _IconImage
        End Get
        Set(ByVal value As String)
            _IconImage = value
            ' Looks up the bitmap by name in the project resources. If the name is not found, b is
            ' Nothing and the height is kept; an icon 50 px tall gives a height of 58.
            Dim b As Bitmap = CType(My.Resources.ResourceManager.GetObject(_IconImage, My.Resources.Culture), Bitmap)
            If b IsNot Nothing Then _TitleHeight = b.Height + 8
            CreateImage()
        End Set
    End Property

    <DefaultValue(2)> _
    Public Property BorderWidth() As Integer
        Get
            Return _BorderWidth
        End Get
        Set(ByVal value As Integer)
            _BorderWidth = value
            CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' Image更新を行うかを指定します
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(True), Browsable(False)> _
    Public Property ImageUpdateMode() As Boolean
        Get
            Return _ImageUpdateMode
        End Get
        Set(value As Boolean)
            ' Setting this to True does not redraw; the next setter, resize or CreateImage call
            ' does.
            _ImageUpdateMode = value
        End Set
    End Property


    Protected Overrides ReadOnly Property CreateParams() As Windows.Forms.CreateParams
        Get
            Dim prms As CreateParams = MyBase.CreateParams
            Return prms
        End Get
    End Property


    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' Calls the base first so Load handlers run before the label placeholders are replaced.
        MyBase.OnLoad(e)
        ' Label の文字列の中で置換コードがあるものを処理する
        ExchangeLabelText(Me.Controls)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        Me.ShowIcon = True
    End Sub

    ''' <summary>
    ''' Walks labels in the collection and recurses only into Panels, so labels inside other
    ''' containers are left as they are. "$WG" becomes the full-width digits of G_MaxGakunen and
    ''' "$SG" the plain digits; for example, 6 gives "６" and "6".
    ''' </summary>
    Private Sub ExchangeLabelText(ByVal l As Control.ControlCollection)

        For Each c As Control In l
            If TypeOf c Is Label Then
                Dim lbl As Label = CType(c, Label)
                '置換コードが存在するか
                If lbl.Text.IndexOf("$WG") > -1 OrElse lbl.Text.IndexOf("$SG") > -1 Then
                    lbl.Text = lbl.Text.Replace("$WG", StrConv(ComShare.GL.clsGlobal.G_MaxGakunen.ToString, VbStrConv.Wide)) _
                                      .Replace("$SG", ComShare.GL.clsGlobal.G_MaxGakunen.ToString)
                End If
            ElseIf TypeOf c Is Panel Then
                ' パネルの Control を処理する 
                ExchangeLabelText(c.Controls)
            End If
        Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' The bitmap is Nothing after OnClosed, so it is rebuilt here, and painting is skipped if
        ' it is still missing.
        If _Image Is Nothing Then
            CreateImage()
            If _Image Is Nothing Then Exit Sub
        End If

        ' AutoScrollPosition is zero or negative when the form is scrolled, so the bitmap moves
        ' with the content.
        e.Graphics.DrawImage(_Image, Me.AutoScrollPosition.X, Me.AutoScrollPosition.Y)
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        ' While suspended, the existing bitmap is kept and painted at its old size.
        If _ImageUpdateMode = False Then Exit Sub

        If _Image IsNot Nothing Then
            _Image.Dispose()
        End If

        _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        Me.CreateImage()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        CreateImage()
    End Sub

    Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
        MyBase.OnBackColorChanged(e)
        If _Image IsNot Nothing Then
            CreateImage()
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
        '描画に使ったメモリを開放する
        If _Image IsNot Nothing Then
            _Image.Dispose()
            ' Clearing the field makes any later OnPaint or CreateImage build a new bitmap
            ' instead of using a disposed one.
            _Image = Nothing
        End If
        ' Forces a full collection and waits for finalizers once the bitmap is released.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Outer rounded rectangle over the whole client area. The arcs run clockwise from the top-left
    ''' corner (180, 270, 0 and 90 degrees). With a radius of 10, the top-left arc box is
    ''' (0,0,20,20).
    ''' </summary>
    Private Function GetFormPath() As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath()
        'describe path
        path.StartFigure()
        path.AddArc(Me.ClientRectangle.Left, Me.ClientRectangle.Top, _Radius * 2, _Radius * 2, 180, 90)
        path.AddLine(Me.ClientRectangle.Left + _Radius, Me.ClientRectangle.Top, Me.ClientRectangle.Right - _Radius, Me.ClientRectangle.Top)
        path.AddArc(Me.ClientRectangle.Right - _Radius * 2, Me.ClientRectangle.Top, _Radius * 2, _Radius * 2, 270, 90)
        path.AddLine(Me.ClientRectangle.Right, Me.ClientRectangle.Top + _Radius, Me.ClientRectangle.Right, Me.ClientRectangle.Bottom - _Radius)
        path.AddArc(Me.ClientRectangle.Right - _Radius * 2, Me.ClientRectangle.Bottom - _Radius * 2, _Radius * 2, _Radius * 2, 0, 90)
        path.AddLine(Me.ClientRectangle.Right - _Radius, Me.ClientRectangle.Bottom, Me.ClientRectangle.Left + _Radius, Me.ClientRectangle.Bottom)
        path.AddArc(Me.ClientRectangle.Left, Me.ClientRectangle.Bottom - _Radius * 2, _Radius * 2, _Radius * 2, 90, 90)
        path.AddLine(Me.ClientRectangle.Left, Me.ClientRectangle.Bottom - _Radius, Me.ClientRectangle.Left, Me.ClientRectangle.Top + _Radius)
        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' Body area below the title band, inset by BorderWidth, with square top corners and bottom
    ''' corners rounded by Radius minus BorderWidth. With the defaults 10 and 2, the inner radius is
    ''' 8 and the top edge is at 2+58=60.
    ''' </summary>
    Private Function GetBasePath() As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath()
        'describe path
        path.StartFigure()
        Dim rect As New Rectangle(Me.ClientRectangle.Left + _BorderWidth, Me.ClientRectangle.Top + _BorderWidth, Me.ClientRectangle.Width - 2 * _BorderWidth, Me.ClientRectangle.Height - 2 * _BorderWidth)
        Dim innerRadius As Integer = _Radius - _BorderWidth
        path.AddLine(rect.Left, rect.Top + _TitleHeight, rect.Right, rect.Top + _TitleHeight)
        path.AddLine(rect.Right, rect.Top + _TitleHeight, rect.Right, rect.Bottom - innerRadius)
        path.AddArc(rect.Right - innerRadius * 2, rect.Bottom - innerRadius * 2, innerRadius * 2, innerRadius * 2, 0, 90)
        path.AddLine(rect.Right - innerRadius, rect.Bottom, rect.Left + innerRadius, rect.Bottom)
        path.AddArc(rect.Left, rect.Bottom - innerRadius * 2, innerRadius * 2, innerRadius * 2, 90, 90)
        path.AddLine(rect.Left, rect.Bottom - innerRadius, rect.Left, rect.Top + _TitleHeight)
        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' Title band with rounded top corners and a straight bottom edge at the same y as the top of
    ''' GetBasePath, so the two fills meet with no gap.
    ''' </summary>
    Private Function GetTitlePath() As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath()
        'describe path
        path.StartFigure()
        Dim rect As New Rectangle(Me.ClientRectangle.Left + _BorderWidth, Me.ClientRectangle.Top + _BorderWidth, Me.ClientRectangle.Width - 2 * _BorderWidth, Me.ClientRectangle.Height - 2 * _BorderWidth)
        Dim innerRadius As Integer = _Radius - _BorderWidth
        path.AddArc(rect.Left, rect.Top, innerRadius * 2, innerRadius * 2, 180, 90)
        path.AddLine(rect.Left + innerRadius, rect.Top, rect.Right - innerRadius, rect.Top)
        path.AddArc(rect.Right - innerRadius * 2, rect.Top, innerRadius * 2, innerRadius * 2, 270, 90)
        path.AddLine(rect.Right, rect.Top + innerRadius, rect.Right, rect.Top + _TitleHeight)
        path.AddLine(rect.Right, rect.Top + _TitleHeight, rect.Left, rect.Top + _TitleHeight)
        path.AddLine(rect.Left, rect.Top + _TitleHeight, rect.Left, rect.Top + innerRadius)

        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' 0 aligns the title to the left with a full-width space in front; any other value centres it.
    ''' </summary>
    Private _TitlePosition As Integer = 0
    <DefaultValue(0)> _
    Public Property TitlePosition() As Integer
        Get
            Return _TitlePosition
        End Get
        Set(ByVal value As Integer)
            _TitlePosition = value
            CreateImage()
        End Set
    End Property

    Protected Sub CreateImage()
        ' CreateImage paints into _Image, creating it at the client size if it is missing. The
        ' constructor creates it before calling here, and OnSizeChanged replaces it first. While
        ' ImageUpdateMode is False, nothing is redrawn.
        If _ImageUpdateMode = False Then Exit Sub
        ' Rebuilds the bitmap here when OnClosed has cleared it.
        If _Image Is Nothing Then _Image = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        Dim txtColor As Color = Color.FromArgb(82, 164, 126)
        Using gr As Graphics = Graphics.FromImage(_Image)
            With gr
                ' The whole bitmap is first filled with the TransparencyKey colour, so the corners
                ' outside the rounded outline take that colour.
                Using keyBrush As New SolidBrush(Me.TransparencyKey)
                    .FillRectangle(keyBrush, Me.ClientRectangle)
                End Using
                ' Order matters: white outer shape first, then the title and body paths inside it.
                ' The white left showing forms a border BorderWidth wide.
                Using path As Drawing2D.GraphicsPath = GetFormPath(), b1 As New SolidBrush(Color.White)
                    .FillPath(b1, path)
                End Using
                Using p2 As Drawing2D.GraphicsPath = GetTitlePath(), b2 As New SolidBrush(Color.FromArgb(82, 164, 126))
                    .FillPath(b2, p2)
                End Using
                Using p As Drawing2D.GraphicsPath = GetBasePath(), b3 As New SolidBrush(Color.FromArgb(231, 236, 230))
                    .FillPath(b3, p)
                End Using

                Dim y As Integer = _BorderWidth
                Dim Height As Integer = _TitleHeight
                Dim imgWidth As Integer = Me.ClientSize.Width - 2 * _BorderWidth
                Dim h As Integer = Me.ClientSize.Height - _TitleHeight - _BorderWidth
                ' Left edge of the title text, which is the border width when there is no icon.
                Dim S As Integer = _BorderWidth
                If String.IsNullOrEmpty(_IconImage) = False Then
                    Dim iconBitmap As Bitmap = CType(My.Resources.ResourceManager.GetObject(_IconImage, My.Resources.Culture), Bitmap)
                    If iconBitmap IsNot Nothing Then
                        ' The icon is drawn at (16,4) and the text starts 30 px past the icon's
                        ' width; a 40 px icon puts the text at x=70.
                        .DrawImage(iconBitmap, 16, 4)
                        S = iconBitmap.Width + 30
                        iconBitmap.Dispose()
                    End If
                End If

                h = CInt(Math.Ceiling(Me.Font.GetHeight))

                ' The text box starts 4 px below the border, is TitleHeight tall, and takes its
                ' width from the outer form Size.
                Dim Title_rc As New Rectangle(S, _BorderWidth + 4, Me.Size.Width - S - _BorderWidth, _TitleHeight)
                Dim sf As New StringFormat
                If _TitlePosition = 0 Then
                    sf.Alignment = StringAlignment.Near
                    sf.LineAlignment = StringAlignment.Center
                Else
                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center
                End If
                Using titleFont As New Font("メイリオ", 18.0!, FontStyle.Bold), titleBrush As New SolidBrush(_TitleForeColor)
                    If _TitlePosition = 0 Then
                        ' The full-width space indents the left-aligned title.
                        .DrawString("　" & _TitleSring, titleFont, titleBrush, Title_rc, sf)
                    Else
                        .DrawString(_TitleSring, titleFont, titleBrush, Title_rc, sf)
                    End If
                End Using
                sf.Dispose()

            End With
        End Using

        ' Invalidate makes OnPaint copy the new bitmap.
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' Drag state: the flag is set by a press in the title band and cleared on release, and
    ''' _DownPoint holds the last cursor position in screen coordinates.
    ''' </summary>
    Private _DownFlag As Boolean = False
    Private _DownPoint As Point

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Presses below the title band return before the base call, so the MouseDown event is not
        ' raised for them.
        If e.Location.Y > _TitleHeight Then Exit Sub

        _DownFlag = True
        ' Screen coordinates are used because the form moves under the cursor, so client
        ' coordinates would barely change.
        _DownPoint = Me.PointToScreen(e.Location)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' MyBase.OnMouseMove is never called here, so the form's MouseMove event is not raised.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        '左クリックされていないときは、調べない
        If _DownFlag = False Then
            Return
        End If


        'マウスのあった位置を調べる
        Dim mp As Point = Me.PointToScreen(e.Location)
        'マウスが動いていなかったときは、処理しない
        If _DownPoint.X = mp.X AndAlso _DownPoint.Y = mp.Y Then
            Return
        End If

        ' Moves by the cursor's change in position; from (500,300) to (510,295), the form moves by
        ' +10 and −5.
        Me.Location = New Point(Me.Location.X + (mp.X - _DownPoint.X), Me.Location.Y + (mp.Y - _DownPoint.Y))
        '最後の位置を保持する
        _DownPoint = mp
    End Sub


    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Any button release ends the drag.
        _DownFlag = False
        MyBase.OnMouseUp(e)
    End Sub


    Private _ArrangeValue As Integer = 0
    <DefaultValue(0)> _
    Public Property ArrangeValue() As Integer
        Get
            Return _ArrangeValue
        End Get
        Set(value As Integer)

            ' The setter lays out the children; value is the vertical gap in pixels and stacking
            ' starts at TitleHeight.
            Dim h As Integer = Me.TitleHeight
            Dim maxWidth As Integer = 0

            ' Only visible controls are stacked.
            Dim cont As New List(Of Control)
            For i As Integer = 0 To Me.Controls.Count - 1
                If Me.Controls(i).Visible = True Then
                    cont.Add(Me.Controls(i))
                End If
            Next i

            ''    P_Address  , P_Address_Label , P_Tel , P_Tel_Label , P_Fax , P_Fax_Label 
            ''を
            ''     P_Address , P_Tel ,P_Fax  , P_Address_Label , P_Tel_Label , P_Fax_Label 
            ''並び替える
            For i As Integer = 0 To cont.Count - 1
                ' Exchange sort so that controls with a higher child index come first; indices 2,
                ' 0 and 1 end up in the order 2, 1, 0.
                For i2 As Integer = i + 1 To cont.Count - 1
                    Dim cc As Control = cont(i)
                    Dim cc2 As Control = cont(i2)
                    If Me.Controls.GetChildIndex(cc) < Me.Controls.GetChildIndex(cc2) Then
                        cont(i) = cc2
                        cont(i2) = cc
                    End If
                Next i2
            Next

            For i As Integer = 0 To cont.Count - 1
                If cont(i).Width > maxWidth Then maxWidth = cont(i).Width
                ' Each control goes at x=BorderWidth, y=h.
                cont(i).Location = New System.Drawing.Point(Me.BorderWidth, h)
                ' With TitleHeight 58, a gap of 5 and heights 30 and 40, the tops are 58 and 93,
                ' and h ends at 133.
                h = h + value + cont(i).Height
            Next i

            ' Subtracting value drops the trailing gap; the example above gives a height of
            ' 133−5+2=130 with BorderWidth 2.
            Me.Size = New System.Drawing.Size(maxWidth + ((Me.BorderWidth * 2)), (h - value) + Me.BorderWidth)

            ' Every control, including hidden ones, is widened to maxWidth.
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                Me.Controls(i).Size = New Size(maxWidth, Me.Controls(i).Height)
            Next i

            '一旦画面の大きさを膨張させてから、リサイズする
            ResizePanel()
        End Set
    End Property

    ''' <summary>
    ''' パネル拡張
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub ResizePanel()

    End Sub

    Public Overloads Function ShowDialog(prmForm As Form) As DialogResult
        ' With no owner, this falls back to a plain modal dialog.
        If prmForm Is Nothing Then Return MyBase.ShowDialog()

        ' The backdrop covers the owner at half opacity, is owned by prmForm and becomes the owner
        ' of this dialog. Using disposes it when ShowDialog returns.
        Using dummyForm As New ComBlackForm
            dummyForm.Location = prmForm.Location
            ' The client size is set to the owner's outer size so the whole window is covered.
            dummyForm.ClientSize = prmForm.Size
            dummyForm.Opacity = 0.5
            dummyForm.Show(prmForm)
            Return MyBase.ShowDialog(dummyForm)
        End Using
    End Function

    Public Sub ArrangeButton(ParamArray b() As ComYorokuButton)
        ' Places buttons right to left from the client width minus Radius minus 10, with 10 px
        ' between them. With width 400 and Radius 10, an 80 px button gets Left 300 and the next
        ' edge is 290.
        Dim iLeft As Integer = Me.ClientSize.Width - _Radius - 10
        For i As Integer = 0 To b.Length - 1
            b(i).Left = iLeft - b(i).Width
            ' Centres each button in the title band, shifted 2 px down; TitleHeight 58 and height
            ' 30 give Top 16.
            b(i).Top = CInt(_TitleHeight / 2 - b(i).Height / 2 + 2) '2は下枠を補正している
            iLeft = iLeft - (b(i).Width + 10)
        Next
    End Sub

    ''' <summary>
    ''' Centres the buttons horizontally with 20 px gaps. Widths 100 and 100 in a 400 px client give
    ''' a total of 220 and Left values 90 and 210.
    ''' </summary>
    Public Sub ArrangeButtonBottom(ParamArray b() As ComYorokuButton)

        Dim totalSize As Integer = 0
        For i As Integer = 0 To b.Length - 1
            totalSize += b(i).Width
        Next
        totalSize += (b.Length - 1) * (10 + 10)

        Dim x As Integer = CInt(Me.ClientSize.Width / 2 - totalSize / 2)
        For i As Integer = 0 To b.Length - 1
            b(i).Left = x
            x += b(i).Width + (10 + 10)
        Next

    End Sub

End Class
