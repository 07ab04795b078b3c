<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Step7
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
        Me.Panel1 = New ComControl.ComYorokuPanel()
        Me.ComYorokuPicture27 = New ComControl.ComYorokuPicture()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnRegist = New ComControl.ComYorokuButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblId = New ComControl.ComYorokuLabel()
        Me.edtName = New ComControl.ComYorokuEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture5 = New ComControl.ComYorokuPicture()
        Me.Panel1.SuspendLayout()
        CType(Me.ComYorokuPicture27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(0, 41)
        Me.lblTitle.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ComYorokuPicture27)
        Me.Panel1.Controls.Add(Me.lblCount)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.btnRegist)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblId)
        Me.Panel1.Controls.Add(Me.edtName)
        Me.Panel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(246, 332)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(672, 145)
        Me.Panel1.TabIndex = 0
        '
        'ComYorokuPicture27
        '
        Me.ComYorokuPicture27.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture27.FontSize = 9.0!
        Me.ComYorokuPicture27.ImageName = "line_vertical_separate_dot"
        Me.ComYorokuPicture27.Location = New System.Drawing.Point(129, 111)
        Me.ComYorokuPicture27.Name = "ComYorokuPicture27"
        Me.ComYorokuPicture27.Size = New System.Drawing.Size(7, 17)
        Me.ComYorokuPicture27.TabIndex = 77
        Me.ComYorokuPicture27.TabStop = False
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.White
        Me.lblCount.Location = New System.Drawing.Point(139, 108)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(52, 24)
        Me.lblCount.TabIndex = 76
        Me.lblCount.Text = "0件"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(33, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 18)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = "登録した連絡先"
        '
        'btnRegist
        '
        Me.btnRegist.BackColor = System.Drawing.Color.Transparent
        Me.btnRegist.DisableImageName = "btn_m_o_add_item_inact"
        Me.btnRegist.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegist.ForeColor = System.Drawing.Color.White
        Me.btnRegist.HoverImageName = "btn_m_o_add_item_hover"
        Me.btnRegist.Location = New System.Drawing.Point(494, 103)
        Me.btnRegist.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnRegist.Name = "btnRegist"
        Me.btnRegist.NormalImageName = "btn_m_o_add_item_nml"
        Me.btnRegist.PushedImageName = "btn_m_o_add_item_press"
        Me.btnRegist.Size = New System.Drawing.Size(150, 33)
        Me.btnRegist.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(141, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 18)
        Me.Label5.TabIndex = 69
        Me.Label5.Text = "連絡先"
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
        Me.lblId.Text = "1"
        Me.lblId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edtName
        '
        Me.edtName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtName.BackColor = System.Drawing.Color.Transparent
        Me.edtName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.edtName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.edtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtName.Location = New System.Drawing.Point(75, 55)
        Me.edtName.Margin = New System.Windows.Forms.Padding(6)
        Me.edtName.MaxLength = 20
        Me.edtName.Name = "edtName"
        Me.edtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtName.Radius = 0
        Me.edtName.Size = New System.Drawing.Size(300, 42)
        Me.edtName.TabIndex = 0
        Me.edtName.TextValue = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(322, 244)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(528, 63)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "「連絡先」の選択項目を登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "登録すると、各児童の連絡先を入力する際に項目選択で入力すること" & _
    "ができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "連絡先の入力が不要の場合は、登録せず次に進んでください。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(527, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 36)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "連絡先の登録"
        '
        'ComYorokuPicture5
        '
        Me.ComYorokuPicture5.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture5.FontSize = 9.0!
        Me.ComYorokuPicture5.ImageName = "icon_step_no_7"
        Me.ComYorokuPicture5.Location = New System.Drawing.Point(486, 189)
        Me.ComYorokuPicture5.Name = "ComYorokuPicture5"
        Me.ComYorokuPicture5.Size = New System.Drawing.Size(38, 38)
        Me.ComYorokuPicture5.TabIndex = 67
        Me.ComYorokuPicture5.TabStop = False
        '
        'F_Step7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComYorokuPicture5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Step7"
        Me.StepNo = 7
        Me.Text = "F_Step7"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture5, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ComYorokuPicture27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As ComControl.ComYorokuPanel
    Friend WithEvents ComYorokuPicture27 As ComControl.ComYorokuPicture
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnRegist As ComControl.ComYorokuButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblId As ComControl.ComYorokuLabel
    Friend WithEvents edtName As ComControl.ComYorokuEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture5 As ComControl.ComYorokuPicture
End Class
