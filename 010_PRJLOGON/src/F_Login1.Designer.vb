<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Login1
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
        Me.btnRegist = New ComControl.ComYorokuButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edtAdminName = New ComControl.ComYorokuEdit()
        Me.edtConfAdminPassword = New ComControl.ComYorokuEdit()
        Me.edtAdminPassword = New ComControl.ComYorokuEdit()
        Me.SuspendLayout()
        '
        'btnRegist
        '
        Me.btnRegist.BackColor = System.Drawing.Color.Transparent
        Me.btnRegist.CaptionOffsetY = 4
        Me.btnRegist.CaptionPosition = -1
        Me.btnRegist.DisableImageName = "btn_l_p_reg_login_inact"
        Me.btnRegist.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegist.ForeColor = System.Drawing.Color.White
        Me.btnRegist.HoverImageName = "btn_l_p_reg_login_hover"
        Me.btnRegist.Location = New System.Drawing.Point(453, 597)
        Me.btnRegist.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRegist.Name = "btnRegist"
        Me.btnRegist.NormalImageName = "btn_l_p_reg_login_nml"
        Me.btnRegist.PushedImageName = "btn_l_p_reg_login_press"
        Me.btnRegist.Size = New System.Drawing.Size(260, 43)
        Me.btnRegist.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(492, 171)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 36)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "管理者の登録"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(283, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(576, 91)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "はじめに、ひまわり要録システムの管理者を登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "管理者とは、ひまわり要録システムを使う上で、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "全体に関わる重要な設定をおこなうことができるユーザーです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(294, 362)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 24)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "管理者名"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(294, 424)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 24)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "パスワード"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(294, 501)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 24)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "パスワード"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(269, 448)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 18)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "（半角英数4～10文字）"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(310, 524)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 18)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "（確認）"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtAdminName
        '
        Me.edtAdminName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtAdminName.BackColor = System.Drawing.Color.Transparent
        Me.edtAdminName.Caption = "管理者の名前を入力してください"
        Me.edtAdminName.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold)
        Me.edtAdminName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.edtAdminName.ImageName = "text_input_login_txt_nml"
        Me.edtAdminName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtAdminName.Location = New System.Drawing.Point(422, 343)
        Me.edtAdminName.Margin = New System.Windows.Forms.Padding(8)
        Me.edtAdminName.MaxLength = 50
        Me.edtAdminName.Name = "edtAdminName"
        Me.edtAdminName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtAdminName.Radius = -1
        Me.edtAdminName.Size = New System.Drawing.Size(396, 59)
        Me.edtAdminName.TabIndex = 0
        Me.edtAdminName.TextValue = ""
        '
        'edtConfAdminPassword
        '
        Me.edtConfAdminPassword.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtConfAdminPassword.BackColor = System.Drawing.Color.Transparent
        Me.edtConfAdminPassword.Caption = "確認のため再度入力してください"
        Me.edtConfAdminPassword.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold)
        Me.edtConfAdminPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.edtConfAdminPassword.ImageName = "text_input_login_txt_nml"
        Me.edtConfAdminPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtConfAdminPassword.InvalidCharacter = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Me.edtConfAdminPassword.Location = New System.Drawing.Point(422, 487)
        Me.edtConfAdminPassword.Margin = New System.Windows.Forms.Padding(8)
        Me.edtConfAdminPassword.MaxLength = 10
        Me.edtConfAdminPassword.Name = "edtConfAdminPassword"
        Me.edtConfAdminPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.edtConfAdminPassword.Radius = -1
        Me.edtConfAdminPassword.Size = New System.Drawing.Size(396, 59)
        Me.edtConfAdminPassword.TabIndex = 2
        Me.edtConfAdminPassword.TextValue = ""
        '
        'edtAdminPassword
        '
        Me.edtAdminPassword.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtAdminPassword.BackColor = System.Drawing.Color.Transparent
        Me.edtAdminPassword.Caption = "パスワードを入力してください"
        Me.edtAdminPassword.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold)
        Me.edtAdminPassword.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.edtAdminPassword.ImageName = "text_input_login_txt_nml"
        Me.edtAdminPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtAdminPassword.InvalidCharacter = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Me.edtAdminPassword.Location = New System.Drawing.Point(422, 414)
        Me.edtAdminPassword.Margin = New System.Windows.Forms.Padding(8)
        Me.edtAdminPassword.MaxLength = 10
        Me.edtAdminPassword.Name = "edtAdminPassword"
        Me.edtAdminPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.edtAdminPassword.Radius = -1
        Me.edtAdminPassword.Size = New System.Drawing.Size(396, 59)
        Me.edtAdminPassword.TabIndex = 1
        Me.edtAdminPassword.TextValue = ""
        '
        'F_Login1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 687)
        Me.Controls.Add(Me.edtAdminName)
        Me.Controls.Add(Me.edtAdminPassword)
        Me.Controls.Add(Me.edtConfAdminPassword)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRegist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.LogoutMessage = False
        Me.Name = "F_Login1"
        Me.Text = "F_Login1"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.終了ボタン = True
        Me.Controls.SetChildIndex(Me.btnRegist, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.edtConfAdminPassword, 0)
        Me.Controls.SetChildIndex(Me.edtAdminPassword, 0)
        Me.Controls.SetChildIndex(Me.edtAdminName, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRegist As ComControl.ComYorokuButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edtAdminName As ComControl.ComYorokuEdit
    Friend WithEvents edtConfAdminPassword As ComControl.ComYorokuEdit
    Friend WithEvents edtAdminPassword As ComControl.ComYorokuEdit

End Class
