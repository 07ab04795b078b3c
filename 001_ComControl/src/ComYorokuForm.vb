' Turns a form's top-level picture controls into one background bitmap that OnPaint draws, hiding
' the controls themselves. CreateImage builds the bitmap on load and again on each resize, and
' OnPaint draws it at the origin. Loading also fills the $WG and $SG placeholders in labels with
' the maximum grade count from clsGlobal. Showing the form hides the startup and waiting windows.
' Closing disposes the bitmap, asks the known custom controls to clear their images, recursing
' through panels, then forces garbage collection.
Option Strict On
Option Explicit On

Imports ComShare.GL

Public Class ComYorokuForm

#Region "コンストラクタ"

    '----------------------------------------------------------------------------------------------------------
    '   処理概要    :   コンストラクタ
    '   引数        :   
    '   戻り値      :
    '   備考        :
    '----------------------------------------------------------------------------------------------------------
    Public Sub New()

        Me._Image = Nothing

        'ちらつき防止
        Me.DoubleBuffered = True

    End Sub

#End Region

#Region "OnPaint"

    'パネルに設定するイメージ
    Private _Image As Drawing.Bitmap = Nothing

    '--------------------------------------------------------------------------------
    '機能：   OnPaint
    '機能説明: 描画
    '   引数：   e : PaintEventArgs
    ' 戻り値：   なし
    '補足説明：
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        ' The base call raises the Paint event first, so the bitmap drawn afterwards covers
        ' anything Paint handlers drew where it is opaque.
        Call MyBase.OnPaint(e)

        ' Any drawing exception is swallowed so a paint pass never throws.
        Try
            'パネル全体にイメージを貼り付ける
            If Not (Me._Image Is Nothing) Then
                ' Drawn unscaled at the client origin, because CreateImage sizes the bitmap to the
                ' client rectangle.
                e.Graphics.DrawImage(Me._Image, 0, 0)
            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "OnLoad"

    '--------------------------------------------------------------------------------
    '機能：   OnLoad
    '機能説明: 描画
    '   引数：   e : EventArgs
    ' 戻り値：   なし
    '補足説明：
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        ' The bitmap is built before label texts are converted.
        Call MyBase.OnLoad(e)

        'デザインモードの場合、実行されない
        If Me.DesignMode = False Then
            Call CreateImage()
            ' Only labels directly on the form or inside Panel-derived containers are converted,
            ' since the recursion enters no other container type.
            Call ExchangeLabelText(Me.Controls)
        Else
            Exit Sub
        End If

    End Sub

#End Region

#Region "OnShown"

    '--------------------------------------------------------------------------------
    '機能：   OnShown
    '機能説明: 描画
    '   引数：   e : EventArgs
    ' 戻り値：   なし
    '補足説明：
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Sub OnShown(e As EventArgs)
        ' In design mode the base OnShown is skipped too, so the Shown event is not raised there.
        If Me.DesignMode = True Then
            Exit Sub
        End If

        ' The splash window is hidden only once a form is actually on screen, so the user never
        ' sees an empty gap.
        If Not clsGlobal.G_Startup Is Nothing AndAlso _
            clsGlobal.G_Startup.Visible = True Then
            clsGlobal.G_Startup.Visible = False
        End If

        If Not clsGlobal.G_Waiting Is Nothing Then
            clsGlobal.G_Waiting.Visible = False
        End If

        Call MyBase.OnShown(e)
    End Sub
#End Region

