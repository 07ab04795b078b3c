Partial Class F_YorokuSakusei
    Inherits ComControl.ComYorokuForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Spin7 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin8 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin10 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin11 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_YorokuSakusei))
        Me.tvwLink = New System.Windows.Forms.TreeView()
        Me.lstLink = New System.Windows.Forms.ListBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel1 = New PRJ_YorokuSakusei.YorokuPreviewPanel()
        Me.txtDummy = New System.Windows.Forms.TextBox()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.btnRedo = New System.Windows.Forms.Button()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkHougan = New System.Windows.Forms.CheckBox()
        Me.rdbPage3 = New System.Windows.Forms.RadioButton()
        Me.rdbPage2 = New System.Windows.Forms.RadioButton()
        Me.rdbPage1 = New System.Windows.Forms.RadioButton()
        Me.cmbScale = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbGrid = New System.Windows.Forms.ComboBox()
        Me.btnGaikokugo = New ComControl.ComButton()
        Me.btnKodoKiroku = New ComControl.ComButton()
        Me.btnTokubetuKatudo = New ComControl.ComButton()
        Me.btnGakusyu = New ComControl.ComButton()
        Me.btnClose = New ComControl.ComButton()
        Me.btnSave2 = New ComControl.ComButton()
        Me.btnSave1 = New ComControl.ComButton()
        Me.chkCombine = New System.Windows.Forms.CheckBox()
        Me.txtCellText = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkFontStyle3 = New System.Windows.Forms.CheckBox()
        Me.chkFontStyle2 = New System.Windows.Forms.CheckBox()
        Me.chkFontStyle1 = New System.Windows.Forms.CheckBox()
        Me.chkVertical = New ComControl.ComCheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.numBairitu = New PRJ_YorokuSakusei.YorokuNumber()
        Me.numFontSize = New PRJ_YorokuSakusei.YorokuSingle()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.numHIndent = New PRJ_YorokuSakusei.YorokuNumber()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rdbHAlignment4 = New System.Windows.Forms.RadioButton()
        Me.rdbHAlignment3 = New System.Windows.Forms.RadioButton()
        Me.rdbHAlignment2 = New System.Windows.Forms.RadioButton()
        Me.rdbHAlignment1 = New System.Windows.Forms.RadioButton()
        Me.pnlVAlignment = New System.Windows.Forms.Panel()
        Me.numVIndent = New PRJ_YorokuSakusei.YorokuNumber()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdbVAlignment4 = New System.Windows.Forms.RadioButton()
        Me.rdbVAlignment3 = New System.Windows.Forms.RadioButton()
        Me.rdbVAlignment2 = New System.Windows.Forms.RadioButton()
        Me.rdbVAlignment1 = New System.Windows.Forms.RadioButton()
        Me.btnUnlink = New ComControl.ComButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rdbCellEdit = New System.Windows.Forms.RadioButton()
        Me.rdbLayout = New System.Windows.Forms.RadioButton()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rdbDrawLine = New System.Windows.Forms.RadioButton()
        Me.rdbDrawTable = New System.Windows.Forms.RadioButton()
        Me.rdbDrawLabel = New System.Windows.Forms.RadioButton()
        Me.rdbDrawRectangle = New System.Windows.Forms.RadioButton()
        Me.btnHaihu = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.pnlLine = New System.Windows.Forms.Panel()
        Me.chkTeisei = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkDisplay2 = New PRJ_YorokuSakusei.YorokuCheckBox()
        Me.chkDisplay1 = New PRJ_YorokuSakusei.YorokuCheckBox()
        Me.boxLineStyle = New PRJ_YorokuSakusei.LineStyleBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblSyoshiki = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.ComYorokuPicture3 = New ComControl.ComYorokuPicture()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ComYorokuPicture1 = New ComControl.ComYorokuPicture()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btnKyokaSyoken = New ComControl.ComButton()
        Me.btnReturn = New ComControl.ComButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.pnlHyoSize = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlLineBase = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlKeisenBase = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.boxKeisen = New PRJ_YorokuSakusei.KeisenStyleBox()
        Me.pnlCellBase = New System.Windows.Forms.Panel()
        Me.pnlCombine = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkNyugaku = New ComControl.ComCheckBox()
        Me.chkHennyugaku = New ComControl.ComCheckBox()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.numBairitu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.numHIndent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVAlignment.SuspendLayout()
        CType(Me.numVIndent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.pnlLine.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.pnlHyoSize.SuspendLayout()
        Me.pnlLineBase.SuspendLayout()
        Me.pnlKeisenBase.SuspendLayout()
        Me.pnlCellBase.SuspendLayout()
        Me.pnlCombine.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvwLink
        '
        Me.tvwLink.CheckBoxes = True
        Me.tvwLink.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tvwLink.Location = New System.Drawing.Point(10, 10)
        Me.tvwLink.Name = "tvwLink"
        Me.tvwLink.Size = New System.Drawing.Size(270, 299)
        Me.tvwLink.TabIndex = 0
        '
        'lstLink
        '
        Me.lstLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstLink.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstLink.FormattingEnabled = True
        Me.lstLink.HorizontalScrollbar = True
        Me.lstLink.Location = New System.Drawing.Point(10, 319)
        Me.lstLink.Name = "lstLink"
        Me.lstLink.Size = New System.Drawing.Size(270, 446)
        Me.lstLink.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.DarkGray
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.HScrollBar1)
        Me.Panel6.Controls.Add(Me.VScrollBar1)
        Me.Panel6.Location = New System.Drawing.Point(300, 114)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(591, 748)
        Me.Panel6.TabIndex = 21
        '
        'Panel1
        '
        Me.Panel1.AllowDrop = True
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.ColCount = -1
        Me.Panel1.Controls.Add(Me.txtDummy)
        Me.Panel1.Entities = Nothing
        Me.Panel1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.HouganDisplay = True
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RowCount = -1
        Me.Panel1.S_LINKITEM = Nothing
        Me.Panel1.Size = New System.Drawing.Size(553, 710)
        Me.Panel1.TabIndex = 0
        Me.Panel1.UserHScroll = Nothing
        Me.Panel1.UserVScroll = Nothing
        Me.Panel1.XYLabel = Nothing
        Me.Panel1.モード = YorokuPreviewPanel.Enumモード.レイアウト
        '
        'txtDummy
        '
        Me.txtDummy.Location = New System.Drawing.Point(14, 11)
        Me.txtDummy.Name = "txtDummy"
        Me.txtDummy.Size = New System.Drawing.Size(31, 25)
        Me.txtDummy.TabIndex = 0
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HScrollBar1.Location = New System.Drawing.Point(10, 721)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(552, 18)
        Me.HScrollBar1.TabIndex = 6
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VScrollBar1.LargeChange = 101
        Me.VScrollBar1.Location = New System.Drawing.Point(564, 10)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(18, 710)
        Me.VScrollBar1.TabIndex = 7
        '
        'btnRedo
        '
        Me.btnRedo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRedo.Location = New System.Drawing.Point(817, 52)
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(58, 28)
        Me.btnRedo.TabIndex = 20
        Me.btnRedo.Text = "進む"
        Me.btnRedo.UseVisualStyleBackColor = True
        '
        'btnUndo
        '
        Me.btnUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUndo.Location = New System.Drawing.Point(753, 52)
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(58, 27)
        Me.btnUndo.TabIndex = 20
        Me.btnUndo.Text = "戻る"
        Me.btnUndo.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkHougan)
        Me.Panel3.Controls.Add(Me.rdbPage3)
        Me.Panel3.Controls.Add(Me.rdbPage2)
        Me.Panel3.Controls.Add(Me.rdbPage1)
        Me.Panel3.Controls.Add(Me.cmbScale)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.cmbGrid)
        Me.Panel3.Location = New System.Drawing.Point(300, 81)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(530, 31)
        Me.Panel3.TabIndex = 19
        '
        'chkHougan
        '
        Me.chkHougan.AutoSize = True
        Me.chkHougan.Checked = True
        Me.chkHougan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHougan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHougan.Location = New System.Drawing.Point(284, 9)
        Me.chkHougan.Name = "chkHougan"
        Me.chkHougan.Size = New System.Drawing.Size(54, 17)
        Me.chkHougan.TabIndex = 14
        Me.chkHougan.Text = "方眼"
        Me.chkHougan.UseVisualStyleBackColor = True
        '
        'rdbPage3
        '
        Me.rdbPage3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbPage3.FlatAppearance.BorderSize = 0
        Me.rdbPage3.FlatAppearance.CheckedBackColor = System.Drawing.Color.SkyBlue
        Me.rdbPage3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbPage3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbPage3.Location = New System.Drawing.Point(178, 4)
        Me.rdbPage3.Name = "rdbPage3"
        Me.rdbPage3.Size = New System.Drawing.Size(87, 26)
        Me.rdbPage3.TabIndex = 0
        Me.rdbPage3.Text = "様式２－２"
        Me.rdbPage3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbPage3.UseVisualStyleBackColor = True
        '
        'rdbPage2
        '
        Me.rdbPage2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbPage2.FlatAppearance.BorderSize = 0
        Me.rdbPage2.FlatAppearance.CheckedBackColor = System.Drawing.Color.SkyBlue
        Me.rdbPage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbPage2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbPage2.Location = New System.Drawing.Point(91, 4)
        Me.rdbPage2.Name = "rdbPage2"
        Me.rdbPage2.Size = New System.Drawing.Size(87, 26)
        Me.rdbPage2.TabIndex = 0
        Me.rdbPage2.Text = "様式２－１"
        Me.rdbPage2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbPage2.UseVisualStyleBackColor = True
        '
        'rdbPage1
        '
        Me.rdbPage1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbPage1.Checked = True
        Me.rdbPage1.FlatAppearance.BorderSize = 0
        Me.rdbPage1.FlatAppearance.CheckedBackColor = System.Drawing.Color.SkyBlue
        Me.rdbPage1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbPage1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbPage1.Location = New System.Drawing.Point(4, 4)
        Me.rdbPage1.Name = "rdbPage1"
        Me.rdbPage1.Size = New System.Drawing.Size(87, 26)
        Me.rdbPage1.TabIndex = 0
        Me.rdbPage1.TabStop = True
        Me.rdbPage1.Text = "様式１"
        Me.rdbPage1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbPage1.UseVisualStyleBackColor = True
        '
        'cmbScale
        '
        Me.cmbScale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScale.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbScale.FormattingEnabled = True
        Me.cmbScale.Items.AddRange(New Object() {"200", "150", "100", "75", "50"})
        Me.cmbScale.Location = New System.Drawing.Point(420, 6)
        Me.cmbScale.Name = "cmbScale"
        Me.cmbScale.Size = New System.Drawing.Size(81, 21)
        Me.cmbScale.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(509, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "%"
        '
        'cmbGrid
        '
        Me.cmbGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbGrid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGrid.FormattingEnabled = True
        Me.cmbGrid.Items.AddRange(New Object() {"0.5mm", "1.0mm", "5.0mm"})
        Me.cmbGrid.Location = New System.Drawing.Point(342, 6)
        Me.cmbGrid.Name = "cmbGrid"
        Me.cmbGrid.Size = New System.Drawing.Size(52, 20)
        Me.cmbGrid.TabIndex = 13
        '
        'btnGaikokugo
        '
        Me.btnGaikokugo.BackColor = System.Drawing.SystemColors.Control
        Me.btnGaikokugo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnGaikokugo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnGaikokugo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGaikokugo.ForeColor = System.Drawing.Color.Black
        Me.btnGaikokugo.Location = New System.Drawing.Point(168, 42)
        Me.btnGaikokugo.Name = "btnGaikokugo"
        Me.btnGaikokugo.Size = New System.Drawing.Size(147, 33)
        Me.btnGaikokugo.TabIndex = 3
        Me.btnGaikokugo.Text = "外国語活動の記録の編集"
        Me.btnGaikokugo.UseVisualStyleBackColor = False
        '
        'btnKodoKiroku
        '
        Me.btnKodoKiroku.BackColor = System.Drawing.SystemColors.Control
        Me.btnKodoKiroku.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnKodoKiroku.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnKodoKiroku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKodoKiroku.ForeColor = System.Drawing.Color.Black
        Me.btnKodoKiroku.Location = New System.Drawing.Point(15, 42)
        Me.btnKodoKiroku.Name = "btnKodoKiroku"
        Me.btnKodoKiroku.Size = New System.Drawing.Size(147, 33)
        Me.btnKodoKiroku.TabIndex = 2
        Me.btnKodoKiroku.Text = "行動の記録の編集"
        Me.btnKodoKiroku.UseVisualStyleBackColor = False
        '
        'btnTokubetuKatudo
        '
        Me.btnTokubetuKatudo.BackColor = System.Drawing.SystemColors.Control
        Me.btnTokubetuKatudo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnTokubetuKatudo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnTokubetuKatudo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTokubetuKatudo.ForeColor = System.Drawing.Color.Black
        Me.btnTokubetuKatudo.Location = New System.Drawing.Point(167, 4)
        Me.btnTokubetuKatudo.Name = "btnTokubetuKatudo"
        Me.btnTokubetuKatudo.Size = New System.Drawing.Size(147, 33)
        Me.btnTokubetuKatudo.TabIndex = 1
        Me.btnTokubetuKatudo.Text = "特別活動の編集"
        Me.btnTokubetuKatudo.UseVisualStyleBackColor = False
        '
        'btnGakusyu
        '
        Me.btnGakusyu.BackColor = System.Drawing.SystemColors.Control
        Me.btnGakusyu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnGakusyu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnGakusyu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGakusyu.ForeColor = System.Drawing.Color.Black
        Me.btnGakusyu.Location = New System.Drawing.Point(14, 5)
        Me.btnGakusyu.Name = "btnGakusyu"
        Me.btnGakusyu.Size = New System.Drawing.Size(147, 33)
        Me.btnGakusyu.TabIndex = 0
        Me.btnGakusyu.Text = "学習のようすの編集"
        Me.btnGakusyu.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(167, 157)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(147, 33)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave2
        '
        Me.btnSave2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave2.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnSave2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnSave2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave2.ForeColor = System.Drawing.Color.Black
        Me.btnSave2.Location = New System.Drawing.Point(167, 115)
        Me.btnSave2.Name = "btnSave2"
        Me.btnSave2.Size = New System.Drawing.Size(147, 33)
        Me.btnSave2.TabIndex = 6
        Me.btnSave2.Text = "別名保存"
        Me.btnSave2.UseVisualStyleBackColor = False
        '
        'btnSave1
        '
        Me.btnSave1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave1.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnSave1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnSave1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSave1.ForeColor = System.Drawing.Color.Black
        Me.btnSave1.Location = New System.Drawing.Point(15, 115)
        Me.btnSave1.Name = "btnSave1"
        Me.btnSave1.Size = New System.Drawing.Size(147, 33)
        Me.btnSave1.TabIndex = 5
        Me.btnSave1.Text = "上書き保存"
        Me.btnSave1.UseVisualStyleBackColor = False
        '
        'chkCombine
        '
        Me.chkCombine.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCombine.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkCombine.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkCombine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCombine.Location = New System.Drawing.Point(10, 10)
        Me.chkCombine.Name = "chkCombine"
        Me.chkCombine.Size = New System.Drawing.Size(111, 24)
        Me.chkCombine.TabIndex = 4
        Me.chkCombine.Text = "セル結合"
        Me.chkCombine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCombine.UseVisualStyleBackColor = True
        '
        'txtCellText
        '
        Me.txtCellText.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCellText.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCellText.Location = New System.Drawing.Point(6, 8)
        Me.txtCellText.Multiline = True
        Me.txtCellText.Name = "txtCellText"
        Me.txtCellText.Size = New System.Drawing.Size(316, 93)
        Me.txtCellText.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel5.Controls.Add(Me.chkFontStyle3)
        Me.Panel5.Controls.Add(Me.chkFontStyle2)
        Me.Panel5.Controls.Add(Me.chkFontStyle1)
        Me.Panel5.Controls.Add(Me.chkVertical)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.numBairitu)
        Me.Panel5.Controls.Add(Me.numFontSize)
        Me.Panel5.Controls.Add(Me.ComboBox5)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Location = New System.Drawing.Point(0, 19)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(327, 61)
        Me.Panel5.TabIndex = 1
        '
        'chkFontStyle3
        '
        Me.chkFontStyle3.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFontStyle3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkFontStyle3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkFontStyle3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFontStyle3.Location = New System.Drawing.Point(68, 30)
        Me.chkFontStyle3.Name = "chkFontStyle3"
        Me.chkFontStyle3.Size = New System.Drawing.Size(24, 24)
        Me.chkFontStyle3.TabIndex = 4
        Me.chkFontStyle3.Text = "下"
        Me.chkFontStyle3.UseVisualStyleBackColor = True
        '
        'chkFontStyle2
        '
        Me.chkFontStyle2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFontStyle2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkFontStyle2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkFontStyle2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFontStyle2.Location = New System.Drawing.Point(40, 30)
        Me.chkFontStyle2.Name = "chkFontStyle2"
        Me.chkFontStyle2.Size = New System.Drawing.Size(24, 24)
        Me.chkFontStyle2.TabIndex = 4
        Me.chkFontStyle2.Text = "斜"
        Me.chkFontStyle2.UseVisualStyleBackColor = True
        '
        'chkFontStyle1
        '
        Me.chkFontStyle1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkFontStyle1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkFontStyle1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkFontStyle1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFontStyle1.Location = New System.Drawing.Point(10, 30)
        Me.chkFontStyle1.Name = "chkFontStyle1"
        Me.chkFontStyle1.Size = New System.Drawing.Size(24, 24)
        Me.chkFontStyle1.TabIndex = 4
        Me.chkFontStyle1.Text = "太"
        Me.chkFontStyle1.UseVisualStyleBackColor = True
        '
        'chkVertical
        '
        Me.chkVertical.AutoSize = True
        Me.chkVertical.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkVertical.Location = New System.Drawing.Point(107, 36)
        Me.chkVertical.Name = "chkVertical"
        Me.chkVertical.Size = New System.Drawing.Size(68, 17)
        Me.chkVertical.TabIndex = 17
        Me.chkVertical.Text = "縦書き"
        Me.chkVertical.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(206, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "文字の幅"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(222, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "サイズ"
        '
        'numBairitu
        '
        Me.numBairitu.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numBairitu.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SetDefaultMemberValue
        Me.numBairitu.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.numBairitu.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.numBairitu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numBairitu.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0", "", "", "-", "", "", "")
        Me.numBairitu.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numBairitu.Location = New System.Drawing.Point(261, 30)
        Me.numBairitu.MaxValue = 600
        Me.numBairitu.MinValue = 1
        Me.numBairitu.Name = "numBairitu"
        Me.numBairitu.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numBairitu.Size = New System.Drawing.Size(61, 24)
        Spin7.Visible = GrapeCity.Win.Input.Interop.Visibility.Visible
        Me.numBairitu.Spin = Spin7
        Me.numBairitu.TabIndex = 16
        Me.numBairitu.TagSave = False
        Me.numBairitu.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.numBairitu.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numBairitu.Value = "4"
        Me.numBairitu.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.NonNegative
        '
        'numFontSize
        '
        Me.numFontSize.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numFontSize.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SetDefaultMemberValue
        Me.numFontSize.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0.0", "", "", "-", "", "", "")
        Me.numFontSize.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.numFontSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numFontSize.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0.0", "", "", "-", "", "", "")
        Me.numFontSize.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numFontSize.Location = New System.Drawing.Point(261, 2)
        Me.numFontSize.MaxValue = 99.0!
        Me.numFontSize.MinValue = 4.0!
        Me.numFontSize.Name = "numFontSize"
        Me.numFontSize.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numFontSize.Size = New System.Drawing.Size(61, 24)
        Spin8.Visible = GrapeCity.Win.Input.Interop.Visibility.Visible
        Me.numFontSize.Spin = Spin8
        Me.numFontSize.TabIndex = 16
        Me.numFontSize.TagSave = False
        Me.numFontSize.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.numFontSize.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numFontSize.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.numFontSize.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.NonNegative
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(68, 3)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(148, 20)
        Me.ComboBox5.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(1, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "フォント"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel4.Controls.Add(Me.numHIndent)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.rdbHAlignment4)
        Me.Panel4.Controls.Add(Me.rdbHAlignment3)
        Me.Panel4.Controls.Add(Me.rdbHAlignment2)
        Me.Panel4.Controls.Add(Me.rdbHAlignment1)
        Me.Panel4.Location = New System.Drawing.Point(2, 132)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(324, 26)
        Me.Panel4.TabIndex = 0
        '
        'numHIndent
        '
        Me.numHIndent.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numHIndent.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SetDefaultMemberValue
        Me.numHIndent.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.numHIndent.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.numHIndent.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numHIndent.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0", "", "", "-", "", "", "")
        Me.numHIndent.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numHIndent.Location = New System.Drawing.Point(182, 1)
        Me.numHIndent.MaxValue = 30
        Me.numHIndent.Name = "numHIndent"
        Me.numHIndent.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numHIndent.Size = New System.Drawing.Size(41, 24)
        Spin10.Visible = GrapeCity.Win.Input.Interop.Visibility.Visible
        Me.numHIndent.Spin = Spin10
        Me.numHIndent.TabIndex = 2
        Me.numHIndent.TagSave = False
        Me.numHIndent.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numHIndent.Value = "0"
        Me.numHIndent.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.NonNegative
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(104, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "インデント"
        '
        'rdbHAlignment4
        '
        Me.rdbHAlignment4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbHAlignment4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbHAlignment4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbHAlignment4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHAlignment4.Location = New System.Drawing.Point(75, 1)
        Me.rdbHAlignment4.Name = "rdbHAlignment4"
        Me.rdbHAlignment4.Size = New System.Drawing.Size(24, 24)
        Me.rdbHAlignment4.TabIndex = 0
        Me.rdbHAlignment4.TabStop = True
        Me.rdbHAlignment4.Text = "均"
        Me.rdbHAlignment4.UseVisualStyleBackColor = True
        '
        'rdbHAlignment3
        '
        Me.rdbHAlignment3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbHAlignment3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbHAlignment3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbHAlignment3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHAlignment3.Location = New System.Drawing.Point(50, 1)
        Me.rdbHAlignment3.Name = "rdbHAlignment3"
        Me.rdbHAlignment3.Size = New System.Drawing.Size(24, 24)
        Me.rdbHAlignment3.TabIndex = 0
        Me.rdbHAlignment3.TabStop = True
        Me.rdbHAlignment3.Text = "右"
        Me.rdbHAlignment3.UseVisualStyleBackColor = True
        '
        'rdbHAlignment2
        '
        Me.rdbHAlignment2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbHAlignment2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbHAlignment2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbHAlignment2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHAlignment2.Location = New System.Drawing.Point(25, 1)
        Me.rdbHAlignment2.Name = "rdbHAlignment2"
        Me.rdbHAlignment2.Size = New System.Drawing.Size(24, 24)
        Me.rdbHAlignment2.TabIndex = 0
        Me.rdbHAlignment2.TabStop = True
        Me.rdbHAlignment2.Text = "中"
        Me.rdbHAlignment2.UseVisualStyleBackColor = True
        '
        'rdbHAlignment1
        '
        Me.rdbHAlignment1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbHAlignment1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbHAlignment1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbHAlignment1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbHAlignment1.Location = New System.Drawing.Point(0, 1)
        Me.rdbHAlignment1.Name = "rdbHAlignment1"
        Me.rdbHAlignment1.Size = New System.Drawing.Size(24, 24)
        Me.rdbHAlignment1.TabIndex = 0
        Me.rdbHAlignment1.TabStop = True
        Me.rdbHAlignment1.Text = "左"
        Me.rdbHAlignment1.UseVisualStyleBackColor = True
        '
        'pnlVAlignment
        '
        Me.pnlVAlignment.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlVAlignment.Controls.Add(Me.numVIndent)
        Me.pnlVAlignment.Controls.Add(Me.Label3)
        Me.pnlVAlignment.Controls.Add(Me.rdbVAlignment4)
        Me.pnlVAlignment.Controls.Add(Me.rdbVAlignment3)
        Me.pnlVAlignment.Controls.Add(Me.rdbVAlignment2)
        Me.pnlVAlignment.Controls.Add(Me.rdbVAlignment1)
        Me.pnlVAlignment.Location = New System.Drawing.Point(1, 107)
        Me.pnlVAlignment.Name = "pnlVAlignment"
        Me.pnlVAlignment.Size = New System.Drawing.Size(324, 26)
        Me.pnlVAlignment.TabIndex = 0
        '
        'numVIndent
        '
        Me.numVIndent.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numVIndent.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.SetDefaultMemberValue
        Me.numVIndent.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0", "", "", "-", "", "", "")
        Me.numVIndent.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.Auto)
        Me.numVIndent.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numVIndent.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0", "", "", "-", "", "", "")
        Me.numVIndent.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numVIndent.Location = New System.Drawing.Point(182, 1)
        Me.numVIndent.MaxValue = 30
        Me.numVIndent.Name = "numVIndent"
        Me.numVIndent.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numVIndent.Size = New System.Drawing.Size(41, 24)
        Spin11.Visible = GrapeCity.Win.Input.Interop.Visibility.Visible
        Me.numVIndent.Spin = Spin11
        Me.numVIndent.TabIndex = 2
        Me.numVIndent.TagSave = False
        Me.numVIndent.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numVIndent.Value = "0"
        Me.numVIndent.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.NonNegative
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(104, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "インデント"
        '
        'rdbVAlignment4
        '
        Me.rdbVAlignment4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbVAlignment4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbVAlignment4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbVAlignment4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbVAlignment4.Location = New System.Drawing.Point(76, 1)
        Me.rdbVAlignment4.Name = "rdbVAlignment4"
        Me.rdbVAlignment4.Size = New System.Drawing.Size(24, 24)
        Me.rdbVAlignment4.TabIndex = 0
        Me.rdbVAlignment4.TabStop = True
        Me.rdbVAlignment4.Text = "均"
        Me.rdbVAlignment4.UseVisualStyleBackColor = True
        '
        'rdbVAlignment3
        '
        Me.rdbVAlignment3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbVAlignment3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbVAlignment3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbVAlignment3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbVAlignment3.Location = New System.Drawing.Point(51, 1)
        Me.rdbVAlignment3.Name = "rdbVAlignment3"
        Me.rdbVAlignment3.Size = New System.Drawing.Size(24, 24)
        Me.rdbVAlignment3.TabIndex = 0
        Me.rdbVAlignment3.TabStop = True
        Me.rdbVAlignment3.Text = "下"
        Me.rdbVAlignment3.UseVisualStyleBackColor = True
        '
        'rdbVAlignment2
        '
        Me.rdbVAlignment2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbVAlignment2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbVAlignment2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbVAlignment2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbVAlignment2.Location = New System.Drawing.Point(26, 1)
        Me.rdbVAlignment2.Name = "rdbVAlignment2"
        Me.rdbVAlignment2.Size = New System.Drawing.Size(24, 24)
        Me.rdbVAlignment2.TabIndex = 0
        Me.rdbVAlignment2.TabStop = True
        Me.rdbVAlignment2.Text = "中"
        Me.rdbVAlignment2.UseVisualStyleBackColor = True
        '
        'rdbVAlignment1
        '
        Me.rdbVAlignment1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbVAlignment1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.rdbVAlignment1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbVAlignment1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbVAlignment1.Location = New System.Drawing.Point(1, 1)
        Me.rdbVAlignment1.Name = "rdbVAlignment1"
        Me.rdbVAlignment1.Size = New System.Drawing.Size(24, 24)
        Me.rdbVAlignment1.TabIndex = 0
        Me.rdbVAlignment1.TabStop = True
        Me.rdbVAlignment1.Text = "上"
        Me.rdbVAlignment1.UseVisualStyleBackColor = True
        '
        'btnUnlink
        '
        Me.btnUnlink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUnlink.BackColor = System.Drawing.SystemColors.Control
        Me.btnUnlink.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnUnlink.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnUnlink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUnlink.ForeColor = System.Drawing.Color.Black
        Me.btnUnlink.Location = New System.Drawing.Point(241, 123)
        Me.btnUnlink.Name = "btnUnlink"
        Me.btnUnlink.Size = New System.Drawing.Size(80, 25)
        Me.btnUnlink.TabIndex = 18
        Me.btnUnlink.Text = "リンク解除"
        Me.btnUnlink.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel2.Controls.Add(Me.rdbCellEdit)
        Me.Panel2.Controls.Add(Me.rdbLayout)
        Me.Panel2.Location = New System.Drawing.Point(898, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(328, 50)
        Me.Panel2.TabIndex = 11
        '
        'rdbCellEdit
        '
        Me.rdbCellEdit.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbCellEdit.FlatAppearance.BorderSize = 0
        Me.rdbCellEdit.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbCellEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbCellEdit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCellEdit.Location = New System.Drawing.Point(161, 10)
        Me.rdbCellEdit.Name = "rdbCellEdit"
        Me.rdbCellEdit.Size = New System.Drawing.Size(152, 29)
        Me.rdbCellEdit.TabIndex = 10
        Me.rdbCellEdit.Text = "表編集"
        Me.rdbCellEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbCellEdit.UseVisualStyleBackColor = True
        '
        'rdbLayout
        '
        Me.rdbLayout.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLayout.Checked = True
        Me.rdbLayout.FlatAppearance.BorderSize = 0
        Me.rdbLayout.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLayout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLayout.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbLayout.Location = New System.Drawing.Point(10, 10)
        Me.rdbLayout.Name = "rdbLayout"
        Me.rdbLayout.Size = New System.Drawing.Size(152, 29)
        Me.rdbLayout.TabIndex = 10
        Me.rdbLayout.TabStop = True
        Me.rdbLayout.Text = "レイアウト"
        Me.rdbLayout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbLayout.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "60"})
        Me.ComboBox3.Location = New System.Drawing.Point(128, 6)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(40, 21)
        Me.ComboBox3.TabIndex = 12
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "60"})
        Me.ComboBox2.Location = New System.Drawing.Point(36, 6)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(40, 21)
        Me.ComboBox2.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(84, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "× 横"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "縦"
        '
        'rdbDrawLine
        '
        Me.rdbDrawLine.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbDrawLine.FlatAppearance.BorderSize = 0
        Me.rdbDrawLine.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbDrawLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbDrawLine.Image = My.Resources.Resources.PencilAngled_16xLG
        Me.rdbDrawLine.Location = New System.Drawing.Point(4, 5)
        Me.rdbDrawLine.Name = "rdbDrawLine"
        Me.rdbDrawLine.Size = New System.Drawing.Size(32, 32)
        Me.rdbDrawLine.TabIndex = 10
        Me.rdbDrawLine.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.rdbDrawLine, "線を引く")
        Me.rdbDrawLine.UseVisualStyleBackColor = True
        '
        'rdbDrawTable
        '
        Me.rdbDrawTable.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbDrawTable.FlatAppearance.BorderSize = 0
        Me.rdbDrawTable.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbDrawTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbDrawTable.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDrawTable.Image = My.Resources.Resources.Table_16x
        Me.rdbDrawTable.Location = New System.Drawing.Point(100, 5)
        Me.rdbDrawTable.Name = "rdbDrawTable"
        Me.rdbDrawTable.Size = New System.Drawing.Size(32, 32)
        Me.rdbDrawTable.TabIndex = 10
        Me.rdbDrawTable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.rdbDrawTable, "表を作成する（列・行数を設定してドラッグ）")
        Me.rdbDrawTable.UseVisualStyleBackColor = True
        '
        'rdbDrawLabel
        '
        Me.rdbDrawLabel.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbDrawLabel.FlatAppearance.BorderSize = 0
        Me.rdbDrawLabel.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbDrawLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbDrawLabel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDrawLabel.Location = New System.Drawing.Point(68, 5)
        Me.rdbDrawLabel.Name = "rdbDrawLabel"
        Me.rdbDrawLabel.Size = New System.Drawing.Size(32, 32)
        Me.rdbDrawLabel.TabIndex = 10
        Me.rdbDrawLabel.Text = "あ"
        Me.rdbDrawLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.rdbDrawLabel, "文字を書く（ドラッグで入力エリア作成）")
        Me.rdbDrawLabel.UseVisualStyleBackColor = True
        '
        'rdbDrawRectangle
        '
        Me.rdbDrawRectangle.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbDrawRectangle.FlatAppearance.BorderSize = 0
        Me.rdbDrawRectangle.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbDrawRectangle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbDrawRectangle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbDrawRectangle.Image = My.Resources.Resources.CheckBoxUncheck_14x
        Me.rdbDrawRectangle.Location = New System.Drawing.Point(36, 5)
        Me.rdbDrawRectangle.Name = "rdbDrawRectangle"
        Me.rdbDrawRectangle.Size = New System.Drawing.Size(32, 32)
        Me.rdbDrawRectangle.TabIndex = 10
        Me.rdbDrawRectangle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.rdbDrawRectangle, "枠を作る（1×1）")
        Me.rdbDrawRectangle.UseVisualStyleBackColor = True
        '
        'btnHaihu
        '
        Me.btnHaihu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHaihu.Location = New System.Drawing.Point(1135, 7)
        Me.btnHaihu.Name = "btnHaihu"
        Me.btnHaihu.Size = New System.Drawing.Size(87, 33)
        Me.btnHaihu.TabIndex = 3
        Me.btnHaihu.Text = "書式配布"
        Me.btnHaihu.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(1042, 7)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(87, 33)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "印刷"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'pnlLine
        '
        Me.pnlLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlLine.Controls.Add(Me.chkTeisei)
        Me.pnlLine.Controls.Add(Me.Label11)
        Me.pnlLine.Controls.Add(Me.chkDisplay2)
        Me.pnlLine.Controls.Add(Me.chkDisplay1)
        Me.pnlLine.Controls.Add(Me.boxLineStyle)
        Me.pnlLine.Location = New System.Drawing.Point(0, 19)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(328, 157)
        Me.pnlLine.TabIndex = 24
        '
        'chkTeisei
        '
        Me.chkTeisei.AutoSize = True
        Me.chkTeisei.Location = New System.Drawing.Point(10, 60)
        Me.chkTeisei.Name = "chkTeisei"
        Me.chkTeisei.Size = New System.Drawing.Size(129, 16)
        Me.chkTeisei.TabIndex = 1
        Me.chkTeisei.Text = "訂正線として利用する"
        Me.chkTeisei.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "線の種類"
        '
        'chkDisplay2
        '
        Me.chkDisplay2.AutoSize = True
        Me.chkDisplay2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDisplay2.Location = New System.Drawing.Point(28, 113)
        Me.chkDisplay2.Name = "chkDisplay2"
        Me.chkDisplay2.Size = New System.Drawing.Size(152, 17)
        Me.chkDisplay2.TabIndex = 3
        Me.chkDisplay2.Text = "編入学のときに表示"
        Me.chkDisplay2.UseVisualStyleBackColor = True
        '
        'chkDisplay1
        '
        Me.chkDisplay1.AutoSize = True
        Me.chkDisplay1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDisplay1.Location = New System.Drawing.Point(28, 87)
        Me.chkDisplay1.Name = "chkDisplay1"
        Me.chkDisplay1.Size = New System.Drawing.Size(138, 17)
        Me.chkDisplay1.TabIndex = 2
        Me.chkDisplay1.Text = "入学のときに表示"
        Me.chkDisplay1.UseVisualStyleBackColor = True
        '
        'boxLineStyle
        '
        Me.boxLineStyle.Location = New System.Drawing.Point(4, 23)
        Me.boxLineStyle.Name = "boxLineStyle"
        Me.boxLineStyle.Preview = Nothing
        Me.boxLineStyle.Selections = Nothing
        Me.boxLineStyle.Size = New System.Drawing.Size(322, 22)
        Me.boxLineStyle.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(577, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "書式名"
        '
        'lblSyoshiki
        '
        Me.lblSyoshiki.BackColor = System.Drawing.Color.LightBlue
        Me.lblSyoshiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyoshiki.Location = New System.Drawing.Point(632, 13)
        Me.lblSyoshiki.Name = "lblSyoshiki"
        Me.lblSyoshiki.Size = New System.Drawing.Size(157, 27)
        Me.lblSyoshiki.TabIndex = 26
        Me.lblSyoshiki.Text = "書式名"
        Me.lblSyoshiki.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel7.Controls.Add(Me.lstLink)
        Me.Panel7.Controls.Add(Me.tvwLink)
        Me.Panel7.Location = New System.Drawing.Point(10, 82)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(290, 780)
        Me.Panel7.TabIndex = 27
        '
        'ComYorokuPicture3
        '
        Me.ComYorokuPicture3.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture3.FontSize = 9.0!
        Me.ComYorokuPicture3.ImageName = "icon_improve_48"
        Me.ComYorokuPicture3.Location = New System.Drawing.Point(2, 3)
        Me.ComYorokuPicture3.Name = "ComYorokuPicture3"
        Me.ComYorokuPicture3.Size = New System.Drawing.Size(48, 48)
        Me.ComYorokuPicture3.TabIndex = 33
        Me.ComYorokuPicture3.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(56, 7)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(261, 41)
        Me.lblTitle.TabIndex = 32
        Me.lblTitle.Text = "指導要録の書式設定"
        '
        'ComYorokuPicture1
        '
        Me.ComYorokuPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture1.FontSize = 9.0!
        Me.ComYorokuPicture1.ImageName = "bkg_hdr_01"
        Me.ComYorokuPicture1.Location = New System.Drawing.Point(0, 0)
        Me.ComYorokuPicture1.Name = "ComYorokuPicture1"
        Me.ComYorokuPicture1.Size = New System.Drawing.Size(564, 64)
        Me.ComYorokuPicture1.TabIndex = 31
        Me.ComYorokuPicture1.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel8.Controls.Add(Me.btnGakusyu)
        Me.Panel8.Controls.Add(Me.btnTokubetuKatudo)
        Me.Panel8.Controls.Add(Me.btnKodoKiroku)
        Me.Panel8.Controls.Add(Me.btnKyokaSyoken)
        Me.Panel8.Controls.Add(Me.btnGaikokugo)
        Me.Panel8.Controls.Add(Me.btnSave1)
        Me.Panel8.Controls.Add(Me.btnSave2)
        Me.Panel8.Controls.Add(Me.btnReturn)
        Me.Panel8.Controls.Add(Me.btnClose)
        Me.Panel8.Location = New System.Drawing.Point(899, 663)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(328, 199)
        Me.Panel8.TabIndex = 34
        '
        'btnKyokaSyoken
        '
        Me.btnKyokaSyoken.BackColor = System.Drawing.SystemColors.Control
        Me.btnKyokaSyoken.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnKyokaSyoken.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnKyokaSyoken.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnKyokaSyoken.ForeColor = System.Drawing.Color.Black
        Me.btnKyokaSyoken.Location = New System.Drawing.Point(15, 79)
        Me.btnKyokaSyoken.Name = "btnKyokaSyoken"
        Me.btnKyokaSyoken.Size = New System.Drawing.Size(147, 33)
        Me.btnKyokaSyoken.TabIndex = 4
        Me.btnKyokaSyoken.Text = "教科別所見の編集"
        Me.btnKyokaSyoken.UseVisualStyleBackColor = False
        '
        'btnReturn
        '
        Me.btnReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReturn.BackColor = System.Drawing.SystemColors.Control
        Me.btnReturn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnReturn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnReturn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReturn.ForeColor = System.Drawing.Color.Black
        Me.btnReturn.Location = New System.Drawing.Point(15, 156)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(147, 33)
        Me.btnReturn.TabIndex = 7
        Me.btnReturn.Text = "前画面に戻る"
        Me.btnReturn.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel9.Controls.Add(Me.pnlHyoSize)
        Me.Panel9.Controls.Add(Me.rdbDrawRectangle)
        Me.Panel9.Controls.Add(Me.rdbDrawLabel)
        Me.Panel9.Controls.Add(Me.rdbDrawTable)
        Me.Panel9.Controls.Add(Me.rdbDrawLine)
        Me.Panel9.Location = New System.Drawing.Point(898, 125)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(328, 44)
        Me.Panel9.TabIndex = 35
        '
        'pnlHyoSize
        '
        Me.pnlHyoSize.Controls.Add(Me.ComboBox3)
        Me.pnlHyoSize.Controls.Add(Me.ComboBox2)
        Me.pnlHyoSize.Controls.Add(Me.Label4)
        Me.pnlHyoSize.Controls.Add(Me.Label5)
        Me.pnlHyoSize.Location = New System.Drawing.Point(144, 4)
        Me.pnlHyoSize.Name = "pnlHyoSize"
        Me.pnlHyoSize.Size = New System.Drawing.Size(178, 34)
        Me.pnlHyoSize.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(900, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "作成"
        '
        'pnlLineBase
        '
        Me.pnlLineBase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLineBase.Controls.Add(Me.Label13)
        Me.pnlLineBase.Controls.Add(Me.pnlLine)
        Me.pnlLineBase.Location = New System.Drawing.Point(899, 176)
        Me.pnlLineBase.Name = "pnlLineBase"
        Me.pnlLineBase.Size = New System.Drawing.Size(328, 176)
        Me.pnlLineBase.TabIndex = 36
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(2, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "線"
        '
        'pnlKeisenBase
        '
        Me.pnlKeisenBase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlKeisenBase.Controls.Add(Me.Label14)
        Me.pnlKeisenBase.Controls.Add(Me.boxKeisen)
        Me.pnlKeisenBase.Location = New System.Drawing.Point(899, 176)
        Me.pnlKeisenBase.Name = "pnlKeisenBase"
        Me.pnlKeisenBase.Size = New System.Drawing.Size(328, 82)
        Me.pnlKeisenBase.TabIndex = 37
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(2, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "罫線"
        '
        'boxKeisen
        '
        Me.boxKeisen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxKeisen.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.boxKeisen.Location = New System.Drawing.Point(0, 19)
        Me.boxKeisen.Name = "boxKeisen"
        Me.boxKeisen.Preview = Nothing
        Me.boxKeisen.Selections = Nothing
        Me.boxKeisen.Size = New System.Drawing.Size(325, 63)
        Me.boxKeisen.TabIndex = 22
        '
        'pnlCellBase
        '
        Me.pnlCellBase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCellBase.Controls.Add(Me.pnlCombine)
        Me.pnlCellBase.Controls.Add(Me.Panel10)
        Me.pnlCellBase.Controls.Add(Me.Label17)
        Me.pnlCellBase.Controls.Add(Me.Label16)
        Me.pnlCellBase.Controls.Add(Me.Label15)
        Me.pnlCellBase.Controls.Add(Me.Panel4)
        Me.pnlCellBase.Controls.Add(Me.Panel5)
        Me.pnlCellBase.Controls.Add(Me.pnlVAlignment)
        Me.pnlCellBase.Location = New System.Drawing.Point(899, 265)
        Me.pnlCellBase.Name = "pnlCellBase"
        Me.pnlCellBase.Size = New System.Drawing.Size(328, 392)
        Me.pnlCellBase.TabIndex = 38
        '
        'pnlCombine
        '
        Me.pnlCombine.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlCombine.Controls.Add(Me.chkCombine)
        Me.pnlCombine.Location = New System.Drawing.Point(0, 348)
        Me.pnlCombine.Name = "pnlCombine"
        Me.pnlCombine.Size = New System.Drawing.Size(328, 43)
        Me.pnlCombine.TabIndex = 21
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel10.Controls.Add(Me.txtCellText)
        Me.Panel10.Controls.Add(Me.btnUnlink)
        Me.Panel10.Controls.Add(Me.chkHennyugaku)
        Me.Panel10.Controls.Add(Me.chkNyugaku)
        Me.Panel10.Location = New System.Drawing.Point(0, 184)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(328, 155)
        Me.Panel10.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(2, 167)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "テキスト"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(2, 89)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "文字位置"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(2, 2)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "フォント"
        '
        'chkNyugaku
        '
        Me.chkNyugaku.AutoSize = True
        Me.chkNyugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkNyugaku.Location = New System.Drawing.Point(9, 110)
        Me.chkNyugaku.Name = "chkNyugaku"
        Me.chkNyugaku.Size = New System.Drawing.Size(138, 17)
        Me.chkNyugaku.TabIndex = 17
        Me.chkNyugaku.Text = "入学のときに表示"
        Me.chkNyugaku.UseVisualStyleBackColor = True
        '
        'chkHennyugaku
        '
        Me.chkHennyugaku.AutoSize = True
        Me.chkHennyugaku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHennyugaku.Location = New System.Drawing.Point(10, 135)
        Me.chkHennyugaku.Name = "chkHennyugaku"
        Me.chkHennyugaku.Size = New System.Drawing.Size(152, 17)
        Me.chkHennyugaku.TabIndex = 17
        Me.chkHennyugaku.Text = "編入学のときに表示"
        Me.chkHennyugaku.UseVisualStyleBackColor = True
        '
        'F_YorokuSakusei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1233, 874)
        Me.Controls.Add(Me.pnlCellBase)
        Me.Controls.Add(Me.pnlKeisenBase)
        Me.Controls.Add(Me.pnlLineBase)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.ComYorokuPicture3)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.lblSyoshiki)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.btnRedo)
        Me.Controls.Add(Me.btnUndo)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnHaihu)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.ComYorokuPicture1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = True
        Me.MinimumSize = New System.Drawing.Size(1249, 912)
        Me.Name = "F_YorokuSakusei"
        Me.Text = "指導要録の書式設定"
        Me.Panel6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.numBairitu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.numHIndent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVAlignment.ResumeLayout(False)
        Me.pnlVAlignment.PerformLayout()
        CType(Me.numVIndent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.pnlLine.ResumeLayout(False)
        Me.pnlLine.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.pnlHyoSize.ResumeLayout(False)
        Me.pnlHyoSize.PerformLayout()
        Me.pnlLineBase.ResumeLayout(False)
        Me.pnlLineBase.PerformLayout()
        Me.pnlKeisenBase.ResumeLayout(False)
        Me.pnlKeisenBase.PerformLayout()
        Me.pnlCellBase.ResumeLayout(False)
        Me.pnlCellBase.PerformLayout()
        Me.pnlCombine.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
