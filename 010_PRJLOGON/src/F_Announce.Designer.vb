<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Announce
    Inherits ComControl.ComYorokuSubFormBase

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
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkAnnounce = New ComControl.ComYorokuCheckBox()
        Me.btnUp = New ComControl.ComYorokuButton()
        Me.btnClose = New ComControl.ComYorokuButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(14, 16)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(532, 24)
        Me.lblVersion.TabIndex = 53
        Me.lblVersion.Text = "{0}の最新バージョン【{1}】が公開されています。"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(14, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(282, 24)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "ダウンロードページに移動しますか？"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.chkAnnounce)
        Me.Panel1.Controls.Add(Me.btnUp)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Location = New System.Drawing.Point(24, 68)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(589, 229)
        Me.Panel1.TabIndex = 55
        '
        'chkAnnounce
        '
        Me.chkAnnounce.BackColor = System.Drawing.Color.Transparent
        Me.chkAnnounce.BoxImageName = "ckbox_s"
        Me.chkAnnounce.DataProperty = "Foreigner"
        Me.chkAnnounce.Location = New System.Drawing.Point(12, 104)
        Me.chkAnnounce.Margin = New System.Windows.Forms.Padding(0)
        Me.chkAnnounce.Name = "chkAnnounce"
        Me.chkAnnounce.Size = New System.Drawing.Size(32, 20)
        Me.chkAnnounce.TabIndex = 57
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.CaptionOffsetY = 4
        Me.btnUp.CaptionPosition = -1
        Me.btnUp.ForeColor = System.Drawing.Color.White
        Me.btnUp.HoverImageName = "btn_m_p_ok_hover"
        Me.btnUp.Location = New System.Drawing.Point(138, 167)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.NormalImageName = "btn_m_p_ok_nml"
        Me.btnUp.PushedImageName = "btn_m_p_ok_press"
        Me.btnUp.Size = New System.Drawing.Size(134, 33)
        Me.btnUp.TabIndex = 56
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.CaptionOffsetY = 4
        Me.btnClose.CaptionPosition = -1
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.HoverImageName = "btn_m_g_camcel_hover"
        Me.btnClose.Location = New System.Drawing.Point(316, 167)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnClose.PushedImageName = "btn_m_g_camcel_press"
        Me.btnClose.Size = New System.Drawing.Size(120, 33)
        Me.btnClose.TabIndex = 56
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(47, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(282, 24)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "今後、このメッセージを表示しない。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'F_Announce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 319)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "F_Announce"
        Me.Text = "バージョンアップのお知らせ"
        Me.TitlePosition = ComControl.ComYorokuTitleStringAlign.CenterLeft
        Me.TitleString = "バージョンアップのお知らせ"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As ComControl.ComYorokuButton
    Friend WithEvents chkAnnounce As ComControl.ComYorokuCheckBox
    Friend WithEvents btnUp As ComControl.ComYorokuButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
