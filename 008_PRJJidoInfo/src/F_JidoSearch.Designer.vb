<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_JidoSearch
    Inherits ComControl.ComYorokuSubForm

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNendo = New System.Windows.Forms.Label()
        Me.cmbNendo = New ComControl.ComYorokuCombobox()
        Me.lblGakunen = New System.Windows.Forms.Label()
        Me.cmbGakunen = New ComControl.ComYorokuCombobox()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.cmbClass = New ComControl.ComYorokuCombobox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.edtName = New ComControl.ComYorokuEdit()
        Me.lblFName = New System.Windows.Forms.Label()
        Me.edtFName = New ComControl.ComYorokuEdit()
        Me.lblSex = New System.Windows.Forms.Label()
        Me.cmbSex = New ComControl.ComYorokuCombobox()
        Me.lblSyuseki = New System.Windows.Forms.Label()
        Me.edtSyuseki = New ComControl.ComYorokuEdit()
        Me.lblSei = New System.Windows.Forms.Label()
        Me.edtSeinen = New ComControl.ComYorokuEdit()
        Me.lblSeinen = New System.Windows.Forms.Label()
        Me.edtSeiTuki = New ComControl.ComYorokuEdit()
        Me.lblSeiTuki = New System.Windows.Forms.Label()
        Me.edtSeiHi = New ComControl.ComYorokuEdit()
        Me.lblSeiHi = New System.Windows.Forms.Label()
        Me.lblPostNumber = New System.Windows.Forms.Label()
        Me.edtPostNumber = New ComControl.ComYorokuMaskedEdit()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.edtTel = New ComControl.ComYorokuEdit()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.edtAddress1 = New ComControl.ComYorokuEdit()
        Me.edtAddress2 = New ComControl.ComYorokuEdit()
        Me.lblEMail = New System.Windows.Forms.Label()
        Me.edtEMail = New ComControl.ComYorokuEdit()
        Me.lblChiku = New System.Windows.Forms.Label()
        Me.cmbChiku = New ComControl.ComYorokuCombobox()
        Me.lblMemo = New System.Windows.Forms.Label()
        Me.edtMemo = New ComControl.ComYorokuEdit()
        Me.chkTennyu = New ComControl.ComYorokuCheckBox()
        Me.lblTennyu = New System.Windows.Forms.Label()
        Me.chkTensyutu = New ComControl.ComYorokuCheckBox()
        Me.lblTensyutu = New System.Windows.Forms.Label()
        Me.chkSotugyo = New ComControl.ComYorokuCheckBox()
        Me.lblSotugyo = New System.Windows.Forms.Label()
        Me.btnSearch = New ComControl.ComYorokuButton()
        Me.btnClear = New ComControl.ComYorokuButton()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.Controls.Add(Me.btnClear)
        Me.pnlBase.Controls.Add(Me.btnSearch)
        Me.pnlBase.Controls.Add(Me.lblSotugyo)
        Me.pnlBase.Controls.Add(Me.chkSotugyo)
        Me.pnlBase.Controls.Add(Me.lblTensyutu)
        Me.pnlBase.Controls.Add(Me.chkTensyutu)
        Me.pnlBase.Controls.Add(Me.lblTennyu)
        Me.pnlBase.Controls.Add(Me.chkTennyu)
        Me.pnlBase.Controls.Add(Me.edtMemo)
        Me.pnlBase.Controls.Add(Me.lblMemo)
        Me.pnlBase.Controls.Add(Me.cmbChiku)
        Me.pnlBase.Controls.Add(Me.lblChiku)
        Me.pnlBase.Controls.Add(Me.edtEMail)
        Me.pnlBase.Controls.Add(Me.lblEMail)
        Me.pnlBase.Controls.Add(Me.edtAddress2)
        Me.pnlBase.Controls.Add(Me.edtAddress1)
        Me.pnlBase.Controls.Add(Me.lblAddress)
        Me.pnlBase.Controls.Add(Me.edtTel)
        Me.pnlBase.Controls.Add(Me.lblTel)
        Me.pnlBase.Controls.Add(Me.edtPostNumber)
        Me.pnlBase.Controls.Add(Me.lblPostNumber)
        Me.pnlBase.Controls.Add(Me.lblSeiHi)
        Me.pnlBase.Controls.Add(Me.edtSeiHi)
        Me.pnlBase.Controls.Add(Me.lblSeiTuki)
        Me.pnlBase.Controls.Add(Me.edtSeiTuki)
        Me.pnlBase.Controls.Add(Me.lblSeinen)
        Me.pnlBase.Controls.Add(Me.edtSeinen)
        Me.pnlBase.Controls.Add(Me.lblSei)
        Me.pnlBase.Controls.Add(Me.edtSyuseki)
        Me.pnlBase.Controls.Add(Me.lblSyuseki)
        Me.pnlBase.Controls.Add(Me.cmbSex)
        Me.pnlBase.Controls.Add(Me.lblSex)
        Me.pnlBase.Controls.Add(Me.edtFName)
        Me.pnlBase.Controls.Add(Me.lblFName)
        Me.pnlBase.Controls.Add(Me.edtName)
        Me.pnlBase.Controls.Add(Me.lblName)
        Me.pnlBase.Controls.Add(Me.cmbClass)
        Me.pnlBase.Controls.Add(Me.lblClass)
        Me.pnlBase.Controls.Add(Me.cmbGakunen)
        Me.pnlBase.Controls.Add(Me.lblGakunen)
        Me.pnlBase.Controls.Add(Me.cmbNendo)
        Me.pnlBase.Controls.Add(Me.lblNendo)
        Me.pnlBase.FillColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(680, 470)
        '
        'lblNendo
        '
        Me.lblNendo.AutoSize = True
        Me.lblNendo.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblNendo.Location = New System.Drawing.Point(14, 20)
        Me.lblNendo.Name = "lblNendo"
        Me.lblNendo.Size = New System.Drawing.Size(38, 21)
        Me.lblNendo.TabIndex = 100
        Me.lblNendo.Text = "年度"
        '
        'cmbNendo
        '
        Me.cmbNendo.BackColor = System.Drawing.Color.Transparent
        Me.cmbNendo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbNendo.Location = New System.Drawing.Point(104, 14)
        Me.cmbNendo.MaxLength = 32767
        Me.cmbNendo.Name = "cmbNendo"
        Me.cmbNendo.SelectedIndex = -1
        Me.cmbNendo.SelectedItem = Nothing
        Me.cmbNendo.SelectedValue = Nothing
        Me.cmbNendo.Size = New System.Drawing.Size(120, 32)
        Me.cmbNendo.TabIndex = 1
        Me.cmbNendo.TextValue = ""
        Me.cmbNendo.色タイプ = 2
        '
        'lblGakunen
        '
        Me.lblGakunen.AutoSize = True
        Me.lblGakunen.BackColor = System.Drawing.Color.Transparent
        Me.lblGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblGakunen.Location = New System.Drawing.Point(236, 20)
        Me.lblGakunen.Name = "lblGakunen"
        Me.lblGakunen.Size = New System.Drawing.Size(38, 21)
        Me.lblGakunen.TabIndex = 102
        Me.lblGakunen.Text = "学年"
        '
        'cmbGakunen
        '
        Me.cmbGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbGakunen.Location = New System.Drawing.Point(282, 14)
        Me.cmbGakunen.MaxLength = 32767
        Me.cmbGakunen.Name = "cmbGakunen"
        Me.cmbGakunen.SelectedIndex = -1
        Me.cmbGakunen.SelectedItem = Nothing
        Me.cmbGakunen.SelectedValue = Nothing
        Me.cmbGakunen.Size = New System.Drawing.Size(95, 32)
        Me.cmbGakunen.TabIndex = 2
        Me.cmbGakunen.TextValue = ""
        Me.cmbGakunen.色タイプ = 2
        '
        'lblClass
        '
        Me.lblClass.AutoSize = True
        Me.lblClass.BackColor = System.Drawing.Color.Transparent
        Me.lblClass.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblClass.Location = New System.Drawing.Point(390, 20)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(24, 21)
        Me.lblClass.TabIndex = 104
        Me.lblClass.Text = "組"
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.Transparent
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbClass.Location = New System.Drawing.Point(420, 14)
        Me.cmbClass.MaxLength = 32767
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.SelectedIndex = -1
        Me.cmbClass.SelectedItem = Nothing
        Me.cmbClass.SelectedValue = Nothing
        Me.cmbClass.Size = New System.Drawing.Size(110, 32)
        Me.cmbClass.TabIndex = 3
        Me.cmbClass.TextValue = ""
        Me.cmbClass.色タイプ = 2
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblName.Location = New System.Drawing.Point(14, 64)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(70, 21)
        Me.lblName.TabIndex = 106
        Me.lblName.Text = "児童氏名"
        '
        'edtName
        '
        Me.edtName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtName.BackColor = System.Drawing.Color.Transparent
        Me.edtName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtName.Location = New System.Drawing.Point(104, 58)
        Me.edtName.MaxLength = 40
        Me.edtName.Name = "edtName"
        Me.edtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtName.Size = New System.Drawing.Size(200, 32)
        Me.edtName.TabIndex = 4
        Me.edtName.TextValue = ""
        Me.edtName.色タイプ = 2
        '
        'lblFName
        '
        Me.lblFName.AutoSize = True
        Me.lblFName.BackColor = System.Drawing.Color.Transparent
        Me.lblFName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblFName.Location = New System.Drawing.Point(344, 64)
        Me.lblFName.Name = "lblFName"
        Me.lblFName.Size = New System.Drawing.Size(70, 21)
        Me.lblFName.TabIndex = 108
        Me.lblFName.Text = "ふりがな"
        '
        'edtFName
        '
        Me.edtFName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtFName.BackColor = System.Drawing.Color.Transparent
        Me.edtFName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtFName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtFName.Location = New System.Drawing.Point(444, 58)
        Me.edtFName.MaxLength = 48
        Me.edtFName.Name = "edtFName"
        Me.edtFName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtFName.Size = New System.Drawing.Size(200, 32)
        Me.edtFName.TabIndex = 5
        Me.edtFName.TextValue = ""
        Me.edtFName.色タイプ = 2
        '
        'lblSex
        '
        Me.lblSex.AutoSize = True
        Me.lblSex.BackColor = System.Drawing.Color.Transparent
        Me.lblSex.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSex.Location = New System.Drawing.Point(14, 108)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(38, 21)
        Me.lblSex.TabIndex = 110
        Me.lblSex.Text = "性別"
        '
        'cmbSex
        '
        Me.cmbSex.BackColor = System.Drawing.Color.Transparent
        Me.cmbSex.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbSex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbSex.Location = New System.Drawing.Point(104, 102)
        Me.cmbSex.MaxLength = 32767
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.SelectedIndex = -1
        Me.cmbSex.SelectedItem = Nothing
        Me.cmbSex.SelectedValue = Nothing
        Me.cmbSex.Size = New System.Drawing.Size(78, 32)
        Me.cmbSex.TabIndex = 6
        Me.cmbSex.TextValue = ""
        Me.cmbSex.色タイプ = 2
        '
        'lblSyuseki
        '
        Me.lblSyuseki.AutoSize = True
        Me.lblSyuseki.BackColor = System.Drawing.Color.Transparent
        Me.lblSyuseki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuseki.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSyuseki.Location = New System.Drawing.Point(344, 108)
        Me.lblSyuseki.Name = "lblSyuseki"
        Me.lblSyuseki.Size = New System.Drawing.Size(70, 21)
        Me.lblSyuseki.TabIndex = 112
        Me.lblSyuseki.Text = "出席番号"
        '
        'edtSyuseki
        '
        Me.edtSyuseki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtSyuseki.BackColor = System.Drawing.Color.Transparent
        Me.edtSyuseki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSyuseki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtSyuseki.InvalidCharacter = "1234567890"
        Me.edtSyuseki.Location = New System.Drawing.Point(444, 102)
        Me.edtSyuseki.MaxLength = 2
        Me.edtSyuseki.MaxValue = 99
        Me.edtSyuseki.MinValue = 1
        Me.edtSyuseki.Name = "edtSyuseki"
        Me.edtSyuseki.NumValue = True
        Me.edtSyuseki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSyuseki.Size = New System.Drawing.Size(60, 32)
        Me.edtSyuseki.TabIndex = 7
        Me.edtSyuseki.TextValue = ""
        Me.edtSyuseki.色タイプ = 2
        '
        'lblSei
        '
        Me.lblSei.AutoSize = True
        Me.lblSei.BackColor = System.Drawing.Color.Transparent
        Me.lblSei.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSei.Location = New System.Drawing.Point(14, 152)
        Me.lblSei.Name = "lblSei"
        Me.lblSei.Size = New System.Drawing.Size(70, 21)
        Me.lblSei.TabIndex = 114
        Me.lblSei.Text = "生年月日"
        '
        'edtSeinen
        '
        Me.edtSeinen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtSeinen.BackColor = System.Drawing.Color.Transparent
        Me.edtSeinen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSeinen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtSeinen.InvalidCharacter = "1234567890"
        Me.edtSeinen.Location = New System.Drawing.Point(104, 146)
        Me.edtSeinen.MaxLength = 4
        Me.edtSeinen.MaxValue = 2099
        Me.edtSeinen.MinValue = 1900
        Me.edtSeinen.Name = "edtSeinen"
        Me.edtSeinen.NumValue = True
        Me.edtSeinen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSeinen.Size = New System.Drawing.Size(70, 32)
        Me.edtSeinen.TabIndex = 8
        Me.edtSeinen.TextValue = ""
        Me.edtSeinen.色タイプ = 2
        '
        'lblSeinen
        '
        Me.lblSeinen.AutoSize = True
        Me.lblSeinen.BackColor = System.Drawing.Color.Transparent
        Me.lblSeinen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeinen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSeinen.Location = New System.Drawing.Point(178, 152)
        Me.lblSeinen.Name = "lblSeinen"
        Me.lblSeinen.Size = New System.Drawing.Size(24, 21)
        Me.lblSeinen.TabIndex = 116
        Me.lblSeinen.Text = "年"
        '
        'edtSeiTuki
        '
        Me.edtSeiTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtSeiTuki.BackColor = System.Drawing.Color.Transparent
        Me.edtSeiTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSeiTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtSeiTuki.InvalidCharacter = "1234567890"
        Me.edtSeiTuki.Location = New System.Drawing.Point(204, 146)
        Me.edtSeiTuki.MaxLength = 2
        Me.edtSeiTuki.MaxValue = 12
        Me.edtSeiTuki.MinValue = 1
        Me.edtSeiTuki.Name = "edtSeiTuki"
        Me.edtSeiTuki.NumValue = True
        Me.edtSeiTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSeiTuki.Size = New System.Drawing.Size(50, 32)
        Me.edtSeiTuki.TabIndex = 9
        Me.edtSeiTuki.TextValue = ""
        Me.edtSeiTuki.色タイプ = 2
        '
        'lblSeiTuki
        '
        Me.lblSeiTuki.AutoSize = True
        Me.lblSeiTuki.BackColor = System.Drawing.Color.Transparent
        Me.lblSeiTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiTuki.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSeiTuki.Location = New System.Drawing.Point(258, 152)
        Me.lblSeiTuki.Name = "lblSeiTuki"
        Me.lblSeiTuki.Size = New System.Drawing.Size(24, 21)
        Me.lblSeiTuki.TabIndex = 118
        Me.lblSeiTuki.Text = "月"
        '
        'edtSeiHi
        '
        Me.edtSeiHi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtSeiHi.BackColor = System.Drawing.Color.Transparent
        Me.edtSeiHi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtSeiHi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtSeiHi.InvalidCharacter = "1234567890"
        Me.edtSeiHi.Location = New System.Drawing.Point(284, 146)
        Me.edtSeiHi.MaxLength = 2
        Me.edtSeiHi.MaxValue = 31
        Me.edtSeiHi.MinValue = 1
        Me.edtSeiHi.Name = "edtSeiHi"
        Me.edtSeiHi.NumValue = True
        Me.edtSeiHi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtSeiHi.Size = New System.Drawing.Size(50, 32)
        Me.edtSeiHi.TabIndex = 10
        Me.edtSeiHi.TextValue = ""
        Me.edtSeiHi.色タイプ = 2
        '
        'lblSeiHi
        '
        Me.lblSeiHi.AutoSize = True
        Me.lblSeiHi.BackColor = System.Drawing.Color.Transparent
        Me.lblSeiHi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeiHi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSeiHi.Location = New System.Drawing.Point(338, 152)
        Me.lblSeiHi.Name = "lblSeiHi"
        Me.lblSeiHi.Size = New System.Drawing.Size(24, 21)
        Me.lblSeiHi.TabIndex = 120
        Me.lblSeiHi.Text = "日"
        '
        'lblPostNumber
        '
        Me.lblPostNumber.AutoSize = True
        Me.lblPostNumber.BackColor = System.Drawing.Color.Transparent
        Me.lblPostNumber.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPostNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblPostNumber.Location = New System.Drawing.Point(14, 196)
        Me.lblPostNumber.Name = "lblPostNumber"
        Me.lblPostNumber.Size = New System.Drawing.Size(70, 21)
        Me.lblPostNumber.TabIndex = 121
        Me.lblPostNumber.Text = "郵便番号"
        '
        'edtPostNumber
        '
        Me.edtPostNumber.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtPostNumber.BackColor = System.Drawing.Color.Transparent
        Me.edtPostNumber.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtPostNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtPostNumber.Location = New System.Drawing.Point(104, 190)
        Me.edtPostNumber.Mask = "000-0000"
        Me.edtPostNumber.Name = "edtPostNumber"
        Me.edtPostNumber.Size = New System.Drawing.Size(100, 32)
        Me.edtPostNumber.TabIndex = 11
        Me.edtPostNumber.TextValue = "   -"
        Me.edtPostNumber.色タイプ = 2
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.BackColor = System.Drawing.Color.Transparent
        Me.lblTel.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTel.Location = New System.Drawing.Point(344, 196)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(70, 21)
        Me.lblTel.TabIndex = 123
        Me.lblTel.Text = "電話番号"
        '
        'edtTel
        '
        Me.edtTel.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTel.BackColor = System.Drawing.Color.Transparent
        Me.edtTel.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTel.Location = New System.Drawing.Point(444, 190)
        Me.edtTel.MaxLength = 20
        Me.edtTel.Name = "edtTel"
        Me.edtTel.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTel.Size = New System.Drawing.Size(200, 32)
        Me.edtTel.TabIndex = 12
        Me.edtTel.TextValue = ""
        Me.edtTel.色タイプ = 2
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblAddress.Location = New System.Drawing.Point(14, 240)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(38, 21)
        Me.lblAddress.TabIndex = 125
        Me.lblAddress.Text = "住所"
        '
        'edtAddress1
        '
        Me.edtAddress1.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtAddress1.BackColor = System.Drawing.Color.Transparent
        Me.edtAddress1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtAddress1.Location = New System.Drawing.Point(104, 234)
        Me.edtAddress1.MaxLength = 80
        Me.edtAddress1.Name = "edtAddress1"
        Me.edtAddress1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtAddress1.Size = New System.Drawing.Size(230, 32)
        Me.edtAddress1.TabIndex = 13
        Me.edtAddress1.TextValue = ""
        Me.edtAddress1.色タイプ = 2
        '
        'edtAddress2
        '
        Me.edtAddress2.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtAddress2.BackColor = System.Drawing.Color.Transparent
        Me.edtAddress2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtAddress2.Location = New System.Drawing.Point(344, 234)
        Me.edtAddress2.MaxLength = 80
        Me.edtAddress2.Name = "edtAddress2"
        Me.edtAddress2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtAddress2.Size = New System.Drawing.Size(300, 32)
        Me.edtAddress2.TabIndex = 14
        Me.edtAddress2.TextValue = ""
        Me.edtAddress2.色タイプ = 2
        '
        'lblEMail
        '
        Me.lblEMail.AutoSize = True
        Me.lblEMail.BackColor = System.Drawing.Color.Transparent
        Me.lblEMail.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEMail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblEMail.Location = New System.Drawing.Point(14, 284)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Size = New System.Drawing.Size(52, 21)
        Me.lblEMail.TabIndex = 128
        Me.lblEMail.Text = "メール"
        '
        'edtEMail
        '
        Me.edtEMail.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtEMail.BackColor = System.Drawing.Color.Transparent
        Me.edtEMail.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtEMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtEMail.Location = New System.Drawing.Point(104, 278)
        Me.edtEMail.MaxLength = 60
        Me.edtEMail.Name = "edtEMail"
        Me.edtEMail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtEMail.Size = New System.Drawing.Size(230, 32)
        Me.edtEMail.TabIndex = 15
        Me.edtEMail.TextValue = ""
        Me.edtEMail.色タイプ = 2
        '
        'lblChiku
        '
        Me.lblChiku.AutoSize = True
        Me.lblChiku.BackColor = System.Drawing.Color.Transparent
        Me.lblChiku.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblChiku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblChiku.Location = New System.Drawing.Point(344, 284)
        Me.lblChiku.Name = "lblChiku"
        Me.lblChiku.Size = New System.Drawing.Size(38, 21)
        Me.lblChiku.TabIndex = 130
        Me.lblChiku.Text = "地区"
        '
        'cmbChiku
        '
        Me.cmbChiku.BackColor = System.Drawing.Color.Transparent
        Me.cmbChiku.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbChiku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbChiku.Location = New System.Drawing.Point(444, 278)
        Me.cmbChiku.MaxLength = 32767
        Me.cmbChiku.Name = "cmbChiku"
        Me.cmbChiku.SelectedIndex = -1
        Me.cmbChiku.SelectedItem = Nothing
        Me.cmbChiku.SelectedValue = Nothing
        Me.cmbChiku.Size = New System.Drawing.Size(200, 32)
        Me.cmbChiku.TabIndex = 16
        Me.cmbChiku.TextValue = ""
        Me.cmbChiku.色タイプ = 2
        '
        'lblMemo
        '
        Me.lblMemo.AutoSize = True
        Me.lblMemo.BackColor = System.Drawing.Color.Transparent
        Me.lblMemo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblMemo.Location = New System.Drawing.Point(14, 328)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(38, 21)
        Me.lblMemo.TabIndex = 132
        Me.lblMemo.Text = "メモ"
        '
        'edtMemo
        '
        Me.edtMemo.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtMemo.BackColor = System.Drawing.Color.Transparent
        Me.edtMemo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtMemo.Location = New System.Drawing.Point(104, 322)
        Me.edtMemo.MaxLength = 200
        Me.edtMemo.Name = "edtMemo"
        Me.edtMemo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtMemo.Size = New System.Drawing.Size(540, 32)
        Me.edtMemo.TabIndex = 17
        Me.edtMemo.TextValue = ""
        Me.edtMemo.色タイプ = 2
        '
        'chkTennyu
        '
        Me.chkTennyu.BackColor = System.Drawing.Color.Transparent
        Me.chkTennyu.BoxImageName = "ckbox_s"
        Me.chkTennyu.Location = New System.Drawing.Point(104, 374)
        Me.chkTennyu.Name = "chkTennyu"
        Me.chkTennyu.Size = New System.Drawing.Size(32, 20)
        Me.chkTennyu.TabIndex = 18
        '
        'lblTennyu
        '
        Me.lblTennyu.AutoSize = True
        Me.lblTennyu.BackColor = System.Drawing.Color.Transparent
        Me.lblTennyu.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTennyu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTennyu.Location = New System.Drawing.Point(138, 372)
        Me.lblTennyu.Name = "lblTennyu"
        Me.lblTennyu.Size = New System.Drawing.Size(100, 21)
        Me.lblTennyu.TabIndex = 135
        Me.lblTennyu.Text = "転入児童のみ"
        '
        'chkTensyutu
        '
        Me.chkTensyutu.BackColor = System.Drawing.Color.Transparent
        Me.chkTensyutu.BoxImageName = "ckbox_s"
        Me.chkTensyutu.Location = New System.Drawing.Point(274, 374)
        Me.chkTensyutu.Name = "chkTensyutu"
        Me.chkTensyutu.Size = New System.Drawing.Size(32, 20)
        Me.chkTensyutu.TabIndex = 19
        '
        'lblTensyutu
        '
        Me.lblTensyutu.AutoSize = True
        Me.lblTensyutu.BackColor = System.Drawing.Color.Transparent
        Me.lblTensyutu.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTensyutu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblTensyutu.Location = New System.Drawing.Point(308, 372)
        Me.lblTensyutu.Name = "lblTensyutu"
        Me.lblTensyutu.Size = New System.Drawing.Size(100, 21)
        Me.lblTensyutu.TabIndex = 137
        Me.lblTensyutu.Text = "転出児童のみ"
        '
        'chkSotugyo
        '
        Me.chkSotugyo.BackColor = System.Drawing.Color.Transparent
        Me.chkSotugyo.BoxImageName = "ckbox_s"
        Me.chkSotugyo.Location = New System.Drawing.Point(444, 374)
        Me.chkSotugyo.Name = "chkSotugyo"
        Me.chkSotugyo.Size = New System.Drawing.Size(32, 20)
        Me.chkSotugyo.TabIndex = 20
        '
        'lblSotugyo
        '
        Me.lblSotugyo.AutoSize = True
        Me.lblSotugyo.BackColor = System.Drawing.Color.Transparent
        Me.lblSotugyo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSotugyo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblSotugyo.Location = New System.Drawing.Point(478, 372)
        Me.lblSotugyo.Name = "lblSotugyo"
        Me.lblSotugyo.Size = New System.Drawing.Size(100, 21)
        Me.lblSotugyo.TabIndex = 139
        Me.lblSotugyo.Text = "卒業児童のみ"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSearch.BackColor = System.Drawing.Color.Transparent
        Me.btnSearch.HoverImageName = "btn_m_p_perform_search_hover"
        Me.btnSearch.Location = New System.Drawing.Point(120, 424)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.NormalImageName = "btn_m_p_perform_search_nml"
        Me.btnSearch.PushedImageName = "btn_m_p_perform_search_press"
        Me.btnSearch.Size = New System.Drawing.Size(134, 33)
        Me.btnSearch.TabIndex = 21
        '
        'btnClear
        '
        Me.btnClear.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.HoverImageName = "btn_m_g_clear_search_hover"
        Me.btnClear.Location = New System.Drawing.Point(278, 424)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.NormalImageName = "btn_m_g_clear_search_nml"
        Me.btnClear.PushedImageName = "btn_m_g_clear_search_press"
        Me.btnClear.Size = New System.Drawing.Size(134, 33)
        Me.btnClear.TabIndex = 22
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(436, 424)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 23
        '
        'F_JidoSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 568)
        Me.Name = "F_JidoSearch"
        Me.Text = "詳細検索"
        Me.TitlePosition = ComControl.DisplayPosition.middle
        Me.TitleString = "詳細検索"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblNendo As System.Windows.Forms.Label
    Friend WithEvents cmbNendo As ComControl.ComYorokuCombobox
    Friend WithEvents lblGakunen As System.Windows.Forms.Label
    Friend WithEvents cmbGakunen As ComControl.ComYorokuCombobox
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents cmbClass As ComControl.ComYorokuCombobox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents edtName As ComControl.ComYorokuEdit
    Friend WithEvents lblFName As System.Windows.Forms.Label
    Friend WithEvents edtFName As ComControl.ComYorokuEdit
    Friend WithEvents lblSex As System.Windows.Forms.Label
    Friend WithEvents cmbSex As ComControl.ComYorokuCombobox
    Friend WithEvents lblSyuseki As System.Windows.Forms.Label
    Friend WithEvents edtSyuseki As ComControl.ComYorokuEdit
    Friend WithEvents lblSei As System.Windows.Forms.Label
    Friend WithEvents edtSeinen As ComControl.ComYorokuEdit
    Friend WithEvents lblSeinen As System.Windows.Forms.Label
    Friend WithEvents edtSeiTuki As ComControl.ComYorokuEdit
    Friend WithEvents lblSeiTuki As System.Windows.Forms.Label
    Friend WithEvents edtSeiHi As ComControl.ComYorokuEdit
    Friend WithEvents lblSeiHi As System.Windows.Forms.Label
    Friend WithEvents lblPostNumber As System.Windows.Forms.Label
    Friend WithEvents edtPostNumber As ComControl.ComYorokuMaskedEdit
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents edtTel As ComControl.ComYorokuEdit
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents edtAddress1 As ComControl.ComYorokuEdit
    Friend WithEvents edtAddress2 As ComControl.ComYorokuEdit
    Friend WithEvents lblEMail As System.Windows.Forms.Label
    Friend WithEvents edtEMail As ComControl.ComYorokuEdit
    Friend WithEvents lblChiku As System.Windows.Forms.Label
    Friend WithEvents cmbChiku As ComControl.ComYorokuCombobox
    Friend WithEvents lblMemo As System.Windows.Forms.Label
    Friend WithEvents edtMemo As ComControl.ComYorokuEdit
    Friend WithEvents chkTennyu As ComControl.ComYorokuCheckBox
    Friend WithEvents lblTennyu As System.Windows.Forms.Label
    Friend WithEvents chkTensyutu As ComControl.ComYorokuCheckBox
    Friend WithEvents lblTensyutu As System.Windows.Forms.Label
    Friend WithEvents chkSotugyo As ComControl.ComYorokuCheckBox
    Friend WithEvents lblSotugyo As System.Windows.Forms.Label
    Friend WithEvents btnSearch As ComControl.ComYorokuButton
    Friend WithEvents btnClear As ComControl.ComYorokuButton
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
End Class
