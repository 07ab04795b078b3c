<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Kido
    Inherits ComControl.ComYorokuForm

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
        Me.ComYorokuPicture1 = New ComControl.ComYorokuPicture()
        Me.ComYorokuPicture2 = New ComControl.ComYorokuPicture()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.edtPassword = New ComControl.ComYorokuEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnKido = New ComControl.ComYorokuButton()
        Me.btnClose = New ComControl.ComYorokuButton()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComYorokuPicture1
        '
        Me.ComYorokuPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture1.FontSize = 9.0!
        Me.ComYorokuPicture1.ImageName = "bkg_plate_green_start_pass"
        Me.ComYorokuPicture1.Location = New System.Drawing.Point(0, 0)
        Me.ComYorokuPicture1.Name = "ComYorokuPicture1"
        Me.ComYorokuPicture1.Size = New System.Drawing.Size(380, 256)
        Me.ComYorokuPicture1.TabIndex = 0
        Me.ComYorokuPicture1.TabStop = False
        '
        'ComYorokuPicture2
        '
        Me.ComYorokuPicture2.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture2.FontSize = 9.0!
        Me.ComYorokuPicture2.ImageName = "icon_start_pass_himawari"
        Me.ComYorokuPicture2.Location = New System.Drawing.Point(29, 25)
        Me.ComYorokuPicture2.Name = "ComYorokuPicture2"
        Me.ComYorokuPicture2.Size = New System.Drawing.Size(56, 56)
        Me.ComYorokuPicture2.TabIndex = 1
        Me.ComYorokuPicture2.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(96, 36)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(90, 36)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "aaaaa"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edtPassword
        '
        Me.edtPassword.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtPassword.BackColor = System.Drawing.Color.Transparent
        Me.edtPassword.Caption = "パスワードを入力してください"
        Me.edtPassword.Font = New System.Drawing.Font("メイリオ", 13.0!, System.Drawing.FontStyle.Bold)
        Me.edtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.edtPassword.ImageName = "text_input_login_txt_s_nml"
        Me.edtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtPassword.Location = New System.Drawing.Point(43, 97)
        Me.edtPassword.Margin = New System.Windows.Forms.Padding(7)
        Me.edtPassword.MaxLength = 12
        Me.edtPassword.Name = "edtPassword"
        Me.edtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.edtPassword.Radius = -1
        Me.edtPassword.Size = New System.Drawing.Size(300, 59)
        Me.edtPassword.TabIndex = 4
        Me.edtPassword.TextValue = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(48, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(290, 26)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "（半角英数字４～１２文字）"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKido
        '
        Me.btnKido.BackColor = System.Drawing.Color.Transparent
        Me.btnKido.CaptionOffsetY = 4
        Me.btnKido.CaptionPosition = -1
        Me.btnKido.DisableImageName = "btn_l_p_launch_inact"
        Me.btnKido.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKido.ForeColor = System.Drawing.Color.White
        Me.btnKido.Location = New System.Drawing.Point(105, 194)
        Me.btnKido.Margin = New System.Windows.Forms.Padding(6)
        Me.btnKido.Name = "btnKido"
        Me.btnKido.NormalImageName = "btn_l_p_launch_nml"
        Me.btnKido.Size = New System.Drawing.Size(180, 43)
        Me.btnKido.TabIndex = 6
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.CaptionOffsetY = 4
        Me.btnClose.CaptionPosition = -1
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.HoverImageName = "btn_m_g_close_hover"
        Me.btnClose.Location = New System.Drawing.Point(145, 250)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.NormalImageName = "btn_m_g_close_nml"
        Me.btnClose.PushedImageName = "btn_m_g_close_press"
        Me.btnClose.Size = New System.Drawing.Size(98, 33)
        Me.btnClose.TabIndex = 7
        '
        'F_Kido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 315)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnKido)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.edtPassword)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ComYorokuPicture2)
        Me.Controls.Add(Me.ComYorokuPicture1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "F_Kido"
        Me.Text = "ひまわり要録システム"
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComYorokuPicture1 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture2 As ComControl.ComYorokuPicture
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents edtPassword As ComControl.ComYorokuEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnKido As ComControl.ComYorokuButton
    Friend WithEvents btnClose As ComControl.ComYorokuButton
End Class
