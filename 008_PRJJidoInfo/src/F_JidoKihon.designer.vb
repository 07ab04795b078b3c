Partial Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlInfo1 = New ComControl.ComYorokuPanel()
        Me.JidoLabelHeader1 = New JidoLabelHeader()
        Me.pnlRenraku = New ComControl.ComYorokuPanel()
        Me.cmbRenraku2 = New ComControl.ComYorokuCombobox()
        Me.edtTelKin2 = New ComControl.ComYorokuEdit()
        Me.edtName = New ComControl.ComYorokuEdit()
        Me.edtFName = New ComControl.ComYorokuEdit()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbRenraku1 = New ComControl.ComYorokuCombobox()
        Me.edtTelKin1 = New ComControl.ComYorokuEdit()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture9 = New ComControl.ComYorokuPicture()
        Me.pnlKyoudai = New ComControl.ComYorokuPanel()
        Me.lblNoKyoudai = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblKyoudai = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture7 = New ComControl.ComYorokuPicture()
        Me.pnlHogo = New ComControl.ComYorokuPanel()
        Me.JidoLabel9 = New JidoLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edtHogoAdr1 = New ComControl.ComYorokuEdit()
        Me.ediHogosya = New ComControl.ComYorokuEdit()
        Me.edtFHogosya = New ComControl.ComYorokuEdit()
        Me.JidoLabel6 = New JidoLabel()
        Me.JidoLabel7 = New JidoLabel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture8 = New ComControl.ComYorokuPicture()
        Me.pnlAddress = New ComControl.ComYorokuPanel()
        Me.cmbChiku = New ComControl.ComYorokuCombobox()
        Me.edtEMail = New ComControl.ComYorokuEdit()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.JidoLabel8 = New JidoLabel()
        Me.JidoLabel5 = New JidoLabel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.edtTel = New ComControl.ComYorokuEdit()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.edtAddress1 = New ComControl.ComYorokuEdit()
        Me.edtPostNumber = New ComControl.ComYorokuMaskedEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture6 = New ComControl.ComYorokuPicture()
        Me.pnlJido = New ComControl.ComYorokuPanel()
        Me.JidoLabel2 = New JidoLabel()
        Me.JidoLabel4 = New JidoLabel()
        Me.JidoLabel3 = New JidoLabel()
        Me.JidoLabel1 = New JidoLabel()
        Me.numSeinen = New ComControl.ComYorokuEdit()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.numSeihi = New ComControl.ComYorokuEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.numSeiTuki = New ComControl.ComYorokuEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbSex = New ComControl.ComYorokuCombobox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture3 = New ComControl.ComYorokuPicture()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPageNo = New System.Windows.Forms.Label()
        Me.btnNext = New ComControl.ComYorokuButton()
        Me.btnPrev = New ComControl.ComYorokuButton()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnExcel = New ComControl.ComYorokuButton()
        Me.btnPrint = New ComControl.ComYorokuButton()
        Me.btnDelete = New ComControl.ComYorokuButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnPage6 = New ComControl.ComYorokuButton()
        Me.btnPage5 = New ComControl.ComYorokuButton()
        Me.btnPage4 = New ComControl.ComYorokuButton()
        Me.btnPage3 = New ComControl.ComYorokuButton()
        Me.btnPage2 = New ComControl.ComYorokuButton()
        Me.btnPage1 = New ComControl.ComYorokuButton()
        Me.pnlInfo2 = New ComControl.ComYorokuPanel()
        Me.JidoLabelHeader2 = New JidoLabelHeader()
        Me.ComYorokuPanel2 = New ComControl.ComYorokuPanel()
        Me.JidoLabel14 = New JidoLabel()
        Me.edtZaiName = New ComControl.ComYorokuEdit()
        Me.pnlKumi = New ComControl.ComYorokuPanel()
        Me.JidoLabel11 = New JidoLabel()
        Me.numSyuseki1 = New ComControl.ComYorokuEdit()
        Me.numSyuseki2 = New ComControl.ComYorokuEdit()
        Me.numSyuseki3 = New ComControl.ComYorokuEdit()
        Me.numSyuseki4 = New ComControl.ComYorokuEdit()
        Me.numSyuseki6 = New ComControl.ComYorokuEdit()
        Me.cmbKumi4 = New ComControl.ComYorokuCombobox()
        Me.cmbKumi3 = New ComControl.ComYorokuCombobox()
        Me.cmbKumi2 = New ComControl.ComYorokuCombobox()
        Me.cmbKumi1 = New ComControl.ComYorokuCombobox()
        Me.lblBan6 = New System.Windows.Forms.Label()
        Me.lblKumi6 = New System.Windows.Forms.Label()
        Me.lblGakunen6 = New System.Windows.Forms.Label()
        Me.lblNendo6 = New System.Windows.Forms.Label()
        Me.lblBan5 = New System.Windows.Forms.Label()
        Me.lblKumi5 = New System.Windows.Forms.Label()
        Me.lblGakunen5 = New System.Windows.Forms.Label()
        Me.lblNendo5 = New System.Windows.Forms.Label()
        Me.lblBan4 = New System.Windows.Forms.Label()
        Me.lblKumi4 = New System.Windows.Forms.Label()
        Me.lblGakunen4 = New System.Windows.Forms.Label()
        Me.lblNendo4 = New System.Windows.Forms.Label()
        Me.lblBan3 = New System.Windows.Forms.Label()
        Me.lblKumi3 = New System.Windows.Forms.Label()
        Me.lblGakunen3 = New System.Windows.Forms.Label()
        Me.lblNendo3 = New System.Windows.Forms.Label()
        Me.lblBan2 = New System.Windows.Forms.Label()
        Me.lblKumi2 = New System.Windows.Forms.Label()
        Me.lblGakunen2 = New System.Windows.Forms.Label()
        Me.lblNendo2 = New System.Windows.Forms.Label()
        Me.lblBan1 = New System.Windows.Forms.Label()
        Me.lblKumi1 = New System.Windows.Forms.Label()
        Me.lblGakunen1 = New System.Windows.Forms.Label()
        Me.numSyuseki5 = New ComControl.ComYorokuEdit()
        Me.cmbKumi5 = New ComControl.ComYorokuCombobox()
        Me.lblNendo1 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture5 = New ComControl.ComYorokuPicture()
        Me.cmbKumi6 = New ComControl.ComYorokuCombobox()
        Me.ComYorokuPicture13 = New ComControl.ComYorokuPicture()
        Me.edtToNen = New ComControl.ComYorokuEdit()
        Me.edtFromNen = New ComControl.ComYorokuEdit()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.edtToTuki = New ComControl.ComYorokuEdit()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.edtFromTuki = New ComControl.ComYorokuEdit()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.ComYorokuPanel1 = New ComControl.ComYorokuPanel()
        Me.JidoLabel13 = New JidoLabel()
        Me.edtHennyuRiyu = New ComControl.ComYorokuEdit()
        Me.ComYorokuPicture12 = New ComControl.ComYorokuPicture()
        Me.pnlNyugakuNen = New ComControl.ComYorokuPanel()
        Me.JidoLabel12 = New JidoLabel()
        Me.chkHennyuFlag = New ComControl.ComYorokuCheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.numNyugakuNen = New ComControl.ComYorokuEdit()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.numNyugakuHi = New ComControl.ComYorokuEdit()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.numNyugakuTuki = New ComControl.ComYorokuEdit()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmbNyugakuGakunen = New ComControl.ComYorokuCombobox()
        Me.edtTennyuRiyu = New ComControl.ComYorokuEdit()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture10 = New ComControl.ComYorokuPicture()
        Me.pnlInfo3 = New ComControl.ComYorokuPanel()
        Me.ComYorokuPanel5 = New ComControl.ComYorokuPanel()
        Me.JidoLabel17 = New JidoLabel()
        Me.cmbSingaku = New ComControl.ComYorokuCombobox()
        Me.edtSingakuAddress = New ComControl.ComYorokuEdit()
        Me.edtSotuNen = New ComControl.ComYorokuEdit()
        Me.ComYorokuPicture16 = New ComControl.ComYorokuPicture()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.ComYorokuPanel6 = New ComControl.ComYorokuPanel()
        Me.JidoLabel16 = New JidoLabel()
        Me.ComYorokuPicture17 = New ComControl.ComYorokuPicture()
        Me.edtSotuTuki = New ComControl.ComYorokuEdit()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.edtSotuHi = New ComControl.ComYorokuEdit()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.JidoLabelHeader4 = New JidoLabelHeader()
        Me.pnlInfo4 = New ComControl.ComYorokuPanel()
        Me.pnlTennyu3 = New ComControl.ComYorokuPanel()
        Me.JidoLabel20 = New JidoLabel()
        Me.ComYorokuPicture18 = New ComControl.ComYorokuPicture()
        Me.pnlTennyu2 = New ComControl.ComYorokuPanel()
        Me.JidoLabel19 = New JidoLabel()
        Me.edtTennyuAddress = New ComControl.ComYorokuEdit()
        Me.edtTennyuGako = New ComControl.ComYorokuEdit()
        Me.ComYorokuPicture14 = New ComControl.ComYorokuPicture()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.pnlTennyu1 = New ComControl.ComYorokuPanel()
        Me.cmbTennyuGakunen = New ComControl.ComYorokuCombobox()
        Me.edtTensyutuAddress = New ComControl.ComYorokuEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.JidoLabel18 = New JidoLabel()
        Me.chkTennyu = New ComControl.ComYorokuCheckBox()
        Me.ComYorokuPicture15 = New ComControl.ComYorokuPicture()
        Me.edtTennyuNen = New ComControl.ComYorokuEdit()
        Me.edtTennyuTuki = New ComControl.ComYorokuEdit()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.edtTennyuHi = New ComControl.ComYorokuEdit()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.JidoLabelHeader5 = New JidoLabelHeader()
        Me.pnlInfo5 = New ComControl.ComYorokuPanel()
        Me.pnlTensyutu3 = New ComControl.ComYorokuPanel()
        Me.JidoLabel23 = New JidoLabel()
        Me.edtTensyutuRiyu = New ComControl.ComYorokuEdit()
        Me.ComYorokuPicture19 = New ComControl.ComYorokuPicture()
        Me.pnlTensyutu2 = New ComControl.ComYorokuPanel()
        Me.JidoLabel22 = New JidoLabel()
        Me.cmbTensyutuGakunen = New ComControl.ComYorokuCombobox()
        Me.edtTensyutuGako = New ComControl.ComYorokuEdit()
        Me.ComYorokuPicture20 = New ComControl.ComYorokuPicture()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.pnlTensyutu1 = New ComControl.ComYorokuPanel()
        Me.JidoLabel21 = New JidoLabel()
        Me.chkTensyutu = New ComControl.ComYorokuCheckBox()
        Me.ComYorokuPicture21 = New ComControl.ComYorokuPicture()
        Me.edtUkeireNen = New ComControl.ComYorokuEdit()
        Me.edtTensyutuNen = New ComControl.ComYorokuEdit()
        Me.edtUkeireTuki = New ComControl.ComYorokuEdit()
        Me.edtTensyutuTuki = New ComControl.ComYorokuEdit()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.edtUkeireHi = New ComControl.ComYorokuEdit()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.edtTensyutuHi = New ComControl.ComYorokuEdit()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.JidoLabelHeader6 = New JidoLabelHeader()
        Me.pnlInfo6 = New ComControl.ComYorokuPanel()
        Me.ComYorokuPanel8 = New ComControl.ComYorokuPanel()
        Me.edtMemo = New ComControl.ComYorokuEdit()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture22 = New ComControl.ComYorokuPicture()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo1.SuspendLayout()
        Me.pnlRenraku.SuspendLayout()
        CType(Me.ComYorokuPicture9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKyoudai.SuspendLayout()
        CType(Me.ComYorokuPicture7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHogo.SuspendLayout()
        CType(Me.ComYorokuPicture8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAddress.SuspendLayout()
        CType(Me.ComYorokuPicture6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJido.SuspendLayout()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlInfo2.SuspendLayout()
        Me.ComYorokuPanel2.SuspendLayout()
        Me.pnlKumi.SuspendLayout()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComYorokuPanel1.SuspendLayout()
        CType(Me.ComYorokuPicture12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNyugakuNen.SuspendLayout()
        CType(Me.ComYorokuPicture10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo3.SuspendLayout()
        Me.ComYorokuPanel5.SuspendLayout()
        CType(Me.ComYorokuPicture16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComYorokuPanel6.SuspendLayout()
        CType(Me.ComYorokuPicture17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo4.SuspendLayout()
        Me.pnlTennyu3.SuspendLayout()
        CType(Me.ComYorokuPicture18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTennyu2.SuspendLayout()
        CType(Me.ComYorokuPicture14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTennyu1.SuspendLayout()
        CType(Me.ComYorokuPicture15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo5.SuspendLayout()
        Me.pnlTensyutu3.SuspendLayout()
        CType(Me.ComYorokuPicture19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTensyutu2.SuspendLayout()
        CType(Me.ComYorokuPicture20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTensyutu1.SuspendLayout()
        CType(Me.ComYorokuPicture21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo6.SuspendLayout()
        Me.ComYorokuPanel8.SuspendLayout()
        CType(Me.ComYorokuPicture22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(0, 41)
        Me.lblTitle.Text = ""
        '
        'pnlInfo1
        '
        Me.pnlInfo1.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfo1.Controls.Add(Me.JidoLabelHeader1)
        Me.pnlInfo1.Controls.Add(Me.pnlRenraku)
        Me.pnlInfo1.Controls.Add(Me.pnlKyoudai)
        Me.pnlInfo1.Controls.Add(Me.pnlHogo)
        Me.pnlInfo1.Controls.Add(Me.pnlAddress)
        Me.pnlInfo1.Controls.Add(Me.pnlJido)
        Me.pnlInfo1.Controls.Add(Me.Label5)
        Me.pnlInfo1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.pnlInfo1.Location = New System.Drawing.Point(30, 152)
        Me.pnlInfo1.Name = "pnlInfo1"
        Me.pnlInfo1.Size = New System.Drawing.Size(1080, 464)
        Me.pnlInfo1.TabIndex = 0
        '
        'JidoLabelHeader1
        '
        Me.JidoLabelHeader1.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabelHeader1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabelHeader1.Location = New System.Drawing.Point(8, 11)
        Me.JidoLabelHeader1.Name = "JidoLabelHeader1"
        Me.JidoLabelHeader1.Size = New System.Drawing.Size(706, 21)
        Me.JidoLabelHeader1.TabIndex = 20
        Me.JidoLabelHeader1.Text = "「＊」のついた項目は、指導要録に記載のある項目です。"
        '
        'pnlRenraku
        '
        Me.pnlRenraku.BackColor = System.Drawing.Color.Transparent
        Me.pnlRenraku.Controls.Add(Me.cmbRenraku2)
        Me.pnlRenraku.Controls.Add(Me.edtTelKin2)
        Me.pnlRenraku.Controls.Add(Me.Label38)
        Me.pnlRenraku.Controls.Add(Me.cmbRenraku1)
        Me.pnlRenraku.Controls.Add(Me.edtTelKin1)
        Me.pnlRenraku.Controls.Add(Me.Label41)
        Me.pnlRenraku.Controls.Add(Me.Label43)
        Me.pnlRenraku.Controls.Add(Me.ComYorokuPicture9)
        Me.pnlRenraku.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlRenraku.Location = New System.Drawing.Point(545, 325)
        Me.pnlRenraku.Name = "pnlRenraku"
        Me.pnlRenraku.Size = New System.Drawing.Size(525, 121)
        Me.pnlRenraku.TabIndex = 7
        '
        'cmbRenraku2
        '
        Me.cmbRenraku2.BackColor = System.Drawing.Color.Transparent
        Me.cmbRenraku2.DataProperty = "Renraku2"
        Me.cmbRenraku2.Editable = True
        Me.cmbRenraku2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbRenraku2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbRenraku2.Location = New System.Drawing.Point(116, 73)
        Me.cmbRenraku2.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbRenraku2.MaxLength = 20
        Me.cmbRenraku2.Name = "cmbRenraku2"
        Me.cmbRenraku2.NextControl = Me.edtTelKin2
        Me.cmbRenraku2.SelectedIndex = -1
        Me.cmbRenraku2.SelectedItem = Nothing
        Me.cmbRenraku2.SelectedValue = Nothing
        Me.cmbRenraku2.Size = New System.Drawing.Size(114, 32)
        Me.cmbRenraku2.TabIndex = 39
        Me.cmbRenraku2.TextValue = ""
        Me.cmbRenraku2.Under = False
        Me.cmbRenraku2.色タイプ = 2
        '
        'edtTelKin2
        '
        Me.edtTelKin2.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTelKin2.BackColor = System.Drawing.Color.Transparent
        Me.edtTelKin2.DataProperty = "TelKin2"
        Me.edtTelKin2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTelKin2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTelKin2.Location = New System.Drawing.Point(236, 73)
        Me.edtTelKin2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTelKin2.MaxLength = 20
        Me.edtTelKin2.Name = "edtTelKin2"
        Me.edtTelKin2.NextControl = Me.edtName
        Me.edtTelKin2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTelKin2.Size = New System.Drawing.Size(262, 32)
        Me.edtTelKin2.TabIndex = 40
        Me.edtTelKin2.TextValue = ""
        Me.edtTelKin2.色タイプ = 2
        '
        'edtName
        '
        Me.edtName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtName.BackColor = System.Drawing.Color.Transparent
        Me.edtName.DataProperty = "Name"
        Me.edtName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtName.LengthAsByte = True
        Me.edtName.Location = New System.Drawing.Point(98, 30)
        Me.edtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.edtName.MaxLength = 40
        Me.edtName.Name = "edtName"
        Me.edtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtName.Size = New System.Drawing.Size(164, 32)
        Me.edtName.TabIndex = 22
        Me.edtName.TextValue = ""
        Me.edtName.ふりがな = Me.edtFName
        Me.edtName.色タイプ = 2
        '
        'edtFName
        '
        Me.edtFName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtFName.BackColor = System.Drawing.Color.Transparent
        Me.edtFName.DataProperty = "FName"
        Me.edtFName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtFName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtFName.LengthAsByte = True
        Me.edtFName.Location = New System.Drawing.Point(353, 30)
        Me.edtFName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.edtFName.MaxLength = 48
        Me.edtFName.Name = "edtFName"
        Me.edtFName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtFName.Size = New System.Drawing.Size(164, 32)
        Me.edtFName.TabIndex = 23
        Me.edtFName.TextValue = ""
        Me.edtFName.色タイプ = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(15, 80)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(94, 21)
        Me.Label38.TabIndex = 45
        Me.Label38.Text = "連絡先番号２"
        '
        'cmbRenraku1
        '
        Me.cmbRenraku1.BackColor = System.Drawing.Color.Transparent
        Me.cmbRenraku1.DataProperty = "Renraku1"
        Me.cmbRenraku1.Editable = True
        Me.cmbRenraku1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbRenraku1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbRenraku1.Location = New System.Drawing.Point(115, 33)
        Me.cmbRenraku1.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbRenraku1.MaxLength = 20
        Me.cmbRenraku1.Name = "cmbRenraku1"
        Me.cmbRenraku1.NextControl = Me.edtTelKin1
        Me.cmbRenraku1.SelectedIndex = -1
        Me.cmbRenraku1.SelectedItem = Nothing
        Me.cmbRenraku1.SelectedValue = Nothing
        Me.cmbRenraku1.Size = New System.Drawing.Size(114, 32)
        Me.cmbRenraku1.TabIndex = 37
        Me.cmbRenraku1.TextValue = ""
        Me.cmbRenraku1.Under = False
        Me.cmbRenraku1.色タイプ = 2
        '
        'edtTelKin1
        '
        Me.edtTelKin1.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTelKin1.BackColor = System.Drawing.Color.Transparent
        Me.edtTelKin1.DataProperty = "TelKin1"
        Me.edtTelKin1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTelKin1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTelKin1.Location = New System.Drawing.Point(235, 32)
        Me.edtTelKin1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTelKin1.MaxLength = 20
        Me.edtTelKin1.Name = "edtTelKin1"
        Me.edtTelKin1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTelKin1.Size = New System.Drawing.Size(262, 32)
        Me.edtTelKin1.TabIndex = 38
        Me.edtTelKin1.TextValue = ""
        Me.edtTelKin1.色タイプ = 2
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(15, 39)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(94, 21)
        Me.Label41.TabIndex = 21
        Me.Label41.Text = "連絡先番号１"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(26, 7)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(80, 21)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "緊急連絡先"
        '
        'ComYorokuPicture9
        '
        Me.ComYorokuPicture9.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture9.FontSize = 9.0!
        Me.ComYorokuPicture9.ImageName = "icon_title_circle"
        Me.ComYorokuPicture9.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture9.Name = "ComYorokuPicture9"
        Me.ComYorokuPicture9.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture9.TabIndex = 0
        Me.ComYorokuPicture9.TabStop = False
        '
        'pnlKyoudai
        '
        Me.pnlKyoudai.BackColor = System.Drawing.Color.Transparent
        Me.pnlKyoudai.Controls.Add(Me.lblNoKyoudai)
        Me.pnlKyoudai.Controls.Add(Me.Label32)
        Me.pnlKyoudai.Controls.Add(Me.lblKyoudai)
        Me.pnlKyoudai.Controls.Add(Me.Label37)
        Me.pnlKyoudai.Controls.Add(Me.ComYorokuPicture7)
        Me.pnlKyoudai.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlKyoudai.Location = New System.Drawing.Point(545, 239)
        Me.pnlKyoudai.Name = "pnlKyoudai"
        Me.pnlKyoudai.Size = New System.Drawing.Size(525, 76)
        Me.pnlKyoudai.TabIndex = 6
        '
        'lblNoKyoudai
        '
        Me.lblNoKyoudai.AutoSize = True
        Me.lblNoKyoudai.BackColor = System.Drawing.Color.Transparent
        Me.lblNoKyoudai.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNoKyoudai.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNoKyoudai.Location = New System.Drawing.Point(15, 34)
        Me.lblNoKyoudai.Name = "lblNoKyoudai"
        Me.lblNoKyoudai.Size = New System.Drawing.Size(262, 21)
        Me.lblNoKyoudai.TabIndex = 24
        Me.lblNoKyoudai.Text = "設定されている兄弟、姉妹はいません。"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(108, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(344, 18)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "同一の電話番号を持つ児童がいた場合、自動で表示されます。"
        '
        'lblKyoudai
        '
        Me.lblKyoudai.AutoSize = True
        Me.lblKyoudai.BackColor = System.Drawing.Color.Transparent
        Me.lblKyoudai.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKyoudai.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKyoudai.Location = New System.Drawing.Point(18, 33)
        Me.lblKyoudai.Name = "lblKyoudai"
        Me.lblKyoudai.Size = New System.Drawing.Size(318, 21)
        Me.lblKyoudai.TabIndex = 21
        Me.lblKyoudai.Text = "※いる場合は、この場所から氏名など情報を表記"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(26, 7)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 21)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "兄弟・姉妹"
        '
        'ComYorokuPicture7
        '
        Me.ComYorokuPicture7.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture7.FontSize = 9.0!
        Me.ComYorokuPicture7.ImageName = "icon_title_circle"
        Me.ComYorokuPicture7.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture7.Name = "ComYorokuPicture7"
        Me.ComYorokuPicture7.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture7.TabIndex = 0
        Me.ComYorokuPicture7.TabStop = False
        '
        'pnlHogo
        '
        Me.pnlHogo.BackColor = System.Drawing.Color.Transparent
        Me.pnlHogo.Controls.Add(Me.JidoLabel9)
        Me.pnlHogo.Controls.Add(Me.Label8)
        Me.pnlHogo.Controls.Add(Me.edtHogoAdr1)
        Me.pnlHogo.Controls.Add(Me.ediHogosya)
        Me.pnlHogo.Controls.Add(Me.JidoLabel6)
        Me.pnlHogo.Controls.Add(Me.JidoLabel7)
        Me.pnlHogo.Controls.Add(Me.edtFHogosya)
        Me.pnlHogo.Controls.Add(Me.Label44)
        Me.pnlHogo.Controls.Add(Me.ComYorokuPicture8)
        Me.pnlHogo.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlHogo.Location = New System.Drawing.Point(545, 35)
        Me.pnlHogo.Name = "pnlHogo"
        Me.pnlHogo.Size = New System.Drawing.Size(525, 193)
        Me.pnlHogo.TabIndex = 4
        '
        'JidoLabel9
        '
        Me.JidoLabel9.AutoSize = True
        Me.JidoLabel9.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel9.Location = New System.Drawing.Point(265, 35)
        Me.JidoLabel9.Name = "JidoLabel9"
        Me.JidoLabel9.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel9.TabIndex = 43
        Me.JidoLabel9.Text = "ふりがな   "
        Me.JidoLabel9.TextString = "ふりがな"
        Me.JidoLabel9.星印 = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(91, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(392, 18)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "空欄の場合、自動的に『児童の欄に同じ』と指導要録に印刷されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'edtHogoAdr1
        '
        Me.edtHogoAdr1.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtHogoAdr1.BackColor = System.Drawing.Color.Transparent
        Me.edtHogoAdr1.DataProperty = "HogosyaAddress1"
        Me.edtHogoAdr1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtHogoAdr1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtHogoAdr1.Location = New System.Drawing.Point(90, 104)
        Me.edtHogoAdr1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtHogoAdr1.MaxLength = 100
        Me.edtHogoAdr1.MultiLine = True
        Me.edtHogoAdr1.Name = "edtHogoAdr1"
        Me.edtHogoAdr1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtHogoAdr1.Size = New System.Drawing.Size(420, 70)
        Me.edtHogoAdr1.TabIndex = 2
        Me.edtHogoAdr1.TextValue = ""
        Me.edtHogoAdr1.色タイプ = 2
        '
        'ediHogosya
        '
        Me.ediHogosya.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ediHogosya.BackColor = System.Drawing.Color.Transparent
        Me.ediHogosya.DataProperty = "Hogosya"
        Me.ediHogosya.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.ediHogosya.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ediHogosya.LengthAsByte = True
        Me.ediHogosya.Location = New System.Drawing.Point(92, 30)
        Me.ediHogosya.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ediHogosya.MaxLength = 40
        Me.ediHogosya.Name = "ediHogosya"
        Me.ediHogosya.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ediHogosya.Size = New System.Drawing.Size(164, 32)
        Me.ediHogosya.TabIndex = 0
        Me.ediHogosya.TextValue = ""
        Me.ediHogosya.ふりがな = Me.edtFHogosya
        Me.ediHogosya.色タイプ = 2
        '
        'edtFHogosya
        '
        Me.edtFHogosya.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtFHogosya.BackColor = System.Drawing.Color.Transparent
        Me.edtFHogosya.DataProperty = "FHogosya"
        Me.edtFHogosya.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtFHogosya.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtFHogosya.LengthAsByte = True
        Me.edtFHogosya.Location = New System.Drawing.Point(349, 31)
        Me.edtFHogosya.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtFHogosya.MaxLength = 48
        Me.edtFHogosya.Name = "edtFHogosya"
        Me.edtFHogosya.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtFHogosya.Size = New System.Drawing.Size(164, 32)
        Me.edtFHogosya.TabIndex = 1
        Me.edtFHogosya.TextValue = ""
        Me.edtFHogosya.色タイプ = 2
        '
        'JidoLabel6
        '
        Me.JidoLabel6.AutoSize = True
        Me.JidoLabel6.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel6.Location = New System.Drawing.Point(15, 35)
        Me.JidoLabel6.Name = "JidoLabel6"
        Me.JidoLabel6.Size = New System.Drawing.Size(58, 21)
        Me.JidoLabel6.TabIndex = 43
        Me.JidoLabel6.Text = "氏 名   "
        Me.JidoLabel6.TextString = "氏 名"
        Me.JidoLabel6.星印 = True
        '
        'JidoLabel7
        '
        Me.JidoLabel7.AutoSize = True
        Me.JidoLabel7.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel7.Location = New System.Drawing.Point(15, 75)
        Me.JidoLabel7.Name = "JidoLabel7"
        Me.JidoLabel7.Size = New System.Drawing.Size(58, 21)
        Me.JidoLabel7.TabIndex = 43
        Me.JidoLabel7.Text = "住 所   "
        Me.JidoLabel7.TextString = "住 所"
        Me.JidoLabel7.星印 = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(26, 7)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(52, 21)
        Me.Label44.TabIndex = 19
        Me.Label44.Text = "保護者"
        '
        'ComYorokuPicture8
        '
        Me.ComYorokuPicture8.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture8.FontSize = 9.0!
        Me.ComYorokuPicture8.ImageName = "icon_title_circle"
        Me.ComYorokuPicture8.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture8.Name = "ComYorokuPicture8"
        Me.ComYorokuPicture8.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture8.TabIndex = 0
        Me.ComYorokuPicture8.TabStop = False
        '
        'pnlAddress
        '
        Me.pnlAddress.BackColor = System.Drawing.Color.Transparent
        Me.pnlAddress.Controls.Add(Me.cmbChiku)
        Me.pnlAddress.Controls.Add(Me.Label29)
        Me.pnlAddress.Controls.Add(Me.edtEMail)
        Me.pnlAddress.Controls.Add(Me.JidoLabel8)
        Me.pnlAddress.Controls.Add(Me.JidoLabel5)
        Me.pnlAddress.Controls.Add(Me.Label28)
        Me.pnlAddress.Controls.Add(Me.edtTel)
        Me.pnlAddress.Controls.Add(Me.Label27)
        Me.pnlAddress.Controls.Add(Me.edtAddress1)
        Me.pnlAddress.Controls.Add(Me.edtPostNumber)
        Me.pnlAddress.Controls.Add(Me.Label21)
        Me.pnlAddress.Controls.Add(Me.ComYorokuPicture6)
        Me.pnlAddress.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlAddress.Location = New System.Drawing.Point(10, 205)
        Me.pnlAddress.Name = "pnlAddress"
        Me.pnlAddress.Size = New System.Drawing.Size(525, 240)
        Me.pnlAddress.TabIndex = 3
        '
        'cmbChiku
        '
        Me.cmbChiku.BackColor = System.Drawing.Color.Transparent
        Me.cmbChiku.DataProperty = "Chiku"
        Me.cmbChiku.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbChiku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbChiku.Location = New System.Drawing.Point(343, 156)
        Me.cmbChiku.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbChiku.MaxLength = 32767
        Me.cmbChiku.Name = "cmbChiku"
        Me.cmbChiku.NextControl = Me.edtEMail
        Me.cmbChiku.SelectedIndex = -1
        Me.cmbChiku.SelectedItem = Nothing
        Me.cmbChiku.SelectedValue = Nothing
        Me.cmbChiku.Size = New System.Drawing.Size(172, 32)
        Me.cmbChiku.TabIndex = 3
        Me.cmbChiku.TextValue = ""
        Me.cmbChiku.Under = False
        Me.cmbChiku.色タイプ = 2
        '
        'edtEMail
        '
        Me.edtEMail.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtEMail.BackColor = System.Drawing.Color.Transparent
        Me.edtEMail.DataProperty = "EMail"
        Me.edtEMail.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtEMail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtEMail.Location = New System.Drawing.Point(96, 196)
        Me.edtEMail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtEMail.MaxLength = 100
        Me.edtEMail.Name = "edtEMail"
        Me.edtEMail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtEMail.Size = New System.Drawing.Size(419, 32)
        Me.edtEMail.TabIndex = 4
        Me.edtEMail.TextValue = ""
        Me.edtEMail.色タイプ = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(280, 161)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 21)
        Me.Label29.TabIndex = 49
        Me.Label29.Text = "地区班"
        '
        'JidoLabel8
        '
        Me.JidoLabel8.AutoSize = True
        Me.JidoLabel8.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel8.Location = New System.Drawing.Point(15, 35)
        Me.JidoLabel8.Name = "JidoLabel8"
        Me.JidoLabel8.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel8.TabIndex = 43
        Me.JidoLabel8.Text = "郵便番号   "
        Me.JidoLabel8.TextString = "郵便番号"
        Me.JidoLabel8.星印 = False
        '
        'JidoLabel5
        '
        Me.JidoLabel5.AutoSize = True
        Me.JidoLabel5.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel5.Location = New System.Drawing.Point(15, 75)
        Me.JidoLabel5.Name = "JidoLabel5"
        Me.JidoLabel5.Size = New System.Drawing.Size(58, 21)
        Me.JidoLabel5.TabIndex = 43
        Me.JidoLabel5.Text = "住 所   "
        Me.JidoLabel5.TextString = "住 所"
        Me.JidoLabel5.星印 = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(15, 201)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(54, 21)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "E-mail"
        '
        'edtTel
        '
        Me.edtTel.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtTel.BackColor = System.Drawing.Color.Transparent
        Me.edtTel.DataProperty = "Tel"
        Me.edtTel.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTel.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTel.Location = New System.Drawing.Point(97, 156)
        Me.edtTel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTel.MaxLength = 20
        Me.edtTel.Name = "edtTel"
        Me.edtTel.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTel.Size = New System.Drawing.Size(172, 32)
        Me.edtTel.TabIndex = 2
        Me.edtTel.TextValue = ""
        Me.edtTel.色タイプ = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(15, 161)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 21)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "電話番号"
        '
        'edtAddress1
        '
        Me.edtAddress1.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtAddress1.BackColor = System.Drawing.Color.Transparent
        Me.edtAddress1.DataProperty = "Address1"
        Me.edtAddress1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtAddress1.Location = New System.Drawing.Point(97, 70)
        Me.edtAddress1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtAddress1.MaxLength = 100
        Me.edtAddress1.MultiLine = True
        Me.edtAddress1.Name = "edtAddress1"
        Me.edtAddress1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtAddress1.Size = New System.Drawing.Size(420, 70)
        Me.edtAddress1.TabIndex = 1
        Me.edtAddress1.TextValue = ""
        Me.edtAddress1.色タイプ = 2
        '
        'edtPostNumber
        '
        Me.edtPostNumber.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtPostNumber.BackColor = System.Drawing.Color.Transparent
        Me.edtPostNumber.DataProperty = "PostNumber"
        Me.edtPostNumber.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtPostNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtPostNumber.Location = New System.Drawing.Point(97, 30)
        Me.edtPostNumber.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtPostNumber.Mask = "000-0000"
        Me.edtPostNumber.Name = "edtPostNumber"
        Me.edtPostNumber.Size = New System.Drawing.Size(93, 32)
        Me.edtPostNumber.TabIndex = 0
        Me.edtPostNumber.TextValue = "   -"
        Me.edtPostNumber.色タイプ = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(26, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 21)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "現住所"
        '
        'ComYorokuPicture6
        '
        Me.ComYorokuPicture6.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture6.FontSize = 9.0!
        Me.ComYorokuPicture6.ImageName = "icon_title_circle"
        Me.ComYorokuPicture6.Location = New System.Drawing.Point(10, 9)
        Me.ComYorokuPicture6.Name = "ComYorokuPicture6"
        Me.ComYorokuPicture6.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture6.TabIndex = 20
        Me.ComYorokuPicture6.TabStop = False
        '
        'pnlJido
        '
        Me.pnlJido.BackColor = System.Drawing.Color.Transparent
        Me.pnlJido.Controls.Add(Me.JidoLabel2)
        Me.pnlJido.Controls.Add(Me.JidoLabel4)
        Me.pnlJido.Controls.Add(Me.JidoLabel3)
        Me.pnlJido.Controls.Add(Me.JidoLabel1)
        Me.pnlJido.Controls.Add(Me.numSeinen)
        Me.pnlJido.Controls.Add(Me.edtFName)
        Me.pnlJido.Controls.Add(Me.Label16)
        Me.pnlJido.Controls.Add(Me.numSeihi)
        Me.pnlJido.Controls.Add(Me.Label15)
        Me.pnlJido.Controls.Add(Me.numSeiTuki)
        Me.pnlJido.Controls.Add(Me.Label14)
        Me.pnlJido.Controls.Add(Me.cmbSex)
        Me.pnlJido.Controls.Add(Me.edtName)
        Me.pnlJido.Controls.Add(Me.Label6)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
