<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuFormL
    Inherits ComControl.ComYorokuFormA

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
		Me.ComYorokuPicture34 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture35 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture36 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture37 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture38 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture39 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture40 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture41 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture42 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture43 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture44 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture45 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture46 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture47 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture48 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture49 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture50 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture51 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture52 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture53 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture54 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture55 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture56 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture57 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture58 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture59 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture61 = New ComControl.ComYorokuPicture()
		Me.ComYorokuPicture62 = New ComControl.ComYorokuPicture()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.btnSetup = New ComControl.ComYorokuButton()
		Me.lblVersion = New System.Windows.Forms.Label()
		Me.ComYorokuPicture5 = New ComControl.ComYorokuPicture()
		CType(Me.ComYorokuPicture34, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture35, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture36, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture37, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture38, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture39, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture40, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture41, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture42, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture43, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture44, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture45, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture46, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture47, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture48, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture49, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture50, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture51, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture52, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture53, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture54, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture55, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture56, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture57, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture58, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture59, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture61, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture62, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lblTitle
		'
		Me.lblTitle.Size = New System.Drawing.Size(0, 41)
		Me.lblTitle.Text = ""
		'
		'ComYorokuPicture34
		'
		Me.ComYorokuPicture34.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture34.FontSize = 9.0!
		Me.ComYorokuPicture34.ImageName = "bkg_trans_btm"
		Me.ComYorokuPicture34.Location = New System.Drawing.Point(202, 567)
		Me.ComYorokuPicture34.Name = "ComYorokuPicture34"
		Me.ComYorokuPicture34.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture34.TabIndex = 35
		Me.ComYorokuPicture34.TabStop = False
		'
		'ComYorokuPicture35
		'
		Me.ComYorokuPicture35.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture35.FontSize = 9.0!
		Me.ComYorokuPicture35.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture35.Location = New System.Drawing.Point(202, 551)
		Me.ComYorokuPicture35.Name = "ComYorokuPicture35"
		Me.ComYorokuPicture35.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture35.TabIndex = 33
		Me.ComYorokuPicture35.TabStop = False
		'
		'ComYorokuPicture36
		'
		Me.ComYorokuPicture36.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture36.FontSize = 9.0!
		Me.ComYorokuPicture36.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture36.Location = New System.Drawing.Point(202, 535)
		Me.ComYorokuPicture36.Name = "ComYorokuPicture36"
		Me.ComYorokuPicture36.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture36.TabIndex = 32
		Me.ComYorokuPicture36.TabStop = False
		'
		'ComYorokuPicture37
		'
		Me.ComYorokuPicture37.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture37.FontSize = 9.0!
		Me.ComYorokuPicture37.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture37.Location = New System.Drawing.Point(202, 519)
		Me.ComYorokuPicture37.Name = "ComYorokuPicture37"
		Me.ComYorokuPicture37.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture37.TabIndex = 31
		Me.ComYorokuPicture37.TabStop = False
		'
		'ComYorokuPicture38
		'
		Me.ComYorokuPicture38.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture38.FontSize = 9.0!
		Me.ComYorokuPicture38.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture38.Location = New System.Drawing.Point(202, 503)
		Me.ComYorokuPicture38.Name = "ComYorokuPicture38"
		Me.ComYorokuPicture38.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture38.TabIndex = 30
		Me.ComYorokuPicture38.TabStop = False
		'
		'ComYorokuPicture39
		'
		Me.ComYorokuPicture39.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture39.FontSize = 9.0!
		Me.ComYorokuPicture39.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture39.Location = New System.Drawing.Point(202, 487)
		Me.ComYorokuPicture39.Name = "ComYorokuPicture39"
		Me.ComYorokuPicture39.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture39.TabIndex = 29
		Me.ComYorokuPicture39.TabStop = False
		'
		'ComYorokuPicture40
		'
		Me.ComYorokuPicture40.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture40.FontSize = 9.0!
		Me.ComYorokuPicture40.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture40.Location = New System.Drawing.Point(202, 471)
		Me.ComYorokuPicture40.Name = "ComYorokuPicture40"
		Me.ComYorokuPicture40.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture40.TabIndex = 28
		Me.ComYorokuPicture40.TabStop = False
		'
		'ComYorokuPicture41
		'
		Me.ComYorokuPicture41.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture41.FontSize = 9.0!
		Me.ComYorokuPicture41.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture41.Location = New System.Drawing.Point(202, 455)
		Me.ComYorokuPicture41.Name = "ComYorokuPicture41"
		Me.ComYorokuPicture41.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture41.TabIndex = 27
		Me.ComYorokuPicture41.TabStop = False
		'
		'ComYorokuPicture42
		'
		Me.ComYorokuPicture42.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture42.FontSize = 9.0!
		Me.ComYorokuPicture42.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture42.Location = New System.Drawing.Point(202, 439)
		Me.ComYorokuPicture42.Name = "ComYorokuPicture42"
		Me.ComYorokuPicture42.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture42.TabIndex = 26
		Me.ComYorokuPicture42.TabStop = False
		'
		'ComYorokuPicture43
		'
		Me.ComYorokuPicture43.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture43.FontSize = 9.0!
		Me.ComYorokuPicture43.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture43.Location = New System.Drawing.Point(202, 407)
		Me.ComYorokuPicture43.Name = "ComYorokuPicture43"
		Me.ComYorokuPicture43.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture43.TabIndex = 25
		Me.ComYorokuPicture43.TabStop = False
		'
		'ComYorokuPicture44
		'
		Me.ComYorokuPicture44.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture44.FontSize = 9.0!
		Me.ComYorokuPicture44.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture44.Location = New System.Drawing.Point(202, 391)
		Me.ComYorokuPicture44.Name = "ComYorokuPicture44"
		Me.ComYorokuPicture44.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture44.TabIndex = 24
		Me.ComYorokuPicture44.TabStop = False
		'
		'ComYorokuPicture45
		'
		Me.ComYorokuPicture45.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture45.FontSize = 9.0!
		Me.ComYorokuPicture45.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture45.Location = New System.Drawing.Point(202, 375)
		Me.ComYorokuPicture45.Name = "ComYorokuPicture45"
		Me.ComYorokuPicture45.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture45.TabIndex = 23
		Me.ComYorokuPicture45.TabStop = False
		'
		'ComYorokuPicture46
		'
		Me.ComYorokuPicture46.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture46.FontSize = 9.0!
		Me.ComYorokuPicture46.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture46.Location = New System.Drawing.Point(202, 359)
		Me.ComYorokuPicture46.Name = "ComYorokuPicture46"
		Me.ComYorokuPicture46.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture46.TabIndex = 22
		Me.ComYorokuPicture46.TabStop = False
		'
		'ComYorokuPicture47
		'
		Me.ComYorokuPicture47.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture47.FontSize = 9.0!
		Me.ComYorokuPicture47.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture47.Location = New System.Drawing.Point(202, 343)
		Me.ComYorokuPicture47.Name = "ComYorokuPicture47"
		Me.ComYorokuPicture47.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture47.TabIndex = 21
		Me.ComYorokuPicture47.TabStop = False
		'
		'ComYorokuPicture48
		'
		Me.ComYorokuPicture48.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture48.FontSize = 9.0!
		Me.ComYorokuPicture48.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture48.Location = New System.Drawing.Point(202, 311)
		Me.ComYorokuPicture48.Name = "ComYorokuPicture48"
		Me.ComYorokuPicture48.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture48.TabIndex = 20
		Me.ComYorokuPicture48.TabStop = False
		'
		'ComYorokuPicture49
		'
		Me.ComYorokuPicture49.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture49.FontSize = 9.0!
		Me.ComYorokuPicture49.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture49.Location = New System.Drawing.Point(202, 295)
		Me.ComYorokuPicture49.Name = "ComYorokuPicture49"
		Me.ComYorokuPicture49.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture49.TabIndex = 19
		Me.ComYorokuPicture49.TabStop = False
		'
		'ComYorokuPicture50
		'
		Me.ComYorokuPicture50.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture50.FontSize = 9.0!
		Me.ComYorokuPicture50.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture50.Location = New System.Drawing.Point(202, 279)
		Me.ComYorokuPicture50.Name = "ComYorokuPicture50"
		Me.ComYorokuPicture50.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture50.TabIndex = 18
		Me.ComYorokuPicture50.TabStop = False
		'
		'ComYorokuPicture51
		'
		Me.ComYorokuPicture51.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture51.FontSize = 9.0!
		Me.ComYorokuPicture51.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture51.Location = New System.Drawing.Point(202, 263)
		Me.ComYorokuPicture51.Name = "ComYorokuPicture51"
		Me.ComYorokuPicture51.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture51.TabIndex = 17
		Me.ComYorokuPicture51.TabStop = False
		'
		'ComYorokuPicture52
		'
		Me.ComYorokuPicture52.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture52.FontSize = 9.0!
		Me.ComYorokuPicture52.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture52.Location = New System.Drawing.Point(202, 247)
		Me.ComYorokuPicture52.Name = "ComYorokuPicture52"
		Me.ComYorokuPicture52.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture52.TabIndex = 16
		Me.ComYorokuPicture52.TabStop = False
		'
		'ComYorokuPicture53
		'
		Me.ComYorokuPicture53.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture53.FontSize = 9.0!
		Me.ComYorokuPicture53.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture53.Location = New System.Drawing.Point(202, 231)
		Me.ComYorokuPicture53.Name = "ComYorokuPicture53"
		Me.ComYorokuPicture53.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture53.TabIndex = 15
		Me.ComYorokuPicture53.TabStop = False
		'
		'ComYorokuPicture54
		'
		Me.ComYorokuPicture54.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture54.FontSize = 9.0!
		Me.ComYorokuPicture54.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture54.Location = New System.Drawing.Point(202, 215)
		Me.ComYorokuPicture54.Name = "ComYorokuPicture54"
		Me.ComYorokuPicture54.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture54.TabIndex = 14
		Me.ComYorokuPicture54.TabStop = False
		'
		'ComYorokuPicture55
		'
		Me.ComYorokuPicture55.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture55.FontSize = 9.0!
		Me.ComYorokuPicture55.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture55.Location = New System.Drawing.Point(202, 199)
		Me.ComYorokuPicture55.Name = "ComYorokuPicture55"
		Me.ComYorokuPicture55.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture55.TabIndex = 13
		Me.ComYorokuPicture55.TabStop = False
		'
		'ComYorokuPicture56
		'
		Me.ComYorokuPicture56.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture56.FontSize = 9.0!
		Me.ComYorokuPicture56.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture56.Location = New System.Drawing.Point(202, 183)
		Me.ComYorokuPicture56.Name = "ComYorokuPicture56"
		Me.ComYorokuPicture56.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture56.TabIndex = 12
		Me.ComYorokuPicture56.TabStop = False
		'
		'ComYorokuPicture57
		'
		Me.ComYorokuPicture57.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture57.FontSize = 9.0!
		Me.ComYorokuPicture57.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture57.Location = New System.Drawing.Point(202, 167)
		Me.ComYorokuPicture57.Name = "ComYorokuPicture57"
		Me.ComYorokuPicture57.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture57.TabIndex = 11
		Me.ComYorokuPicture57.TabStop = False
		'
		'ComYorokuPicture58
		'
		Me.ComYorokuPicture58.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture58.FontSize = 9.0!
		Me.ComYorokuPicture58.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture58.Location = New System.Drawing.Point(202, 151)
		Me.ComYorokuPicture58.Name = "ComYorokuPicture58"
		Me.ComYorokuPicture58.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture58.TabIndex = 34
		Me.ComYorokuPicture58.TabStop = False
		'
		'ComYorokuPicture59
		'
		Me.ComYorokuPicture59.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture59.FontSize = 9.0!
		Me.ComYorokuPicture59.ImageName = "bkg_trans_up_plane"
		Me.ComYorokuPicture59.Location = New System.Drawing.Point(202, 119)
		Me.ComYorokuPicture59.Name = "ComYorokuPicture59"
		Me.ComYorokuPicture59.Size = New System.Drawing.Size(740, 32)
		Me.ComYorokuPicture59.TabIndex = 10
		Me.ComYorokuPicture59.TabStop = False
		'
		'ComYorokuPicture61
		'
		Me.ComYorokuPicture61.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture61.FontSize = 9.0!
		Me.ComYorokuPicture61.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture61.Location = New System.Drawing.Point(202, 423)
		Me.ComYorokuPicture61.Name = "ComYorokuPicture61"
		Me.ComYorokuPicture61.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture61.TabIndex = 37
		Me.ComYorokuPicture61.TabStop = False
		'
		'ComYorokuPicture62
		'
		Me.ComYorokuPicture62.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture62.FontSize = 9.0!
		Me.ComYorokuPicture62.ImageName = "bkg_trans_mid"
		Me.ComYorokuPicture62.Location = New System.Drawing.Point(202, 327)
		Me.ComYorokuPicture62.Name = "ComYorokuPicture62"
		Me.ComYorokuPicture62.Size = New System.Drawing.Size(740, 16)
		Me.ComYorokuPicture62.TabIndex = 38
		Me.ComYorokuPicture62.TabStop = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(135, Byte), Integer))
		Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(0, 670)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(1140, 21)
		Me.Label1.TabIndex = 201
		Me.Label1.Text = "NORTHWIND BOOKS INC. "
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnSetup
		'
		Me.btnSetup.BackColor = System.Drawing.Color.Transparent
		Me.btnSetup.DisableImageName = "btn_m_p_system_setup_inact"
		Me.btnSetup.HoverImageName = "btn_m_p_system_setup_hover"
		Me.btnSetup.Location = New System.Drawing.Point(381, 11)
		Me.btnSetup.Name = "btnSetup"
		Me.btnSetup.NormalImageName = "btn_m_p_system_setup_nml"
		Me.btnSetup.PushedImageName = "btn_m_p_system_setup_pushed"
		Me.btnSetup.Size = New System.Drawing.Size(166, 33)
		Me.btnSetup.TabIndex = 205
		'
		'lblVersion
		'
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblVersion.ForeColor = System.Drawing.Color.White
		Me.lblVersion.Location = New System.Drawing.Point(280, 17)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(95, 24)
		Me.lblVersion.TabIndex = 206
		Me.lblVersion.Text = "ver 18.05"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'ComYorokuPicture5
		'
		Me.ComYorokuPicture5.BackColor = System.Drawing.Color.Transparent
		Me.ComYorokuPicture5.FontSize = 9.0!
		Me.ComYorokuPicture5.ImageName = "テキストロゴ"
		Me.ComYorokuPicture5.Location = New System.Drawing.Point(58, 7)
		Me.ComYorokuPicture5.Name = "ComYorokuPicture5"
		Me.ComYorokuPicture5.Size = New System.Drawing.Size(222, 40)
		Me.ComYorokuPicture5.TabIndex = 207
		Me.ComYorokuPicture5.TabStop = False
		'
		'ComYorokuFormL
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1140, 691)
		Me.Controls.Add(Me.ComYorokuPicture5)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.btnSetup)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.ComYorokuPicture61)
		Me.Controls.Add(Me.ComYorokuPicture62)
		Me.Controls.Add(Me.ComYorokuPicture34)
		Me.Controls.Add(Me.ComYorokuPicture35)
		Me.Controls.Add(Me.ComYorokuPicture36)
		Me.Controls.Add(Me.ComYorokuPicture37)
		Me.Controls.Add(Me.ComYorokuPicture38)
		Me.Controls.Add(Me.ComYorokuPicture39)
		Me.Controls.Add(Me.ComYorokuPicture40)
		Me.Controls.Add(Me.ComYorokuPicture41)
		Me.Controls.Add(Me.ComYorokuPicture42)
		Me.Controls.Add(Me.ComYorokuPicture43)
		Me.Controls.Add(Me.ComYorokuPicture44)
		Me.Controls.Add(Me.ComYorokuPicture45)
		Me.Controls.Add(Me.ComYorokuPicture46)
		Me.Controls.Add(Me.ComYorokuPicture47)
		Me.Controls.Add(Me.ComYorokuPicture48)
		Me.Controls.Add(Me.ComYorokuPicture49)
		Me.Controls.Add(Me.ComYorokuPicture50)
		Me.Controls.Add(Me.ComYorokuPicture51)
		Me.Controls.Add(Me.ComYorokuPicture52)
		Me.Controls.Add(Me.ComYorokuPicture53)
		Me.Controls.Add(Me.ComYorokuPicture54)
		Me.Controls.Add(Me.ComYorokuPicture55)
		Me.Controls.Add(Me.ComYorokuPicture56)
		Me.Controls.Add(Me.ComYorokuPicture57)
		Me.Controls.Add(Me.ComYorokuPicture58)
		Me.Controls.Add(Me.ComYorokuPicture59)
		Me.Name = "ComYorokuFormL"
		Me.Text = "ComYorokuFormL"
		Me.Controls.SetChildIndex(Me.lblTitle, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture59, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture58, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture57, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture56, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture55, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture54, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture53, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture52, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture51, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture50, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture49, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture48, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture47, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture46, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture45, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture44, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture43, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture42, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture41, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture40, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture39, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture38, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture37, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture36, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture35, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture34, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture62, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture61, 0)
		Me.Controls.SetChildIndex(Me.Label1, 0)
		Me.Controls.SetChildIndex(Me.btnSetup, 0)
		Me.Controls.SetChildIndex(Me.lblVersion, 0)
		Me.Controls.SetChildIndex(Me.ComYorokuPicture5, 0)
		CType(Me.ComYorokuPicture34, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture35, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture36, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture37, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture38, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture39, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture40, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture41, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture42, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture43, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture44, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture45, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture46, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture47, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture48, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture49, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture50, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture51, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture52, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture53, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture54, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture55, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture56, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture57, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture58, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture59, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture61, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture62, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ComYorokuPicture34 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture35 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture36 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture37 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture38 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture39 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture40 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture41 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture42 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture43 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture44 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture45 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture46 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture47 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture48 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture49 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture50 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture51 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture52 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture53 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture54 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture55 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture56 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture57 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture58 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture59 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture61 As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuPicture62 As ComControl.ComYorokuPicture
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSetup As ComControl.ComYorokuButton
    Friend WithEvents lblVersion As System.Windows.Forms.Label
	Friend WithEvents ComYorokuPicture5 As ComControl.ComYorokuPicture
End Class
