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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkSelect = New ComControl.ComYorokuCheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAll = New ComControl.ComYorokuCheckBox()
        Me.chkKojin = New ComControl.ComYorokuCheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.btnOK = New ComControl.ComYorokuButton()
        Me.pnlBase.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.Controls.Add(Me.btnOK)
        Me.pnlBase.Controls.Add(Me.Panel1)
        Me.pnlBase.Controls.Add(Me.lblMessage)
        Me.pnlBase.FillColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(600, 183)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel1.Controls.Add(Me.chkSelect)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chkAll)
        Me.Panel1.Controls.Add(Me.chkKojin)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Location = New System.Drawing.Point(10, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(583, 65)
        Me.Panel1.TabIndex = 1
        '
        'chkSelect
        '
        Me.chkSelect.BackColor = System.Drawing.Color.Transparent
        Me.chkSelect.BoxImageName = "radio_btn"
        Me.chkSelect.Location = New System.Drawing.Point(435, 20)
        Me.chkSelect.Margin = New System.Windows.Forms.Padding(15, 19, 15, 19)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.RadioButton = True
        Me.chkSelect.Size = New System.Drawing.Size(26, 26)
        Me.chkSelect.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(467, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 24)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "児童を選択"
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.BoxImageName = "radio_btn"
        Me.chkAll.Location = New System.Drawing.Point(205, 20)
        Me.chkAll.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.RadioButton = True
        Me.chkAll.Size = New System.Drawing.Size(26, 26)
        Me.chkAll.TabIndex = 3
        '
        'chkKojin
        '
        Me.chkKojin.BackColor = System.Drawing.Color.Transparent
        Me.chkKojin.BoxImageName = "radio_btn"
        Me.chkKojin.Checked = True
        Me.chkKojin.Location = New System.Drawing.Point(22, 20)
        Me.chkKojin.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkKojin.Name = "chkKojin"
        Me.chkKojin.RadioButton = True
        Me.chkKojin.Size = New System.Drawing.Size(26, 26)
        Me.chkKojin.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(234, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(186, 24)
        Me.Label38.TabIndex = 68
        Me.Label38.Text = "表示範囲内の全ての児童"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(48, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(138, 24)
        Me.Label39.TabIndex = 66
        Me.Label39.Text = "現在表示中の児童"
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(170, 10)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(233, 24)
        Me.lblMessage.TabIndex = 74
        Me.lblMessage.Text = "{0}範囲を選択してください。"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(335, 136)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 77
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.HoverImageName = "btn_m_p_ok_hover"
        Me.btnOK.Location = New System.Drawing.Point(171, 136)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.NormalImageName = "btn_m_p_ok_nml"
        Me.btnOK.PushedImageName = "btn_m_p_ok_press"
        Me.btnOK.Size = New System.Drawing.Size(134, 33)
        Me.btnOK.TabIndex = 76
        '
        'F_Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 281)
        Me.Name = "F_Print"
        Me.Text = "{0}の設定"
        Me.TitlePosition = 1
        Me.TitleString = "{0}の設定"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkSelect As ComControl.ComYorokuCheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAll As ComControl.ComYorokuCheckBox
    Friend WithEvents chkKojin As ComControl.ComYorokuCheckBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
    Friend WithEvents btnOK As ComControl.ComYorokuButton

End Class
