Partial Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.pnlJido.Controls.Add(Me.ComYorokuPicture3)
        Me.pnlJido.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlJido.Location = New System.Drawing.Point(10, 35)
        Me.pnlJido.Name = "pnlJido"
        Me.pnlJido.Size = New System.Drawing.Size(525, 160)
        Me.pnlJido.TabIndex = 2
        '
        'JidoLabel2
        '
        Me.JidoLabel2.AutoSize = True
        Me.JidoLabel2.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel2.Location = New System.Drawing.Point(268, 35)
        Me.JidoLabel2.Name = "JidoLabel2"
        Me.JidoLabel2.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel2.TabIndex = 43
        Me.JidoLabel2.Text = "ふりがな   "
        Me.JidoLabel2.TextString = "ふりがな"
        Me.JidoLabel2.星印 = True
        '
        'JidoLabel4
        '
        Me.JidoLabel4.AutoSize = True
        Me.JidoLabel4.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel4.Location = New System.Drawing.Point(15, 115)
        Me.JidoLabel4.Name = "JidoLabel4"
        Me.JidoLabel4.Size = New System.Drawing.Size(81, 21)
        Me.JidoLabel4.TabIndex = 43
        Me.JidoLabel4.Text = "生年月日   "
        Me.JidoLabel4.TextString = "生年月日"
        Me.JidoLabel4.星印 = True
        '
        'JidoLabel3
        '
        Me.JidoLabel3.AutoSize = True
        Me.JidoLabel3.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel3.Location = New System.Drawing.Point(15, 75)
        Me.JidoLabel3.Name = "JidoLabel3"
        Me.JidoLabel3.Size = New System.Drawing.Size(58, 21)
        Me.JidoLabel3.TabIndex = 43
        Me.JidoLabel3.Text = "性 別   "
        Me.JidoLabel3.TextString = "性 別"
        Me.JidoLabel3.星印 = True
        '
        'JidoLabel1
        '
        Me.JidoLabel1.AutoSize = True
        Me.JidoLabel1.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel1.Location = New System.Drawing.Point(15, 35)
        Me.JidoLabel1.Name = "JidoLabel1"
        Me.JidoLabel1.Size = New System.Drawing.Size(58, 21)
        Me.JidoLabel1.TabIndex = 43
        Me.JidoLabel1.Text = "氏 名   "
        Me.JidoLabel1.TextString = "氏 名"
        Me.JidoLabel1.星印 = True
        '
        'numSeinen
        '
        Me.numSeinen.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSeinen.BackColor = System.Drawing.Color.Transparent
        Me.numSeinen.DataProperty = "SeiNen"
        Me.numSeinen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSeinen.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSeinen.InvalidCharacter = "1234567890"
        Me.numSeinen.Location = New System.Drawing.Point(97, 110)
        Me.numSeinen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.numSeinen.MaxLength = 4
        Me.numSeinen.MaxValue = 9999
        Me.numSeinen.MinValue = 2000
        Me.numSeinen.Name = "numSeinen"
        Me.numSeinen.NumValue = True
        Me.numSeinen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSeinen.Size = New System.Drawing.Size(93, 32)
        Me.numSeinen.TabIndex = 25
        Me.numSeinen.TextValue = ""
        Me.numSeinen.色タイプ = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(408, 117)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 21)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "日"
        '
        'numSeihi
        '
        Me.numSeihi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSeihi.BackColor = System.Drawing.Color.Transparent
        Me.numSeihi.DataProperty = "SeiHi"
        Me.numSeihi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSeihi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSeihi.InvalidCharacter = "1234567890"
        Me.numSeihi.Location = New System.Drawing.Point(336, 110)
        Me.numSeihi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.numSeihi.MaxLength = 2
        Me.numSeihi.MaxValue = 31
        Me.numSeihi.MinValue = 1
        Me.numSeihi.Name = "numSeihi"
        Me.numSeihi.NumValue = True
        Me.numSeihi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSeihi.Size = New System.Drawing.Size(70, 32)
        Me.numSeihi.TabIndex = 27
        Me.numSeihi.TextValue = ""
        Me.numSeihi.色タイプ = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(296, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 21)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "月"
        '
        'numSeiTuki
        '
        Me.numSeiTuki.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSeiTuki.BackColor = System.Drawing.Color.Transparent
        Me.numSeiTuki.DataProperty = "SeiTuki"
        Me.numSeiTuki.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSeiTuki.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSeiTuki.InvalidCharacter = "1234567890"
        Me.numSeiTuki.Location = New System.Drawing.Point(223, 110)
        Me.numSeiTuki.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.numSeiTuki.MaxLength = 2
        Me.numSeiTuki.MaxValue = 12
        Me.numSeiTuki.MinValue = 1
        Me.numSeiTuki.Name = "numSeiTuki"
        Me.numSeiTuki.NumValue = True
        Me.numSeiTuki.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSeiTuki.Size = New System.Drawing.Size(70, 32)
        Me.numSeiTuki.TabIndex = 26
        Me.numSeiTuki.TextValue = ""
        Me.numSeiTuki.色タイプ = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(191, 117)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 21)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "年"
        '
        'cmbSex
        '
        Me.cmbSex.BackColor = System.Drawing.Color.Transparent
        Me.cmbSex.DataProperty = "Sex"
        Me.cmbSex.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbSex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbSex.Location = New System.Drawing.Point(98, 70)
        Me.cmbSex.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbSex.MaxLength = 32767
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.NextControl = Me.numSeinen
        Me.cmbSex.SelectedIndex = -1
        Me.cmbSex.SelectedItem = Nothing
        Me.cmbSex.SelectedValue = Nothing
        Me.cmbSex.Size = New System.Drawing.Size(78, 32)
        Me.cmbSex.TabIndex = 24
        Me.cmbSex.TextValue = ""
        Me.cmbSex.色タイプ = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(26, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 21)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "児童"
        '
        'ComYorokuPicture3
        '
        Me.ComYorokuPicture3.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture3.FontSize = 9.0!
        Me.ComYorokuPicture3.ImageName = "icon_title_circle"
        Me.ComYorokuPicture3.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture3.Name = "ComYorokuPicture3"
        Me.ComYorokuPicture3.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture3.TabIndex = 0
        Me.ComYorokuPicture3.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(224, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 21)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "＊"
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.Label3)
        Me.pnlHeader.Controls.Add(Me.lblPageNo)
        Me.pnlHeader.Controls.Add(Me.btnNext)
        Me.pnlHeader.Controls.Add(Me.btnPrev)
        Me.pnlHeader.Location = New System.Drawing.Point(927, 77)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(183, 40)
        Me.pnlHeader.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(121, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "名"
        '
        'lblPageNo
        '
        Me.lblPageNo.BackColor = System.Drawing.Color.Transparent
        Me.lblPageNo.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPageNo.ForeColor = System.Drawing.Color.White
        Me.lblPageNo.Location = New System.Drawing.Point(28, 6)
        Me.lblPageNo.Name = "lblPageNo"
        Me.lblPageNo.Size = New System.Drawing.Size(96, 27)
        Me.lblPageNo.TabIndex = 0
        Me.lblPageNo.Text = "1/3"
        Me.lblPageNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.DisableImageName = "btn_o_right_inact"
        Me.btnNext.HoverImageName = "btn_o_right_hover"
        Me.btnNext.Location = New System.Drawing.Point(144, 5)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.NormalImageName = "btn_o_right_nml"
        Me.btnNext.PushedImageName = "btn_o_right_press"
        Me.btnNext.Size = New System.Drawing.Size(32, 32)
        Me.btnNext.TabIndex = 46
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.Transparent
        Me.btnPrev.DisableImageName = "btn_o_left_inact"
        Me.btnPrev.HoverImageName = "btn_o_left_hover"
        Me.btnPrev.Location = New System.Drawing.Point(0, 5)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.NormalImageName = "btn_o_left_nml"
        Me.btnPrev.PushedImageName = "btn_o_left_press"
        Me.btnPrev.Size = New System.Drawing.Size(32, 32)
        Me.btnPrev.TabIndex = 45
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.lblComment.ForeColor = System.Drawing.Color.White
        Me.lblComment.Location = New System.Drawing.Point(37, 81)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(191, 27)
        Me.lblComment.TabIndex = 0
        Me.lblComment.Text = "児童情報を編集　1/2"
        '
        'pnlBtn
        '
        Me.pnlBtn.BackColor = System.Drawing.Color.Transparent
        Me.pnlBtn.Controls.Add(Me.btnExcel)
        Me.pnlBtn.Controls.Add(Me.btnPrint)
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Location = New System.Drawing.Point(30, 622)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(1093, 40)
        Me.pnlBtn.TabIndex = 7
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExcel.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel.ForeColor = System.Drawing.Color.White
        Me.btnExcel.HoverImageName = "btn_m_y_output_exl_hover"
        Me.btnExcel.Location = New System.Drawing.Point(847, 5)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.NormalImageName = "btn_m_y_output_exl_nml"
        Me.btnExcel.PushedImageName = "btn_m_y_output_exl_press"
        Me.btnExcel.Size = New System.Drawing.Size(130, 33)
        Me.btnExcel.TabIndex = 45
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.HoverImageName = "btn_m_y_print_hover"
        Me.btnPrint.Location = New System.Drawing.Point(989, 5)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.NormalImageName = "btn_m_y_print_nml"
        Me.btnPrint.PushedImageName = "btn_m_y_print_press"
        Me.btnPrint.Size = New System.Drawing.Size(90, 33)
        Me.btnPrint.TabIndex = 46
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.DisableImageName = "btn_m_g_delete_child_inact"
        Me.btnDelete.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.HoverImageName = "btn_m_g_delete_child_hover"
        Me.btnDelete.Location = New System.Drawing.Point(5, 5)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.NormalImageName = "btn_m_g_delete_child_nml"
        Me.btnDelete.PushedImageName = "btn_m_g_delete_child_press"
        Me.btnDelete.Size = New System.Drawing.Size(200, 33)
        Me.btnDelete.TabIndex = 43
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.btnPage6)
        Me.Panel2.Controls.Add(Me.btnPage5)
        Me.Panel2.Controls.Add(Me.btnPage4)
        Me.Panel2.Controls.Add(Me.btnPage3)
        Me.Panel2.Controls.Add(Me.btnPage2)
        Me.Panel2.Controls.Add(Me.btnPage1)
        Me.Panel2.Location = New System.Drawing.Point(30, 114)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(997, 38)
        Me.Panel2.TabIndex = 1
        '
        'btnPage6
        '
        Me.btnPage6.BackColor = System.Drawing.Color.Transparent
        Me.btnPage6.CheckButton = True
        Me.btnPage6.HoverImageName = "tab_remarks_hover"
        Me.btnPage6.Location = New System.Drawing.Point(750, 0)
        Me.btnPage6.Name = "btnPage6"
        Me.btnPage6.NormalImageName = "tab_remarks_nml"
        Me.btnPage6.PushedImageName = "tab_remarks_active"
        Me.btnPage6.Size = New System.Drawing.Size(144, 37)
        Me.btnPage6.TabIndex = 5
        '
        'btnPage5
        '
        Me.btnPage5.BackColor = System.Drawing.Color.Transparent
        Me.btnPage5.CheckButton = True
        Me.btnPage5.HoverImageName = "tab_moving_out_hover"
        Me.btnPage5.Location = New System.Drawing.Point(600, 0)
        Me.btnPage5.Name = "btnPage5"
        Me.btnPage5.NormalImageName = "tab_moving_out_nml"
        Me.btnPage5.PushedImageName = "tab_moving_out_active"
        Me.btnPage5.Size = New System.Drawing.Size(144, 37)
        Me.btnPage5.TabIndex = 4
        '
        'btnPage4
        '
        Me.btnPage4.BackColor = System.Drawing.Color.Transparent
        Me.btnPage4.CheckButton = True
        Me.btnPage4.HoverImageName = "tab_transfer_hover"
        Me.btnPage4.Location = New System.Drawing.Point(450, 0)
        Me.btnPage4.Name = "btnPage4"
        Me.btnPage4.NormalImageName = "tab_transfer_nml"
        Me.btnPage4.PushedImageName = "tab_transfer_active"
        Me.btnPage4.Size = New System.Drawing.Size(144, 37)
        Me.btnPage4.TabIndex = 3
        '
        'btnPage3
        '
        Me.btnPage3.BackColor = System.Drawing.Color.Transparent
        Me.btnPage3.CheckButton = True
        Me.btnPage3.HoverImageName = "tab_graduate_hover"
        Me.btnPage3.Location = New System.Drawing.Point(300, 0)
        Me.btnPage3.Name = "btnPage3"
        Me.btnPage3.NormalImageName = "tab_graduate_nml"
        Me.btnPage3.PushedImageName = "tab_graduate_active"
        Me.btnPage3.Size = New System.Drawing.Size(144, 37)
        Me.btnPage3.TabIndex = 2
        '
        'btnPage2
        '
        Me.btnPage2.BackColor = System.Drawing.Color.Transparent
        Me.btnPage2.CheckButton = True
        Me.btnPage2.HoverImageName = "tab_admission_hover"
        Me.btnPage2.Location = New System.Drawing.Point(150, 0)
        Me.btnPage2.Name = "btnPage2"
        Me.btnPage2.NormalImageName = "tab_admission_nml"
        Me.btnPage2.PushedImageName = "tab_admission_active"
        Me.btnPage2.Size = New System.Drawing.Size(144, 37)
        Me.btnPage2.TabIndex = 1
        '
        'btnPage1
        '
        Me.btnPage1.BackColor = System.Drawing.Color.Transparent
        Me.btnPage1.CheckButton = True
        Me.btnPage1.Checked = True
        Me.btnPage1.HoverImageName = "tab_basic_information_hover"
        Me.btnPage1.Location = New System.Drawing.Point(0, 0)
        Me.btnPage1.Name = "btnPage1"
        Me.btnPage1.NormalImageName = "tab_basic_information_nml"
        Me.btnPage1.PushedImageName = "tab_basic_information_active"
        Me.btnPage1.Size = New System.Drawing.Size(144, 37)
        Me.btnPage1.TabIndex = 0
        '
        'pnlInfo2
        '
        Me.pnlInfo2.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfo2.Controls.Add(Me.JidoLabelHeader2)
        Me.pnlInfo2.Controls.Add(Me.ComYorokuPanel2)
        Me.pnlInfo2.Controls.Add(Me.ComYorokuPanel1)
        Me.pnlInfo2.Controls.Add(Me.pnlNyugakuNen)
        Me.pnlInfo2.Controls.Add(Me.pnlKumi)
        Me.pnlInfo2.Location = New System.Drawing.Point(30, 152)
        Me.pnlInfo2.Name = "pnlInfo2"
        Me.pnlInfo2.Size = New System.Drawing.Size(1080, 464)
        Me.pnlInfo2.TabIndex = 0
        '
        'JidoLabelHeader2
        '
        Me.JidoLabelHeader2.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabelHeader2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabelHeader2.Location = New System.Drawing.Point(8, 11)
        Me.JidoLabelHeader2.Name = "JidoLabelHeader2"
        Me.JidoLabelHeader2.Size = New System.Drawing.Size(706, 21)
        Me.JidoLabelHeader2.TabIndex = 21
        Me.JidoLabelHeader2.Text = "「＊」のついた項目は、指導要録に記載のある項目です。"
        '
        'ComYorokuPanel2
        '
        Me.ComYorokuPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel2.Controls.Add(Me.JidoLabel14)
        Me.ComYorokuPanel2.Controls.Add(Me.edtZaiName)
        Me.ComYorokuPanel2.Controls.Add(Me.ComYorokuPicture13)
        Me.ComYorokuPanel2.Controls.Add(Me.edtToNen)
        Me.ComYorokuPanel2.Controls.Add(Me.edtFromNen)
        Me.ComYorokuPanel2.Controls.Add(Me.Label60)
        Me.ComYorokuPanel2.Controls.Add(Me.Label64)
        Me.ComYorokuPanel2.Controls.Add(Me.Label61)
        Me.ComYorokuPanel2.Controls.Add(Me.Label57)
        Me.ComYorokuPanel2.Controls.Add(Me.edtToTuki)
        Me.ComYorokuPanel2.Controls.Add(Me.Label59)
        Me.ComYorokuPanel2.Controls.Add(Me.edtFromTuki)
        Me.ComYorokuPanel2.Controls.Add(Me.Label58)
        Me.ComYorokuPanel2.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel2.Location = New System.Drawing.Point(545, 279)
        Me.ComYorokuPanel2.Name = "ComYorokuPanel2"
        Me.ComYorokuPanel2.Size = New System.Drawing.Size(525, 167)
        Me.ComYorokuPanel2.TabIndex = 3
        '
        'JidoLabel14
        '
        Me.JidoLabel14.AutoSize = True
        Me.JidoLabel14.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel14.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel14.Name = "JidoLabel14"
        Me.JidoLabel14.Size = New System.Drawing.Size(109, 21)
        Me.JidoLabel14.TabIndex = 47
        Me.JidoLabel14.Text = "入学前の経歴   "
        Me.JidoLabel14.TextString = "入学前の経歴"
        Me.JidoLabel14.星印 = True
        '
        'edtZaiName
        '
        Me.edtZaiName.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtZaiName.BackColor = System.Drawing.Color.Transparent
        Me.edtZaiName.DataProperty = "ZaiName"
        Me.edtZaiName.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtZaiName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtZaiName.Location = New System.Drawing.Point(135, 122)
        Me.edtZaiName.Margin = New System.Windows.Forms.Padding(6)
        Me.edtZaiName.MaxLength = 32767
        Me.edtZaiName.Name = "edtZaiName"
        Me.edtZaiName.NextControl = Me.pnlKumi
        Me.edtZaiName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtZaiName.Size = New System.Drawing.Size(375, 32)
        Me.edtZaiName.TabIndex = 4
        Me.edtZaiName.TextValue = ""
        Me.edtZaiName.色タイプ = 0
        '
        'pnlKumi
        '
        Me.pnlKumi.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlKumi.Controls.Add(Me.JidoLabel11)
        Me.pnlKumi.Controls.Add(Me.numSyuseki1)
        Me.pnlKumi.Controls.Add(Me.numSyuseki2)
        Me.pnlKumi.Controls.Add(Me.numSyuseki3)
        Me.pnlKumi.Controls.Add(Me.numSyuseki4)
        Me.pnlKumi.Controls.Add(Me.numSyuseki6)
        Me.pnlKumi.Controls.Add(Me.cmbKumi4)
        Me.pnlKumi.Controls.Add(Me.cmbKumi3)
        Me.pnlKumi.Controls.Add(Me.cmbKumi2)
        Me.pnlKumi.Controls.Add(Me.cmbKumi1)
        Me.pnlKumi.Controls.Add(Me.lblBan6)
        Me.pnlKumi.Controls.Add(Me.lblKumi6)
        Me.pnlKumi.Controls.Add(Me.lblGakunen6)
        Me.pnlKumi.Controls.Add(Me.lblNendo6)
        Me.pnlKumi.Controls.Add(Me.lblBan5)
        Me.pnlKumi.Controls.Add(Me.lblKumi5)
        Me.pnlKumi.Controls.Add(Me.lblGakunen5)
        Me.pnlKumi.Controls.Add(Me.lblNendo5)
        Me.pnlKumi.Controls.Add(Me.lblBan4)
        Me.pnlKumi.Controls.Add(Me.lblKumi4)
        Me.pnlKumi.Controls.Add(Me.lblGakunen4)
        Me.pnlKumi.Controls.Add(Me.lblNendo4)
        Me.pnlKumi.Controls.Add(Me.lblBan3)
        Me.pnlKumi.Controls.Add(Me.lblKumi3)
        Me.pnlKumi.Controls.Add(Me.lblGakunen3)
        Me.pnlKumi.Controls.Add(Me.lblNendo3)
        Me.pnlKumi.Controls.Add(Me.lblBan2)
        Me.pnlKumi.Controls.Add(Me.lblKumi2)
        Me.pnlKumi.Controls.Add(Me.lblGakunen2)
        Me.pnlKumi.Controls.Add(Me.lblNendo2)
        Me.pnlKumi.Controls.Add(Me.lblBan1)
        Me.pnlKumi.Controls.Add(Me.lblKumi1)
        Me.pnlKumi.Controls.Add(Me.lblGakunen1)
        Me.pnlKumi.Controls.Add(Me.numSyuseki5)
        Me.pnlKumi.Controls.Add(Me.cmbKumi5)
        Me.pnlKumi.Controls.Add(Me.lblNendo1)
        Me.pnlKumi.Controls.Add(Me.ComYorokuPicture5)
        Me.pnlKumi.Controls.Add(Me.cmbKumi6)
        Me.pnlKumi.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlKumi.Location = New System.Drawing.Point(10, 35)
        Me.pnlKumi.Name = "pnlKumi"
        Me.pnlKumi.Size = New System.Drawing.Size(525, 270)
        Me.pnlKumi.TabIndex = 0
        '
        'JidoLabel11
        '
        Me.JidoLabel11.AutoSize = True
        Me.JidoLabel11.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.JidoLabel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabel11.Location = New System.Drawing.Point(28, 9)
        Me.JidoLabel11.Name = "JidoLabel11"
        Me.JidoLabel11.Size = New System.Drawing.Size(179, 21)
        Me.JidoLabel11.TabIndex = 47
        Me.JidoLabel11.Text = "学年ごとの組・出席番号   "
        Me.JidoLabel11.TextString = "学年ごとの組・出席番号"
        Me.JidoLabel11.星印 = True
        '
        'numSyuseki1
        '
        Me.numSyuseki1.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSyuseki1.BackColor = System.Drawing.Color.Transparent
        Me.numSyuseki1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSyuseki1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.numSyuseki1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSyuseki1.InvalidCharacter = "1234567890"
        Me.numSyuseki1.Location = New System.Drawing.Point(303, 36)
        Me.numSyuseki1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numSyuseki1.MaxLength = 2
        Me.numSyuseki1.MaxValue = 99
        Me.numSyuseki1.MinValue = 1
        Me.numSyuseki1.Name = "numSyuseki1"
        Me.numSyuseki1.NumValue = True
        Me.numSyuseki1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSyuseki1.Size = New System.Drawing.Size(70, 32)
        Me.numSyuseki1.TabIndex = 3
        Me.numSyuseki1.TextValue = ""
        Me.numSyuseki1.色タイプ = 2
        '
        'numSyuseki2
        '
        Me.numSyuseki2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSyuseki2.BackColor = System.Drawing.Color.Transparent
        Me.numSyuseki2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSyuseki2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSyuseki2.InvalidCharacter = "1234567890"
        Me.numSyuseki2.Location = New System.Drawing.Point(303, 74)
        Me.numSyuseki2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numSyuseki2.MaxLength = 2
        Me.numSyuseki2.MaxValue = 99
        Me.numSyuseki2.MinValue = 1
        Me.numSyuseki2.Name = "numSyuseki2"
        Me.numSyuseki2.NumValue = True
        Me.numSyuseki2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSyuseki2.Size = New System.Drawing.Size(70, 32)
        Me.numSyuseki2.TabIndex = 5
        Me.numSyuseki2.TextValue = ""
        Me.numSyuseki2.色タイプ = 2
        '
        'numSyuseki3
        '
        Me.numSyuseki3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSyuseki3.BackColor = System.Drawing.Color.Transparent
        Me.numSyuseki3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSyuseki3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSyuseki3.InvalidCharacter = "1234567890"
        Me.numSyuseki3.Location = New System.Drawing.Point(303, 114)
        Me.numSyuseki3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numSyuseki3.MaxLength = 2
        Me.numSyuseki3.MaxValue = 99
        Me.numSyuseki3.MinValue = 1
        Me.numSyuseki3.Name = "numSyuseki3"
        Me.numSyuseki3.NumValue = True
        Me.numSyuseki3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSyuseki3.Size = New System.Drawing.Size(70, 32)
        Me.numSyuseki3.TabIndex = 7
        Me.numSyuseki3.TextValue = ""
        Me.numSyuseki3.色タイプ = 2
        '
        'numSyuseki4
        '
        Me.numSyuseki4.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSyuseki4.BackColor = System.Drawing.Color.Transparent
        Me.numSyuseki4.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSyuseki4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSyuseki4.InvalidCharacter = "1234567890"
        Me.numSyuseki4.Location = New System.Drawing.Point(303, 154)
        Me.numSyuseki4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numSyuseki4.MaxLength = 2
        Me.numSyuseki4.MaxValue = 99
        Me.numSyuseki4.MinValue = 1
        Me.numSyuseki4.Name = "numSyuseki4"
        Me.numSyuseki4.NumValue = True
        Me.numSyuseki4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSyuseki4.Size = New System.Drawing.Size(70, 32)
        Me.numSyuseki4.TabIndex = 9
        Me.numSyuseki4.TextValue = ""
        Me.numSyuseki4.色タイプ = 2
        '
        'numSyuseki6
        '
        Me.numSyuseki6.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.numSyuseki6.BackColor = System.Drawing.Color.Transparent
        Me.numSyuseki6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.numSyuseki6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numSyuseki6.InvalidCharacter = "1234567890"
        Me.numSyuseki6.Location = New System.Drawing.Point(303, 230)
        Me.numSyuseki6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.numSyuseki6.MaxLength = 2
        Me.numSyuseki6.MaxValue = 99
        Me.numSyuseki6.MinValue = 1
        Me.numSyuseki6.Name = "numSyuseki6"
        Me.numSyuseki6.NumValue = True
        Me.numSyuseki6.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numSyuseki6.Size = New System.Drawing.Size(70, 32)
        Me.numSyuseki6.TabIndex = 13
        Me.numSyuseki6.TextValue = ""
        Me.numSyuseki6.色タイプ = 2
        '
        'cmbKumi4
        '
        Me.cmbKumi4.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi4.Editable = True
        Me.cmbKumi4.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbKumi4.Location = New System.Drawing.Point(165, 153)
        Me.cmbKumi4.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbKumi4.MaxLength = 32767
        Me.cmbKumi4.Name = "cmbKumi4"
        Me.cmbKumi4.NextControl = Me.numSyuseki4
        Me.cmbKumi4.SelectedIndex = -1
        Me.cmbKumi4.SelectedItem = Nothing
        Me.cmbKumi4.SelectedValue = Nothing
        Me.cmbKumi4.Size = New System.Drawing.Size(100, 32)
        Me.cmbKumi4.TabIndex = 8
        Me.cmbKumi4.TextValue = ""
        Me.cmbKumi4.色タイプ = 2
        '
        'cmbKumi3
        '
        Me.cmbKumi3.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi3.Editable = True
        Me.cmbKumi3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbKumi3.Location = New System.Drawing.Point(165, 114)
        Me.cmbKumi3.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbKumi3.MaxLength = 32767
        Me.cmbKumi3.Name = "cmbKumi3"
        Me.cmbKumi3.NextControl = Me.numSyuseki3
        Me.cmbKumi3.SelectedIndex = -1
        Me.cmbKumi3.SelectedItem = Nothing
        Me.cmbKumi3.SelectedValue = Nothing
        Me.cmbKumi3.Size = New System.Drawing.Size(100, 32)
        Me.cmbKumi3.TabIndex = 6
        Me.cmbKumi3.TextValue = ""
        Me.cmbKumi3.色タイプ = 2
        '
        'cmbKumi2
        '
        Me.cmbKumi2.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi2.Editable = True
        Me.cmbKumi2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbKumi2.Location = New System.Drawing.Point(165, 75)
        Me.cmbKumi2.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbKumi2.MaxLength = 32767
        Me.cmbKumi2.Name = "cmbKumi2"
        Me.cmbKumi2.NextControl = Me.numSyuseki2
        Me.cmbKumi2.SelectedIndex = -1
        Me.cmbKumi2.SelectedItem = Nothing
        Me.cmbKumi2.SelectedValue = Nothing
        Me.cmbKumi2.Size = New System.Drawing.Size(100, 32)
        Me.cmbKumi2.TabIndex = 4
        Me.cmbKumi2.TextValue = ""
        Me.cmbKumi2.色タイプ = 2
        '
        'cmbKumi1
        '
        Me.cmbKumi1.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi1.Editable = True
        Me.cmbKumi1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbKumi1.Location = New System.Drawing.Point(165, 36)
        Me.cmbKumi1.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbKumi1.MaxLength = 32767
        Me.cmbKumi1.Name = "cmbKumi1"
        Me.cmbKumi1.NextControl = Me.numSyuseki1
        Me.cmbKumi1.SelectedIndex = -1
        Me.cmbKumi1.SelectedItem = Nothing
        Me.cmbKumi1.SelectedValue = Nothing
        Me.cmbKumi1.Size = New System.Drawing.Size(100, 32)
        Me.cmbKumi1.TabIndex = 2
        Me.cmbKumi1.TextValue = ""
        Me.cmbKumi1.色タイプ = 2
        '
        'lblBan6
        '
        Me.lblBan6.AutoSize = True
        Me.lblBan6.BackColor = System.Drawing.Color.Transparent
        Me.lblBan6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBan6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBan6.Location = New System.Drawing.Point(379, 234)
        Me.lblBan6.Name = "lblBan6"
        Me.lblBan6.Size = New System.Drawing.Size(24, 21)
        Me.lblBan6.TabIndex = 84
        Me.lblBan6.Text = "番"
        '
        'lblKumi6
        '
        Me.lblKumi6.AutoSize = True
        Me.lblKumi6.BackColor = System.Drawing.Color.Transparent
        Me.lblKumi6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKumi6.Location = New System.Drawing.Point(273, 234)
        Me.lblKumi6.Name = "lblKumi6"
        Me.lblKumi6.Size = New System.Drawing.Size(24, 21)
        Me.lblKumi6.TabIndex = 82
        Me.lblKumi6.Text = "組"
        '
        'lblGakunen6
        '
        Me.lblGakunen6.AutoSize = True
        Me.lblGakunen6.BackColor = System.Drawing.Color.Transparent
        Me.lblGakunen6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblGakunen6.Location = New System.Drawing.Point(116, 234)
        Me.lblGakunen6.Name = "lblGakunen6"
        Me.lblGakunen6.Size = New System.Drawing.Size(33, 21)
        Me.lblGakunen6.TabIndex = 79
        Me.lblGakunen6.Text = "6年"
        '
        'lblNendo6
        '
        Me.lblNendo6.AutoSize = True
        Me.lblNendo6.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNendo6.Location = New System.Drawing.Point(25, 235)
        Me.lblNendo6.Name = "lblNendo6"
        Me.lblNendo6.Size = New System.Drawing.Size(74, 21)
        Me.lblNendo6.TabIndex = 78
        Me.lblNendo6.Text = "2018年度"
        '
        'lblBan5
        '
        Me.lblBan5.AutoSize = True
        Me.lblBan5.BackColor = System.Drawing.Color.Transparent
        Me.lblBan5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBan5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBan5.Location = New System.Drawing.Point(379, 195)
        Me.lblBan5.Name = "lblBan5"
        Me.lblBan5.Size = New System.Drawing.Size(24, 21)
        Me.lblBan5.TabIndex = 77
        Me.lblBan5.Text = "番"
        '
        'lblKumi5
        '
        Me.lblKumi5.AutoSize = True
        Me.lblKumi5.BackColor = System.Drawing.Color.Transparent
        Me.lblKumi5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKumi5.Location = New System.Drawing.Point(273, 196)
        Me.lblKumi5.Name = "lblKumi5"
        Me.lblKumi5.Size = New System.Drawing.Size(24, 21)
        Me.lblKumi5.TabIndex = 75
        Me.lblKumi5.Text = "組"
        '
        'lblGakunen5
        '
        Me.lblGakunen5.AutoSize = True
        Me.lblGakunen5.BackColor = System.Drawing.Color.Transparent
        Me.lblGakunen5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblGakunen5.Location = New System.Drawing.Point(116, 196)
        Me.lblGakunen5.Name = "lblGakunen5"
        Me.lblGakunen5.Size = New System.Drawing.Size(33, 21)
        Me.lblGakunen5.TabIndex = 72
        Me.lblGakunen5.Text = "5年"
        '
        'lblNendo5
        '
        Me.lblNendo5.AutoSize = True
        Me.lblNendo5.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNendo5.Location = New System.Drawing.Point(25, 196)
        Me.lblNendo5.Name = "lblNendo5"
        Me.lblNendo5.Size = New System.Drawing.Size(74, 21)
        Me.lblNendo5.TabIndex = 71
        Me.lblNendo5.Text = "2017年度"
        '
        'lblBan4
        '
        Me.lblBan4.AutoSize = True
        Me.lblBan4.BackColor = System.Drawing.Color.Transparent
        Me.lblBan4.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBan4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBan4.Location = New System.Drawing.Point(379, 158)
        Me.lblBan4.Name = "lblBan4"
        Me.lblBan4.Size = New System.Drawing.Size(24, 21)
        Me.lblBan4.TabIndex = 70
        Me.lblBan4.Text = "番"
        '
        'lblKumi4
        '
        Me.lblKumi4.AutoSize = True
        Me.lblKumi4.BackColor = System.Drawing.Color.Transparent
        Me.lblKumi4.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKumi4.Location = New System.Drawing.Point(273, 156)
        Me.lblKumi4.Name = "lblKumi4"
        Me.lblKumi4.Size = New System.Drawing.Size(24, 21)
        Me.lblKumi4.TabIndex = 68
        Me.lblKumi4.Text = "組"
        '
        'lblGakunen4
        '
        Me.lblGakunen4.AutoSize = True
        Me.lblGakunen4.BackColor = System.Drawing.Color.Transparent
        Me.lblGakunen4.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblGakunen4.Location = New System.Drawing.Point(116, 156)
        Me.lblGakunen4.Name = "lblGakunen4"
        Me.lblGakunen4.Size = New System.Drawing.Size(33, 21)
        Me.lblGakunen4.TabIndex = 65
        Me.lblGakunen4.Text = "4年"
        '
        'lblNendo4
        '
        Me.lblNendo4.AutoSize = True
        Me.lblNendo4.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo4.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNendo4.Location = New System.Drawing.Point(25, 157)
        Me.lblNendo4.Name = "lblNendo4"
        Me.lblNendo4.Size = New System.Drawing.Size(74, 21)
        Me.lblNendo4.TabIndex = 64
        Me.lblNendo4.Text = "2016年度"
        '
        'lblBan3
        '
        Me.lblBan3.AutoSize = True
        Me.lblBan3.BackColor = System.Drawing.Color.Transparent
        Me.lblBan3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBan3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBan3.Location = New System.Drawing.Point(379, 118)
        Me.lblBan3.Name = "lblBan3"
        Me.lblBan3.Size = New System.Drawing.Size(24, 21)
        Me.lblBan3.TabIndex = 63
        Me.lblBan3.Text = "番"
        '
        'lblKumi3
        '
        Me.lblKumi3.AutoSize = True
        Me.lblKumi3.BackColor = System.Drawing.Color.Transparent
        Me.lblKumi3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKumi3.Location = New System.Drawing.Point(273, 118)
        Me.lblKumi3.Name = "lblKumi3"
        Me.lblKumi3.Size = New System.Drawing.Size(24, 21)
        Me.lblKumi3.TabIndex = 61
        Me.lblKumi3.Text = "組"
        '
        'lblGakunen3
        '
        Me.lblGakunen3.AutoSize = True
        Me.lblGakunen3.BackColor = System.Drawing.Color.Transparent
    End Sub
End Class
