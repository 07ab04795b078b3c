<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DataKanri
    Inherits ComControl.ComYorokuFormJ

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
        Me.Panel2 = New ComControl.ComYorokuPanel()
        Me.btnExport = New ComControl.ComYorokuButton()
        Me.ComYorokuLabelEx3 = New ComControl.ComYorokuLabelEx()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture3 = New ComControl.ComYorokuPicture()
        Me.Panel1 = New ComControl.ComYorokuPanel()
        Me.ComYorokuLabelEx1 = New ComControl.ComYorokuLabelEx()
        Me.btnImport = New ComControl.ComYorokuButton()
        Me.btnHimawari = New ComControl.ComYorokuButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture5 = New ComControl.ComYorokuPicture()
        Me.Panel3 = New ComControl.ComYorokuPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnDeleteJido = New ComControl.ComYorokuButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture6 = New ComControl.ComYorokuPicture()
        Me.Panel4 = New ComControl.ComYorokuPanel()
        Me.ComYorokuLabelEx2 = New ComControl.ComYorokuLabelEx()
        Me.btnRecover = New ComControl.ComYorokuButton()
        Me.chkBackup = New ComControl.ComYorokuCheckBox()
        Me.ComYorokuPicture9 = New ComControl.ComYorokuPicture()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture8 = New ComControl.ComYorokuPicture()
        Me.cmbBackup = New ComControl.ComYorokuCombobox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel5 = New ComControl.ComYorokuPanel()
        Me.btnSelectFolder = New ComControl.ComYorokuButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnBackup = New ComControl.ComYorokuButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComYorokuPicture2 = New ComControl.ComYorokuPicture()
        Me.ComYorokuPicture7 = New ComControl.ComYorokuPicture()
        Me.edtFolder = New ComControl.ComYorokuEdit()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.ComYorokuPicture6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.ComYorokuPicture9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(0, 41)
        Me.lblTitle.Text = ""
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.btnExport)
        Me.Panel2.Controls.Add(Me.ComYorokuLabelEx3)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.ComYorokuPicture3)
        Me.Panel2.Location = New System.Drawing.Point(28, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(538, 185)
        Me.Panel2.TabIndex = 21
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        Me.btnExport.HoverImageName = "btn_b_export_CI_hover"
        Me.btnExport.Location = New System.Drawing.Point(111, 117)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.NormalImageName = "btn_b_export_CI_nml"
        Me.btnExport.PushedImageName = "btn_b_export_CI_press"
        Me.btnExport.Size = New System.Drawing.Size(322, 55)
        Me.btnExport.TabIndex = 25
        '
        'ComYorokuLabelEx3
        '
        Me.ComYorokuLabelEx3.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.ComYorokuLabelEx3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.ComYorokuLabelEx3.Location = New System.Drawing.Point(15, 35)
        Me.ComYorokuLabelEx3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComYorokuLabelEx3.Name = "ComYorokuLabelEx3"
        Me.ComYorokuLabelEx3.Size = New System.Drawing.Size(510, 63)
        Me.ComYorokuLabelEx3.TabIndex = 27
        Me.ComYorokuLabelEx3.TextString = "ひまわり要録システムの児童情報を書き出し、ひまわり先生で読み込むことが@できます。@※児童の登録時に、書き出したデータを読み込んでください。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(26, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(298, 24)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "児童情報の書き出し（ひまわり先生用）"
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.ComYorokuLabelEx1)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Controls.Add(Me.btnHimawari)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.ComYorokuPicture5)
        Me.Panel1.Location = New System.Drawing.Point(28, 274)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(538, 229)
        Me.Panel1.TabIndex = 22
        '
        'ComYorokuLabelEx1
        '
        Me.ComYorokuLabelEx1.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.ComYorokuLabelEx1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.ComYorokuLabelEx1.Location = New System.Drawing.Point(15, 34)
        Me.ComYorokuLabelEx1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComYorokuLabelEx1.Name = "ComYorokuLabelEx1"
        Me.ComYorokuLabelEx1.Size = New System.Drawing.Size(510, 63)
        Me.ComYorokuLabelEx1.TabIndex = 27
        Me.ComYorokuLabelEx1.TextString = "児童情報を一括で登録します。@ひまわり先生から児童情報の取り込み、または専用シートで児童情報を作成し@取り込みます。"
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.White
        Me.btnImport.HoverImageName = "btn_m_b_load_CI_hover"
        Me.btnImport.Location = New System.Drawing.Point(172, 172)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.NormalImageName = "btn_m_b_load_CI_nml"
        Me.btnImport.PushedImageName = "btn_m_b_load_CI_press"
        Me.btnImport.Size = New System.Drawing.Size(210, 33)
        Me.btnImport.TabIndex = 26
        '
        'btnHimawari
        '
        Me.btnHimawari.BackColor = System.Drawing.Color.Transparent
        Me.btnHimawari.HoverImageName = "btn_b_load_himawari_hover"
        Me.btnHimawari.Location = New System.Drawing.Point(111, 110)
        Me.btnHimawari.Name = "btnHimawari"
        Me.btnHimawari.NormalImageName = "btn_b_load_himawari_nml"
        Me.btnHimawari.PushedImageName = "btn_b_load_himawari_press"
        Me.btnHimawari.Size = New System.Drawing.Size(320, 55)
        Me.btnHimawari.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(26, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 24)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "児童情報の登録"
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
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.btnDeleteJido)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.ComYorokuPicture6)
        Me.Panel3.Location = New System.Drawing.Point(28, 511)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(538, 148)
        Me.Panel3.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(30, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(290, 21)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "指定範囲の児童データを一括で削除します。"
        '
        'btnDeleteJido
        '
        Me.btnDeleteJido.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteJido.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDeleteJido.ForeColor = System.Drawing.Color.White
        Me.btnDeleteJido.HoverImageName = "btn_m_b_select_delete_hover"
        Me.btnDeleteJido.Location = New System.Drawing.Point(128, 85)
        Me.btnDeleteJido.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDeleteJido.Name = "btnDeleteJido"
        Me.btnDeleteJido.NormalImageName = "btn_m_b_select_delete_nml"
        Me.btnDeleteJido.PushedImageName = "btn_m_b_select_delete_press"
        Me.btnDeleteJido.Size = New System.Drawing.Size(282, 33)
        Me.btnDeleteJido.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(26, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 24)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "児童データの一括削除"
        '
        'ComYorokuPicture6
        '
        Me.ComYorokuPicture6.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture6.FontSize = 9.0!
        Me.ComYorokuPicture6.ImageName = "icon_title_circle"
        Me.ComYorokuPicture6.Location = New System.Drawing.Point(10, 10)
        Me.ComYorokuPicture6.Name = "ComYorokuPicture6"
        Me.ComYorokuPicture6.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture6.TabIndex = 0
        Me.ComYorokuPicture6.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.ComYorokuLabelEx2)
        Me.Panel4.Controls.Add(Me.btnRecover)
        Me.Panel4.Controls.Add(Me.chkBackup)
        Me.Panel4.Controls.Add(Me.ComYorokuPicture9)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.ComYorokuPicture8)
        Me.Panel4.Controls.Add(Me.cmbBackup)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.btnBackup)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.ComYorokuPicture2)
        Me.Panel4.Controls.Add(Me.ComYorokuPicture7)
        Me.Panel4.Location = New System.Drawing.Point(575, 81)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(538, 578)
        Me.Panel4.TabIndex = 24
        '
        'ComYorokuLabelEx2
        '
        Me.ComYorokuLabelEx2.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.ComYorokuLabelEx2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.ComYorokuLabelEx2.Location = New System.Drawing.Point(16, 36)
        Me.ComYorokuLabelEx2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComYorokuLabelEx2.Name = "ComYorokuLabelEx2"
        Me.ComYorokuLabelEx2.Size = New System.Drawing.Size(510, 63)
        Me.ComYorokuLabelEx2.TabIndex = 27
        Me.ComYorokuLabelEx2.TextString = "自動バックアップの有無・バックアップの保存先を変更することができます。@初期設定は自動バックアップあり、保存場所はひまわり要録システム本体と同@じ場所となっています。"
        '
        'btnRecover
        '
        Me.btnRecover.BackColor = System.Drawing.Color.Transparent
        Me.btnRecover.HoverImageName = "btn_m_b_recover_hover"
        Me.btnRecover.Location = New System.Drawing.Point(133, 514)
        Me.btnRecover.Name = "btnRecover"
        Me.btnRecover.NormalImageName = "btn_m_b_recover_nml"
        Me.btnRecover.PushedImageName = "btn_m_b_recover_press"
        Me.btnRecover.Size = New System.Drawing.Size(282, 33)
        Me.btnRecover.TabIndex = 102
        '
        'chkBackup
        '
        Me.chkBackup.BackColor = System.Drawing.Color.Transparent
        Me.chkBackup.BoxImageName = "ckbox_s"
        Me.chkBackup.Location = New System.Drawing.Point(36, 111)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(32, 20)
        Me.chkBackup.TabIndex = 101
        '
        'ComYorokuPicture9
        '
        Me.ComYorokuPicture9.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture9.FontSize = 9.0!
        Me.ComYorokuPicture9.ImageName = "line_horizontal_separate"
        Me.ComYorokuPicture9.Location = New System.Drawing.Point(21, 490)
        Me.ComYorokuPicture9.Name = "ComYorokuPicture9"
        Me.ComYorokuPicture9.Size = New System.Drawing.Size(499, 7)
        Me.ComYorokuPicture9.TabIndex = 98
        Me.ComYorokuPicture9.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(30, 436)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(394, 18)
        Me.Label24.TabIndex = 97
        Me.Label24.Text = "ファイル名は、""日付Data.db""（例：20161921Data.db）となります。"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(16, 315)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(510, 56)
        Me.Label22.TabIndex = 93
        Me.Label22.Text = "直近のバックアップデータを、任意の場所に書き出し・保存します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※他のユーザーがログインしていないことを確認し、作業してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(25, 289)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(122, 21)
        Me.Label19.TabIndex = 92
        Me.Label19.Text = "手動バックアップ"
        '
        'ComYorokuPicture8
        '
        Me.ComYorokuPicture8.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture8.FontSize = 9.0!
        Me.ComYorokuPicture8.ImageName = "line_horizontal_separate"
        Me.ComYorokuPicture8.Location = New System.Drawing.Point(21, 269)
        Me.ComYorokuPicture8.Name = "ComYorokuPicture8"
        Me.ComYorokuPicture8.Size = New System.Drawing.Size(499, 7)
        Me.ComYorokuPicture8.TabIndex = 91
        Me.ComYorokuPicture8.TabStop = False
        '
        'cmbBackup
        '
        Me.cmbBackup.BackColor = System.Drawing.Color.Transparent
        Me.cmbBackup.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbBackup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbBackup.Location = New System.Drawing.Point(406, 105)
        Me.cmbBackup.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbBackup.MaxLength = 32767
        Me.cmbBackup.Name = "cmbBackup"
        Me.cmbBackup.SelectedIndex = -1
        Me.cmbBackup.SelectedItem = Nothing
        Me.cmbBackup.SelectedValue = Nothing
        Me.cmbBackup.Size = New System.Drawing.Size(80, 30)
        Me.cmbBackup.TabIndex = 88
        Me.cmbBackup.TextValue = ""
        Me.cmbBackup.色タイプ = CType(2, Short)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(277, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(122, 21)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "バックアップの数"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(69, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(164, 21)
        Me.Label15.TabIndex = 86
        Me.Label15.Text = "自動でバックアップする"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.edtFolder)
        Me.Panel5.Controls.Add(Me.btnSelectFolder)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(33, 146)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(487, 78)
        Me.Panel5.TabIndex = 89
        '
        'btnSelectFolder
        '
        Me.btnSelectFolder.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectFolder.DisableImageName = "btn_m_b_change_nml"
        Me.btnSelectFolder.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelectFolder.ForeColor = System.Drawing.Color.White
        Me.btnSelectFolder.HoverImageName = "btn_m_b_change_hover"
        Me.btnSelectFolder.Location = New System.Drawing.Point(378, 24)
        Me.btnSelectFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSelectFolder.Name = "btnSelectFolder"
        Me.btnSelectFolder.NormalImageName = "btn_m_b_change_nml"
        Me.btnSelectFolder.PushedImageName = "btn_m_b_change_press"
        Me.btnSelectFolder.Size = New System.Drawing.Size(100, 33)
        Me.btnSelectFolder.TabIndex = 84
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(11, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(164, 18)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = "バックアップを作成する場所"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(26, 228)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(500, 38)
        Me.Label18.TabIndex = 90
        Me.Label18.Text = "バックアップの保存先をひまわり要録システム本体とは別の、共有サーバの任意の場所に設定す" & _
    "ることを推奨しています。"
        '
        'btnBackup
        '
        Me.btnBackup.BackColor = System.Drawing.Color.Transparent
        Me.btnBackup.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBackup.ForeColor = System.Drawing.Color.White
        Me.btnBackup.HoverImageName = "btn_m_b_manual_backup_hover"
        Me.btnBackup.Location = New System.Drawing.Point(133, 389)
        Me.btnBackup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.NormalImageName = "btn_m_b_manual_backup_nml"
        Me.btnBackup.PushedImageName = "btn_m_b_manual_backup_press"
        Me.btnBackup.Size = New System.Drawing.Size(282, 33)
        Me.btnBackup.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(26, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(138, 24)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "バックアップ設定"
        '
        'ComYorokuPicture2
        '
        Me.ComYorokuPicture2.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture2.FontSize = 9.0!
        Me.ComYorokuPicture2.ImageName = "icon_title_circle"
        Me.ComYorokuPicture2.Location = New System.Drawing.Point(10, 291)
        Me.ComYorokuPicture2.Name = "ComYorokuPicture2"
        Me.ComYorokuPicture2.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture2.TabIndex = 0
        Me.ComYorokuPicture2.TabStop = False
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
        'edtFolder
        '
        Me.edtFolder.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtFolder.BackColor = System.Drawing.Color.Transparent
        Me.edtFolder.DataProperty = "Tel"
        Me.edtFolder.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtFolder.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.edtFolder.Location = New System.Drawing.Point(13, 26)
        Me.edtFolder.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtFolder.MaxLength = 256
        Me.edtFolder.Name = "edtFolder"
        Me.edtFolder.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtFolder.Size = New System.Drawing.Size(358, 32)
        Me.edtFolder.TabIndex = 85
        Me.edtFolder.TextValue = ""
        Me.edtFolder.色タイプ = CType(2, Short)
        '
        'F_DataKanri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_DataKanri"
        Me.Text = "F_DataKanri"
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.画面種別 = ComControl.ComYorokuFormJ.Enum画面種別.データ管理
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.Controls.SetChildIndex(Me.Panel4, 0)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.ComYorokuPicture6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.ComYorokuPicture9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As ComControl.ComYorokuPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture3 As ComControl.ComYorokuPicture
    Friend WithEvents btnExport As ComControl.ComYorokuButton
    Friend WithEvents Panel1 As ComControl.ComYorokuPanel
    Friend WithEvents btnImport As ComControl.ComYorokuButton
    Friend WithEvents btnHimawari As ComControl.ComYorokuButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture5 As ComControl.ComYorokuPicture
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteJido As ComControl.ComYorokuButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture6 As ComControl.ComYorokuPicture
    Friend WithEvents Panel4 As ComControl.ComYorokuPanel
    Friend WithEvents btnBackup As ComControl.ComYorokuButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture7 As ComControl.ComYorokuPicture
    Friend WithEvents cmbBackup As ComControl.ComYorokuCombobox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As ComControl.ComYorokuPanel
    Friend WithEvents btnSelectFolder As ComControl.ComYorokuButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture9 As ComControl.ComYorokuPicture
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture8 As ComControl.ComYorokuPicture
    Friend WithEvents chkBackup As ComControl.ComYorokuCheckBox
    Friend WithEvents btnRecover As ComControl.ComYorokuButton
    Friend WithEvents Panel3 As ComControl.ComYorokuPanel
    Friend WithEvents ComYorokuLabelEx1 As ComControl.ComYorokuLabelEx
    Friend WithEvents ComYorokuLabelEx2 As ComControl.ComYorokuLabelEx
    Friend WithEvents ComYorokuLabelEx3 As ComControl.ComYorokuLabelEx
    Friend WithEvents ComYorokuPicture2 As ComControl.ComYorokuPicture
    Friend WithEvents edtFolder As ComControl.ComYorokuEdit
End Class
