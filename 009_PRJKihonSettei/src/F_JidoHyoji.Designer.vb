<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_JidoHyoji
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
        Me.btnSave = New ComControl.ComYorokuButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkTensyutsuOff = New ComControl.ComYorokuCheckBox()
        Me.chkTensyutsuOn = New ComControl.ComYorokuCheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkSotsugyoOff = New ComControl.ComYorokuCheckBox()
        Me.chkSotsugyoOn = New ComControl.ComYorokuCheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Panel2)
        Me.pnlBase.Controls.Add(Me.Panel1)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.FillColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(571, 218)
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.CaptionOffsetY = 4
        Me.btnCancel.CaptionPosition = CType(-1, Short)
        Me.btnCancel.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(308, 11)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.CaptionOffsetY = 4
        Me.btnSave.CaptionPosition = CType(-1, Short)
        Me.btnSave.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.HoverImageName = "btn_m_p_save_back_hover"
        Me.btnSave.Location = New System.Drawing.Point(447, 11)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.NormalImageName = "btn_m_p_save_back_nml"
        Me.btnSave.PushedImageName = "btn_m_p_save_back_press"
        Me.btnSave.Size = New System.Drawing.Size(140, 33)
        Me.btnSave.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(87, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(332, 21)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "転出生・卒業生児童の表示・非表示を設定します。"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkTensyutsuOff)
        Me.Panel1.Controls.Add(Me.chkTensyutsuOn)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Location = New System.Drawing.Point(91, 65)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(391, 65)
        Me.Panel1.TabIndex = 71
        '
        'chkTensyutsuOff
        '
        Me.chkTensyutsuOff.BackColor = System.Drawing.Color.Transparent
        Me.chkTensyutsuOff.BoxImageName = "radio_btn"
        Me.chkTensyutsuOff.Location = New System.Drawing.Point(225, 20)
        Me.chkTensyutsuOff.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkTensyutsuOff.Name = "chkTensyutsuOff"
        Me.chkTensyutsuOff.RadioButton = True
        Me.chkTensyutsuOff.Size = New System.Drawing.Size(26, 26)
        Me.chkTensyutsuOff.TabIndex = 89
        '
        'chkTensyutsuOn
        '
        Me.chkTensyutsuOn.BackColor = System.Drawing.Color.Transparent
        Me.chkTensyutsuOn.BoxImageName = "radio_btn"
        Me.chkTensyutsuOn.Checked = True
        Me.chkTensyutsuOn.Location = New System.Drawing.Point(113, 20)
        Me.chkTensyutsuOn.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkTensyutsuOn.Name = "chkTensyutsuOn"
        Me.chkTensyutsuOn.RadioButton = True
        Me.chkTensyutsuOn.Size = New System.Drawing.Size(26, 26)
        Me.chkTensyutsuOn.TabIndex = 88
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(35, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 24)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "転出生"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(254, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(90, 24)
        Me.Label38.TabIndex = 68
        Me.Label38.Text = "表示しない"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(139, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(74, 24)
        Me.Label39.TabIndex = 66
        Me.Label39.Text = "表示する"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkSotsugyoOff)
        Me.Panel2.Controls.Add(Me.chkSotsugyoOn)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Location = New System.Drawing.Point(91, 138)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(391, 65)
        Me.Panel2.TabIndex = 72
        '
        'chkSotsugyoOff
        '
        Me.chkSotsugyoOff.BackColor = System.Drawing.Color.Transparent
        Me.chkSotsugyoOff.BoxImageName = "radio_btn"
        Me.chkSotsugyoOff.Checked = True
        Me.chkSotsugyoOff.Location = New System.Drawing.Point(225, 20)
        Me.chkSotsugyoOff.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkSotsugyoOff.Name = "chkSotsugyoOff"
        Me.chkSotsugyoOff.RadioButton = True
        Me.chkSotsugyoOff.Size = New System.Drawing.Size(26, 26)
        Me.chkSotsugyoOff.TabIndex = 90
        '
        'chkSotsugyoOn
        '
        Me.chkSotsugyoOn.BackColor = System.Drawing.Color.Transparent
        Me.chkSotsugyoOn.BoxImageName = "radio_btn"
        Me.chkSotsugyoOn.Location = New System.Drawing.Point(113, 20)
        Me.chkSotsugyoOn.Margin = New System.Windows.Forms.Padding(8, 9, 8, 9)
        Me.chkSotsugyoOn.Name = "chkSotsugyoOn"
        Me.chkSotsugyoOn.RadioButton = True
        Me.chkSotsugyoOn.Size = New System.Drawing.Size(26, 26)
        Me.chkSotsugyoOn.TabIndex = 89
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(35, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 24)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "卒業生"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(254, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 24)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "表示しない"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(139, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 24)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "表示する"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(87, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(388, 21)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "※非表示に設定するとシステム上で表示されなくなります。"
        '
        'F_JidoHyoji
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 316)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "F_JidoHyoji"
        Me.Text = "児童の表示設定"
        Me.TitleString = "児童の表示設定"
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnSave, 0)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
    Friend WithEvents btnSave As ComControl.ComYorokuButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkTensyutsuOn As ComControl.ComYorokuCheckBox
    Friend WithEvents chkTensyutsuOff As ComControl.ComYorokuCheckBox
    Friend WithEvents chkSotsugyoOn As ComControl.ComYorokuCheckBox
    Friend WithEvents chkSotsugyoOff As ComControl.ComYorokuCheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