#Region "OnFormClosed"

    '--------------------------------------------------------------------------------
    '機能：   OnFormClosed
    '機能説明: イメージの解放
    '   引数：   e : FormClosedEventArgs
    ' 戻り値：   なし
    '補足説明：
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        ' The base call runs first, so FormClosed handlers still see the bitmap and images intact.
        Call MyBase.OnFormClosed(e)

        'Imageの削除
        If Not Me._Image Is Nothing Then
            Me._Image.Dispose()
        End If

        'ImageListの削除
        Dim cnt As Integer
        ' Only top-level controls are checked here; nested ones are reached through the panel
        ' branches, which call the recursive ClearImage.
        For cnt = Me.Controls.Count - 1 To 0 Step -1
            If TypeOf (Me.Controls.Item(cnt)) Is ComYorokuPicture Then
                Dim pic As ComYorokuPicture = CType(Me.Controls.Item(cnt), ComYorokuPicture)
                Call pic.ClearImage()
            ElseIf TypeOf (Me.Controls.Item(cnt)) Is ComYorokuPictureEx Then
                Dim pic As ComYorokuPictureEx = CType(Me.Controls.Item(cnt), ComYorokuPictureEx)
                Call pic.ClearImage()
            ElseIf TypeOf (Me.Controls.Item(cnt)) Is ComYorokuButton Then
                Dim btn As ComYorokuButton = CType(Me.Controls.Item(cnt), ComYorokuButton)
                Call btn.ClearImage()
            ElseIf TypeOf (Me.Controls.Item(cnt)) Is ComYorokuCheckBox Then
                Dim chk As ComYorokuCheckBox = CType(Me.Controls.Item(cnt), ComYorokuCheckBox)
                Call chk.ClearImage()
            ElseIf TypeOf (Me.Controls.Item(cnt)) Is ComYorokuEdit Then
                Dim edt As ComYorokuEdit = CType(Me.Controls.Item(cnt), ComYorokuEdit)
                Call edt.ClearImage()
            ElseIf TypeOf (Me.Controls.Item(cnt)) Is ComYorokuMaskedEdit Then
                Dim edt As ComYorokuMaskedEdit = CType(Me.Controls.Item(cnt), ComYorokuMaskedEdit)
                Call edt.ClearImage()
            ElseIf TypeOf (Me.Controls.Item(cnt)) Is ComYorokuPanel Then
                ' ComYorokuPanel both clears its own image and recurses into its children, while a
                ' plain Panel only recurses.
                Dim Panel As ComYorokuPanel = CType(Me.Controls.Item(cnt), ComYorokuPanel)
                Call Panel.ClearImage()
                Call ClearImage(Me.Controls.Item(cnt).Controls)
            ElseIf TypeOf (Me.Controls.Item(cnt)) Is Panel Then
                Call ClearImage(Me.Controls.Item(cnt).Controls)
            End If
        Next

        '不要な要素を削除
        GC.Collect()
        ' No GC.WaitForFullGCComplete: unregistered it only reports NotApplicable, and Mono throws NotImplementedException.
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Same dispatch as the loop in OnFormClosed, applied to any control collection and recursive
    ''' through panels; derived forms can call it for their own containers.
    ''' </summary>
    Protected Sub ClearImage(ByVal l As Windows.Forms.Control.ControlCollection)
        For Each ct As Windows.Forms.Control In l
            If TypeOf (ct) Is ComYorokuPicture Then
                Dim pic As ComYorokuPicture = CType(ct, ComYorokuPicture)
                Call pic.ClearImage()
            ElseIf TypeOf (ct) Is ComYorokuPictureEx Then
                Dim pic As ComYorokuPictureEx = CType(ct, ComYorokuPictureEx)
                Call pic.ClearImage()
            ElseIf TypeOf (ct) Is ComYorokuButton Then
                Dim btn As ComYorokuButton = CType(ct, ComYorokuButton)
                Call btn.ClearImage()
            ElseIf TypeOf (ct) Is ComYorokuCheckBox Then
                Dim chk As ComYorokuCheckBox = CType(ct, ComYorokuCheckBox)
                Call chk.ClearImage()
            ElseIf TypeOf (ct) Is ComYorokuEdit Then
                Dim edt As ComYorokuEdit = CType(ct, ComYorokuEdit)
                Call edt.ClearImage()
            ElseIf TypeOf (ct) Is ComYorokuMaskedEdit Then
                Dim edt As ComYorokuMaskedEdit = CType(ct, ComYorokuMaskedEdit)
                Call edt.ClearImage()
            ElseIf TypeOf (ct) Is ComYorokuPanel Then
                Dim Panel As ComYorokuPanel = CType(ct, ComYorokuPanel)
                Call Panel.ClearImage()
                Call ClearImage(ct.Controls)
            ElseIf TypeOf (ct) Is Panel Then
                Call ClearImage(ct.Controls)
            End If
        Next
    End Sub

#End Region

#Region "OnSizeChanged"

    '--------------------------------------------------------------------------------
    '機能：   OnSizeChanged
    '機能説明: 描画
    '   引数：   e : EventArgs
    ' 戻り値：   なし
    '補足説明：
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Sub OnSizeChanged(e As System.EventArgs)
        Call MyBase.OnSizeChanged(e)

        ' A minimized form has a 0x0 client area, and a Bitmap cannot be created with zero width
        ' or height, so rebuilding is skipped until it is restored.
        If Me.WindowState = FormWindowState.Minimized OrElse Me.DesignMode = True Then
            Exit Sub
        End If

        ' The bitmap must match the new client size, and Invalidate forces a repaint with it.
        Call CreateImage()
        Call Me.Invalidate()


    End Sub

