<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Step2
    Inherits ComControl.ComYorokuFormW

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
        Me.btnIchiran = New ComControl.ComYorokuButton()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.picNo = New ComControl.ComYorokuPicture()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnKanri = New ComControl.ComYorokuButton()
        Me.Panel1 = New ComControl.ComYorokuPanel()
        Me.ComYorokuPicture27 = New ComControl.ComYorokuPicture()
        Me.lblNinzu = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnRegist = New ComControl.ComYorokuButton()
        Me.edtPassword = New ComControl.ComYorokuEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblId = New ComControl.ComYorokuLabel()
        Me.cmbUserKubun = New ComControl.ComYorokuCombobox()
        Me.edtName = New ComControl.ComYorokuEdit()
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ComYorokuPicture27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnIchiran
        '
        Me.btnIchiran.BackColor = System.Drawing.Color.Transparent
        Me.btnIchiran.CaptionOffsetY = 4
        Me.btnIchiran.CaptionPosition = Global.ComControl.ComButton.ButtonCaptionPosition.MiddleCenter
        Me.btnIchiran.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnIchiran.ForeColor = System.Drawing.Color.White
        Me.btnIchiran.HoverImageName = "btn_m_b_edit_list_hover"
        Me.btnIchiran.Location = New System.Drawing.Point(478, 495)
        Me.btnIchiran.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnIchiran.Name = "btnIchiran"
        Me.btnIchiran.NormalImageName = "btn_m_b_edit_list_nml"
        Me.btnIchiran.PushedImageName = "btn_m_b_edit_list_press"
        Me.btnIchiran.Size = New System.Drawing.Size(190, 33)
        Me.btnIchiran.TabIndex = 1
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.White
        Me.lblComment.Location = New System.Drawing.Point(516, 191)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(135, 36)
        Me.lblComment.TabIndex = 49
        Me.lblComment.Text = "先生の登録"
        '
        'picNo
        '
        Me.picNo.BackColor = System.Drawing.Color.Transparent
        Me.picNo.FontSize = 9.0!
        Me.picNo.ImageName = "icon_step_no_2"
        Me.picNo.Location = New System.Drawing.Point(475, 189)
        Me.picNo.Name = "picNo"
        Me.picNo.Size = New System.Drawing.Size(38, 38)
        Me.picNo.TabIndex = 48
        Me.picNo.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.White
        Me.lblMessage.Location = New System.Drawing.Point(355, 238)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(486, 42)
        Me.lblMessage.TabIndex = 50
        Me.lblMessage.Text = "ひまわり要録システムを使用する先生を登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "管理者の権限を付与する" & _
    "先生はユーザー区分を「管理者」にしてください。"
        '
        'btnKanri
        '
        Me.btnKanri.BackColor = System.Drawing.Color.Transparent
        Me.btnKanri.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKanri.ForeColor = System.Drawing.Color.White
        Me.btnKanri.HoverImageName = "btn_m_y_q_admin_hover"
        Me.btnKanri.Location = New System.Drawing.Point(509, 298)
        Me.btnKanri.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnKanri.Name = "btnKanri"
        Me.btnKanri.NormalImageName = "btn_m_y_q_admin_nml"
        Me.btnKanri.PushedImageName = "btn_m_y_q_admin_press"
        Me.btnKanri.Size = New System.Drawing.Size(120, 33)
        Me.btnKanri.TabIndex = 52
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ComYorokuPicture27)
        Me.Panel1.Controls.Add(Me.lblNinzu)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.btnRegist)
        Me.Panel1.Controls.Add(Me.edtPassword)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblId)
        Me.Panel1.Controls.Add(Me.cmbUserKubun)
        Me.Panel1.Controls.Add(Me.edtName)
        Me.Panel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(243, 342)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 145)
        Me.Panel1.TabIndex = 0
        '
        'ComYorokuPicture27
        '
        Me.ComYorokuPicture27.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture27.FontSize = 9.0!
        Me.ComYorokuPicture27.ImageName = "line_vertical_separate_dot"
        Me.ComYorokuPicture27.Location = New System.Drawing.Point(117, 111)
        Me.ComYorokuPicture27.Name = "ComYorokuPicture27"
        Me.ComYorokuPicture27.Size = New System.Drawing.Size(7, 17)
        Me.ComYorokuPicture27.TabIndex = 77
        Me.ComYorokuPicture27.TabStop = False
        '
        'lblNinzu
        '
        Me.lblNinzu.AutoSize = True
        Me.lblNinzu.BackColor = System.Drawing.Color.Transparent
        Me.lblNinzu.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNinzu.ForeColor = System.Drawing.Color.White
        Me.lblNinzu.Location = New System.Drawing.Point(130, 107)
        Me.lblNinzu.Name = "lblNinzu"
        Me.lblNinzu.Size = New System.Drawing.Size(46, 24)
        Me.lblNinzu.TabIndex = 76
        Me.lblNinzu.Text = "12名"
        Me.lblNinzu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(33, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 18)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = "登録した人数"
        '
        'btnRegist
        '
        Me.btnRegist.BackColor = System.Drawing.Color.Transparent
        Me.btnRegist.DisableImageName = "btn_m_o_add_teacher_inact"
        Me.btnRegist.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegist.ForeColor = System.Drawing.Color.White
        Me.btnRegist.HoverImageName = "btn_m_o_add_teacher_hover"
        Me.btnRegist.Location = New System.Drawing.Point(487, 103)
        Me.btnRegist.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRegist.Name = "btnRegist"
        Me.btnRegist.NormalImageName = "btn_m_o_add_teacher_nml"
        Me.btnRegist.PushedImageName = "btn_m_o_add_teacher_press"
        Me.btnRegist.Size = New System.Drawing.Size(150, 33)
        Me.btnRegist.TabIndex = 3
        '
        'edtPassword
        '
        Me.edtPassword.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtPassword.BackColor = System.Drawing.Color.Transparent
        Me.edtPassword.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtPassword.InvalidCharacter = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Me.edtPassword.Location = New System.Drawing.Point(483, 55)
        Me.edtPassword.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.edtPassword.MaxLength = 10
        Me.edtPassword.Name = "edtPassword"
        Me.edtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtPassword.Radius = 0
        Me.edtPassword.Size = New System.Drawing.Size(157, 42)
        Me.edtPassword.TabIndex = 2
        Me.edtPassword.TextValue = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(485, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(154, 18)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "（半角英数字４～10文字）"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(531, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 18)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "パスワード"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(345, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 18)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "ユーザー区分"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(169, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 18)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "先生名"
        '
        'lblId
        '
        Me.lblId.BackColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.lblId.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblId.ForeColor = System.Drawing.Color.White
        Me.lblId.Location = New System.Drawing.Point(32, 55)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(42, 42)
        Me.lblId.TabIndex = 67
        Me.lblId.Text = "13"
        Me.lblId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbUserKubun
        '
        Me.cmbUserKubun.BackColor = System.Drawing.Color.Transparent
        Me.cmbUserKubun.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbUserKubun.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbUserKubun.Location = New System.Drawing.Point(303, 55)
        Me.cmbUserKubun.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbUserKubun.MaxLength = 32767
        Me.cmbUserKubun.Name = "cmbUserKubun"
        Me.cmbUserKubun.NextControl = Me.edtPassword
        Me.cmbUserKubun.Radius = 0
        Me.cmbUserKubun.SelectedIndex = -1
        Me.cmbUserKubun.SelectedItem = Nothing
        Me.cmbUserKubun.SelectedValue = Nothing
        Me.cmbUserKubun.Size = New System.Drawing.Size(180, 42)
        Me.cmbUserKubun.TabIndex = 1
        Me.cmbUserKubun.TextValue = ""
        '
        'edtName
        '
        Me.edtName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtName.BackColor = System.Drawing.Color.Transparent
        Me.edtName.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.edtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtName.Location = New System.Drawing.Point(74, 55)
        Me.edtName.Margin = New System.Windows.Forms.Padding(6)
        Me.edtName.MaxLength = 50
        Me.edtName.Name = "edtName"
        Me.edtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtName.Radius = 0
        Me.edtName.Size = New System.Drawing.Size(229, 42)
        Me.edtName.TabIndex = 0
        Me.edtName.TextValue = ""
        '
        'F_Step2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnIchiran)
        Me.Controls.Add(Me.btnKanri)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.picNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Step2"
        Me.StepNo = 2
        Me.Text = "F_Step2"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.picNo, 0)
        Me.Controls.SetChildIndex(Me.lblComment, 0)
        Me.Controls.SetChildIndex(Me.lblMessage, 0)
        Me.Controls.SetChildIndex(Me.btnKanri, 0)
        Me.Controls.SetChildIndex(Me.btnIchiran, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ComYorokuPicture27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnIchiran As ComControl.ComYorokuButton
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents picNo As ComControl.ComYorokuPicture
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnKanri As ComControl.ComYorokuButton
    Friend WithEvents Panel1 As ComControl.ComYorokuPanel
    Friend WithEvents ComYorokuPicture27 As ComControl.ComYorokuPicture
    Friend WithEvents lblNinzu As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRegist As ComControl.ComYorokuButton
    Friend WithEvents edtPassword As ComControl.ComYorokuEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblId As ComControl.ComYorokuLabel
    Friend WithEvents cmbUserKubun As ComControl.ComYorokuCombobox
    Friend WithEvents edtName As ComControl.ComYorokuEdit
End Class
