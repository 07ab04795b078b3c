<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuFormW
    Inherits ComYorokuFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnStart = New ComControl.ComYorokuButton()
        Me.btnPrev = New ComControl.ComYorokuButton()
        Me.btnSkip = New ComControl.ComYorokuButton()
        Me.btnNext = New ComControl.ComYorokuButton()
        Me.btnStop = New ComControl.ComYorokuButton()
        Me.picCurrent2 = New ComControl.ComYorokuPicture()
        Me.picCurrent1 = New ComControl.ComYorokuPicture()
        Me.picStepGage2 = New ComControl.ComYorokuPicture()
        Me.picStep23 = New ComControl.ComYorokuPicture()
        Me.picStep22 = New ComControl.ComYorokuPicture()
        Me.picStep21 = New ComControl.ComYorokuPicture()
        Me.picFinish23 = New ComControl.ComYorokuPicture()
        Me.picFinish22 = New ComControl.ComYorokuPicture()
        Me.picFinish21 = New ComControl.ComYorokuPicture()
        Me.picStepGage1 = New ComControl.ComYorokuPicture()
        Me.picStep17 = New ComControl.ComYorokuPicture()
        Me.picStep16 = New ComControl.ComYorokuPicture()
        Me.picStep15 = New ComControl.ComYorokuPicture()
        Me.picStep14 = New ComControl.ComYorokuPicture()
        Me.picStep13 = New ComControl.ComYorokuPicture()
        Me.picStep12 = New ComControl.ComYorokuPicture()
        Me.picStep11 = New ComControl.ComYorokuPicture()
        Me.picFinish17 = New ComControl.ComYorokuPicture()
        Me.picFinish16 = New ComControl.ComYorokuPicture()
        Me.picFinish15 = New ComControl.ComYorokuPicture()
        Me.picFinish14 = New ComControl.ComYorokuPicture()
        Me.picFinish13 = New ComControl.ComYorokuPicture()
        Me.picFinish12 = New ComControl.ComYorokuPicture()
        Me.picFinish11 = New ComControl.ComYorokuPicture()
        Me.picBorder = New ComControl.ComYorokuPictureBorder()
        CType(Me.picCurrent2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCurrent1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStepGage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStepGage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStep11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFinish11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(0, 41)
        Me.lblTitle.Text = ""
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Transparent
        Me.btnStart.CaptionOffsetY = 4
        Me.btnStart.CaptionPosition = -1
        Me.btnStart.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.White
        Me.btnStart.HoverImageName = "btn_l_p_start_hover"
        Me.btnStart.Location = New System.Drawing.Point(495, 581)
        Me.btnStart.Margin = New System.Windows.Forms.Padding(6)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.NormalImageName = "btn_l_p_start_nml"
        Me.btnStart.PushedImageName = "btn_l_p_start_press"
        Me.btnStart.Size = New System.Drawing.Size(180, 43)
        Me.btnStart.TabIndex = 92
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.Transparent
        Me.btnPrev.CaptionOffsetY = 4
        Me.btnPrev.CaptionPosition = -1
        Me.btnPrev.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrev.ForeColor = System.Drawing.Color.White
        Me.btnPrev.HoverImageName = "btn_l_g_back_hover"
        Me.btnPrev.Location = New System.Drawing.Point(202, 581)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(6)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.NormalImageName = "btn_l_g_back_nml"
        Me.btnPrev.PushedImageName = "btn_l_g_back_press"
        Me.btnPrev.Size = New System.Drawing.Size(150, 43)
        Me.btnPrev.TabIndex = 91
        Me.btnPrev.Visible = False
        '
        'btnSkip
        '
        Me.btnSkip.BackColor = System.Drawing.Color.Transparent
        Me.btnSkip.CaptionOffsetY = 4
        Me.btnSkip.CaptionPosition = -1
        Me.btnSkip.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSkip.ForeColor = System.Drawing.Color.White
        Me.btnSkip.HoverImageName = "btn_l_p_skip_hover"
        Me.btnSkip.Location = New System.Drawing.Point(702, 581)
        Me.btnSkip.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.btnSkip.Name = "btnSkip"
        Me.btnSkip.NormalImageName = "btn_l_p_skip_nml"
        Me.btnSkip.PushedImageName = "btn_l_p_skip_press"
        Me.btnSkip.Size = New System.Drawing.Size(240, 43)
        Me.btnSkip.TabIndex = 93
        Me.btnSkip.Visible = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.CaptionOffsetY = 4
        Me.btnNext.CaptionPosition = -1
        Me.btnNext.DisableImageName = "btn_l_p_next_inact"
        Me.btnNext.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.HoverImageName = "btn_l_p_next_hover"
        Me.btnNext.Location = New System.Drawing.Point(794, 581)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(6)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.NormalImageName = "btn_l_p_next_nml"
        Me.btnNext.PushedImageName = "btn_l_p_next_press"
        Me.btnNext.Size = New System.Drawing.Size(150, 43)
        Me.btnNext.TabIndex = 93
        Me.btnNext.Visible = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.Transparent
        Me.btnStop.CaptionOffsetY = 4
        Me.btnStop.CaptionPosition = -1
        Me.btnStop.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnStop.ForeColor = System.Drawing.Color.White
        Me.btnStop.HoverImageName = "btn_s_p_suspend_hover"
        Me.btnStop.Location = New System.Drawing.Point(821, 123)
        Me.btnStop.Margin = New System.Windows.Forms.Padding(4)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.NormalImageName = "btn_s_p_suspend_nml"
        Me.btnStop.PushedImageName = "btn_s_p_suspend_press"
        Me.btnStop.Size = New System.Drawing.Size(131, 23)
        Me.btnStop.TabIndex = 99
        Me.btnStop.Visible = False
        '
        'picCurrent2
        '
        Me.picCurrent2.BackColor = System.Drawing.Color.Transparent
        Me.picCurrent2.FontSize = 9.0!
        Me.picCurrent2.ImageName = "icon_step_current"
        Me.picCurrent2.Location = New System.Drawing.Point(202, 79)
        Me.picCurrent2.Name = "picCurrent2"
        Me.picCurrent2.Size = New System.Drawing.Size(30, 30)
        Me.picCurrent2.TabIndex = 235
        Me.picCurrent2.TabStop = False
        Me.picCurrent2.イメージ表示 = False
        '
        'picCurrent1
        '
        Me.picCurrent1.BackColor = System.Drawing.Color.Transparent
        Me.picCurrent1.FontSize = 9.0!
        Me.picCurrent1.ImageName = "icon_step_current"
        Me.picCurrent1.Location = New System.Drawing.Point(202, 115)
        Me.picCurrent1.Name = "picCurrent1"
        Me.picCurrent1.Size = New System.Drawing.Size(30, 30)
        Me.picCurrent1.TabIndex = 236
        Me.picCurrent1.TabStop = False
        Me.picCurrent1.イメージ表示 = False
        '
        'picStepGage2
        '
        Me.picStepGage2.BackColor = System.Drawing.Color.Transparent
        Me.picStepGage2.FontSize = 9.0!
        Me.picStepGage2.ImageName = "bkg_step4"
        Me.picStepGage2.Location = New System.Drawing.Point(421, 79)
        Me.picStepGage2.Name = "picStepGage2"
        Me.picStepGage2.Size = New System.Drawing.Size(318, 20)
        Me.picStepGage2.TabIndex = 237
        Me.picStepGage2.TabStop = False
        Me.picStepGage2.イメージ表示 = False
        '
        'picStep23
        '
        Me.picStep23.BackColor = System.Drawing.Color.Transparent
        Me.picStep23.FontSize = 9.0!
        Me.picStep23.ImageName = "icon_step_line_02"
        Me.picStep23.Location = New System.Drawing.Point(641, 85)
        Me.picStep23.Name = "picStep23"
        Me.picStep23.Size = New System.Drawing.Size(84, 8)
        Me.picStep23.TabIndex = 240
        Me.picStep23.TabStop = False
        Me.picStep23.イメージ表示 = False
        Me.picStep23.タイル貼り = True
        '
        'picStep22
        '
        Me.picStep22.BackColor = System.Drawing.Color.Transparent
        Me.picStep22.FontSize = 9.0!
        Me.picStep22.ImageName = "icon_step_line_02"
        Me.picStep22.Location = New System.Drawing.Point(541, 85)
        Me.picStep22.Name = "picStep22"
        Me.picStep22.Size = New System.Drawing.Size(84, 8)
        Me.picStep22.TabIndex = 239
        Me.picStep22.TabStop = False
        Me.picStep22.イメージ表示 = False
        Me.picStep22.タイル貼り = True
        '
        'picStep21
        '
        Me.picStep21.BackColor = System.Drawing.Color.Transparent
        Me.picStep21.FontSize = 9.0!
        Me.picStep21.ImageName = "icon_step_line_02"
        Me.picStep21.Location = New System.Drawing.Point(440, 85)
        Me.picStep21.Name = "picStep21"
        Me.picStep21.Size = New System.Drawing.Size(84, 8)
        Me.picStep21.TabIndex = 238
        Me.picStep21.TabStop = False
        Me.picStep21.イメージ表示 = False
        Me.picStep21.タイル貼り = True
        '
        'picFinish23
        '
        Me.picFinish23.BackColor = System.Drawing.Color.Transparent
        Me.picFinish23.FontSize = 9.0!
        Me.picFinish23.ImageName = "icon_step_finished"
        Me.picFinish23.Location = New System.Drawing.Point(615, 73)
        Me.picFinish23.Name = "picFinish23"
        Me.picFinish23.Size = New System.Drawing.Size(30, 30)
        Me.picFinish23.TabIndex = 241
        Me.picFinish23.TabStop = False
        Me.picFinish23.イメージ表示 = False
        '
        'picFinish22
        '
        Me.picFinish22.BackColor = System.Drawing.Color.Transparent
        Me.picFinish22.FontSize = 9.0!
        Me.picFinish22.ImageName = "icon_step_finished"
        Me.picFinish22.Location = New System.Drawing.Point(515, 73)
        Me.picFinish22.Name = "picFinish22"
        Me.picFinish22.Size = New System.Drawing.Size(30, 30)
        Me.picFinish22.TabIndex = 242
        Me.picFinish22.TabStop = False
        Me.picFinish22.イメージ表示 = False
        '
        'picFinish21
        '
        Me.picFinish21.BackColor = System.Drawing.Color.Transparent
        Me.picFinish21.FontSize = 9.0!
        Me.picFinish21.ImageName = "icon_step_finished"
        Me.picFinish21.Location = New System.Drawing.Point(416, 73)
        Me.picFinish21.Name = "picFinish21"
        Me.picFinish21.Size = New System.Drawing.Size(30, 30)
        Me.picFinish21.TabIndex = 243
        Me.picFinish21.TabStop = False
        Me.picFinish21.イメージ表示 = False
        '
        'picStepGage1
        '
        Me.picStepGage1.BackColor = System.Drawing.Color.Transparent
        Me.picStepGage1.FontSize = 9.0!
        Me.picStepGage1.ImageName = "bkg_step8"
        Me.picStepGage1.Location = New System.Drawing.Point(362, 125)
        Me.picStepGage1.Name = "picStepGage1"
        Me.picStepGage1.Size = New System.Drawing.Size(440, 20)
        Me.picStepGage1.TabIndex = 244
        Me.picStepGage1.TabStop = False
        Me.picStepGage1.イメージ表示 = False
        '
        'picStep17
        '
        Me.picStep17.BackColor = System.Drawing.Color.Transparent
        Me.picStep17.FontSize = 9.0!
        Me.picStep17.ImageName = "icon_step_line_01"
        Me.picStep17.Location = New System.Drawing.Point(741, 131)
        Me.picStep17.Name = "picStep17"
        Me.picStep17.Size = New System.Drawing.Size(44, 8)
        Me.picStep17.TabIndex = 245
        Me.picStep17.TabStop = False
        Me.picStep17.イメージ表示 = False
        '
        'picStep16
        '
        Me.picStep16.BackColor = System.Drawing.Color.Transparent
        Me.picStep16.FontSize = 9.0!
        Me.picStep16.ImageName = "icon_step_line_01"
        Me.picStep16.Location = New System.Drawing.Point(681, 131)
        Me.picStep16.Name = "picStep16"
        Me.picStep16.Size = New System.Drawing.Size(44, 8)
        Me.picStep16.TabIndex = 246
        Me.picStep16.TabStop = False
        Me.picStep16.イメージ表示 = False
        '
        'picStep15
        '
        Me.picStep15.BackColor = System.Drawing.Color.Transparent
        Me.picStep15.FontSize = 9.0!
        Me.picStep15.ImageName = "icon_step_line_01"
        Me.picStep15.Location = New System.Drawing.Point(621, 131)
        Me.picStep15.Name = "picStep15"
        Me.picStep15.Size = New System.Drawing.Size(44, 8)
        Me.picStep15.TabIndex = 247
        Me.picStep15.TabStop = False
        Me.picStep15.イメージ表示 = False
        '
        'picStep14
        '
        Me.picStep14.BackColor = System.Drawing.Color.Transparent
        Me.picStep14.FontSize = 9.0!
        Me.picStep14.ImageName = "icon_step_line_01"
        Me.picStep14.Location = New System.Drawing.Point(561, 131)
        Me.picStep14.Name = "picStep14"
        Me.picStep14.Size = New System.Drawing.Size(44, 8)
        Me.picStep14.TabIndex = 248
        Me.picStep14.TabStop = False
        Me.picStep14.イメージ表示 = False
        '
        'picStep13
        '
        Me.picStep13.BackColor = System.Drawing.Color.Transparent
        Me.picStep13.FontSize = 9.0!
        Me.picStep13.ImageName = "icon_step_line_01"
        Me.picStep13.Location = New System.Drawing.Point(501, 131)
        Me.picStep13.Name = "picStep13"
        Me.picStep13.Size = New System.Drawing.Size(44, 8)
        Me.picStep13.TabIndex = 249
        Me.picStep13.TabStop = False
        Me.picStep13.イメージ表示 = False
        '
        'picStep12
        '
        Me.picStep12.BackColor = System.Drawing.Color.Transparent
        Me.picStep12.FontSize = 9.0!
        Me.picStep12.ImageName = "icon_step_line_01"
        Me.picStep12.Location = New System.Drawing.Point(434, 131)
        Me.picStep12.Name = "picStep12"
        Me.picStep12.Size = New System.Drawing.Size(44, 8)
        Me.picStep12.TabIndex = 250
        Me.picStep12.TabStop = False
        Me.picStep12.イメージ表示 = False
        '
        'picStep11
        '
        Me.picStep11.BackColor = System.Drawing.Color.Transparent
        Me.picStep11.FontSize = 9.0!
        Me.picStep11.ImageName = "icon_step_line_01"
        Me.picStep11.Location = New System.Drawing.Point(381, 131)
        Me.picStep11.Name = "picStep11"
        Me.picStep11.Size = New System.Drawing.Size(44, 8)
        Me.picStep11.TabIndex = 251
        Me.picStep11.TabStop = False
        Me.picStep11.イメージ表示 = False
        '
        'picFinish17
        '
        Me.picFinish17.BackColor = System.Drawing.Color.Transparent
        Me.picFinish17.FontSize = 9.0!
        Me.picFinish17.ImageName = "icon_step_finished"
        Me.picFinish17.Location = New System.Drawing.Point(718, 120)
        Me.picFinish17.Name = "picFinish17"
        Me.picFinish17.Size = New System.Drawing.Size(30, 30)
        Me.picFinish17.TabIndex = 252
        Me.picFinish17.TabStop = False
        Me.picFinish17.イメージ表示 = False
        '
        'picFinish16
        '
        Me.picFinish16.BackColor = System.Drawing.Color.Transparent
        Me.picFinish16.FontSize = 9.0!
        Me.picFinish16.ImageName = "icon_step_finished"
        Me.picFinish16.Location = New System.Drawing.Point(658, 120)
        Me.picFinish16.Name = "picFinish16"
        Me.picFinish16.Size = New System.Drawing.Size(30, 30)
        Me.picFinish16.TabIndex = 253
        Me.picFinish16.TabStop = False
        Me.picFinish16.イメージ表示 = False
        '
        'picFinish15
        '
        Me.picFinish15.BackColor = System.Drawing.Color.Transparent
        Me.picFinish15.FontSize = 9.0!
        Me.picFinish15.ImageName = "icon_step_finished"
        Me.picFinish15.Location = New System.Drawing.Point(598, 120)
        Me.picFinish15.Name = "picFinish15"
        Me.picFinish15.Size = New System.Drawing.Size(30, 30)
        Me.picFinish15.TabIndex = 254
        Me.picFinish15.TabStop = False
        Me.picFinish15.イメージ表示 = False
        '
        'picFinish14
        '
        Me.picFinish14.BackColor = System.Drawing.Color.Transparent
        Me.picFinish14.FontSize = 9.0!
        Me.picFinish14.ImageName = "icon_step_finished"
        Me.picFinish14.Location = New System.Drawing.Point(538, 120)
        Me.picFinish14.Name = "picFinish14"
        Me.picFinish14.Size = New System.Drawing.Size(30, 30)
        Me.picFinish14.TabIndex = 255
        Me.picFinish14.TabStop = False
        Me.picFinish14.イメージ表示 = False
        '
        'picFinish13
        '
        Me.picFinish13.BackColor = System.Drawing.Color.Transparent
        Me.picFinish13.FontSize = 9.0!
        Me.picFinish13.ImageName = "icon_step_finished"
        Me.picFinish13.Location = New System.Drawing.Point(478, 120)
        Me.picFinish13.Name = "picFinish13"
        Me.picFinish13.Size = New System.Drawing.Size(30, 30)
        Me.picFinish13.TabIndex = 256
        Me.picFinish13.TabStop = False
        Me.picFinish13.イメージ表示 = False
        '
        'picFinish12
        '
        Me.picFinish12.BackColor = System.Drawing.Color.Transparent
        Me.picFinish12.FontSize = 9.0!
        Me.picFinish12.ImageName = "icon_step_finished"
        Me.picFinish12.Location = New System.Drawing.Point(418, 120)
        Me.picFinish12.Name = "picFinish12"
        Me.picFinish12.Size = New System.Drawing.Size(30, 30)
        Me.picFinish12.TabIndex = 257
        Me.picFinish12.TabStop = False
        Me.picFinish12.イメージ表示 = False
        '
        'picFinish11
        '
        Me.picFinish11.BackColor = System.Drawing.Color.Transparent
        Me.picFinish11.FontSize = 9.0!
        Me.picFinish11.ImageName = "icon_step_finished"
        Me.picFinish11.Location = New System.Drawing.Point(358, 120)
        Me.picFinish11.Name = "picFinish11"
        Me.picFinish11.Size = New System.Drawing.Size(30, 30)
        Me.picFinish11.TabIndex = 258
        Me.picFinish11.TabStop = False
        Me.picFinish11.イメージ表示 = False
        '
        'picBorder
        '
        Me.picBorder.BackColor = System.Drawing.Color.Transparent
        Me.picBorder.FontSize = 9.0!
        Me.picBorder.ImageName = "bkg_trans"
        Me.picBorder.LineCount = 26
        Me.picBorder.Location = New System.Drawing.Point(213, 100)
        Me.picBorder.Name = "picBorder"
        Me.picBorder.Size = New System.Drawing.Size(740, 464)
        Me.picBorder.TabIndex = 259
        Me.picBorder.TabStop = False
        Me.picBorder.UpImageName = "bkg_trans_up_plane"
        '
        'ComYorokuFormW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.picFinish22)
        Me.Controls.Add(Me.picBorder)
        Me.Controls.Add(Me.picCurrent1)
        Me.Controls.Add(Me.picCurrent2)
        Me.Controls.Add(Me.picFinish17)
        Me.Controls.Add(Me.picFinish16)
        Me.Controls.Add(Me.picFinish15)
        Me.Controls.Add(Me.picFinish14)
        Me.Controls.Add(Me.picFinish13)
        Me.Controls.Add(Me.picFinish12)
        Me.Controls.Add(Me.picFinish11)
        Me.Controls.Add(Me.picStep17)
        Me.Controls.Add(Me.picStep16)
        Me.Controls.Add(Me.picStep15)
        Me.Controls.Add(Me.picStep14)
        Me.Controls.Add(Me.picStep13)
        Me.Controls.Add(Me.picStep12)
        Me.Controls.Add(Me.picStep11)
        Me.Controls.Add(Me.picStepGage1)
        Me.Controls.Add(Me.picFinish23)
        Me.Controls.Add(Me.picFinish21)
        Me.Controls.Add(Me.picStep23)
        Me.Controls.Add(Me.picStep22)
        Me.Controls.Add(Me.picStep21)
        Me.Controls.Add(Me.picStepGage2)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnSkip)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnStart)
        Me.Name = "ComYorokuFormW"
        Me.Text = "ComYorokuFormW"
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.btnStart, 0)
        Me.Controls.SetChildIndex(Me.btnPrev, 0)
        Me.Controls.SetChildIndex(Me.btnSkip, 0)
        Me.Controls.SetChildIndex(Me.btnNext, 0)
        Me.Controls.SetChildIndex(Me.btnStop, 0)
        Me.Controls.SetChildIndex(Me.picStepGage2, 0)
        Me.Controls.SetChildIndex(Me.picStep21, 0)
        Me.Controls.SetChildIndex(Me.picStep22, 0)
        Me.Controls.SetChildIndex(Me.picStep23, 0)
        Me.Controls.SetChildIndex(Me.picFinish21, 0)
        Me.Controls.SetChildIndex(Me.picFinish23, 0)
        Me.Controls.SetChildIndex(Me.picStepGage1, 0)
        Me.Controls.SetChildIndex(Me.picStep11, 0)
        Me.Controls.SetChildIndex(Me.picStep12, 0)
        Me.Controls.SetChildIndex(Me.picStep13, 0)
        Me.Controls.SetChildIndex(Me.picStep14, 0)
        Me.Controls.SetChildIndex(Me.picStep15, 0)
        Me.Controls.SetChildIndex(Me.picStep16, 0)
        Me.Controls.SetChildIndex(Me.picStep17, 0)
        Me.Controls.SetChildIndex(Me.picFinish11, 0)
        Me.Controls.SetChildIndex(Me.picFinish12, 0)
        Me.Controls.SetChildIndex(Me.picFinish13, 0)
        Me.Controls.SetChildIndex(Me.picFinish14, 0)
        Me.Controls.SetChildIndex(Me.picFinish15, 0)
        Me.Controls.SetChildIndex(Me.picFinish16, 0)
        Me.Controls.SetChildIndex(Me.picFinish17, 0)
        Me.Controls.SetChildIndex(Me.picCurrent2, 0)
        Me.Controls.SetChildIndex(Me.picCurrent1, 0)
        Me.Controls.SetChildIndex(Me.picBorder, 0)
        Me.Controls.SetChildIndex(Me.picFinish22, 0)
        CType(Me.picCurrent2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCurrent1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStepGage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStepGage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStep11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFinish11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStart As ComYorokuButton
    Friend WithEvents btnPrev As ComYorokuButton
    Friend WithEvents btnSkip As ComYorokuButton
    Friend WithEvents btnNext As ComYorokuButton
    Friend WithEvents btnStop As ComYorokuButton
    Friend WithEvents picCurrent2 As ComYorokuPicture
    Friend WithEvents picCurrent1 As ComYorokuPicture
    Friend WithEvents picStepGage2 As ComYorokuPicture
    Friend WithEvents picStep23 As ComYorokuPicture
    Friend WithEvents picStep22 As ComYorokuPicture
    Friend WithEvents picStep21 As ComYorokuPicture
    Friend WithEvents picFinish23 As ComYorokuPicture
    Friend WithEvents picFinish22 As ComYorokuPicture
    Friend WithEvents picFinish21 As ComYorokuPicture
    Friend WithEvents picStepGage1 As ComYorokuPicture
    Friend WithEvents picStep17 As ComYorokuPicture
    Friend WithEvents picStep16 As ComYorokuPicture
    Friend WithEvents picStep15 As ComYorokuPicture
    Friend WithEvents picStep14 As ComYorokuPicture
    Friend WithEvents picStep13 As ComYorokuPicture
    Friend WithEvents picStep12 As ComYorokuPicture
    Friend WithEvents picStep11 As ComYorokuPicture
    Friend WithEvents picFinish17 As ComYorokuPicture
    Friend WithEvents picFinish16 As ComYorokuPicture
    Friend WithEvents picFinish15 As ComYorokuPicture
    Friend WithEvents picFinish14 As ComYorokuPicture
    Friend WithEvents picFinish13 As ComYorokuPicture
    Friend WithEvents picFinish12 As ComYorokuPicture
    Friend WithEvents picFinish11 As ComYorokuPicture
    Friend WithEvents picBorder As ComYorokuPictureBorder
End Class
