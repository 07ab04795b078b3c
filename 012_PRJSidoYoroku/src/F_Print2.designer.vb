<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Print2
    Inherits ComControl.ComYorokuSubFormBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPrint = New ComControl.ComYorokuButton()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.Panel3 = New ComControl.ComYorokuPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rdbKeisen2 = New ComControl.ComYorokuCheckBox()
        Me.rdbKeisen1 = New ComControl.ComYorokuCheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture29 = New ComControl.ComYorokuPicture()
        Me.chkKomoku = New ComControl.ComYorokuCheckBox()
        Me.ComYorokuPanel1 = New ComControl.ComYorokuPanel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkGakunen6 = New ComControl.ComYorokuCheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkGakunen5 = New ComControl.ComYorokuCheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkGakunen4 = New ComControl.ComYorokuCheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkGakunen3 = New ComControl.ComYorokuCheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkGakunen2 = New ComControl.ComYorokuCheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkGakunen1 = New ComControl.ComYorokuCheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture3 = New ComControl.ComYorokuPicture()
        Me.Panel4 = New ComControl.ComYorokuPanel()
        Me.btnSelect = New ComControl.ComYorokuButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.rdbJido3 = New ComControl.ComYorokuCheckBox()
        Me.rdbJido2 = New ComControl.ComYorokuCheckBox()
        Me.rdbJido1 = New ComControl.ComYorokuCheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture10 = New ComControl.ComYorokuPicture()
        Me.chkPage2 = New ComControl.ComYorokuCheckBox()
        Me.chkPage1 = New ComControl.ComYorokuCheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Panel2 = New ComControl.ComYorokuPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture2 = New ComControl.ComYorokuPicture()
        Me.Panel1 = New ComControl.ComYorokuPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture1 = New ComControl.ComYorokuPicture()
        Me.Panel3.SuspendLayout()
        CType(Me.ComYorokuPicture29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComYorokuPanel1.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.ComYorokuPicture10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.HoverImageName = "btn_m_p_print_form2_hover"
        Me.btnPrint.Location = New System.Drawing.Point(140, 609)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(770, 2035, 770, 2035)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.NormalImageName = "btn_m_p_print_form2_nml"
        Me.btnPrint.PushedImageName = "btn_m_p_print_form2_press"
        Me.btnPrint.Size = New System.Drawing.Size(130, 33)
        Me.btnPrint.TabIndex = 35
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(330, 609)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(420, 977, 420, 977)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 34
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.rdbKeisen2)
        Me.Panel3.Controls.Add(Me.rdbKeisen1)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.ComYorokuPicture29)
        Me.Panel3.FillColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(18, 256)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(553, 80)
        Me.Panel3.TabIndex = 42
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(196, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 21)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "罫線なし"
        '
        'rdbKeisen2
        '
        Me.rdbKeisen2.BackColor = System.Drawing.Color.Transparent
        Me.rdbKeisen2.BoxImageName = "radio_btn"
        Me.rdbKeisen2.Location = New System.Drawing.Point(160, 34)
        Me.rdbKeisen2.Margin = New System.Windows.Forms.Padding(103, 169, 103, 169)
        Me.rdbKeisen2.Name = "rdbKeisen2"
        Me.rdbKeisen2.RadioButton = True
        Me.rdbKeisen2.Size = New System.Drawing.Size(26, 26)
        Me.rdbKeisen2.TabIndex = 94
        '
        'rdbKeisen1
        '
        Me.rdbKeisen1.BackColor = System.Drawing.Color.Transparent
        Me.rdbKeisen1.BoxImageName = "radio_btn"
        Me.rdbKeisen1.Checked = True
        Me.rdbKeisen1.Location = New System.Drawing.Point(25, 34)
        Me.rdbKeisen1.Margin = New System.Windows.Forms.Padding(39, 56, 39, 56)
        Me.rdbKeisen1.Name = "rdbKeisen1"
        Me.rdbKeisen1.RadioButton = True
        Me.rdbKeisen1.Size = New System.Drawing.Size(26, 26)
        Me.rdbKeisen1.TabIndex = 95
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(59, 37)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(66, 21)
        Me.Label26.TabIndex = 92
        Me.Label26.Text = "罫線あり"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(26, 6)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(42, 24)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "罫線"
        '
        'ComYorokuPicture29
        '
        Me.ComYorokuPicture29.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture29.FontSize = 9.0!
        Me.ComYorokuPicture29.ImageName = "icon_title_circle"
        Me.ComYorokuPicture29.Location = New System.Drawing.Point(10, 9)
        Me.ComYorokuPicture29.Name = "ComYorokuPicture29"
        Me.ComYorokuPicture29.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture29.TabIndex = 20
        Me.ComYorokuPicture29.TabStop = False
        '
        'chkKomoku
        '
        Me.chkKomoku.BackColor = System.Drawing.Color.Transparent
        Me.chkKomoku.BoxImageName = "ckbox_s"
        Me.chkKomoku.Location = New System.Drawing.Point(25, 38)
        Me.chkKomoku.Margin = New System.Windows.Forms.Padding(15, 19, 15, 19)
        Me.chkKomoku.Name = "chkKomoku"
        Me.chkKomoku.Size = New System.Drawing.Size(32, 20)
        Me.chkKomoku.TabIndex = 73
        '
        'ComYorokuPanel1
        '
        Me.ComYorokuPanel1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPanel1.Controls.Add(Me.Panel11)
        Me.ComYorokuPanel1.Controls.Add(Me.Panel10)
        Me.ComYorokuPanel1.Controls.Add(Me.Panel9)
        Me.ComYorokuPanel1.Controls.Add(Me.Panel8)
        Me.ComYorokuPanel1.Controls.Add(Me.Panel7)
        Me.ComYorokuPanel1.Controls.Add(Me.Panel6)
        Me.ComYorokuPanel1.Controls.Add(Me.Label11)
        Me.ComYorokuPanel1.Controls.Add(Me.ComYorokuPicture3)
        Me.ComYorokuPanel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.ComYorokuPanel1.Location = New System.Drawing.Point(18, 67)
        Me.ComYorokuPanel1.Name = "ComYorokuPanel1"
        Me.ComYorokuPanel1.Size = New System.Drawing.Size(553, 90)
        Me.ComYorokuPanel1.TabIndex = 43
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Controls.Add(Me.chkGakunen6)
        Me.Panel11.Location = New System.Drawing.Point(450, 41)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(85, 28)
        Me.Panel11.TabIndex = 74
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(32, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 21)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "６年"
        '
        'chkGakunen6
        '
        Me.chkGakunen6.BackColor = System.Drawing.Color.Transparent
        Me.chkGakunen6.BoxImageName = "ckbox_s"
        Me.chkGakunen6.Location = New System.Drawing.Point(3, 4)
        Me.chkGakunen6.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkGakunen6.Name = "chkGakunen6"
        Me.chkGakunen6.Size = New System.Drawing.Size(32, 20)
        Me.chkGakunen6.TabIndex = 73
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Controls.Add(Me.chkGakunen5)
        Me.Panel10.Location = New System.Drawing.Point(365, 41)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(85, 28)
        Me.Panel10.TabIndex = 74
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(32, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 21)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "５年"
        '
        'chkGakunen5
        '
        Me.chkGakunen5.BackColor = System.Drawing.Color.Transparent
        Me.chkGakunen5.BoxImageName = "ckbox_s"
        Me.chkGakunen5.Location = New System.Drawing.Point(3, 4)
        Me.chkGakunen5.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkGakunen5.Name = "chkGakunen5"
        Me.chkGakunen5.Size = New System.Drawing.Size(32, 20)
        Me.chkGakunen5.TabIndex = 73
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Controls.Add(Me.chkGakunen4)
        Me.Panel9.Location = New System.Drawing.Point(280, 41)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(85, 28)
        Me.Panel9.TabIndex = 74
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(32, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 21)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "４年"
        '
        'chkGakunen4
        '
        Me.chkGakunen4.BackColor = System.Drawing.Color.Transparent
        Me.chkGakunen4.BoxImageName = "ckbox_s"
        Me.chkGakunen4.Location = New System.Drawing.Point(3, 4)
        Me.chkGakunen4.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkGakunen4.Name = "chkGakunen4"
        Me.chkGakunen4.Size = New System.Drawing.Size(32, 20)
        Me.chkGakunen4.TabIndex = 73
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.chkGakunen3)
        Me.Panel8.Location = New System.Drawing.Point(195, 41)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(85, 28)
        Me.Panel8.TabIndex = 74
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(32, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 21)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "３年"
        '
        'chkGakunen3
        '
        Me.chkGakunen3.BackColor = System.Drawing.Color.Transparent
        Me.chkGakunen3.BoxImageName = "ckbox_s"
        Me.chkGakunen3.Location = New System.Drawing.Point(3, 4)
        Me.chkGakunen3.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkGakunen3.Name = "chkGakunen3"
        Me.chkGakunen3.Size = New System.Drawing.Size(32, 20)
        Me.chkGakunen3.TabIndex = 73
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.chkGakunen2)
        Me.Panel7.Location = New System.Drawing.Point(110, 41)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(85, 28)
        Me.Panel7.TabIndex = 74
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(32, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 21)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "２年"
        '
        'chkGakunen2
        '
        Me.chkGakunen2.BackColor = System.Drawing.Color.Transparent
        Me.chkGakunen2.BoxImageName = "ckbox_s"
        Me.chkGakunen2.Location = New System.Drawing.Point(3, 4)
        Me.chkGakunen2.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkGakunen2.Name = "chkGakunen2"
        Me.chkGakunen2.Size = New System.Drawing.Size(32, 20)
        Me.chkGakunen2.TabIndex = 73
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.chkGakunen1)
        Me.Panel6.Location = New System.Drawing.Point(25, 41)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(85, 28)
        Me.Panel6.TabIndex = 74
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(32, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 21)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "１年"
        '
        'chkGakunen1
        '
        Me.chkGakunen1.BackColor = System.Drawing.Color.Transparent
        Me.chkGakunen1.BoxImageName = "ckbox_s"
        Me.chkGakunen1.Location = New System.Drawing.Point(3, 4)
        Me.chkGakunen1.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkGakunen1.Name = "chkGakunen1"
        Me.chkGakunen1.Size = New System.Drawing.Size(32, 20)
        Me.chkGakunen1.TabIndex = 73
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(26, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 24)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "表示する学年"
        '
        'ComYorokuPicture3
        '
        Me.ComYorokuPicture3.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture3.FontSize = 9.0!
        Me.ComYorokuPicture3.ImageName = "icon_title_circle"
        Me.ComYorokuPicture3.Location = New System.Drawing.Point(10, 9)
        Me.ComYorokuPicture3.Name = "ComYorokuPicture3"
        Me.ComYorokuPicture3.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture3.TabIndex = 20
        Me.ComYorokuPicture3.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.btnSelect)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.rdbJido3)
        Me.Panel4.Controls.Add(Me.rdbJido2)
        Me.Panel4.Controls.Add(Me.rdbJido1)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.ComYorokuPicture10)
        Me.Panel4.FillColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(18, 435)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(553, 154)
        Me.Panel4.TabIndex = 44
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.Transparent
        Me.btnSelect.HoverImageName = "btn_m_b_choice_hover"
        Me.btnSelect.Location = New System.Drawing.Point(151, 103)
        Me.btnSelect.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.NormalImageName = "btn_m_b_choice_nml"
        Me.btnSelect.PushedImageName = "btn_m_b_choice_press"
        Me.btnSelect.Size = New System.Drawing.Size(130, 33)
        Me.btnSelect.TabIndex = 97
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(54, 109)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 21)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "児童を選択"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(53, 77)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(164, 21)
        Me.Label29.TabIndex = 64
        Me.Label29.Text = "表示範囲内の全ての児童"
        '
        'rdbJido3
        '
        Me.rdbJido3.BackColor = System.Drawing.Color.Transparent
        Me.rdbJido3.BoxImageName = "radio_btn"
        Me.rdbJido3.Location = New System.Drawing.Point(25, 106)
        Me.rdbJido3.Margin = New System.Windows.Forms.Padding(397, 729, 397, 729)
        Me.rdbJido3.Name = "rdbJido3"
        Me.rdbJido3.RadioButton = True
        Me.rdbJido3.Size = New System.Drawing.Size(26, 26)
        Me.rdbJido3.TabIndex = 73
        '
        'rdbJido2
        '
        Me.rdbJido2.BackColor = System.Drawing.Color.Transparent
        Me.rdbJido2.BoxImageName = "radio_btn"
        Me.rdbJido2.Location = New System.Drawing.Point(25, 74)
        Me.rdbJido2.Margin = New System.Windows.Forms.Padding(149, 243, 149, 243)
        Me.rdbJido2.Name = "rdbJido2"
        Me.rdbJido2.RadioButton = True
        Me.rdbJido2.Size = New System.Drawing.Size(26, 26)
        Me.rdbJido2.TabIndex = 73
        '
        'rdbJido1
        '
        Me.rdbJido1.BackColor = System.Drawing.Color.Transparent
        Me.rdbJido1.BoxImageName = "radio_btn"
        Me.rdbJido1.Checked = True
        Me.rdbJido1.Location = New System.Drawing.Point(25, 40)
        Me.rdbJido1.Margin = New System.Windows.Forms.Padding(56, 81, 56, 81)
        Me.rdbJido1.Name = "rdbJido1"
        Me.rdbJido1.RadioButton = True
        Me.rdbJido1.Size = New System.Drawing.Size(26, 26)
        Me.rdbJido1.TabIndex = 73
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(53, 43)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(122, 21)
        Me.Label30.TabIndex = 62
        Me.Label30.Text = "現在表示中の児童"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(26, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(122, 24)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "印刷範囲の指定"
        '
        'ComYorokuPicture10
        '
        Me.ComYorokuPicture10.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture10.FontSize = 9.0!
        Me.ComYorokuPicture10.ImageName = "icon_title_circle"
        Me.ComYorokuPicture10.Location = New System.Drawing.Point(10, 9)
        Me.ComYorokuPicture10.Name = "ComYorokuPicture10"
        Me.ComYorokuPicture10.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture10.TabIndex = 20
        Me.ComYorokuPicture10.TabStop = False
        '
        'chkPage2
        '
        Me.chkPage2.BackColor = System.Drawing.Color.Transparent
        Me.chkPage2.BoxImageName = "ckbox_s"
        Me.chkPage2.Location = New System.Drawing.Point(144, 40)
        Me.chkPage2.Margin = New System.Windows.Forms.Padding(51, 83, 51, 83)
        Me.chkPage2.Name = "chkPage2"
        Me.chkPage2.Size = New System.Drawing.Size(32, 20)
        Me.chkPage2.TabIndex = 73
        '
        'chkPage1
        '
        Me.chkPage1.BackColor = System.Drawing.Color.Transparent
        Me.chkPage1.BoxImageName = "ckbox_s"
        Me.chkPage1.Location = New System.Drawing.Point(25, 40)
        Me.chkPage1.Margin = New System.Windows.Forms.Padding(28, 40, 28, 40)
        Me.chkPage1.Name = "chkPage1"
        Me.chkPage1.Size = New System.Drawing.Size(32, 20)
        Me.chkPage1.TabIndex = 73
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(177, 41)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 21)
        Me.Label34.TabIndex = 92
        Me.Label34.Text = "様式２－２"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label33.Location = New System.Drawing.Point(58, 41)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 21)
        Me.Label33.TabIndex = 92
        Me.Label33.Text = "様式２－１"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.chkKomoku)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.ComYorokuPicture2)
        Me.Panel2.FillColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(18, 166)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(553, 80)
        Me.Panel2.TabIndex = 42
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(59, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 21)
        Me.Label15.TabIndex = 91
        Me.Label15.Text = "児童名・学校名を表示"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(26, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(106, 24)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "表示する項目"
        '
        'ComYorokuPicture2
        '
        Me.ComYorokuPicture2.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture2.FontSize = 9.0!
        Me.ComYorokuPicture2.ImageName = "icon_title_circle"
        Me.ComYorokuPicture2.Location = New System.Drawing.Point(10, 9)
        Me.ComYorokuPicture2.Name = "ComYorokuPicture2"
        Me.ComYorokuPicture2.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture2.TabIndex = 20
        Me.ComYorokuPicture2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ComYorokuPicture1)
        Me.Panel1.Controls.Add(Me.chkPage2)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.chkPage1)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(218, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(18, 345)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(553, 80)
        Me.Panel1.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(26, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(122, 24)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "印刷するページ"
        '
        'ComYorokuPicture1
        '
        Me.ComYorokuPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture1.FontSize = 9.0!
        Me.ComYorokuPicture1.ImageName = "icon_title_circle"
        Me.ComYorokuPicture1.Location = New System.Drawing.Point(10, 9)
        Me.ComYorokuPicture1.Name = "ComYorokuPicture1"
        Me.ComYorokuPicture1.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture1.TabIndex = 20
        Me.ComYorokuPicture1.TabStop = False
        '
        'F_Print2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 672)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ComYorokuPanel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "F_Print2"
        Me.Text = "様式２の印刷"
        Me.TitlePosition = ComControl.ComYorokuSubFormBase.Enum_TitlePosition.Left
        Me.TitleString = "様式２の印刷"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.ComYorokuPicture29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComYorokuPanel1.ResumeLayout(False)
        Me.ComYorokuPanel1.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.ComYorokuPicture10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPrint As ComControl.ComYorokuButton
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
    Friend WithEvents Panel3 As ComControl.ComYorokuPanel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture29 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPanel1 As ComControl.ComYorokuPanel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkGakunen6 As ComControl.ComYorokuCheckBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkGakunen5 As ComControl.ComYorokuCheckBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkGakunen4 As ComControl.ComYorokuCheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkGakunen3 As ComControl.ComYorokuCheckBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkGakunen2 As ComControl.ComYorokuCheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkGakunen1 As ComControl.ComYorokuCheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture3 As ComControl.ComYorokuPicture
    Friend WithEvents chkKomoku As ComControl.ComYorokuCheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rdbKeisen2 As ComControl.ComYorokuCheckBox
    Friend WithEvents rdbKeisen1 As ComControl.ComYorokuCheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As ComControl.ComYorokuPanel
    Friend WithEvents chkPage2 As ComControl.ComYorokuCheckBox
    Friend WithEvents chkPage1 As ComControl.ComYorokuCheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents rdbJido3 As ComControl.ComYorokuCheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents rdbJido2 As ComControl.ComYorokuCheckBox
    Friend WithEvents rdbJido1 As ComControl.ComYorokuCheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture10 As ComControl.ComYorokuPicture
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btnSelect As ComControl.ComYorokuButton
    Friend WithEvents Panel2 As ComControl.ComYorokuPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture2 As ComControl.ComYorokuPicture
    Friend WithEvents Panel1 As ComControl.ComYorokuPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture1 As ComControl.ComYorokuPicture

End Class