#End Region

#Region "CreateImage"

    '--------------------------------------------------------------------------------
    '機能：   CreateImage
    '機能説明: イメージの作成
    '   引数：   
    ' 戻り値：   なし
    '補足説明：
    '   備考：
    '--------------------------------------------------------------------------------
    Public Sub CreateImage()
        ' Becomes True once at least one picture has been drawn into the bitmap.
        Dim fNoDraw As Boolean = False

        If Not Me._Image Is Nothing Then
            Me._Image.Dispose()
        End If
        ' A zero client width or height makes this constructor throw, so callers must avoid
        ' building the image for an empty client area.
        Me._Image = New Drawing.Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)

        Using g As Drawing.Graphics = Drawing.Graphics.FromImage(Me._Image)

            'フォーム全体を背景色で塗りつぶす
            Using br As New Drawing.SolidBrush(Me.BackColor)
                ' Filling with BackColor makes the bitmap opaque, so it stands in for the form
                ' background wherever no picture is drawn.
                g.FillRectangle(br, Me.ClientRectangle)
            End Using

            Dim cnt As Integer
            ' Controls at higher indexes lie lower in the z-order, so walking from the last index
            ' to 0 paints back to front and the topmost picture ends up on top.
            For cnt = Me.Controls.Count - 1 To 0 Step -1

                '画像が設定してある場合とそれ以外の場合で処理を分ける
                '画像が設定してある場合
                If TypeOf (Me.Controls.Item(cnt)) Is ComYorokuPicture Then
                    Dim pic As ComYorokuPicture = CType(Me.Controls.Item(cnt), ComYorokuPicture)
                    ' The picture is drawn at its Location, which is in form client coordinates
                    ' because only top-level controls are visited.
                    If pic.イメージ表示 = True Then
                        g.DrawImage(pic.DrawImage, pic.Location)
                        pic.Visible = False
                        fNoDraw = True
                    End If
                    ' The control is hidden whether or not its image was drawn, so a picture with
                    ' イメージ表示 False disappears entirely.
                    pic.Visible = False
                ElseIf TypeOf (Me.Controls.Item(cnt)) Is ComYorokuPictureEx Then
                    Dim pic As ComYorokuPictureEx = CType(Me.Controls.Item(cnt), ComYorokuPictureEx)
                    If pic.イメージ表示 = True Then
                        g.DrawImage(pic.DrawImage, pic.Location)
                        pic.Visible = False
                        fNoDraw = True
                    End If
                    pic.Visible = False
                End If

            Next

        End Using

        ' With no picture drawn the bitmap is dropped, leaving OnPaint nothing to draw and the
        ' plain form background in view.
        If fNoDraw = False Then
            Me._Image.Dispose()
            Me._Image = Nothing
        End If

    End Sub
#End Region

#Region "ExchangeLabelText $WG・$SGを学年人数に変換"

    '--------------------------------------------------------------------------------
    '機能：   ExchangeLabelText
    '機能説明: ラベルテキストに入っている$WG・$SGを学年人数へ変換
    '   引数：   
    ' 戻り値：   なし
    '補足説明：
    ' 備考：
    '--------------------------------------------------------------------------------
    Private Sub ExchangeLabelText(ByVal l As Windows.Forms.Control.ControlCollection)
        For Each ct As Windows.Forms.Control In l
            If TypeOf (ct) Is Windows.Forms.Label Then
                Dim L1 As Windows.Forms.Label = CType(ct, Windows.Forms.Label)
                ' With G_MaxGakunen = 6, "第$WG学年" becomes "第６学年" via the full-width StrConv and
                ' "$SG年" becomes "6年"; labels with neither marker are left untouched.
                If L1.Text.IndexOf("$WG") <> -1 OrElse L1.Text.IndexOf("$SG") <> -1 Then L1.Text = L1.Text.Replace("$WG", StrConv(clsGlobal.G_MaxGakunen.ToString, vbWide)).Replace("$SG", clsGlobal.G_MaxGakunen.ToString)
            ElseIf TypeOf (ct) Is Windows.Forms.Panel Then
                Call ExchangeLabelText(ct.Controls)
            End If
        Next

    End Sub

#End Region

End Class
