<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KihonSettei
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
        Me.pnlClass = New ComControl.ComYorokuPanel()
        Me.picClass = New ComControl.ComYorokuPicture()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.lblClassSetumei = New ComControl.ComYorokuLabelEx()
        Me.btnClass = New ComControl.ComYorokuButton()
        Me.pnlSensei = New ComControl.ComYorokuPanel()
        Me.picSensei = New ComControl.ComYorokuPicture()
        Me.lblSensei = New System.Windows.Forms.Label()
        Me.lblSenseiSetumei = New ComControl.ComYorokuLabelEx()
        Me.btnSensei = New ComControl.ComYorokuButton()
        Me.pnlSingaku = New ComControl.ComYorokuPanel()
        Me.picSingaku = New ComControl.ComYorokuPicture()
        Me.lblSingaku = New System.Windows.Forms.Label()
        Me.lblSingakuSetumei = New ComControl.ComYorokuLabelEx()
        Me.btnSingaku = New ComControl.ComYorokuButton()
        Me.pnlJidoHyoji = New ComControl.ComYorokuPanel()
        Me.picJidoHyoji = New ComControl.ComYorokuPicture()
        Me.lblJidoHyoji = New System.Windows.Forms.Label()
        Me.lblJidoHyojiSetumei = New ComControl.ComYorokuLabelEx()
        Me.btnJidoHyoji = New ComControl.ComYorokuButton()
        Me.pnlBackup = New ComControl.ComYorokuPanel()
        Me.picBackup = New ComControl.ComYorokuPicture()
        Me.lblBackup = New System.Windows.Forms.Label()
        Me.lblBackupSetumei = New ComControl.ComYorokuLabelEx()
        Me.btnBackup = New ComControl.ComYorokuButton()
        Me.pnlSyoshiki = New ComControl.ComYorokuPanel()
        Me.picSyoshiki = New ComControl.ComYorokuPicture()
        Me.lblSyoshiki = New System.Windows.Forms.Label()
        Me.lblSyoshikiSetumei = New ComControl.ComYorokuLabelEx()
        Me.btnSyoshiki = New ComControl.ComYorokuButton()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlClass.SuspendLayout()
        CType(Me.picClass, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSensei.SuspendLayout()
        CType(Me.picSensei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSingaku.SuspendLayout()
        CType(Me.picSingaku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJidoHyoji.SuspendLayout()
        CType(Me.picJidoHyoji, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBackup.SuspendLayout()
        CType(Me.picBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSyoshiki.SuspendLayout()
        CType(Me.picSyoshiki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(0, 41)
        Me.lblTitle.Text = ""
        '
        'pnlClass
        '
        Me.pnlClass.BackColor = System.Drawing.Color.Transparent
        Me.pnlClass.Controls.Add(Me.btnClass)
        Me.pnlClass.Controls.Add(Me.lblClassSetumei)
        Me.pnlClass.Controls.Add(Me.lblClass)
        Me.pnlClass.Controls.Add(Me.picClass)
        Me.pnlClass.Location = New System.Drawing.Point(28, 81)
        Me.pnlClass.Name = "pnlClass"
        Me.pnlClass.Size = New System.Drawing.Size(538, 185)
        Me.pnlClass.TabIndex = 21
        '
        'picClass
        '
        Me.picClass.BackColor = System.Drawing.Color.Transparent
        Me.picClass.FontSize = 9.0!
        Me.picClass.ImageName = "icon_title_circle"
        Me.picClass.Location = New System.Drawing.Point(10, 10)
        Me.picClass.Name = "picClass"
        Me.picClass.Size = New System.Drawing.Size(14, 14)
        Me.picClass.TabStop = False
        '
        'lblClass
        '
        Me.lblClass.AutoSize = True
        Me.lblClass.BackColor = System.Drawing.Color.Transparent
        Me.lblClass.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblClass.Location = New System.Drawing.Point(26, 7)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(122, 24)
        Me.lblClass.TabIndex = 0
        Me.lblClass.Text = "クラスの設定"
        '
        'lblClassSetumei
        '
        Me.lblClassSetumei.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.lblClassSetumei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblClassSetumei.Location = New System.Drawing.Point(15, 35)
        Me.lblClassSetumei.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblClassSetumei.Name = "lblClassSetumei"
        Me.lblClassSetumei.Size = New System.Drawing.Size(510, 63)
        Me.lblClassSetumei.TabIndex = 1
        Me.lblClassSetumei.TextString = "学年ごとのクラス数とクラス名、各クラスの学級担任を@登録・変更します。"
        '
        'btnClass
        '
        Me.btnClass.BackColor = System.Drawing.Color.Transparent
        Me.btnClass.HoverImageName = "btn_m_b_set_class_hover"
        Me.btnClass.Location = New System.Drawing.Point(169, 120)
        Me.btnClass.Name = "btnClass"
        Me.btnClass.NormalImageName = "btn_m_b_set_class_nml"
        Me.btnClass.PushedImageName = "btn_m_b_set_class_press"
        Me.btnClass.Size = New System.Drawing.Size(200, 33)
        Me.btnClass.TabIndex = 2
        '
        'pnlSensei
        '
        Me.pnlSensei.BackColor = System.Drawing.Color.Transparent
        Me.pnlSensei.Controls.Add(Me.btnSensei)
        Me.pnlSensei.Controls.Add(Me.lblSenseiSetumei)
        Me.pnlSensei.Controls.Add(Me.lblSensei)
        Me.pnlSensei.Controls.Add(Me.picSensei)
        Me.pnlSensei.Location = New System.Drawing.Point(28, 274)
        Me.pnlSensei.Name = "pnlSensei"
        Me.pnlSensei.Size = New System.Drawing.Size(538, 185)
        Me.pnlSensei.TabIndex = 22
        '
        'picSensei
        '
        Me.picSensei.BackColor = System.Drawing.Color.Transparent
        Me.picSensei.FontSize = 9.0!
        Me.picSensei.ImageName = "icon_title_circle"
        Me.picSensei.Location = New System.Drawing.Point(10, 10)
        Me.picSensei.Name = "picSensei"
        Me.picSensei.Size = New System.Drawing.Size(14, 14)
        Me.picSensei.TabStop = False
        '
        'lblSensei
        '
        Me.lblSensei.AutoSize = True
        Me.lblSensei.BackColor = System.Drawing.Color.Transparent
        Me.lblSensei.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSensei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSensei.Location = New System.Drawing.Point(26, 7)
        Me.lblSensei.Name = "lblSensei"
        Me.lblSensei.Size = New System.Drawing.Size(122, 24)
        Me.lblSensei.TabIndex = 0
        Me.lblSensei.Text = "先生の登録"
        '
        'lblSenseiSetumei
        '
        Me.lblSenseiSetumei.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.lblSenseiSetumei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSenseiSetumei.Location = New System.Drawing.Point(15, 35)
        Me.lblSenseiSetumei.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblSenseiSetumei.Name = "lblSenseiSetumei"
        Me.lblSenseiSetumei.Size = New System.Drawing.Size(510, 63)
        Me.lblSenseiSetumei.TabIndex = 1
        Me.lblSenseiSetumei.TextString = "このシステムを使用する先生を登録します。@登録済みの先生の確認・変更は、一覧からおこないます。"
        '
        'btnSensei
        '
        Me.btnSensei.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei.HoverImageName = "btn_m_b_set_teacher_hover"
        Me.btnSensei.Location = New System.Drawing.Point(169, 120)
        Me.btnSensei.Name = "btnSensei"
        Me.btnSensei.NormalImageName = "btn_m_b_set_teacher_nml"
        Me.btnSensei.PushedImageName = "btn_m_b_set_teacher_press"
        Me.btnSensei.Size = New System.Drawing.Size(200, 33)
        Me.btnSensei.TabIndex = 2
        '
        'pnlSingaku
        '
        Me.pnlSingaku.BackColor = System.Drawing.Color.Transparent
        Me.pnlSingaku.Controls.Add(Me.btnSingaku)
        Me.pnlSingaku.Controls.Add(Me.lblSingakuSetumei)
        Me.pnlSingaku.Controls.Add(Me.lblSingaku)
        Me.pnlSingaku.Controls.Add(Me.picSingaku)
        Me.pnlSingaku.Location = New System.Drawing.Point(28, 467)
        Me.pnlSingaku.Name = "pnlSingaku"
        Me.pnlSingaku.Size = New System.Drawing.Size(538, 185)
        Me.pnlSingaku.TabIndex = 23
        '
        'picSingaku
        '
        Me.picSingaku.BackColor = System.Drawing.Color.Transparent
        Me.picSingaku.FontSize = 9.0!
        Me.picSingaku.ImageName = "icon_title_circle"
        Me.picSingaku.Location = New System.Drawing.Point(10, 10)
        Me.picSingaku.Name = "picSingaku"
        Me.picSingaku.Size = New System.Drawing.Size(14, 14)
        Me.picSingaku.TabStop = False
        '
        'lblSingaku
        '
        Me.lblSingaku.AutoSize = True
        Me.lblSingaku.BackColor = System.Drawing.Color.Transparent
        Me.lblSingaku.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSingaku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSingaku.Location = New System.Drawing.Point(26, 7)
        Me.lblSingaku.Name = "lblSingaku"
        Me.lblSingaku.Size = New System.Drawing.Size(122, 24)
        Me.lblSingaku.TabIndex = 0
        Me.lblSingaku.Text = "進学先の登録"
        '
        'lblSingakuSetumei
        '
        Me.lblSingakuSetumei.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.lblSingakuSetumei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSingakuSetumei.Location = New System.Drawing.Point(15, 35)
        Me.lblSingakuSetumei.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblSingakuSetumei.Name = "lblSingakuSetumei"
        Me.lblSingakuSetumei.Size = New System.Drawing.Size(510, 63)
        Me.lblSingakuSetumei.TabIndex = 1
        Me.lblSingakuSetumei.TextString = "卒業する児童の進学先（学校名・所在地）を登録します。"
        '
        'btnSingaku
        '
        Me.btnSingaku.BackColor = System.Drawing.Color.Transparent
        Me.btnSingaku.HoverImageName = "btn_m_b_school_contact_hover"
        Me.btnSingaku.Location = New System.Drawing.Point(169, 120)
        Me.btnSingaku.Name = "btnSingaku"
        Me.btnSingaku.NormalImageName = "btn_m_b_school_contact_nml"
        Me.btnSingaku.PushedImageName = "btn_m_b_school_contact_press"
        Me.btnSingaku.Size = New System.Drawing.Size(200, 33)
        Me.btnSingaku.TabIndex = 2
        '
        'pnlJidoHyoji
        '
        Me.pnlJidoHyoji.BackColor = System.Drawing.Color.Transparent
        Me.pnlJidoHyoji.Controls.Add(Me.btnJidoHyoji)
        Me.pnlJidoHyoji.Controls.Add(Me.lblJidoHyojiSetumei)
        Me.pnlJidoHyoji.Controls.Add(Me.lblJidoHyoji)
        Me.pnlJidoHyoji.Controls.Add(Me.picJidoHyoji)
        Me.pnlJidoHyoji.Location = New System.Drawing.Point(575, 81)
        Me.pnlJidoHyoji.Name = "pnlJidoHyoji"
        Me.pnlJidoHyoji.Size = New System.Drawing.Size(538, 185)
        Me.pnlJidoHyoji.TabIndex = 24
        '
        'picJidoHyoji
        '
        Me.picJidoHyoji.BackColor = System.Drawing.Color.Transparent
        Me.picJidoHyoji.FontSize = 9.0!
        Me.picJidoHyoji.ImageName = "icon_title_circle"
        Me.picJidoHyoji.Location = New System.Drawing.Point(10, 10)
        Me.picJidoHyoji.Name = "picJidoHyoji"
        Me.picJidoHyoji.Size = New System.Drawing.Size(14, 14)
        Me.picJidoHyoji.TabStop = False
        '
        'lblJidoHyoji
        '
        Me.lblJidoHyoji.AutoSize = True
        Me.lblJidoHyoji.BackColor = System.Drawing.Color.Transparent
        Me.lblJidoHyoji.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJidoHyoji.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblJidoHyoji.Location = New System.Drawing.Point(26, 7)
        Me.lblJidoHyoji.Name = "lblJidoHyoji"
        Me.lblJidoHyoji.Size = New System.Drawing.Size(122, 24)
        Me.lblJidoHyoji.TabIndex = 0
        Me.lblJidoHyoji.Text = "児童の表示設定"
        '
        'lblJidoHyojiSetumei
        '
        Me.lblJidoHyojiSetumei.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.lblJidoHyojiSetumei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblJidoHyojiSetumei.Location = New System.Drawing.Point(15, 35)
        Me.lblJidoHyojiSetumei.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblJidoHyojiSetumei.Name = "lblJidoHyojiSetumei"
        Me.lblJidoHyojiSetumei.Size = New System.Drawing.Size(510, 63)
        Me.lblJidoHyojiSetumei.TabIndex = 1
        Me.lblJidoHyojiSetumei.TextString = "転出した児童・卒業した児童を、児童の一覧に@表示するかどうかを設定します。"
        '
        'btnJidoHyoji
        '
        Me.btnJidoHyoji.BackColor = System.Drawing.Color.Transparent
        Me.btnJidoHyoji.HoverImageName = "btn_m_b_set_CI_display_hover"
        Me.btnJidoHyoji.Location = New System.Drawing.Point(169, 120)
        Me.btnJidoHyoji.Name = "btnJidoHyoji"
        Me.btnJidoHyoji.NormalImageName = "btn_m_b_set_CI_display_nml"
        Me.btnJidoHyoji.PushedImageName = "btn_m_b_set_CI_display_press"
        Me.btnJidoHyoji.Size = New System.Drawing.Size(200, 33)
        Me.btnJidoHyoji.TabIndex = 2
        '
        'pnlBackup
        '
        Me.pnlBackup.BackColor = System.Drawing.Color.Transparent
        Me.pnlBackup.Controls.Add(Me.btnBackup)
        Me.pnlBackup.Controls.Add(Me.lblBackupSetumei)
        Me.pnlBackup.Controls.Add(Me.lblBackup)
        Me.pnlBackup.Controls.Add(Me.picBackup)
        Me.pnlBackup.Location = New System.Drawing.Point(575, 274)
        Me.pnlBackup.Name = "pnlBackup"
        Me.pnlBackup.Size = New System.Drawing.Size(538, 185)
        Me.pnlBackup.TabIndex = 25
        '
        'picBackup
        '
        Me.picBackup.BackColor = System.Drawing.Color.Transparent
        Me.picBackup.FontSize = 9.0!
        Me.picBackup.ImageName = "icon_title_circle"
        Me.picBackup.Location = New System.Drawing.Point(10, 10)
        Me.picBackup.Name = "picBackup"
        Me.picBackup.Size = New System.Drawing.Size(14, 14)
        Me.picBackup.TabStop = False
        '
        'lblBackup
        '
        Me.lblBackup.AutoSize = True
        Me.lblBackup.BackColor = System.Drawing.Color.Transparent
        Me.lblBackup.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBackup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBackup.Location = New System.Drawing.Point(26, 7)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(122, 24)
        Me.lblBackup.TabIndex = 0
        Me.lblBackup.Text = "バックアップの設定"
        '
        'lblBackupSetumei
        '
        Me.lblBackupSetumei.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.lblBackupSetumei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblBackupSetumei.Location = New System.Drawing.Point(15, 35)
        Me.lblBackupSetumei.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblBackupSetumei.Name = "lblBackupSetumei"
        Me.lblBackupSetumei.Size = New System.Drawing.Size(510, 63)
        Me.lblBackupSetumei.TabIndex = 1
        Me.lblBackupSetumei.TextString = "終了時にバックアップを作成するかどうかと、@作成する場所・残す数を設定します。"
        '
        'btnBackup
        '
        Me.btnBackup.BackColor = System.Drawing.Color.Transparent
        Me.btnBackup.HoverImageName = "btn_m_b_change_hover"
        Me.btnBackup.Location = New System.Drawing.Point(169, 120)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.NormalImageName = "btn_m_b_change_nml"
        Me.btnBackup.PushedImageName = "btn_m_b_change_press"
        Me.btnBackup.Size = New System.Drawing.Size(200, 33)
        Me.btnBackup.TabIndex = 2
        '
        'pnlSyoshiki
        '
        Me.pnlSyoshiki.BackColor = System.Drawing.Color.Transparent
        Me.pnlSyoshiki.Controls.Add(Me.btnSyoshiki)
        Me.pnlSyoshiki.Controls.Add(Me.lblSyoshikiSetumei)
        Me.pnlSyoshiki.Controls.Add(Me.lblSyoshiki)
        Me.pnlSyoshiki.Controls.Add(Me.picSyoshiki)
        Me.pnlSyoshiki.Location = New System.Drawing.Point(575, 467)
        Me.pnlSyoshiki.Name = "pnlSyoshiki"
        Me.pnlSyoshiki.Size = New System.Drawing.Size(538, 185)
        Me.pnlSyoshiki.TabIndex = 26
        '
        'picSyoshiki
        '
        Me.picSyoshiki.BackColor = System.Drawing.Color.Transparent
        Me.picSyoshiki.FontSize = 9.0!
        Me.picSyoshiki.ImageName = "icon_title_circle"
        Me.picSyoshiki.Location = New System.Drawing.Point(10, 10)
        Me.picSyoshiki.Name = "picSyoshiki"
        Me.picSyoshiki.Size = New System.Drawing.Size(14, 14)
        Me.picSyoshiki.TabStop = False
        '
        'lblSyoshiki
        '
        Me.lblSyoshiki.AutoSize = True
        Me.lblSyoshiki.BackColor = System.Drawing.Color.Transparent
        Me.lblSyoshiki.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyoshiki.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSyoshiki.Location = New System.Drawing.Point(26, 7)
        Me.lblSyoshiki.Name = "lblSyoshiki"
        Me.lblSyoshiki.Size = New System.Drawing.Size(122, 24)
        Me.lblSyoshiki.TabIndex = 0
        Me.lblSyoshiki.Text = "指導要録の書式設定"
        '
        'lblSyoshikiSetumei
        '
        Me.lblSyoshikiSetumei.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.lblSyoshikiSetumei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSyoshikiSetumei.Location = New System.Drawing.Point(15, 35)
        Me.lblSyoshikiSetumei.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblSyoshikiSetumei.Name = "lblSyoshikiSetumei"
        Me.lblSyoshikiSetumei.Size = New System.Drawing.Size(510, 63)
        Me.lblSyoshikiSetumei.TabIndex = 1
        Me.lblSyoshikiSetumei.TextString = "指導要録の書式を作成・変更します。@書式設定は別の画面で開きます。"
        '
        'btnSyoshiki
        '
        Me.btnSyoshiki.BackColor = System.Drawing.Color.Transparent
        Me.btnSyoshiki.HoverImageName = "btn_m_b_set_format_hover"
        Me.btnSyoshiki.Location = New System.Drawing.Point(169, 120)
        Me.btnSyoshiki.Name = "btnSyoshiki"
        Me.btnSyoshiki.NormalImageName = "btn_m_b_set_format_nml"
        Me.btnSyoshiki.PushedImageName = "btn_m_b_set_format_press"
        Me.btnSyoshiki.Size = New System.Drawing.Size(200, 33)
        Me.btnSyoshiki.TabIndex = 2
        '
        'F_KihonSettei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.pnlClass)
        Me.Controls.Add(Me.pnlSensei)
        Me.Controls.Add(Me.pnlSingaku)
        Me.Controls.Add(Me.pnlJidoHyoji)
        Me.Controls.Add(Me.pnlBackup)
        Me.Controls.Add(Me.pnlSyoshiki)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_KihonSettei"
        Me.Text = "基本設定"
        Me.キャンセルボタン = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.画面種別 = ComControl.ComYorokuFormJ.Enum画面種別.基本設定
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        Me.Controls.SetChildIndex(Me.pnlClass, 0)
        Me.Controls.SetChildIndex(Me.pnlSensei, 0)
        Me.Controls.SetChildIndex(Me.pnlSingaku, 0)
        Me.Controls.SetChildIndex(Me.pnlJidoHyoji, 0)
        Me.Controls.SetChildIndex(Me.pnlBackup, 0)
        Me.Controls.SetChildIndex(Me.pnlSyoshiki, 0)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlClass.ResumeLayout(False)
        Me.pnlClass.PerformLayout()
        CType(Me.picClass, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSensei.ResumeLayout(False)
        Me.pnlSensei.PerformLayout()
        CType(Me.picSensei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSingaku.ResumeLayout(False)
        Me.pnlSingaku.PerformLayout()
        CType(Me.picSingaku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlJidoHyoji.ResumeLayout(False)
        Me.pnlJidoHyoji.PerformLayout()
        CType(Me.picJidoHyoji, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBackup.ResumeLayout(False)
        Me.pnlBackup.PerformLayout()
        CType(Me.picBackup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSyoshiki.ResumeLayout(False)
        Me.pnlSyoshiki.PerformLayout()
        CType(Me.picSyoshiki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlClass As ComControl.ComYorokuPanel
    Friend WithEvents picClass As ComControl.ComYorokuPicture
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents lblClassSetumei As ComControl.ComYorokuLabelEx
    Friend WithEvents btnClass As ComControl.ComYorokuButton
    Friend WithEvents pnlSensei As ComControl.ComYorokuPanel
    Friend WithEvents picSensei As ComControl.ComYorokuPicture
    Friend WithEvents lblSensei As System.Windows.Forms.Label
    Friend WithEvents lblSenseiSetumei As ComControl.ComYorokuLabelEx
    Friend WithEvents btnSensei As ComControl.ComYorokuButton
    Friend WithEvents pnlSingaku As ComControl.ComYorokuPanel
    Friend WithEvents picSingaku As ComControl.ComYorokuPicture
    Friend WithEvents lblSingaku As System.Windows.Forms.Label
    Friend WithEvents lblSingakuSetumei As ComControl.ComYorokuLabelEx
    Friend WithEvents btnSingaku As ComControl.ComYorokuButton
    Friend WithEvents pnlJidoHyoji As ComControl.ComYorokuPanel
    Friend WithEvents picJidoHyoji As ComControl.ComYorokuPicture
    Friend WithEvents lblJidoHyoji As System.Windows.Forms.Label
    Friend WithEvents lblJidoHyojiSetumei As ComControl.ComYorokuLabelEx
    Friend WithEvents btnJidoHyoji As ComControl.ComYorokuButton
    Friend WithEvents pnlBackup As ComControl.ComYorokuPanel
    Friend WithEvents picBackup As ComControl.ComYorokuPicture
    Friend WithEvents lblBackup As System.Windows.Forms.Label
    Friend WithEvents lblBackupSetumei As ComControl.ComYorokuLabelEx
    Friend WithEvents btnBackup As ComControl.ComYorokuButton
    Friend WithEvents pnlSyoshiki As ComControl.ComYorokuPanel
    Friend WithEvents picSyoshiki As ComControl.ComYorokuPicture
    Friend WithEvents lblSyoshiki As System.Windows.Forms.Label
    Friend WithEvents lblSyoshikiSetumei As ComControl.ComYorokuLabelEx
    Friend WithEvents btnSyoshiki As ComControl.ComYorokuButton
End Class
