Partial Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

    ''' <summary>
    ''' デザイナーサポートに必要なメソッドです。コード エディターで変更しないでください。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        lblGakunen3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        lblGakunen3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblGakunen3.Location = New System.Drawing.Point(116, 119)
        Me.lblGakunen3.Name = "lblGakunen3"
        Me.lblGakunen3.Size = New System.Drawing.Size(33, 21)
        Me.lblGakunen3.TabIndex = 58
        Me.lblGakunen3.Text = "3年"
        Me.lblNendo3.AutoSize = True
        Me.lblNendo3.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNendo3.Location = New System.Drawing.Point(25, 119)
        Me.lblNendo3.Name = "lblNendo3"
        Me.lblNendo3.Size = New System.Drawing.Size(74, 21)
        Me.lblNendo3.TabIndex = 57
        Me.lblNendo3.Text = "2015年度"
        Me.lblBan2.AutoSize = True
        Me.lblBan2.BackColor = System.Drawing.Color.Transparent
        Me.lblBan2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBan2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBan2.Location = New System.Drawing.Point(379, 78)
        Me.lblBan2.Name = "lblBan2"
        Me.lblBan2.Size = New System.Drawing.Size(24, 21)
        Me.lblBan2.TabIndex = 56
        Me.lblBan2.Text = "番"
        Me.lblKumi2.AutoSize = True
        Me.lblKumi2.BackColor = System.Drawing.Color.Transparent
        Me.lblKumi2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKumi2.Location = New System.Drawing.Point(273, 78)
        Me.lblKumi2.Name = "lblKumi2"
        Me.lblKumi2.Size = New System.Drawing.Size(24, 21)
        Me.lblKumi2.TabIndex = 54
        Me.lblKumi2.Text = "組"
        Me.lblGakunen2.AutoSize = True
        Me.lblGakunen2.BackColor = System.Drawing.Color.Transparent
        Me.lblGakunen2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblGakunen2.Location = New System.Drawing.Point(116, 81)
        Me.lblGakunen2.Name = "lblGakunen2"
        Me.lblGakunen2.Size = New System.Drawing.Size(33, 21)
        Me.lblGakunen2.TabIndex = 51
        Me.lblGakunen2.Text = "2年"
        Me.lblNendo2.AutoSize = True
        Me.lblNendo2.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNendo2.Location = New System.Drawing.Point(25, 81)
        Me.lblNendo2.Name = "lblNendo2"
        Me.lblNendo2.Size = New System.Drawing.Size(74, 21)
        Me.lblNendo2.TabIndex = 50
        Me.lblNendo2.Text = "2014年度"
        Me.lblBan1.AutoSize = True
        Me.lblBan1.BackColor = System.Drawing.Color.Transparent
        Me.lblBan1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBan1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBan1.Location = New System.Drawing.Point(379, 42)
        Me.lblBan1.Name = "lblBan1"
        Me.lblBan1.Size = New System.Drawing.Size(24, 21)
        Me.lblBan1.TabIndex = 49
        Me.lblBan1.Text = "番"
        Me.lblKumi1.AutoSize = True
        Me.lblKumi1.BackColor = System.Drawing.Color.Transparent
        Me.lblKumi1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKumi1.Location = New System.Drawing.Point(273, 42)
        Me.lblKumi1.Name = "lblKumi1"
        Me.lblKumi1.Size = New System.Drawing.Size(24, 21)
        Me.lblKumi1.TabIndex = 47
        Me.lblKumi1.Text = "組"
        Me.lblGakunen1.AutoSize = True
        Me.lblGakunen1.BackColor = System.Drawing.Color.Transparent
        Me.lblGakunen1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblGakunen1.Location = New System.Drawing.Point(116, 42)
        Me.lblGakunen1.Name = "lblGakunen1"
        Me.lblGakunen1.Size = New System.Drawing.Size(33, 21)
        Me.lblGakunen1.TabIndex = 44
        Me.lblGakunen1.Text = "1年"
        '
        'numSyuseki5
        '
        Me.numSyuseki5.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSyuseki5.BackColor = System.Drawing.Color.Transparent
        Me.numSyuseki5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSyuseki5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSyuseki5.InvalidCharacter = "1234567890"
        Me.numSyuseki5.Location = New System.Drawing.Point(303, 192)
        Me.numSyuseki5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numSyuseki5.MaxLength = 2
        Me.numSyuseki5.MaxValue = 99
        Me.numSyuseki5.MinValue = 1
        Me.numSyuseki5.Name = "numSyuseki5"
        Me.numSyuseki5.NumValue = True
        Me.numSyuseki5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSyuseki5.Size = New System.Drawing.Size(70, 32)
        Me.numSyuseki5.TabIndex = 11
        Me.numSyuseki5.TextValue = ""
        Me.numSyuseki5.色タイプ = 1
        '
        'cmbKumi5
        '
        Me.cmbKumi5.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi5.Editable = True
        Me.cmbKumi5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbKumi5.Location = New System.Drawing.Point(165, 191)
        Me.cmbKumi5.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbKumi5.MaxLength = 32767
        Me.cmbKumi5.Name = "cmbKumi5"
        Me.cmbKumi5.NextControl = Me.numSyuseki5
        Me.cmbKumi5.SelectedIndex = -1
        Me.cmbKumi5.SelectedItem = Nothing
        Me.cmbKumi5.SelectedValue = Nothing
        Me.cmbKumi5.Size = New System.Drawing.Size(100, 32)
        Me.cmbKumi5.TabIndex = 10
        Me.cmbKumi5.TextValue = ""
        Me.cmbKumi5.色タイプ = 1
        '
        'lblNendo1
        '
        Me.lblNendo1.AutoSize = True
        Me.lblNendo1.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNendo1.Location = New System.Drawing.Point(25, 42)
        Me.lblNendo1.Name = "lblNendo1"
        Me.lblNendo1.Size = New System.Drawing.Size(74, 21)
        Me.lblNendo1.TabIndex = 20
        Me.lblNendo1.Text = "2013年度"
        '
        'ComYorokuPicture5
        '
        Me.ComYorokuPicture5.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture5.FontSize = 9.0!
        Me.ComYorokuPicture5.ImageName = "icon_title_circle"
        Me.ComYorokuPicture5.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture5.Name = "ComYorokuPicture5"
        Me.ComYorokuPicture5.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture5.TabIndex = 0
        Me.ComYorokuPicture5.TabStop = False
        '
        'cmbKumi6
        '
        Me.cmbKumi6.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi6.Editable = True
        Me.cmbKumi6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbKumi6.Location = New System.Drawing.Point(165, 230)
        Me.cmbKumi6.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbKumi6.MaxLength = 32767
        Me.cmbKumi6.Name = "cmbKumi6"
        Me.cmbKumi6.NextControl = Me.numSyuseki6
        Me.cmbKumi6.SelectedIndex = -1
        Me.cmbKumi6.SelectedItem = Nothing
        Me.cmbKumi6.SelectedValue = Nothing
        Me.cmbKumi6.Size = New System.Drawing.Size(100, 32)
        Me.cmbKumi6.TabIndex = 12
        Me.cmbKumi6.TextValue = ""
        Me.cmbKumi6.色タイプ = 1
        '
        'ComYorokuPicture13
        '
        Me.ComYorokuPicture13.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture13.FontSize = 9.0!
        Me.ComYorokuPicture13.ImageName = "icon_title_circle"
        Me.ComYorokuPicture13.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture13.Name = "ComYorokuPicture13"
        Me.ComYorokuPicture13.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture13.TabIndex = 20
        Me.ComYorokuPicture13.TabStop = False
        '
        'edtToNen
        '
        Me.edtToNen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtToNen.BackColor = System.Drawing.Color.Transparent
        Me.edtToNen.DataProperty = "ToNen"
        Me.edtToNen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtToNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtToNen.InvalidCharacter = "1234567890"
        Me.edtToNen.Location = New System.Drawing.Point(136, 81)
        Me.edtToNen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtToNen.MaxLength = 4
        Me.edtToNen.MaxValue = 9999
        Me.edtToNen.Name = "edtToNen"
        Me.edtToNen.NumValue = True
        Me.edtToNen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtToNen.Size = New System.Drawing.Size(90, 32)
        Me.edtToNen.TabIndex = 2
        Me.edtToNen.TextValue = ""
        Me.edtToNen.色タイプ = 1
        '
        'edtFromNen
        '
        Me.edtFromNen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtFromNen.BackColor = System.Drawing.Color.Transparent
        Me.edtFromNen.DataProperty = "FromNen"
        Me.edtFromNen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtFromNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtFromNen.InvalidCharacter = "1234567890"
        Me.edtFromNen.Location = New System.Drawing.Point(136, 39)
        Me.edtFromNen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtFromNen.MaxLength = 4
        Me.edtFromNen.MaxValue = 9999
        Me.edtFromNen.Name = "edtFromNen"
        Me.edtFromNen.NumValue = True
        Me.edtFromNen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtFromNen.Size = New System.Drawing.Size(90, 32)
        Me.edtFromNen.TabIndex = 0
        Me.edtFromNen.TextValue = ""
        Me.edtFromNen.色タイプ = 1
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(230, 88)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(24, 21)
        Me.Label60.TabIndex = 52
        Me.Label60.Text = "年"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(16, 126)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(94, 21)
        Me.Label64.TabIndex = 52
        Me.Label64.Text = "在園・在学名"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(15, 44)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(38, 21)
        Me.Label61.TabIndex = 52
        Me.Label61.Text = "在籍"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(230, 46)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(24, 21)
        Me.Label57.TabIndex = 52
        Me.Label57.Text = "年"
        '
        'edtToTuki
        '
        Me.edtToTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtToTuki.BackColor = System.Drawing.Color.Transparent
        Me.edtToTuki.DataProperty = "ToTuki"
        Me.edtToTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtToTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtToTuki.InvalidCharacter = "1234567890"
        Me.edtToTuki.Location = New System.Drawing.Point(291, 81)
        Me.edtToTuki.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtToTuki.MaxLength = 2
        Me.edtToTuki.MaxValue = 12
        Me.edtToTuki.MinValue = 1
        Me.edtToTuki.Name = "edtToTuki"
        Me.edtToTuki.NumValue = True
        Me.edtToTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtToTuki.Size = New System.Drawing.Size(60, 32)
        Me.edtToTuki.TabIndex = 3
        Me.edtToTuki.TextValue = ""
        Me.edtToTuki.色タイプ = 1
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(356, 88)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(66, 21)
        Me.Label59.TabIndex = 54
        Me.Label59.Text = "月　まで"
        '
        'edtFromTuki
        '
        Me.edtFromTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtFromTuki.BackColor = System.Drawing.Color.Transparent
        Me.edtFromTuki.DataProperty = "FromTuki"
        Me.edtFromTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtFromTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtFromTuki.InvalidCharacter = "1234567890"
        Me.edtFromTuki.Location = New System.Drawing.Point(291, 39)
        Me.edtFromTuki.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtFromTuki.MaxLength = 2
        Me.edtFromTuki.MaxValue = 12
        Me.edtFromTuki.MinValue = 1
        Me.edtFromTuki.Name = "edtFromTuki"
        Me.edtFromTuki.NumValue = True
        Me.edtFromTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtFromTuki.Size = New System.Drawing.Size(60, 32)
        Me.edtFromTuki.TabIndex = 1
        Me.edtFromTuki.TextValue = ""
        Me.edtFromTuki.色タイプ = 1
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(356, 46)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(66, 21)
        Me.Label58.TabIndex = 54
        Me.Label58.Text = "月　から"
        '
        'ComYorokuPanel1
        '
        Me.ComYorokuPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel1.Controls.Add(Me.JidoLabel13)
        Me.ComYorokuPanel1.Controls.Add(Me.edtHennyuRiyu)
        Me.ComYorokuPanel1.Controls.Add(Me.ComYorokuPicture12)
        Me.ComYorokuPanel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel1.Location = New System.Drawing.Point(545, 35)
        Me.ComYorokuPanel1.Name = "ComYorokuPanel1"
        Me.ComYorokuPanel1.Size = New System.Drawing.Size(525, 234)
        Me.ComYorokuPanel1.TabIndex = 2
        '
        'JidoLabel13
        '
        Me.JidoLabel13.AutoSize = True
        Me.JidoLabel13.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel13.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel13.Name = "JidoLabel13"
        Me.JidoLabel13.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel13.TabIndex = 47
        Me.JidoLabel13.Text = "編入理由   "
        Me.JidoLabel13.TextString = "編入理由"
        Me.JidoLabel13.星印 = True
        '
        'edtHennyuRiyu
        '
        Me.edtHennyuRiyu.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtHennyuRiyu.BackColor = System.Drawing.Color.Transparent
        Me.edtHennyuRiyu.DataProperty = "HennyuRiyu"
        Me.edtHennyuRiyu.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtHennyuRiyu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtHennyuRiyu.Location = New System.Drawing.Point(20, 35)
        Me.edtHennyuRiyu.Margin = New System.Windows.Forms.Padding(6)
        Me.edtHennyuRiyu.MaxLength = 32767
        Me.edtHennyuRiyu.MultiLine = True
        Me.edtHennyuRiyu.Name = "edtHennyuRiyu"
        Me.edtHennyuRiyu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtHennyuRiyu.Size = New System.Drawing.Size(485, 189)
        Me.edtHennyuRiyu.TabIndex = 39
        Me.edtHennyuRiyu.TextValue = ""
        Me.edtHennyuRiyu.色タイプ = 0
        '
        'ComYorokuPicture12
        '
        Me.ComYorokuPicture12.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture12.FontSize = 9.0!
        Me.ComYorokuPicture12.ImageName = "icon_title_circle"
        Me.ComYorokuPicture12.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture12.Name = "ComYorokuPicture12"
        Me.ComYorokuPicture12.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture12.TabIndex = 20
        Me.ComYorokuPicture12.TabStop = False
        '
        'pnlNyugakuNen
        '
        Me.pnlNyugakuNen.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlNyugakuNen.Controls.Add(Me.JidoLabel12)
        Me.pnlNyugakuNen.Controls.Add(Me.chkHennyuFlag)
        Me.pnlNyugakuNen.Controls.Add(Me.Label33)
        Me.pnlNyugakuNen.Controls.Add(Me.Label35)
        Me.pnlNyugakuNen.Controls.Add(Me.numNyugakuNen)
        Me.pnlNyugakuNen.Controls.Add(Me.Label39)
        Me.pnlNyugakuNen.Controls.Add(Me.numNyugakuHi)
        Me.pnlNyugakuNen.Controls.Add(Me.Label40)
        Me.pnlNyugakuNen.Controls.Add(Me.numNyugakuTuki)
        Me.pnlNyugakuNen.Controls.Add(Me.Label45)
        Me.pnlNyugakuNen.Controls.Add(Me.cmbNyugakuGakunen)
        Me.pnlNyugakuNen.Controls.Add(Me.Label47)
        Me.pnlNyugakuNen.Controls.Add(Me.Label48)
        Me.pnlNyugakuNen.Controls.Add(Me.ComYorokuPicture10)
        Me.pnlNyugakuNen.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlNyugakuNen.Location = New System.Drawing.Point(10, 315)
        Me.pnlNyugakuNen.Name = "pnlNyugakuNen"
        Me.pnlNyugakuNen.Size = New System.Drawing.Size(525, 130)
        Me.pnlNyugakuNen.TabIndex = 1
        '
        'JidoLabel12
        '
        Me.JidoLabel12.AutoSize = True
        Me.JidoLabel12.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel12.Location = New System.Drawing.Point(15, 41)
        Me.JidoLabel12.Name = "JidoLabel12"
        Me.JidoLabel12.Size = New System.Drawing.Size(67, 21)
        Me.JidoLabel12.TabIndex = 47
        Me.JidoLabel12.Text = "入学年   "
        Me.JidoLabel12.TextString = "入学年"
        Me.JidoLabel12.星印 = True
        '
        'chkHennyuFlag
        '
        Me.chkHennyuFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkHennyuFlag.BoxImageName = "ckbox_s"
        Me.chkHennyuFlag.DataProperty = "HennyuFlag"
        Me.chkHennyuFlag.Location = New System.Drawing.Point(100, 83)
        Me.chkHennyuFlag.Name = "chkHennyuFlag"
        Me.chkHennyuFlag.Size = New System.Drawing.Size(32, 20)
        Me.chkHennyuFlag.TabIndex = 18
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(385, 83)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(24, 21)
        Me.Label33.TabIndex = 61
        Me.Label33.Text = "＊"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(138, 83)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 21)
        Me.Label35.TabIndex = 60
        Me.Label35.Text = "編入学"
        '
        'numNyugakuNen
        '
        Me.numNyugakuNen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNyugakuNen.BackColor = System.Drawing.Color.Transparent
        Me.numNyugakuNen.DataProperty = "NyugakuNen"
        Me.numNyugakuNen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numNyugakuNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numNyugakuNen.InvalidCharacter = "1234567890"
        Me.numNyugakuNen.Location = New System.Drawing.Point(104, 35)
        Me.numNyugakuNen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numNyugakuNen.MaxLength = 4
        Me.numNyugakuNen.MaxValue = 9999
        Me.numNyugakuNen.Name = "numNyugakuNen"
        Me.numNyugakuNen.NumValue = True
        Me.numNyugakuNen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numNyugakuNen.Size = New System.Drawing.Size(90, 32)
        Me.numNyugakuNen.TabIndex = 15
        Me.numNyugakuNen.TextValue = ""
        Me.numNyugakuNen.色タイプ = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(434, 42)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(24, 21)
        Me.Label39.TabIndex = 56
        Me.Label39.Text = "日"
        '
        'numNyugakuHi
        '
        Me.numNyugakuHi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNyugakuHi.BackColor = System.Drawing.Color.Transparent
        Me.numNyugakuHi.DataProperty = "NyugakuHi"
        Me.numNyugakuHi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numNyugakuHi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numNyugakuHi.InvalidCharacter = "1234567890"
        Me.numNyugakuHi.Location = New System.Drawing.Point(371, 35)
        Me.numNyugakuHi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numNyugakuHi.MaxLength = 2
        Me.numNyugakuHi.MaxValue = 31
        Me.numNyugakuHi.MinValue = 1
        Me.numNyugakuHi.Name = "numNyugakuHi"
        Me.numNyugakuHi.NumValue = True
        Me.numNyugakuHi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numNyugakuHi.Size = New System.Drawing.Size(60, 32)
        Me.numNyugakuHi.TabIndex = 17
        Me.numNyugakuHi.TextValue = ""
        Me.numNyugakuHi.色タイプ = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(322, 42)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(24, 21)
        Me.Label40.TabIndex = 54
        Me.Label40.Text = "月"
        '
        'numNyugakuTuki
        '
        Me.numNyugakuTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numNyugakuTuki.BackColor = System.Drawing.Color.Transparent
        Me.numNyugakuTuki.DataProperty = "NyugakuTuki"
        Me.numNyugakuTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numNyugakuTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numNyugakuTuki.InvalidCharacter = "1234567890"
        Me.numNyugakuTuki.Location = New System.Drawing.Point(259, 35)
        Me.numNyugakuTuki.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numNyugakuTuki.MaxLength = 2
        Me.numNyugakuTuki.MaxValue = 12
        Me.numNyugakuTuki.MinValue = 1
        Me.numNyugakuTuki.Name = "numNyugakuTuki"
        Me.numNyugakuTuki.NumValue = True
        Me.numNyugakuTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numNyugakuTuki.Size = New System.Drawing.Size(60, 32)
        Me.numNyugakuTuki.TabIndex = 16
        Me.numNyugakuTuki.TextValue = ""
        Me.numNyugakuTuki.色タイプ = 1
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(198, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(24, 21)
        Me.Label45.TabIndex = 52
        Me.Label45.Text = "年"
        '
        'cmbNyugakuGakunen
        '
        Me.cmbNyugakuGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbNyugakuGakunen.DataProperty = "NyugakuGakunen"
        Me.cmbNyugakuGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbNyugakuGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbNyugakuGakunen.Location = New System.Drawing.Point(194, 77)
        Me.cmbNyugakuGakunen.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbNyugakuGakunen.MaxLength = 32767
        Me.cmbNyugakuGakunen.Name = "cmbNyugakuGakunen"
        Me.cmbNyugakuGakunen.NextControl = Me.edtTennyuRiyu
        Me.cmbNyugakuGakunen.SelectedIndex = -1
        Me.cmbNyugakuGakunen.SelectedItem = Nothing
        Me.cmbNyugakuGakunen.SelectedValue = Nothing
        Me.cmbNyugakuGakunen.Size = New System.Drawing.Size(95, 32)
        Me.cmbNyugakuGakunen.TabIndex = 19
        Me.cmbNyugakuGakunen.TextValue = ""
        Me.cmbNyugakuGakunen.色タイプ = 1
        '
        'edtTennyuRiyu
        '
        Me.edtTennyuRiyu.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTennyuRiyu.BackColor = System.Drawing.Color.Transparent
        Me.edtTennyuRiyu.DataProperty = "TennyuRiyu"
        Me.edtTennyuRiyu.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTennyuRiyu.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtTennyuRiyu.Location = New System.Drawing.Point(20, 35)
        Me.edtTennyuRiyu.Margin = New System.Windows.Forms.Padding(6)
        Me.edtTennyuRiyu.MaxLength = 32767
        Me.edtTennyuRiyu.MultiLine = True
        Me.edtTennyuRiyu.Name = "edtTennyuRiyu"
        Me.edtTennyuRiyu.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTennyuRiyu.Size = New System.Drawing.Size(485, 173)
        Me.edtTennyuRiyu.TabIndex = 39
        Me.edtTennyuRiyu.TextValue = ""
        Me.edtTennyuRiyu.色タイプ = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(298, 83)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(94, 21)
        Me.Label47.TabIndex = 49
        Me.Label47.Text = "学年時に編入"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(26, 8)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(122, 21)
        Me.Label48.TabIndex = 21
        Me.Label48.Text = "入学・編入学年度"
        '
        'ComYorokuPicture10
        '
        Me.ComYorokuPicture10.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture10.FontSize = 9.0!
        Me.ComYorokuPicture10.ImageName = "icon_title_circle"
        Me.ComYorokuPicture10.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture10.Name = "ComYorokuPicture10"
        Me.ComYorokuPicture10.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture10.TabIndex = 20
        Me.ComYorokuPicture10.TabStop = False
        '
        'pnlInfo3
        '
        Me.pnlInfo3.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfo3.Controls.Add(Me.ComYorokuPanel5)
        Me.pnlInfo3.Controls.Add(Me.ComYorokuPanel6)
        Me.pnlInfo3.Controls.Add(Me.JidoLabelHeader4)
        Me.pnlInfo3.Location = New System.Drawing.Point(30, 152)
        Me.pnlInfo3.Name = "pnlInfo3"
        Me.pnlInfo3.Size = New System.Drawing.Size(1080, 464)
        Me.pnlInfo3.TabIndex = 0
        '
        'ComYorokuPanel5
        '
        Me.ComYorokuPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel5.Controls.Add(Me.JidoLabel17)
        Me.ComYorokuPanel5.Controls.Add(Me.cmbSingaku)
        Me.ComYorokuPanel5.Controls.Add(Me.edtSingakuAddress)
        Me.ComYorokuPanel5.Controls.Add(Me.ComYorokuPicture16)
        Me.ComYorokuPanel5.Controls.Add(Me.Label1)
        Me.ComYorokuPanel5.Controls.Add(Me.Label66)
        Me.ComYorokuPanel5.Controls.Add(Me.Label65)
        Me.ComYorokuPanel5.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel5.Location = New System.Drawing.Point(10, 129)
        Me.ComYorokuPanel5.Name = "ComYorokuPanel5"
        Me.ComYorokuPanel5.Size = New System.Drawing.Size(525, 195)
        Me.ComYorokuPanel5.TabIndex = 1
        '
        'JidoLabel17
        '
        Me.JidoLabel17.AutoSize = True
        Me.JidoLabel17.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel17.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel17.Name = "JidoLabel17"
        Me.JidoLabel17.Size = New System.Drawing.Size(95, 21)
        Me.JidoLabel17.TabIndex = 47
        Me.JidoLabel17.Text = "進学先情報   "
        Me.JidoLabel17.TextString = "進学先情報"
        Me.JidoLabel17.星印 = True
        '
        'cmbSingaku
        '
        Me.cmbSingaku.BackColor = System.Drawing.Color.Transparent
        Me.cmbSingaku.DataProperty = "SingakuGako"
        Me.cmbSingaku.Editable = True
        Me.cmbSingaku.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbSingaku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbSingaku.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.cmbSingaku.Location = New System.Drawing.Point(105, 36)
        Me.cmbSingaku.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbSingaku.MaxLength = 32767
        Me.cmbSingaku.Name = "cmbSingaku"
        Me.cmbSingaku.NextControl = Me.edtSingakuAddress
        Me.cmbSingaku.SelectedIndex = -1
        Me.cmbSingaku.SelectedItem = Nothing
        Me.cmbSingaku.SelectedValue = Nothing
        Me.cmbSingaku.Size = New System.Drawing.Size(398, 32)
        Me.cmbSingaku.TabIndex = 0
        Me.cmbSingaku.TextValue = ""
        Me.cmbSingaku.色タイプ = 0
        '
        'edtSingakuAddress
        '
        Me.edtSingakuAddress.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtSingakuAddress.BackColor = System.Drawing.Color.Transparent
        Me.edtSingakuAddress.DataProperty = "SingakuAddress"
        Me.edtSingakuAddress.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSingakuAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtSingakuAddress.Location = New System.Drawing.Point(105, 80)
        Me.edtSingakuAddress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtSingakuAddress.MaxLength = 0
        Me.edtSingakuAddress.MaxValue = 9999
        Me.edtSingakuAddress.MultiLine = True
        Me.edtSingakuAddress.Name = "edtSingakuAddress"
        Me.edtSingakuAddress.NextControl = Me.edtSotuNen
        Me.edtSingakuAddress.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSingakuAddress.Size = New System.Drawing.Size(398, 64)
        Me.edtSingakuAddress.TabIndex = 1
        Me.edtSingakuAddress.TextValue = ""
        Me.edtSingakuAddress.色タイプ = 1
        '
        'edtSotuNen
        '
        Me.edtSotuNen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtSotuNen.BackColor = System.Drawing.Color.Transparent
        Me.edtSotuNen.DataProperty = "SotuNen"
        Me.edtSotuNen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSotuNen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtSotuNen.InvalidCharacter = "1234567890"
        Me.edtSotuNen.Location = New System.Drawing.Point(105, 36)
        Me.edtSotuNen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtSotuNen.MaxLength = 4
        Me.edtSotuNen.MaxValue = 9999
        Me.edtSotuNen.Name = "edtSotuNen"
        Me.edtSotuNen.NumValue = True
        Me.edtSotuNen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSotuNen.Size = New System.Drawing.Size(90, 32)
        Me.edtSotuNen.TabIndex = 15
        Me.edtSotuNen.TextValue = ""
        Me.edtSotuNen.色タイプ = 1
        '
        'ComYorokuPicture16
        '
        Me.ComYorokuPicture16.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture16.FontSize = 9.0!
        Me.ComYorokuPicture16.ImageName = "icon_title_circle"
        Me.ComYorokuPicture16.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture16.Name = "ComYorokuPicture16"
        Me.ComYorokuPicture16.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture16.TabIndex = 20
        Me.ComYorokuPicture16.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(102, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 18)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "※進学先の選択項目は、管理者ユーザーの基本設定で登録できます。"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(15, 86)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(80, 21)
        Me.Label66.TabIndex = 51
        Me.Label66.Text = "進学先住所"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label65.Location = New System.Drawing.Point(15, 42)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(52, 21)
        Me.Label65.TabIndex = 51
        Me.Label65.Text = "進学先"
        '
        'ComYorokuPanel6
        '
        Me.ComYorokuPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel6.Controls.Add(Me.JidoLabel16)
        Me.ComYorokuPanel6.Controls.Add(Me.ComYorokuPicture17)
        Me.ComYorokuPanel6.Controls.Add(Me.edtSotuNen)
        Me.ComYorokuPanel6.Controls.Add(Me.edtSotuTuki)
        Me.ComYorokuPanel6.Controls.Add(Me.Label85)
        Me.ComYorokuPanel6.Controls.Add(Me.Label88)
        Me.ComYorokuPanel6.Controls.Add(Me.Label86)
        Me.ComYorokuPanel6.Controls.Add(Me.edtSotuHi)
        Me.ComYorokuPanel6.Controls.Add(Me.Label87)
        Me.ComYorokuPanel6.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel6.Location = New System.Drawing.Point(10, 35)
        Me.ComYorokuPanel6.Name = "ComYorokuPanel6"
        Me.ComYorokuPanel6.Size = New System.Drawing.Size(525, 84)
        Me.ComYorokuPanel6.TabIndex = 0
        '
        'JidoLabel16
        '
        Me.JidoLabel16.AutoSize = True
        Me.JidoLabel16.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel16.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel16.Name = "JidoLabel16"
        Me.JidoLabel16.Size = New System.Drawing.Size(95, 21)
        Me.JidoLabel16.TabIndex = 47
        Me.JidoLabel16.Text = "卒業年月日   "
        Me.JidoLabel16.TextString = "卒業年月日"
        Me.JidoLabel16.星印 = True
        '
        'ComYorokuPicture17
        '
        Me.ComYorokuPicture17.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture17.FontSize = 9.0!
        Me.ComYorokuPicture17.ImageName = "icon_title_circle"
        Me.ComYorokuPicture17.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture17.Name = "ComYorokuPicture17"
        Me.ComYorokuPicture17.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture17.TabIndex = 0
        Me.ComYorokuPicture17.TabStop = False
        '
        'edtSotuTuki
        '
        Me.edtSotuTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtSotuTuki.BackColor = System.Drawing.Color.Transparent
        Me.edtSotuTuki.DataProperty = "SotuTuki"
        Me.edtSotuTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSotuTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtSotuTuki.InvalidCharacter = "1234567890"
        Me.edtSotuTuki.Location = New System.Drawing.Point(260, 36)
        Me.edtSotuTuki.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtSotuTuki.MaxLength = 2
        Me.edtSotuTuki.MaxValue = 12
        Me.edtSotuTuki.MinValue = 1
        Me.edtSotuTuki.Name = "edtSotuTuki"
        Me.edtSotuTuki.NumValue = True
        Me.edtSotuTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSotuTuki.Size = New System.Drawing.Size(60, 32)
        Me.edtSotuTuki.TabIndex = 16
        Me.edtSotuTuki.TextValue = ""
        Me.edtSotuTuki.色タイプ = 1
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(15, 42)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(80, 21)
        Me.Label85.TabIndex = 51
        Me.Label85.Text = "卒業年月日"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label88.Location = New System.Drawing.Point(435, 43)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(24, 21)
        Me.Label88.TabIndex = 56
        Me.Label88.Text = "日"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label86.Location = New System.Drawing.Point(199, 43)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(24, 21)
        Me.Label86.TabIndex = 52
        Me.Label86.Text = "年"
        '
        'edtSotuHi
        '
        Me.edtSotuHi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtSotuHi.BackColor = System.Drawing.Color.Transparent
        Me.edtSotuHi.DataProperty = "SotuHi"
        Me.edtSotuHi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSotuHi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtSotuHi.InvalidCharacter = "1234567890"
        Me.edtSotuHi.Location = New System.Drawing.Point(372, 36)
        Me.edtSotuHi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtSotuHi.MaxLength = 2
        Me.edtSotuHi.MaxValue = 31
    End Sub

End Class
