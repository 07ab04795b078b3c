<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Step8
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture5 = New ComControl.ComYorokuPicture()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbBackup = New ComControl.ComYorokuCombobox()
        Me.Panel1 = New ComControl.ComYorokuPanel()
        Me.btnSelectFolder = New ComControl.ComYorokuButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkBackup = New ComControl.ComYorokuCheckBox()
        Me.edtFolder = New ComControl.ComYorokuEdit()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(283, 239)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(612, 63)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "自動バックアップの有無、バックアップの保存先を変更することができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "初期設定ではバックアップの保存場所はひまわり" &
    "要録システム本体と同じ場所となっています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "保存先を本体とは別の、共有サーバの任意の場所に設定することを推奨しています。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(484, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(207, 36)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "バックアップ設定"
        '
        'ComYorokuPicture5
        '
        Me.ComYorokuPicture5.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture5.FontSize = 9.0!
        Me.ComYorokuPicture5.ImageName = "icon_step_no_8"
        Me.ComYorokuPicture5.Location = New System.Drawing.Point(443, 189)
        Me.ComYorokuPicture5.Name = "ComYorokuPicture5"
        Me.ComYorokuPicture5.Size = New System.Drawing.Size(38, 38)
        Me.ComYorokuPicture5.TabIndex = 75
        Me.ComYorokuPicture5.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(378, 342)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(186, 24)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "自動でバックアップする"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(584, 345)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 21)
        Me.Label5.TabIndex = 81
        Me.Label5.Text = "バックアップの数"
        '
        'cmbBackup
        '
        Me.cmbBackup.BackColor = System.Drawing.Color.Transparent
        Me.cmbBackup.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbBackup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbBackup.Location = New System.Drawing.Point(711, 337)
        Me.cmbBackup.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbBackup.MaxLength = 32767
        Me.cmbBackup.Name = "cmbBackup"
        Me.cmbBackup.SelectedIndex = -1
        Me.cmbBackup.SelectedItem = Nothing
        Me.cmbBackup.SelectedValue = Nothing
        Me.cmbBackup.Size = New System.Drawing.Size(97, 38)
        Me.cmbBackup.TabIndex = 82
        Me.cmbBackup.TextValue = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.edtFolder)
        Me.Panel1.Controls.Add(Me.btnSelectFolder)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(237, 400)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 54)
        Me.Panel1.TabIndex = 83
        '
        'btnSelectFolder
        '
        Me.btnSelectFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectFolder.DisableImageName = "btn_m_b_change_inact"
        Me.btnSelectFolder.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectFolder.ForeColor = System.Drawing.Color.White
        Me.btnSelectFolder.HoverImageName = "btn_m_b_change_hover"
        Me.btnSelectFolder.Location = New System.Drawing.Point(584, 11)
        Me.btnSelectFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSelectFolder.Name = "btnSelectFolder"
        Me.btnSelectFolder.NormalImageName = "btn_m_b_change_nml"
        Me.btnSelectFolder.PushedImageName = "btn_m_b_change_press"
        Me.btnSelectFolder.Size = New System.Drawing.Size(100, 33)
        Me.btnSelectFolder.TabIndex = 84
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 18)
        Me.Label6.TabIndex = 82
        Me.Label6.Text = "バックアップの保存場所"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(248, 471)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(584, 18)
        Me.Label8.TabIndex = 84
        Me.Label8.Text = "※バックアップファイル名は、""FullBackup日付時間.db""（例：FullBackup0921160854.db）となります。"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(248, 491)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(548, 18)
        Me.Label9.TabIndex = 85
        Me.Label9.Text = "※先生ごとのバックアップではなく、ひまわり要録システム全体のバックアップデータとなります。"
        '
        'chkBackup
        '
        Me.chkBackup.BackColor = System.Drawing.Color.Transparent
        Me.chkBackup.BoxImageName = "ckbox_l"
        Me.chkBackup.Checked = True
        Me.chkBackup.Location = New System.Drawing.Point(317, 337)
        Me.chkBackup.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(52, 32)
        Me.chkBackup.TabIndex = 259
        '
        'edtFolder
        '
        Me.edtFolder.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtFolder.BackColor = System.Drawing.Color.Transparent
        Me.edtFolder.DataProperty = "Tel"
        Me.edtFolder.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtFolder.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.edtFolder.Location = New System.Drawing.Point(158, 11)
        Me.edtFolder.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtFolder.MaxLength = 256
        Me.edtFolder.Name = "edtFolder"
        Me.edtFolder.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtFolder.Size = New System.Drawing.Size(419, 32)
        Me.edtFolder.TabIndex = 86
        Me.edtFolder.TextValue = ""
        '
        'F_Step8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.chkBackup)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmbBackup)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComYorokuPicture5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Step8"
        Me.StepNo = 8
        Me.Text = "F_Step8"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture5, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.cmbBackup, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.chkBackup, 0)
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture5 As ComControl.ComYorokuPicture
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbBackup As ComControl.ComYorokuCombobox
    Friend WithEvents Panel1 As ComControl.ComYorokuPanel
    Friend WithEvents btnSelectFolder As ComControl.ComYorokuButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkBackup As ComControl.ComYorokuCheckBox
    Friend WithEvents edtFolder As ComControl.ComYorokuEdit
End Class
