<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuFormB
    Inherits ComYorokuForm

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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.picIcon = New ComControl.ComYorokuPicture()
        Me.picTitleBar = New ComControl.ComYorokuPicture()
        Me.ComYorokuPicture1 = New ComControl.ComYorokuPicture()
        Me.btnLogout = New ComControl.ComYorokuButton()
        Me.btnExit = New ComYorokuButton()
        Me.lblNendoValue = New System.Windows.Forms.Label()
        Me.lblNendo = New System.Windows.Forms.Label()
        Me.picTannin = New ComControl.ComYorokuPicture()
        Me.picKanri = New ComControl.ComYorokuPicture()
        Me.lblSenseiName = New System.Windows.Forms.Label()
        Me.lblSensei = New System.Windows.Forms.Label()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.btnSave = New ComControl.ComYorokuButton()
        Me.btnReturn = New ComControl.ComYorokuButton()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitleBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTannin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKanri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("メイリオ", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(59, 7)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(112, 41)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "Label1"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picIcon
        '
        Me.picIcon.BackColor = System.Drawing.Color.Transparent
        Me.picIcon.FontSize = 9.0!
        Me.picIcon.ImageName = "icon_improve_48"
        Me.picIcon.Location = New System.Drawing.Point(10, 3)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(48, 48)
        Me.picIcon.TabIndex = 4
        Me.picIcon.TabStop = False
        '
        'picTitleBar
        '
        Me.picTitleBar.BackColor = System.Drawing.Color.Transparent
        Me.picTitleBar.FontSize = 9.0!
        Me.picTitleBar.ImageName = "bkg_hdr_01"
        Me.picTitleBar.Location = New System.Drawing.Point(0, 0)
        Me.picTitleBar.Name = "picTitleBar"
        Me.picTitleBar.Size = New System.Drawing.Size(564, 64)
        Me.picTitleBar.TabIndex = 2
        Me.picTitleBar.TabStop = False
        '
        'ComYorokuPicture1
        '
        Me.ComYorokuPicture1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ComYorokuPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture1.FontSize = 9.0!
        Me.ComYorokuPicture1.ImageName = "bkg_main"
        Me.ComYorokuPicture1.Location = New System.Drawing.Point(0, 0)
        Me.ComYorokuPicture1.Name = "ComYorokuPicture1"
        Me.ComYorokuPicture1.Size = New System.Drawing.Size(1140, 693)
        Me.ComYorokuPicture1.TabIndex = 3
        Me.ComYorokuPicture1.TabStop = False
        Me.ComYorokuPicture1.タイル貼り = True
        '
        'btnLogout
        '
        Me.btnLogout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogout.BackColor = System.Drawing.Color.Transparent
        Me.btnLogout.CaptionOffsetY = 4
        Me.btnLogout.CaptionPosition = -1
        Me.btnLogout.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLogout.ForeColor = System.Drawing.Color.White
        Me.btnLogout.HoverImageName = "btn_m_p_logout_hover"
        Me.btnLogout.Location = New System.Drawing.Point(1001, 12)
        Me.btnLogout.Margin = New System.Windows.Forms.Padding(6)
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.NormalImageName = "btn_m_p_logout_nml"
        Me.btnLogout.PushedImageName = "btn_m_p_logout_press"
        Me.btnLogout.Size = New System.Drawing.Size(122, 33)
        Me.btnLogout.TabIndex = 200
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.HoverImageName = "btn_m_g_shutdown_hover"
        Me.btnExit.Location = New System.Drawing.Point(851, 12)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.NormalImageName = "btn_m_g_shutdown_nml"
        Me.btnExit.PushedImageName = "btn_m_g_shutdown_press"
        Me.btnExit.Size = New System.Drawing.Size(272, 33)
        Me.btnExit.TabIndex = 201
        Me.btnExit.TabStop = False
        Me.btnExit.Visible = False
        '
        'lblNendoValue
        '
        Me.lblNendoValue.AutoSize = True
        Me.lblNendoValue.BackColor = System.Drawing.Color.Transparent
        Me.lblNendoValue.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendoValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblNendoValue.Location = New System.Drawing.Point(566, 15)
        Me.lblNendoValue.Name = "lblNendoValue"
        Me.lblNendoValue.Size = New System.Drawing.Size(69, 30)
        Me.lblNendoValue.TabIndex = 202
        Me.lblNendoValue.Text = "9999"
        '
        'lblNendo
        '
        Me.lblNendo.AutoSize = True
        Me.lblNendo.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblNendo.Location = New System.Drawing.Point(632, 20)
        Me.lblNendo.Name = "lblNendo"
        Me.lblNendo.Size = New System.Drawing.Size(38, 21)
        Me.lblNendo.TabIndex = 202
        Me.lblNendo.Text = "年度"
        '
        'picTannin
        '
        Me.picTannin.BackColor = System.Drawing.Color.Transparent
        Me.picTannin.FontSize = 9.0!
        Me.picTannin.ImageName = "icon_hdr_class_teacher"
        Me.picTannin.Location = New System.Drawing.Point(681, 19)
        Me.picTannin.Name = "picTannin"
        Me.picTannin.Size = New System.Drawing.Size(50, 20)
        Me.picTannin.TabIndex = 203
        Me.picTannin.TabStop = False
        Me.picTannin.Visible = False
        Me.picTannin.イメージ表示 = False
        '
        'picKanri
        '
        Me.picKanri.BackColor = System.Drawing.Color.Transparent
        Me.picKanri.FontSize = 9.0!
        Me.picKanri.ImageName = "icon_hdr_admin"
        Me.picKanri.Location = New System.Drawing.Point(734, 19)
        Me.picKanri.Name = "picKanri"
        Me.picKanri.Size = New System.Drawing.Size(50, 20)
        Me.picKanri.TabIndex = 204
        Me.picKanri.TabStop = False
        Me.picKanri.Visible = False
        Me.picKanri.イメージ表示 = False
        '
        'lblSenseiName
        '
        Me.lblSenseiName.AutoSize = True
        Me.lblSenseiName.BackColor = System.Drawing.Color.Transparent
        Me.lblSenseiName.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSenseiName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblSenseiName.Location = New System.Drawing.Point(790, 15)
        Me.lblSenseiName.Name = "lblSenseiName"
        Me.lblSenseiName.Size = New System.Drawing.Size(69, 30)
        Me.lblSenseiName.TabIndex = 202
        Me.lblSenseiName.Text = "9999"
        Me.lblSenseiName.Visible = False
        '
        'lblSensei
        '
        Me.lblSensei.AutoSize = True
        Me.lblSensei.BackColor = System.Drawing.Color.Transparent
        Me.lblSensei.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.lblSensei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(98, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblSensei.Location = New System.Drawing.Point(791, 85)
        Me.lblSensei.Name = "lblSensei"
        Me.lblSensei.Size = New System.Drawing.Size(38, 21)
        Me.lblSensei.TabIndex = 202
        Me.lblSensei.Text = "先生"
        Me.lblSensei.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.CaptionOffsetY = 4
        Me.btnCancel.CaptionPosition = -1
        Me.btnCancel.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(853, 12)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 205
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.CaptionOffsetY = 4
        Me.btnSave.CaptionPosition = -1
        Me.btnSave.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.HoverImageName = "btn_m_p_save_back_hover"
        Me.btnSave.Location = New System.Drawing.Point(985, 12)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.NormalImageName = "btn_m_p_save_back_nml"
        Me.btnSave.PushedImageName = "btn_m_p_save_back_press"
        Me.btnSave.Size = New System.Drawing.Size(140, 33)
        Me.btnSave.TabIndex = 206
        '
        'btnReturn
        '
        Me.btnReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReturn.BackColor = System.Drawing.Color.Transparent
        Me.btnReturn.HoverImageName = "btn_m_p_back_menu_hover"
        Me.btnReturn.Location = New System.Drawing.Point(975, 12)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.NormalImageName = "btn_m_p_back_menu_nml"
        Me.btnReturn.PushedImageName = "btn_m_p_back_menu_press"
        Me.btnReturn.Size = New System.Drawing.Size(150, 33)
        Me.btnReturn.TabIndex = 207
        '
        'ComYorokuFormB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGreen
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.picKanri)
        Me.Controls.Add(Me.picTannin)
        Me.Controls.Add(Me.lblSensei)
        Me.Controls.Add(Me.lblNendo)
        Me.Controls.Add(Me.lblSenseiName)
        Me.Controls.Add(Me.lblNendoValue)
        Me.Controls.Add(Me.btnLogout)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.picTitleBar)
        Me.Controls.Add(Me.ComYorokuPicture1)
        Me.Name = "ComYorokuFormB"
        Me.Text = "ComYorokuFormA"
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitleBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTannin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKanri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picTitleBar As ComYorokuPicture
    Friend WithEvents ComYorokuPicture1 As ComYorokuPicture
    Friend WithEvents picIcon As ComYorokuPicture
    Friend WithEvents btnLogout As ComYorokuButton
    Friend WithEvents btnExit As ComYorokuButton
    Friend WithEvents lblNendoValue As System.Windows.Forms.Label
    Friend WithEvents lblNendo As System.Windows.Forms.Label
    Friend WithEvents picTannin As ComYorokuPicture
    Friend WithEvents picKanri As ComYorokuPicture
    Friend WithEvents lblSenseiName As System.Windows.Forms.Label
    Friend WithEvents lblSensei As System.Windows.Forms.Label
    Friend WithEvents btnCancel As ComYorokuButton
    Friend WithEvents btnSave As ComYorokuButton
    Friend WithEvents btnReturn As ComYorokuButton
    Protected WithEvents lblTitle As Windows.Forms.Label
End Class
