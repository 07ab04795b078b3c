<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_JidoInfo
    Inherits ComControl.ComYorokuFormJA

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
        Me.pnlList = New ComControl.ComYorokuPanel()
        Me.sprList = New PRJ_JidoInfo.JidoInfoSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprPrint = New ComSpread.ComPrintSpread()
        Me.sprPrint_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnExcel = New ComControl.ComYorokuButton()
        Me.btnPrint = New ComControl.ComYorokuButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkUnder = New ComControl.ComYorokuCheckBox()
        Me.chkRight = New ComControl.ComYorokuCheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlHeader = New ComControl.ComYorokuPanel()
        Me.lblNinzu = New System.Windows.Forms.Label()
        Me.lblMei = New System.Windows.Forms.Label()
        Me.btnJidoSearchOff = New ComControl.ComYorokuButton()
        Me.cmbClass = New ComControl.ComYorokuCombobox()
        Me.lblKekka = New System.Windows.Forms.Label()
        Me.cmbGakunen = New ComControl.ComYorokuCombobox()
        Me.btnJidoSearch = New ComControl.ComYorokuButton()
        Me.cmbNendo = New ComControl.ComYorokuCombobox()
        Me.picBar = New ComControl.ComYorokuPicture()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAddNew = New ComControl.ComYorokuButton()
        Me.pnlBase.SuspendLayout()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlList.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.btnAddNew)
        Me.pnlBase.Controls.Add(Me.pnlHeader)
        Me.pnlBase.Controls.Add(Me.pnlList)
        Me.pnlBase.Size = New System.Drawing.Size(1081, 542)
        Me.pnlBase.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(0, 41)
        Me.lblTitle.Text = ""
        '
        'pnlList
        '
        Me.pnlList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlList.BackColor = System.Drawing.Color.Transparent
        Me.pnlList.Controls.Add(Me.sprList)
        Me.pnlList.Controls.Add(Me.sprPrint)
        Me.pnlList.FillColor = System.Drawing.Color.White
        Me.pnlList.Location = New System.Drawing.Point(11, 70)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(1061, 462)
        Me.pnlList.TabIndex = 28
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = ""
        Me.sprList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.sprList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprList.Location = New System.Drawing.Point(10, 10)
        Me.sprList.Name = "sprList"
        Me.sprList.RightLintPos = Nothing
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1041, 442)
        Me.sprList.TabIndex = 29
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        '
        'sprPrint
        '
        Me.sprPrint.AccessibleDescription = ""
        Me.sprPrint.Location = New System.Drawing.Point(664, 391)
        Me.sprPrint.Name = "sprPrint"
        Me.sprPrint.RightLinePos = Nothing
        Me.sprPrint.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPrint_Sheet1})
        Me.sprPrint.Size = New System.Drawing.Size(26, 10)
        Me.sprPrint.TabIndex = 212
        Me.sprPrint.Visible = False
        '
        'sprPrint_Sheet1
        '
        Me.sprPrint_Sheet1.Reset()
        Me.sprPrint_Sheet1.SheetName = "Sheet1"
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExcel.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExcel.ForeColor = System.Drawing.Color.White
        Me.btnExcel.HoverImageName = "btn_m_y_output_exl_hover"
        Me.btnExcel.Location = New System.Drawing.Point(886, 631)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.NormalImageName = "btn_m_y_output_exl_nml"
        Me.btnExcel.PushedImageName = "btn_m_y_output_exl_press"
        Me.btnExcel.Size = New System.Drawing.Size(130, 33)
        Me.btnExcel.TabIndex = 33
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.HoverImageName = "btn_m_y_print_hover"
        Me.btnPrint.Location = New System.Drawing.Point(1022, 631)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.NormalImageName = "btn_m_y_print_nml"
        Me.btnPrint.PushedImageName = "btn_m_y_print_press"
        Me.btnPrint.Size = New System.Drawing.Size(90, 33)
        Me.btnPrint.TabIndex = 34
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.chkUnder)
        Me.Panel3.Controls.Add(Me.chkRight)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(53, 629)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(372, 38)
        Me.Panel3.TabIndex = 30
        '
        'chkUnder
        '
        Me.chkUnder.BackColor = System.Drawing.Color.Transparent
        Me.chkUnder.BoxImageName = "radio_btn"
        Me.chkUnder.Location = New System.Drawing.Point(248, 6)
        Me.chkUnder.Name = "chkUnder"
        Me.chkUnder.RadioButton = True
        Me.chkUnder.Size = New System.Drawing.Size(26, 26)
        Me.chkUnder.TabIndex = 32
        '
        'chkRight
        '
        Me.chkRight.BackColor = System.Drawing.Color.Transparent
        Me.chkRight.BoxImageName = "radio_btn"
        Me.chkRight.Checked = True
        Me.chkRight.Location = New System.Drawing.Point(152, 6)
        Me.chkRight.Name = "chkRight"
        Me.chkRight.RadioButton = True
        Me.chkRight.Size = New System.Drawing.Size(26, 26)
        Me.chkRight.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(278, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 24)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "下へ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(182, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 24)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "右へ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(9, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(122, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "カーソルの方向"
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Transparent
        Me.pnlHeader.Controls.Add(Me.lblNinzu)
        Me.pnlHeader.Controls.Add(Me.lblMei)
        Me.pnlHeader.Controls.Add(Me.btnJidoSearchOff)
        Me.pnlHeader.Controls.Add(Me.cmbClass)
        Me.pnlHeader.Controls.Add(Me.lblKekka)
        Me.pnlHeader.Controls.Add(Me.cmbGakunen)
        Me.pnlHeader.Controls.Add(Me.btnJidoSearch)
        Me.pnlHeader.Controls.Add(Me.cmbNendo)
        Me.pnlHeader.Controls.Add(Me.picBar)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlHeader.Location = New System.Drawing.Point(10, 10)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(868, 50)
        Me.pnlHeader.TabIndex = 21
        '
        'lblNinzu
        '
        Me.lblNinzu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNinzu.BackColor = System.Drawing.Color.Transparent
        Me.lblNinzu.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNinzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNinzu.Location = New System.Drawing.Point(636, 22)
        Me.lblNinzu.Name = "lblNinzu"
        Me.lblNinzu.Size = New System.Drawing.Size(65, 27)
        Me.lblNinzu.TabIndex = 30
        Me.lblNinzu.Text = "9999"
        Me.lblNinzu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMei
        '
        Me.lblMei.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMei.AutoSize = True
        Me.lblMei.BackColor = System.Drawing.Color.Transparent
        Me.lblMei.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMei.Location = New System.Drawing.Point(698, 28)
        Me.lblMei.Name = "lblMei"
        Me.lblMei.Size = New System.Drawing.Size(20, 18)
        Me.lblMei.TabIndex = 27
        Me.lblMei.Text = "名"
        '
        'btnJidoSearchOff
        '
        Me.btnJidoSearchOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJidoSearchOff.BackColor = System.Drawing.Color.Transparent
        Me.btnJidoSearchOff.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJidoSearchOff.ForeColor = System.Drawing.Color.White
        Me.btnJidoSearchOff.HoverImageName = "btn_m_g_search_clear_hover"
        Me.btnJidoSearchOff.Location = New System.Drawing.Point(726, 9)
        Me.btnJidoSearchOff.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnJidoSearchOff.Name = "btnJidoSearchOff"
        Me.btnJidoSearchOff.NormalImageName = "btn_m_g_search_clear_nml"
        Me.btnJidoSearchOff.PushedImageName = "btn_m_g_search_clear_press"
        Me.btnJidoSearchOff.Size = New System.Drawing.Size(134, 33)
        Me.btnJidoSearchOff.TabIndex = 26
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.Transparent
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbClass.Location = New System.Drawing.Point(351, 8)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbClass.MaxLength = 32767
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.SelectedIndex = -1
        Me.cmbClass.SelectedItem = Nothing
        Me.cmbClass.SelectedValue = Nothing
        Me.cmbClass.Size = New System.Drawing.Size(126, 34)
        Me.cmbClass.TabIndex = 24
        Me.cmbClass.TextValue = ""
        Me.cmbClass.色タイプ = 2
        '
        'lblKekka
        '
        Me.lblKekka.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKekka.AutoSize = True
        Me.lblKekka.BackColor = System.Drawing.Color.Transparent
        Me.lblKekka.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKekka.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblKekka.Location = New System.Drawing.Point(661, 4)
        Me.lblKekka.Name = "lblKekka"
        Me.lblKekka.Size = New System.Drawing.Size(56, 18)
        Me.lblKekka.TabIndex = 11
        Me.lblKekka.Text = "検索結果"
        '
        'cmbGakunen
        '
        Me.cmbGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbGakunen.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbGakunen.Location = New System.Drawing.Point(244, 8)
        Me.cmbGakunen.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbGakunen.MaxLength = 32767
        Me.cmbGakunen.Name = "cmbGakunen"
        Me.cmbGakunen.SelectedIndex = -1
        Me.cmbGakunen.SelectedItem = Nothing
        Me.cmbGakunen.SelectedValue = Nothing
        Me.cmbGakunen.Size = New System.Drawing.Size(100, 34)
        Me.cmbGakunen.TabIndex = 23
        Me.cmbGakunen.TextValue = ""
        Me.cmbGakunen.色タイプ = 2
        '
        'btnJidoSearch
        '
        Me.btnJidoSearch.BackColor = System.Drawing.Color.Transparent
        Me.btnJidoSearch.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJidoSearch.ForeColor = System.Drawing.Color.White
        Me.btnJidoSearch.HoverImageName = "btn_m_b_search_detail_hover"
        Me.btnJidoSearch.Location = New System.Drawing.Point(496, 10)
        Me.btnJidoSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnJidoSearch.Name = "btnJidoSearch"
        Me.btnJidoSearch.NormalImageName = "btn_m_b_search_detail_nml"
        Me.btnJidoSearch.PushedImageName = "btn_m_b_search_detail_press"
        Me.btnJidoSearch.Size = New System.Drawing.Size(104, 33)
        Me.btnJidoSearch.TabIndex = 25
        '
        'cmbNendo
        '
        Me.cmbNendo.BackColor = System.Drawing.Color.Transparent
        Me.cmbNendo.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbNendo.Location = New System.Drawing.Point(112, 8)
        Me.cmbNendo.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbNendo.MaxLength = 32767
        Me.cmbNendo.Name = "cmbNendo"
        Me.cmbNendo.SelectedIndex = -1
        Me.cmbNendo.SelectedItem = Nothing
        Me.cmbNendo.SelectedValue = Nothing
        Me.cmbNendo.Size = New System.Drawing.Size(124, 34)
        Me.cmbNendo.TabIndex = 22
        Me.cmbNendo.TextValue = ""
        Me.cmbNendo.色タイプ = 2
        '
        'picBar
        '
        Me.picBar.BackColor = System.Drawing.Color.Transparent
        Me.picBar.FontSize = 9.0!
        Me.picBar.ImageName = "line_vertical_separate"
        Me.picBar.Location = New System.Drawing.Point(483, 9)
        Me.picBar.Name = "picBar"
        Me.picBar.Size = New System.Drawing.Size(7, 34)
        Me.picBar.TabIndex = 9
        Me.picBar.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "表示範囲："
        '
        'btnAddNew
        '
        Me.btnAddNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNew.BackColor = System.Drawing.Color.Transparent
        Me.btnAddNew.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAddNew.ForeColor = System.Drawing.Color.White
        Me.btnAddNew.HoverImageName = "btn_m_o_add_child_hover"
        Me.btnAddNew.Location = New System.Drawing.Point(884, 20)
        Me.btnAddNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.NormalImageName = "btn_m_o_add_child_nml"
        Me.btnAddNew.PushedImageName = "btn_m_o_add_child_press"
        Me.btnAddNew.Size = New System.Drawing.Size(190, 33)
        Me.btnAddNew.TabIndex = 27
        '
        'F_JidoInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Panel3)
        Me.MaximizeBox = True
        Me.Name = "F_JidoInfo"
        Me.Text = ""
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.画面種別 = ComControl.ComYorokuFormJ.Enum画面種別.Main
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.Controls.SetChildIndex(Me.btnPrint, 0)
        Me.Controls.SetChildIndex(Me.btnExcel, 0)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlList.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPrint_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlList As ComControl.ComYorokuPanel
    Friend WithEvents sprList As JidoInfoSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents pnlHeader As ComControl.ComYorokuPanel
    Friend WithEvents btnJidoSearchOff As ComControl.ComYorokuButton
    Protected WithEvents cmbClass As ComControl.ComYorokuCombobox
    Friend WithEvents lblKekka As System.Windows.Forms.Label
    Protected WithEvents cmbGakunen As ComControl.ComYorokuCombobox
    Friend WithEvents btnJidoSearch As ComControl.ComYorokuButton
    Protected WithEvents cmbNendo As ComControl.ComYorokuCombobox
    Friend WithEvents picBar As ComControl.ComYorokuPicture
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExcel As ComControl.ComYorokuButton
    Friend WithEvents btnPrint As ComControl.ComYorokuButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkUnder As ComControl.ComYorokuCheckBox
    Friend WithEvents chkRight As ComControl.ComYorokuCheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAddNew As ComControl.ComYorokuButton
    Friend WithEvents lblMei As System.Windows.Forms.Label
    Friend WithEvents lblNinzu As System.Windows.Forms.Label
    Friend WithEvents sprPrint As ComSpread.ComPrintSpread
    Friend WithEvents sprPrint_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
