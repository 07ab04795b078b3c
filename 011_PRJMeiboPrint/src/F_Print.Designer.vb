<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Print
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.btnMeibo = New ComControl.ComYorokuButton()
        Me.btnLine9 = New ComControl.ComYorokuButton()
        Me.btnLine1 = New ComControl.ComYorokuButton()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.lblMessage)
        Me.pnlBase.Controls.Add(Me.btnLine1)
        Me.pnlBase.Controls.Add(Me.btnLine9)
        Me.pnlBase.Controls.Add(Me.btnMeibo)
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.FillColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(422, 309)
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(154, 263)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2184, 4374, 2184, 4374)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 4
        '
        'btnMeibo
        '
        Me.btnMeibo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMeibo.BackColor = System.Drawing.Color.Transparent
        Me.btnMeibo.HoverImageName = "btn_b_export_list_hover"
        Me.btnMeibo.Location = New System.Drawing.Point(62, 11)
        Me.btnMeibo.Margin = New System.Windows.Forms.Padding(5824, 13122, 5824, 13122)
        Me.btnMeibo.Name = "btnMeibo"
        Me.btnMeibo.NormalImageName = "btn_b_export_list_nml"
        Me.btnMeibo.PushedImageName = "btn_b_export_list_press"
        Me.btnMeibo.Size = New System.Drawing.Size(302, 33)
        Me.btnMeibo.TabIndex = 1
        '
        'btnLine9
        '
        Me.btnLine9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLine9.BackColor = System.Drawing.Color.Transparent
        Me.btnLine9.HoverImageName = "btn_b_export_line9_hover"
        Me.btnLine9.Location = New System.Drawing.Point(62, 99)
        Me.btnLine9.Margin = New System.Windows.Forms.Padding(15531, 39366, 15531, 39366)
        Me.btnLine9.Name = "btnLine9"
        Me.btnLine9.NormalImageName = "btn_b_export_line9_nml"
        Me.btnLine9.PushedImageName = "btn_b_export_line9_press"
        Me.btnLine9.Size = New System.Drawing.Size(302, 33)
        Me.btnLine9.TabIndex = 2
        '
        'btnLine1
        '
        Me.btnLine1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLine1.BackColor = System.Drawing.Color.Transparent
        Me.btnLine1.HoverImageName = "btn_b_export_line1_hover"
        Me.btnLine1.Location = New System.Drawing.Point(62, 183)
        Me.btnLine1.Margin = New System.Windows.Forms.Padding(41416, 118098, 41416, 118098)
        Me.btnLine1.Name = "btnLine1"
        Me.btnLine1.NormalImageName = "btn_b_export_line1_nml"
        Me.btnLine1.PushedImageName = "btn_b_export_line1_press"
        Me.btnLine1.Size = New System.Drawing.Size(302, 33)
        Me.btnLine1.TabIndex = 3
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(29, 47)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(378, 24)
        Me.lblMessage.TabIndex = 82
        Me.lblMessage.Text = "全児童の情報が表示された一覧表形式の名簿です。"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(389, 24)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "児童名のみが表示された横9列のテンプレートです。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(20, 219)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(389, 24)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "児童名のみが表示された横1列のテンプレートです。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'F_Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 407)
        Me.Name = "F_Print"
        Me.Text = "印刷オプション"
        Me.TitlePosition = ComControl.ComYorokuSubForm.emTitlePosition.Left
        Me.TitleString = "印刷オプション"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
    Friend WithEvents btnLine1 As ComControl.ComYorokuButton
    Friend WithEvents btnLine9 As ComControl.ComYorokuButton
    Friend WithEvents btnMeibo As ComControl.ComYorokuButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label

End Class
