<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_NyuNen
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.pnlNyugakuNen = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbClass = New ComControl.ComYorokuCombobox()
        Me.cmbNyugakuGakunen = New ComControl.ComYorokuCombobox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.btnOK = New ComControl.ComYorokuButton()
        Me.pnlBase.SuspendLayout()
        Me.pnlNyugakuNen.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Panel1)
        Me.pnlBase.Controls.Add(Me.pnlNyugakuNen)
        Me.pnlBase.Controls.Add(Me.lblMessage)
        Me.pnlBase.FillColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(379, 230)
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(11, 8)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(362, 66)
        Me.lblMessage.TabIndex = 74
        Me.lblMessage.Text = "新しく追加する児童の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現在学年、組を選択してください。"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlNyugakuNen
        '
        Me.pnlNyugakuNen.BackColor = System.Drawing.Color.Transparent
        Me.pnlNyugakuNen.Controls.Add(Me.Label1)
        Me.pnlNyugakuNen.Controls.Add(Me.Label27)
        Me.pnlNyugakuNen.Controls.Add(Me.cmbClass)
        Me.pnlNyugakuNen.Controls.Add(Me.cmbNyugakuGakunen)
        Me.pnlNyugakuNen.Location = New System.Drawing.Point(6, 84)
        Me.pnlNyugakuNen.Name = "pnlNyugakuNen"
        Me.pnlNyugakuNen.Size = New System.Drawing.Size(367, 74)
        Me.pnlNyugakuNen.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(200, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 21)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "組"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(21, 30)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 21)
        Me.Label27.TabIndex = 60
        Me.Label27.Text = "学年"
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.Transparent
        Me.cmbClass.DataProperty = "NyugakuGakunen"
        Me.cmbClass.Editable = True
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbClass.Location = New System.Drawing.Point(230, 24)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbClass.MaxLength = 32767
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.SelectedIndex = -1
        Me.cmbClass.SelectedItem = Nothing
        Me.cmbClass.SelectedValue = Nothing
        Me.cmbClass.Size = New System.Drawing.Size(110, 32)
        Me.cmbClass.TabIndex = 6
        Me.cmbClass.TextValue = ""
        Me.cmbClass.色タイプ = 2
        '
        'cmbNyugakuGakunen
        '
        Me.cmbNyugakuGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbNyugakuGakunen.DataProperty = "NyugakuGakunen"
        Me.cmbNyugakuGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbNyugakuGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbNyugakuGakunen.Location = New System.Drawing.Point(71, 24)
        Me.cmbNyugakuGakunen.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbNyugakuGakunen.MaxLength = 32767
        Me.cmbNyugakuGakunen.Name = "cmbNyugakuGakunen"
        Me.cmbNyugakuGakunen.SelectedIndex = -1
        Me.cmbNyugakuGakunen.SelectedItem = Nothing
        Me.cmbNyugakuGakunen.SelectedValue = Nothing
        Me.cmbNyugakuGakunen.Size = New System.Drawing.Size(95, 32)
        Me.cmbNyugakuGakunen.TabIndex = 0
        Me.cmbNyugakuGakunen.TextValue = ""
        Me.cmbNyugakuGakunen.色タイプ = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Location = New System.Drawing.Point(37, 175)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(309, 52)
        Me.Panel1.TabIndex = 75
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(164, 10)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 11
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.HoverImageName = "btn_m_p_ok_hover"
        Me.btnOK.Location = New System.Drawing.Point(9, 10)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.NormalImageName = "btn_m_p_ok_nml"
        Me.btnOK.PushedImageName = "btn_m_p_ok_press"
        Me.btnOK.Size = New System.Drawing.Size(134, 33)
        Me.btnOK.TabIndex = 9
        '
        'F_NyuNen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 328)
        Me.Name = "F_NyuNen"
        Me.Text = "児童の追加"
        Me.TitlePosition = ComControl.DisplayPosition.middle
        Me.TitleString = "児童の追加"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlNyugakuNen.ResumeLayout(False)
        Me.pnlNyugakuNen.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents pnlNyugakuNen As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbNyugakuGakunen As ComControl.ComYorokuCombobox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
    Friend WithEvents btnOK As ComControl.ComYorokuButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbClass As ComControl.ComYorokuCombobox
End Class
