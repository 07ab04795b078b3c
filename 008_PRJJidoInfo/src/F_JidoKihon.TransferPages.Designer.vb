Partial Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

    'Windowsフォーム デザイナーで必要です。
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windowsフォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        '
        'edtSotuHi
        '
        Me.edtSotuHi.MinValue = 1
        Me.edtSotuHi.Name = "edtSotuHi"
        Me.edtSotuHi.NumValue = True
        Me.edtSotuHi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSotuHi.Size = New System.Drawing.Size(60, 32)
        Me.edtSotuHi.TabIndex = 17
        Me.edtSotuHi.TextValue = ""
        Me.edtSotuHi.色タイプ = 2
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label87.Location = New System.Drawing.Point(323, 43)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(24, 21)
        Me.Label87.TabIndex = 54
        Me.Label87.Text = "月"
        '
        'JidoLabelHeader4
        '
        Me.JidoLabelHeader4.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabelHeader4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabelHeader4.Location = New System.Drawing.Point(8, 11)
        Me.JidoLabelHeader4.Name = "JidoLabelHeader4"
        Me.JidoLabelHeader4.Size = New System.Drawing.Size(706, 21)
        Me.JidoLabelHeader4.TabIndex = 211
        Me.JidoLabelHeader4.Text = "「＊」のついた項目は、指導要録に記載のある項目です。"
        '
        'pnlInfo4
        '
        Me.pnlInfo4.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfo4.Controls.Add(Me.pnlTennyu3)
        Me.pnlInfo4.Controls.Add(Me.pnlTennyu2)
        Me.pnlInfo4.Controls.Add(Me.pnlTennyu1)
        Me.pnlInfo4.Controls.Add(Me.JidoLabelHeader5)
        Me.pnlInfo4.Location = New System.Drawing.Point(30, 152)
        Me.pnlInfo4.Name = "pnlInfo4"
        Me.pnlInfo4.Size = New System.Drawing.Size(1080, 464)
        Me.pnlInfo4.TabIndex = 0
        '
        'pnlTennyu3
        '
        Me.pnlTennyu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTennyu3.Controls.Add(Me.JidoLabel20)
        Me.pnlTennyu3.Controls.Add(Me.edtTennyuRiyu)
        Me.pnlTennyu3.Controls.Add(Me.ComYorokuPicture18)
        Me.pnlTennyu3.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTennyu3.Location = New System.Drawing.Point(545, 35)
        Me.pnlTennyu3.Name = "pnlTennyu3"
        Me.pnlTennyu3.Size = New System.Drawing.Size(525, 224)
        Me.pnlTennyu3.TabIndex = 2
        '
        'JidoLabel20
        '
        Me.JidoLabel20.AutoSize = True
        Me.JidoLabel20.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel20.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel20.Name = "JidoLabel20"
        Me.JidoLabel20.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel20.TabIndex = 47
        Me.JidoLabel20.Text = "転入理由   "
        Me.JidoLabel20.TextString = "転入理由"
        Me.JidoLabel20.星印 = True
        '
        'ComYorokuPicture18
        '
        Me.ComYorokuPicture18.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture18.FontSize = 9.0!
        Me.ComYorokuPicture18.ImageName = "icon_title_circle"
        Me.ComYorokuPicture18.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture18.Name = "ComYorokuPicture18"
        Me.ComYorokuPicture18.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture18.TabIndex = 20
        Me.ComYorokuPicture18.TabStop = False
        '
        'pnlTennyu2
        '
        Me.pnlTennyu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTennyu2.Controls.Add(Me.JidoLabel19)
        Me.pnlTennyu2.Controls.Add(Me.edtTennyuAddress)
        Me.pnlTennyu2.Controls.Add(Me.edtTennyuGako)
        Me.pnlTennyu2.Controls.Add(Me.ComYorokuPicture14)
        Me.pnlTennyu2.Controls.Add(Me.Label69)
        Me.pnlTennyu2.Controls.Add(Me.Label70)
        Me.pnlTennyu2.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTennyu2.Location = New System.Drawing.Point(10, 169)
        Me.pnlTennyu2.Name = "pnlTennyu2"
        Me.pnlTennyu2.Size = New System.Drawing.Size(525, 164)
        Me.pnlTennyu2.TabIndex = 1
        '
        'JidoLabel19
        '
        Me.JidoLabel19.AutoSize = True
        Me.JidoLabel19.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel19.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel19.Name = "JidoLabel19"
        Me.JidoLabel19.Size = New System.Drawing.Size(123, 21)
        Me.JidoLabel19.TabIndex = 47
        Me.JidoLabel19.Text = "転入前学校情報   "
        Me.JidoLabel19.TextString = "転入前学校情報"
        Me.JidoLabel19.星印 = True
        '
        'edtTennyuAddress
        '
        Me.edtTennyuAddress.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTennyuAddress.BackColor = System.Drawing.Color.Transparent
        Me.edtTennyuAddress.DataProperty = "TennyuAddress"
        Me.edtTennyuAddress.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTennyuAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtTennyuAddress.Location = New System.Drawing.Point(104, 83)
        Me.edtTennyuAddress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTennyuAddress.MaxLength = 0
        Me.edtTennyuAddress.MaxValue = CType(9999, Long)
        Me.edtTennyuAddress.MultiLine = True
        Me.edtTennyuAddress.Name = "edtTennyuAddress"
        Me.edtTennyuAddress.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTennyuAddress.Size = New System.Drawing.Size(398, 64)
        Me.edtTennyuAddress.TabIndex = 1
        Me.edtTennyuAddress.TextValue = ""
        Me.edtTennyuAddress.色タイプ = 2
        '
        'edtTennyuGako
        '
        Me.edtTennyuGako.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTennyuGako.BackColor = System.Drawing.Color.Transparent
        Me.edtTennyuGako.DataProperty = "TennyuGako"
        Me.edtTennyuGako.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTennyuGako.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtTennyuGako.Location = New System.Drawing.Point(105, 38)
        Me.edtTennyuGako.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTennyuGako.MaxLength = 0
        Me.edtTennyuGako.MaxValue = CType(9999, Long)
        Me.edtTennyuGako.Name = "edtTennyuGako"
        Me.edtTennyuGako.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTennyuGako.Size = New System.Drawing.Size(398, 32)
        Me.edtTennyuGako.TabIndex = 0
        Me.edtTennyuGako.TextValue = ""
        Me.edtTennyuGako.色タイプ = 2
        '
        'ComYorokuPicture14
        '
        Me.ComYorokuPicture14.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture14.FontSize = 9.0!
        Me.ComYorokuPicture14.ImageName = "icon_title_circle"
        Me.ComYorokuPicture14.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture14.Name = "ComYorokuPicture14"
        Me.ComYorokuPicture14.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture14.TabIndex = 20
        Me.ComYorokuPicture14.TabStop = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(15, 90)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(38, 21)
        Me.Label69.TabIndex = 51
        Me.Label69.Text = "住所"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label70.Location = New System.Drawing.Point(15, 44)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(52, 21)
        Me.Label70.TabIndex = 51
        Me.Label70.Text = "学校名"
        '
        'pnlTennyu1
        '
        Me.pnlTennyu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTennyu1.Controls.Add(Me.cmbTennyuGakunen)
        Me.pnlTennyu1.Controls.Add(Me.Label2)
        Me.pnlTennyu1.Controls.Add(Me.JidoLabel18)
        Me.pnlTennyu1.Controls.Add(Me.chkTennyu)
        Me.pnlTennyu1.Controls.Add(Me.ComYorokuPicture15)
        Me.pnlTennyu1.Controls.Add(Me.edtTennyuNen)
        Me.pnlTennyu1.Controls.Add(Me.edtTennyuTuki)
        Me.pnlTennyu1.Controls.Add(Me.Label73)
        Me.pnlTennyu1.Controls.Add(Me.Label74)
        Me.pnlTennyu1.Controls.Add(Me.Label75)
        Me.pnlTennyu1.Controls.Add(Me.edtTennyuHi)
        Me.pnlTennyu1.Controls.Add(Me.Label76)
        Me.pnlTennyu1.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTennyu1.Location = New System.Drawing.Point(10, 35)
        Me.pnlTennyu1.Name = "pnlTennyu1"
        Me.pnlTennyu1.Size = New System.Drawing.Size(525, 124)
        Me.pnlTennyu1.TabIndex = 0
        '
        'cmbTennyuGakunen
        '
        Me.cmbTennyuGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbTennyuGakunen.DataProperty = "TennyuGakunen"
        Me.cmbTennyuGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbTennyuGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbTennyuGakunen.Location = New System.Drawing.Point(108, 77)
        Me.cmbTennyuGakunen.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbTennyuGakunen.MaxLength = 32767
        Me.cmbTennyuGakunen.Name = "cmbTennyuGakunen"
        Me.cmbTennyuGakunen.NextControl = Me.edtTennyuGako
        Me.cmbTennyuGakunen.SelectedIndex = -1
        Me.cmbTennyuGakunen.SelectedItem = Nothing
        Me.cmbTennyuGakunen.SelectedValue = Nothing
        Me.cmbTennyuGakunen.Size = New System.Drawing.Size(54, 32)
        Me.cmbTennyuGakunen.TabIndex = 5
        Me.cmbTennyuGakunen.TextValue = ""
        Me.cmbTennyuGakunen.色タイプ = 2
        '
        'edtTensyutuAddress
        '
        Me.edtTensyutuAddress.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTensyutuAddress.BackColor = System.Drawing.Color.Transparent
        Me.edtTensyutuAddress.DataProperty = "TensyutuAddress"
        Me.edtTensyutuAddress.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTensyutuAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtTensyutuAddress.Location = New System.Drawing.Point(128, 125)
        Me.edtTensyutuAddress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTensyutuAddress.MaxLength = 0
        Me.edtTensyutuAddress.MaxValue = CType(9999, Long)
        Me.edtTensyutuAddress.MultiLine = True
        Me.edtTensyutuAddress.Name = "edtTensyutuAddress"
        Me.edtTensyutuAddress.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTensyutuAddress.Size = New System.Drawing.Size(374, 64)
        Me.edtTensyutuAddress.TabIndex = 2
        Me.edtTensyutuAddress.TextValue = ""
        Me.edtTensyutuAddress.色タイプ = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(173, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 21)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "学年時に転入"
        '
        'JidoLabel18
        '
        Me.JidoLabel18.AutoSize = True
        Me.JidoLabel18.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel18.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel18.Name = "JidoLabel18"
        Me.JidoLabel18.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel18.TabIndex = 47
        Me.JidoLabel18.Text = "転入情報   "
        Me.JidoLabel18.TextString = "転入情報"
        Me.JidoLabel18.星印 = True
        '
        'chkTennyu
        '
        Me.chkTennyu.BackColor = System.Drawing.Color.Transparent
        Me.chkTennyu.BoxImageName = "ckbox_s"
        Me.chkTennyu.DataProperty = "TennyuFlag"
        Me.chkTennyu.Location = New System.Drawing.Point(15, 40)
        Me.chkTennyu.Name = "chkTennyu"
        Me.chkTennyu.Size = New System.Drawing.Size(32, 20)
        Me.chkTennyu.TabIndex = 0
        '
        'ComYorokuPicture15
        '
        Me.ComYorokuPicture15.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture15.FontSize = 9.0!
        Me.ComYorokuPicture15.ImageName = "icon_title_circle"
        Me.ComYorokuPicture15.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture15.Name = "ComYorokuPicture15"
        Me.ComYorokuPicture15.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture15.TabIndex = 0
        Me.ComYorokuPicture15.TabStop = False
        '
        'edtTennyuNen
        '
        Me.edtTennyuNen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtTennyuNen.BackColor = System.Drawing.Color.Transparent
        Me.edtTennyuNen.DataProperty = "TennyuNen"
        Me.edtTennyuNen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTennyuNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTennyuNen.InvalidCharacter = "1234567890"
        Me.edtTennyuNen.Location = New System.Drawing.Point(108, 35)
        Me.edtTennyuNen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTennyuNen.MaxLength = 4
        Me.edtTennyuNen.MaxValue = CType(9999, Long)
        Me.edtTennyuNen.Name = "edtTennyuNen"
        Me.edtTennyuNen.NumValue = True
        Me.edtTennyuNen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTennyuNen.Size = New System.Drawing.Size(90, 32)
        Me.edtTennyuNen.TabIndex = 1
        Me.edtTennyuNen.TextValue = ""
        Me.edtTennyuNen.色タイプ = 2
        '
        'edtTennyuTuki
        '
        Me.edtTennyuTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtTennyuTuki.BackColor = System.Drawing.Color.Transparent
        Me.edtTennyuTuki.DataProperty = "TennyuTuki"
        Me.edtTennyuTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTennyuTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTennyuTuki.InvalidCharacter = "1234567890"
        Me.edtTennyuTuki.Location = New System.Drawing.Point(263, 35)
        Me.edtTennyuTuki.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTennyuTuki.MaxLength = 2
        Me.edtTennyuTuki.MaxValue = CType(12, Long)
        Me.edtTennyuTuki.MinValue = 1
        Me.edtTennyuTuki.Name = "edtTennyuTuki"
        Me.edtTennyuTuki.NumValue = True
        Me.edtTennyuTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTennyuTuki.Size = New System.Drawing.Size(60, 32)
        Me.edtTennyuTuki.TabIndex = 2
        Me.edtTennyuTuki.TextValue = ""
        Me.edtTennyuTuki.色タイプ = 2
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(50, 41)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(38, 21)
        Me.Label73.TabIndex = 51
        Me.Label73.Text = "転入"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(438, 42)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(24, 21)
        Me.Label74.TabIndex = 56
        Me.Label74.Text = "日"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(202, 42)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(24, 21)
        Me.Label75.TabIndex = 52
        Me.Label75.Text = "年"
        '
        'edtTennyuHi
        '
        Me.edtTennyuHi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtTennyuHi.BackColor = System.Drawing.Color.Transparent
        Me.edtTennyuHi.DataProperty = "TennyuHi"
        Me.edtTennyuHi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTennyuHi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTennyuHi.InvalidCharacter = "1234567890"
        Me.edtTennyuHi.Location = New System.Drawing.Point(375, 35)
        Me.edtTennyuHi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTennyuHi.MaxLength = 2
        Me.edtTennyuHi.MaxValue = CType(31, Long)
        Me.edtTennyuHi.MinValue = 1
        Me.edtTennyuHi.Name = "edtTennyuHi"
        Me.edtTennyuHi.NumValue = True
        Me.edtTennyuHi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTennyuHi.Size = New System.Drawing.Size(60, 32)
        Me.edtTennyuHi.TabIndex = 3
        Me.edtTennyuHi.TextValue = ""
        Me.edtTennyuHi.色タイプ = 2
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label76.Location = New System.Drawing.Point(326, 42)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(24, 21)
        Me.Label76.TabIndex = 54
        Me.Label76.Text = "月"
        '
        'JidoLabelHeader5
        '
        Me.JidoLabelHeader5.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabelHeader5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabelHeader5.Location = New System.Drawing.Point(8, 11)
        Me.JidoLabelHeader5.Name = "JidoLabelHeader5"
        Me.JidoLabelHeader5.Size = New System.Drawing.Size(706, 21)
        Me.JidoLabelHeader5.TabIndex = 211
        Me.JidoLabelHeader5.Text = "「＊」のついた項目は、指導要録に記載のある項目です。"
        '
        'pnlInfo5
        '
        Me.pnlInfo5.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfo5.Controls.Add(Me.pnlTensyutu3)
        Me.pnlInfo5.Controls.Add(Me.pnlTensyutu2)
        Me.pnlInfo5.Controls.Add(Me.pnlTensyutu1)
        Me.pnlInfo5.Controls.Add(Me.JidoLabelHeader6)
        Me.pnlInfo5.Location = New System.Drawing.Point(30, 152)
        Me.pnlInfo5.Name = "pnlInfo5"
        Me.pnlInfo5.Size = New System.Drawing.Size(1080, 464)
        Me.pnlInfo5.TabIndex = 0
        '
        'pnlTensyutu3
        '
        Me.pnlTensyutu3.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTensyutu3.Controls.Add(Me.JidoLabel23)
        Me.pnlTensyutu3.Controls.Add(Me.edtTensyutuRiyu)
        Me.pnlTensyutu3.Controls.Add(Me.ComYorokuPicture19)
        Me.pnlTensyutu3.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTensyutu3.Location = New System.Drawing.Point(545, 35)
        Me.pnlTensyutu3.Name = "pnlTensyutu3"
        Me.pnlTensyutu3.Size = New System.Drawing.Size(525, 232)
        Me.pnlTensyutu3.TabIndex = 2
        '
        'JidoLabel23
        '
        Me.JidoLabel23.AutoSize = True
        Me.JidoLabel23.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel23.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel23.Name = "JidoLabel23"
        Me.JidoLabel23.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel23.TabIndex = 47
        Me.JidoLabel23.Text = "転出理由   "
        Me.JidoLabel23.TextString = "転出理由"
        Me.JidoLabel23.星印 = True
        '
        'edtTensyutuRiyu
        '
        Me.edtTensyutuRiyu.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTensyutuRiyu.BackColor = System.Drawing.Color.Transparent
        Me.edtTensyutuRiyu.DataProperty = "TensyutuRiyu"
        Me.edtTensyutuRiyu.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTensyutuRiyu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtTensyutuRiyu.Location = New System.Drawing.Point(20, 37)
        Me.edtTensyutuRiyu.Margin = New System.Windows.Forms.Padding(6)
        Me.edtTensyutuRiyu.MaxLength = 32767
        Me.edtTensyutuRiyu.MultiLine = True
        Me.edtTensyutuRiyu.Name = "edtTensyutuRiyu"
        Me.edtTensyutuRiyu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTensyutuRiyu.Size = New System.Drawing.Size(485, 173)
        Me.edtTensyutuRiyu.TabIndex = 39
        Me.edtTensyutuRiyu.TextValue = ""
        Me.edtTensyutuRiyu.色タイプ = 0
        '
        'ComYorokuPicture19
        '
        Me.ComYorokuPicture19.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture19.FontSize = 9.0!
        Me.ComYorokuPicture19.ImageName = "icon_title_circle"
        Me.ComYorokuPicture19.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture19.Name = "ComYorokuPicture19"
        Me.ComYorokuPicture19.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture19.TabIndex = 20
        Me.ComYorokuPicture19.TabStop = False
        '
        'pnlTensyutu2
        '
        Me.pnlTensyutu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTensyutu2.Controls.Add(Me.JidoLabel22)
        Me.pnlTensyutu2.Controls.Add(Me.cmbTensyutuGakunen)
        Me.pnlTensyutu2.Controls.Add(Me.edtTensyutuAddress)
        Me.pnlTensyutu2.Controls.Add(Me.edtTensyutuGako)
        Me.pnlTensyutu2.Controls.Add(Me.ComYorokuPicture20)
        Me.pnlTensyutu2.Controls.Add(Me.Label90)
        Me.pnlTensyutu2.Controls.Add(Me.Label104)
        Me.pnlTensyutu2.Controls.Add(Me.Label91)
        Me.pnlTensyutu2.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTensyutu2.Location = New System.Drawing.Point(10, 220)
        Me.pnlTensyutu2.Name = "pnlTensyutu2"
        Me.pnlTensyutu2.Size = New System.Drawing.Size(525, 207)
        Me.pnlTensyutu2.TabIndex = 1
        '
        'JidoLabel22
        '
        Me.JidoLabel22.AutoSize = True
        Me.JidoLabel22.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel22.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel22.Name = "JidoLabel22"
        Me.JidoLabel22.Size = New System.Drawing.Size(123, 21)
        Me.JidoLabel22.TabIndex = 47
        Me.JidoLabel22.Text = "転出先学校情報   "
        Me.JidoLabel22.TextString = "転出先学校情報"
        Me.JidoLabel22.星印 = True
        '
        'cmbTensyutuGakunen
        '
        Me.cmbTensyutuGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbTensyutuGakunen.DataProperty = "TensyutuGakunen"
        Me.cmbTensyutuGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbTensyutuGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbTensyutuGakunen.Location = New System.Drawing.Point(128, 80)
        Me.cmbTensyutuGakunen.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbTensyutuGakunen.MaxLength = 32767
        Me.cmbTensyutuGakunen.Name = "cmbTensyutuGakunen"
        Me.cmbTensyutuGakunen.NextControl = Me.edtTensyutuAddress
        Me.cmbTensyutuGakunen.SelectedIndex = -1
        Me.cmbTensyutuGakunen.SelectedItem = Nothing
        Me.cmbTensyutuGakunen.SelectedValue = Nothing
        Me.cmbTensyutuGakunen.Size = New System.Drawing.Size(54, 32)
        Me.cmbTensyutuGakunen.TabIndex = 1
        Me.cmbTensyutuGakunen.TextValue = ""
        Me.cmbTensyutuGakunen.色タイプ = 2
        '
        'edtTensyutuGako
        '
        Me.edtTensyutuGako.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTensyutuGako.BackColor = System.Drawing.Color.Transparent
        Me.edtTensyutuGako.DataProperty = "TensyutuGako"
        Me.edtTensyutuGako.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTensyutuGako.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtTensyutuGako.Location = New System.Drawing.Point(128, 35)
        Me.edtTensyutuGako.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTensyutuGako.MaxLength = 0
        Me.edtTensyutuGako.MaxValue = CType(9999, Long)
        Me.edtTensyutuGako.Name = "edtTensyutuGako"
        Me.edtTensyutuGako.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTensyutuGako.Size = New System.Drawing.Size(375, 32)
        Me.edtTensyutuGako.TabIndex = 0
        Me.edtTensyutuGako.TextValue = ""
        Me.edtTensyutuGako.色タイプ = 2
        '
        'ComYorokuPicture20
        '
        Me.ComYorokuPicture20.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture20.FontSize = 9.0!
        Me.ComYorokuPicture20.ImageName = "icon_title_circle"
        Me.ComYorokuPicture20.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture20.Name = "ComYorokuPicture20"
        Me.ComYorokuPicture20.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture20.TabIndex = 20
        Me.ComYorokuPicture20.TabStop = False
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label90.Location = New System.Drawing.Point(15, 132)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(108, 21)
        Me.Label90.TabIndex = 51
        Me.Label90.Text = "転学先学校住所"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label104.Location = New System.Drawing.Point(193, 86)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(94, 21)
        Me.Label104.TabIndex = 51
        Me.Label104.Text = "学年時に転学"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(15, 41)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(94, 21)
        Me.Label91.TabIndex = 51
        Me.Label91.Text = "転学先学校名"
        '
        'pnlTensyutu1
        '
        Me.pnlTensyutu1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTensyutu1.Controls.Add(Me.JidoLabel21)
        Me.pnlTensyutu1.Controls.Add(Me.chkTensyutu)
        Me.pnlTensyutu1.Controls.Add(Me.ComYorokuPicture21)
        Me.pnlTensyutu1.Controls.Add(Me.edtUkeireNen)
        Me.pnlTensyutu1.Controls.Add(Me.edtTensyutuNen)
        Me.pnlTensyutu1.Controls.Add(Me.edtUkeireTuki)
        Me.pnlTensyutu1.Controls.Add(Me.edtTensyutuTuki)
        Me.pnlTensyutu1.Controls.Add(Me.Label103)
        Me.pnlTensyutu1.Controls.Add(Me.Label99)
        Me.pnlTensyutu1.Controls.Add(Me.Label94)
        Me.pnlTensyutu1.Controls.Add(Me.Label102)
        Me.pnlTensyutu1.Controls.Add(Me.Label95)
        Me.pnlTensyutu1.Controls.Add(Me.Label101)
        Me.pnlTensyutu1.Controls.Add(Me.Label96)
        Me.pnlTensyutu1.Controls.Add(Me.edtUkeireHi)
        Me.pnlTensyutu1.Controls.Add(Me.Label100)
        Me.pnlTensyutu1.Controls.Add(Me.edtTensyutuHi)
        Me.pnlTensyutu1.Controls.Add(Me.Label97)
        Me.pnlTensyutu1.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlTensyutu1.Location = New System.Drawing.Point(10, 35)
        Me.pnlTensyutu1.Name = "pnlTensyutu1"
        Me.pnlTensyutu1.Size = New System.Drawing.Size(525, 175)
        Me.pnlTensyutu1.TabIndex = 0
        '
        'JidoLabel21
        '
        Me.JidoLabel21.AutoSize = True
        Me.JidoLabel21.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel21.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel21.Name = "JidoLabel21"
        Me.JidoLabel21.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel21.TabIndex = 47
        Me.JidoLabel21.Text = "転出情報   "
        Me.JidoLabel21.TextString = "転出情報"
        Me.JidoLabel21.星印 = True
        '
        'chkTensyutu
        '
        Me.chkTensyutu.BackColor = System.Drawing.Color.Transparent
        Me.chkTensyutu.BoxImageName = "ckbox_s"
        Me.chkTensyutu.DataProperty = "TensyutuFlag"
        Me.chkTensyutu.Location = New System.Drawing.Point(15, 38)
        Me.chkTensyutu.Name = "chkTensyutu"
        Me.chkTensyutu.Size = New System.Drawing.Size(32, 20)
        Me.chkTensyutu.TabIndex = 0
        '
        'ComYorokuPicture21
        '
        Me.ComYorokuPicture21.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture21.FontSize = 9.0!
        Me.ComYorokuPicture21.ImageName = "icon_title_circle"
        Me.ComYorokuPicture21.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture21.Name = "ComYorokuPicture21"
        Me.ComYorokuPicture21.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture21.TabIndex = 0
        Me.ComYorokuPicture21.TabStop = False
        '
        'edtUkeireNen
        '
        Me.edtUkeireNen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtUkeireNen.BackColor = System.Drawing.Color.Transparent
        Me.edtUkeireNen.DataProperty = "UkeireNen"
        Me.edtUkeireNen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtUkeireNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtUkeireNen.InvalidCharacter = "1234567890"
        Me.edtUkeireNen.Location = New System.Drawing.Point(136, 119)
        Me.edtUkeireNen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtUkeireNen.MaxLength = 4
        Me.edtUkeireNen.MaxValue = CType(9999, Long)
        Me.edtUkeireNen.Name = "edtUkeireNen"
        Me.edtUkeireNen.NumValue = True
        Me.edtUkeireNen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtUkeireNen.Size = New System.Drawing.Size(90, 32)
        Me.edtUkeireNen.TabIndex = 4
        Me.edtUkeireNen.TextValue = ""
        Me.edtUkeireNen.色タイプ = 2
        '
        'edtTensyutuNen
        '
        Me.edtTensyutuNen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtTensyutuNen.BackColor = System.Drawing.Color.Transparent
        Me.edtTensyutuNen.DataProperty = "TensyutuNen"
        Me.edtTensyutuNen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTensyutuNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTensyutuNen.InvalidCharacter = "1234567890"
        Me.edtTensyutuNen.Location = New System.Drawing.Point(137, 69)
        Me.edtTensyutuNen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTensyutuNen.MaxLength = 4
        Me.edtTensyutuNen.MaxValue = CType(9999, Long)
        Me.edtTensyutuNen.Name = "edtTensyutuNen"
        Me.edtTensyutuNen.NumValue = True
        Me.edtTensyutuNen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTensyutuNen.Size = New System.Drawing.Size(90, 32)
        Me.edtTensyutuNen.TabIndex = 1
        Me.edtTensyutuNen.TextValue = ""
        Me.edtTensyutuNen.色タイプ = 2
        '
        'edtUkeireTuki
        '
        Me.edtUkeireTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtUkeireTuki.BackColor = System.Drawing.Color.Transparent
        Me.edtUkeireTuki.DataProperty = "UkeireTuki"
        Me.edtUkeireTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtUkeireTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtUkeireTuki.InvalidCharacter = "1234567890"
        Me.edtUkeireTuki.Location = New System.Drawing.Point(291, 119)
        Me.edtUkeireTuki.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtUkeireTuki.MaxLength = 2
        Me.edtUkeireTuki.MaxValue = CType(12, Long)
        Me.edtUkeireTuki.MinValue = 1
        Me.edtUkeireTuki.Name = "edtUkeireTuki"
        Me.edtUkeireTuki.NumValue = True
        Me.edtUkeireTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtUkeireTuki.Size = New System.Drawing.Size(60, 32)
        Me.edtUkeireTuki.TabIndex = 5
        Me.edtUkeireTuki.TextValue = ""
        Me.edtUkeireTuki.色タイプ = 2
        '
        'edtTensyutuTuki
        '
        Me.edtTensyutuTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtTensyutuTuki.BackColor = System.Drawing.Color.Transparent
        Me.edtTensyutuTuki.DataProperty = "TensyutuTuki"
        Me.edtTensyutuTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTensyutuTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTensyutuTuki.InvalidCharacter = "1234567890"
        Me.edtTensyutuTuki.Location = New System.Drawing.Point(292, 69)
        Me.edtTensyutuTuki.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTensyutuTuki.MaxLength = 2
        Me.edtTensyutuTuki.MaxValue = CType(12, Long)
        Me.edtTensyutuTuki.MinValue = 1
        Me.edtTensyutuTuki.Name = "edtTensyutuTuki"
        Me.edtTensyutuTuki.NumValue = True
        Me.edtTensyutuTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTensyutuTuki.Size = New System.Drawing.Size(60, 32)
        Me.edtTensyutuTuki.TabIndex = 2
        Me.edtTensyutuTuki.TextValue = ""
        Me.edtTensyutuTuki.色タイプ = 2
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label103.Location = New System.Drawing.Point(15, 113)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(94, 42)
        Me.Label103.TabIndex = 51
        Me.Label103.Text = "転学先学校の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "受入れ日前日"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label99.Location = New System.Drawing.Point(15, 74)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(108, 21)
        Me.Label99.TabIndex = 51
        Me.Label99.Text = "学校を去った日"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(50, 39)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(38, 21)
        Me.Label94.TabIndex = 51
        Me.Label94.Text = "転出"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label102.Location = New System.Drawing.Point(466, 126)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(24, 21)
        Me.Label102.TabIndex = 56
        Me.Label102.Text = "日"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label95.Location = New System.Drawing.Point(467, 76)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(24, 21)
        Me.Label95.TabIndex = 56
        Me.Label95.Text = "日"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label101.Location = New System.Drawing.Point(230, 126)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(24, 21)
        Me.Label101.TabIndex = 52
        Me.Label101.Text = "年"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label96.Location = New System.Drawing.Point(231, 76)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(24, 21)
        Me.Label96.TabIndex = 52
        Me.Label96.Text = "年"
        '
        'edtUkeireHi
        '
        Me.edtUkeireHi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtUkeireHi.BackColor = System.Drawing.Color.Transparent
        Me.edtUkeireHi.DataProperty = "UkeireHi"
        Me.edtUkeireHi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtUkeireHi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtUkeireHi.InvalidCharacter = "1234567890"
        Me.edtUkeireHi.Location = New System.Drawing.Point(403, 119)
        Me.edtUkeireHi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtUkeireHi.MaxLength = 2
        Me.edtUkeireHi.MaxValue = CType(31, Long)
        Me.edtUkeireHi.MinValue = 1
        Me.edtUkeireHi.Name = "edtUkeireHi"
        Me.edtUkeireHi.NumValue = True
        Me.edtUkeireHi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtUkeireHi.Size = New System.Drawing.Size(60, 32)
        Me.edtUkeireHi.TabIndex = 6
        Me.edtUkeireHi.TextValue = ""
        Me.edtUkeireHi.色タイプ = 2
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
    End Sub

End Class
