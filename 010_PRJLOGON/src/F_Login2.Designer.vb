<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Login2
    Inherits ComControl.ComYorokuFormL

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
        Me.btnLogin = New ComControl.ComYorokuButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edtPassword = New ComControl.ComYorokuEdit()
        Me.ComYorokuPicture5 = New ComControl.ComYorokuPicture()
        Me.btnSensei = New ComControl.ComYorokuButton()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnLogin
        '
        Me.btnLogin.BackColor = System.Drawing.Color.Transparent
        Me.btnLogin.CaptionOffsetY = 4
        Me.btnLogin.CaptionPosition = -1
        Me.btnLogin.DisableImageName = "btn_l_p_login_inact"
        Me.btnLogin.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.White
        Me.btnLogin.HoverImageName = "btn_l_p_login_hover"
        Me.btnLogin.Location = New System.Drawing.Point(494, 598)
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.NormalImageName = "btn_l_p_login_nml"
        Me.btnLogin.PushedImageName = "btn_l_p_login_press"
        Me.btnLogin.Size = New System.Drawing.Size(180, 43)
        Me.btnLogin.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(398, 292)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(375, 36)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "ひまわり要録システムへようこそ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(283, 397)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 24)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "先生名"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(283, 472)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 24)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "パスワード"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtPassword
        '
        Me.edtPassword.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtPassword.BackColor = System.Drawing.Color.Transparent
        Me.edtPassword.Caption = "パスワードを入力してください"
        Me.edtPassword.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.edtPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.edtPassword.ImageName = "text_input_login_txt_nml"
        Me.edtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtPassword.Location = New System.Drawing.Point(411, 457)
        Me.edtPassword.Margin = New System.Windows.Forms.Padding(8)
        Me.edtPassword.MaxLength = 10
        Me.edtPassword.Name = "edtPassword"
        Me.edtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.edtPassword.Radius = -1
        Me.edtPassword.Size = New System.Drawing.Size(396, 59)
        Me.edtPassword.TabIndex = 1
        Me.edtPassword.TextValue = ""
        '
        'ComYorokuPicture5
        '
        Me.ComYorokuPicture5.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture5.FontSize = 9.0!
        Me.ComYorokuPicture5.ImageName = "icon_improve_256"
        Me.ComYorokuPicture5.Location = New System.Drawing.Point(525, 175)
        Me.ComYorokuPicture5.Name = "ComYorokuPicture5"
        Me.ComYorokuPicture5.Size = New System.Drawing.Size(106, 106)
        Me.ComYorokuPicture5.TabIndex = 58
        Me.ComYorokuPicture5.TabStop = False
        '
        'btnSensei
        '
        Me.btnSensei.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei.HoverImageName = "btn_t_name_selected_hover"
        Me.btnSensei.Location = New System.Drawing.Point(411, 382)
        Me.btnSensei.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSensei.MaximumCaptionSize = 280
        Me.btnSensei.Name = "btnSensei"
        Me.btnSensei.NormalImageName = "btn_t_name_selected_nml"
        Me.btnSensei.PushedImageName = "btn_t_name_selected_press"
        Me.btnSensei.Size = New System.Drawing.Size(396, 59)
        Me.btnSensei.TabIndex = 0
        '
        'F_Login2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 687)
        Me.Controls.Add(Me.btnSensei)
        Me.Controls.Add(Me.ComYorokuPicture5)
        Me.Controls.Add(Me.edtPassword)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.LogoutMessage = False
        Me.Name = "F_Login2"
        Me.Text = "F_Login1"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.保存ボタン = False
        Me.終了ボタン = True
        Me.Controls.SetChildIndex(Me.btnLogin, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.edtPassword, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture5, 0)
        Me.Controls.SetChildIndex(Me.btnSensei, 0)
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLogin As ComControl.ComYorokuButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edtPassword As ComControl.ComYorokuEdit
    Friend WithEvents ComYorokuPicture5 As ComControl.ComYorokuPicture
    Friend WithEvents btnSensei As ComControl.ComYorokuButton

End Class
