<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SelectSensei
    Inherits ComControl.ComYorokuSubForm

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
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New ComControl.ComYorokuButton
        Me.pnlSensei = New System.Windows.Forms.Panel
        Me.pnlCanvas = New System.Windows.Forms.Panel
        Me.chkFilter1 = New ComControl.ComYorokuCheckBox
        Me.chkFilter2 = New ComControl.ComYorokuCheckBox
        Me.pnlBase.SuspendLayout()
        Me.pnlSensei.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlBase.Controls.Add(Me.chkFilter2)
        Me.pnlBase.Controls.Add(Me.chkFilter1)
        Me.pnlBase.Controls.Add(Me.pnlSensei)
        Me.pnlBase.Controls.Add(Me.btnClose)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(753, 477)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(501, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 24)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "管理者"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(323, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 24)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "学級担任"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(179, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 21)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "絞り込み："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.CaptionOffsetY = 4
        Me.btnClose.CaptionPosition = ComControl.ComYorokuButton.ePosition.eLeft
        Me.btnClose.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.HoverImageName = "btn_m_g_close_hover"
        Me.btnClose.Location = New System.Drawing.Point(332, 429)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.NormalImageName = "btn_m_g_close_nml"
        Me.btnClose.PushedImageName = "btn_m_g_close_press"
        Me.btnClose.Size = New System.Drawing.Size(98, 33)
        Me.btnClose.TabIndex = 58
        '
        'pnlSensei
        '
        Me.pnlSensei.AutoScroll = True
        Me.pnlSensei.BackColor = System.Drawing.Color.White
        Me.pnlSensei.Controls.Add(Me.pnlCanvas)
        Me.pnlSensei.Location = New System.Drawing.Point(3, 77)
        Me.pnlSensei.Name = "pnlSensei"
        Me.pnlSensei.Size = New System.Drawing.Size(747, 333)
        Me.pnlSensei.TabIndex = 59
        '
        'pnlCanvas
        '
        Me.pnlCanvas.Location = New System.Drawing.Point(0, 0)
        Me.pnlCanvas.Name = "pnlCanvas"
        Me.pnlCanvas.Size = New System.Drawing.Size(722, 100)
        Me.pnlCanvas.TabIndex = 0
        '
        'chkFilter1
        '
        Me.chkFilter1.BackColor = System.Drawing.Color.Transparent
        Me.chkFilter1.BoxImageName = "ckbox_l"
        Me.chkFilter1.Checked = True
        Me.chkFilter1.Location = New System.Drawing.Point(255, 16)
        Me.chkFilter1.Margin = New System.Windows.Forms.Padding(56, 81, 56, 81)
        Me.chkFilter1.Name = "chkFilter1"
        Me.chkFilter1.Size = New System.Drawing.Size(52, 32)
        Me.chkFilter1.TabIndex = 60
        '
        'chkFilter2
        '
        Me.chkFilter2.BackColor = System.Drawing.Color.Transparent
        Me.chkFilter2.BoxImageName = "ckbox_l"
        Me.chkFilter2.Checked = True
        Me.chkFilter2.Location = New System.Drawing.Point(437, 16)
        Me.chkFilter2.Margin = New System.Windows.Forms.Padding(149, 243, 149, 243)
        Me.chkFilter2.Name = "chkFilter2"
        Me.chkFilter2.Size = New System.Drawing.Size(52, 32)
        Me.chkFilter2.TabIndex = 60
        '
        'F_SelectSensei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 575)
        Me.Name = "F_SelectSensei"
        Me.Text = "先生の選択"
        Me.TitlePosition = ComControl.ComYorokuSubForm.eTitlePosition.eCenter
        Me.TitleString = "先生の選択"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlSensei.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As ComControl.ComYorokuButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlSensei As System.Windows.Forms.Panel
    Friend WithEvents chkFilter1 As ComControl.ComYorokuCheckBox
    Friend WithEvents chkFilter2 As ComControl.ComYorokuCheckBox
    Friend WithEvents pnlCanvas As System.Windows.Forms.Panel
End Class
