<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DeleteJido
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblNendo = New System.Windows.Forms.Label()
        Me.cmbNendo = New ComControl.ComYorokuCombobox()
        Me.lblGakunen = New System.Windows.Forms.Label()
        Me.cmbGakunen = New ComControl.ComYorokuCombobox()
        Me.lblKumi = New System.Windows.Forms.Label()
        Me.cmbKumi = New ComControl.ComYorokuCombobox()
        Me.lstJido = New System.Windows.Forms.CheckedListBox()
        Me.btnDelete = New ComControl.ComYorokuButton()
        Me.btnClose = New ComControl.ComYorokuButton()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(30, 66)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(560, 46)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "年度・学年・組を選び、削除する児童にチェックを付けてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※指導要録データ含め、システム上から完全に削除します。"
        '
        'lblNendo
        '
        Me.lblNendo.AutoSize = True
        Me.lblNendo.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblNendo.Location = New System.Drawing.Point(30, 124)
        Me.lblNendo.Name = "lblNendo"
        Me.lblNendo.Size = New System.Drawing.Size(42, 21)
        Me.lblNendo.TabIndex = 1
        Me.lblNendo.Text = "年度"
        '
        'cmbNendo
        '
        Me.cmbNendo.BackColor = System.Drawing.Color.Transparent
        Me.cmbNendo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbNendo.Location = New System.Drawing.Point(76, 119)
        Me.cmbNendo.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbNendo.MaxLength = 32767
        Me.cmbNendo.Name = "cmbNendo"
        Me.cmbNendo.SelectedIndex = -1
        Me.cmbNendo.SelectedItem = Nothing
        Me.cmbNendo.SelectedValue = Nothing
        Me.cmbNendo.Size = New System.Drawing.Size(120, 30)
        Me.cmbNendo.TabIndex = 2
        Me.cmbNendo.TextValue = ""
        Me.cmbNendo.色タイプ = CType(2, Short)
        '
        'lblGakunen
        '
        Me.lblGakunen.AutoSize = True
        Me.lblGakunen.BackColor = System.Drawing.Color.Transparent
        Me.lblGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblGakunen.Location = New System.Drawing.Point(214, 124)
        Me.lblGakunen.Name = "lblGakunen"
        Me.lblGakunen.Size = New System.Drawing.Size(42, 21)
        Me.lblGakunen.TabIndex = 3
        Me.lblGakunen.Text = "学年"
        '
        'cmbGakunen
        '
        Me.cmbGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbGakunen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbGakunen.Location = New System.Drawing.Point(260, 119)
        Me.cmbGakunen.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbGakunen.MaxLength = 32767
        Me.cmbGakunen.Name = "cmbGakunen"
        Me.cmbGakunen.SelectedIndex = -1
        Me.cmbGakunen.SelectedItem = Nothing
        Me.cmbGakunen.SelectedValue = Nothing
        Me.cmbGakunen.Size = New System.Drawing.Size(110, 30)
        Me.cmbGakunen.TabIndex = 4
        Me.cmbGakunen.TextValue = ""
        Me.cmbGakunen.色タイプ = CType(2, Short)
        '
        'lblKumi
        '
        Me.lblKumi.AutoSize = True
        Me.lblKumi.BackColor = System.Drawing.Color.Transparent
        Me.lblKumi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblKumi.Location = New System.Drawing.Point(388, 124)
        Me.lblKumi.Name = "lblKumi"
        Me.lblKumi.Size = New System.Drawing.Size(26, 21)
        Me.lblKumi.TabIndex = 5
        Me.lblKumi.Text = "組"
        '
        'cmbKumi
        '
        Me.cmbKumi.BackColor = System.Drawing.Color.Transparent
        Me.cmbKumi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.cmbKumi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbKumi.Location = New System.Drawing.Point(418, 119)
        Me.cmbKumi.Margin = New System.Windows.Forms.Padding(5)
        Me.cmbKumi.MaxLength = 32767
        Me.cmbKumi.Name = "cmbKumi"
        Me.cmbKumi.SelectedIndex = -1
        Me.cmbKumi.SelectedItem = Nothing
        Me.cmbKumi.SelectedValue = Nothing
        Me.cmbKumi.Size = New System.Drawing.Size(110, 30)
        Me.cmbKumi.TabIndex = 6
        Me.cmbKumi.TextValue = ""
        Me.cmbKumi.色タイプ = CType(2, Short)
        '
        'lstJido
        '
        Me.lstJido.CheckOnClick = True
        Me.lstJido.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstJido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lstJido.IntegralHeight = False
        Me.lstJido.Location = New System.Drawing.Point(30, 164)
        Me.lstJido.Name = "lstJido"
        Me.lstJido.Size = New System.Drawing.Size(560, 260)
        Me.lstJido.TabIndex = 7
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.HoverImageName = "btn_m_p_delete_hover"
        Me.btnDelete.Location = New System.Drawing.Point(160, 442)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.NormalImageName = "btn_m_p_delete_nml"
        Me.btnDelete.PushedImageName = "btn_m_p_delete_press"
        Me.btnDelete.Size = New System.Drawing.Size(150, 33)
        Me.btnDelete.TabIndex = 8
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.HoverImageName = "btn_m_g_close_hover"
        Me.btnClose.Location = New System.Drawing.Point(340, 442)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.NormalImageName = "btn_m_g_close_nml"
        Me.btnClose.PushedImageName = "btn_m_g_close_press"
        Me.btnClose.Size = New System.Drawing.Size(98, 33)
        Me.btnClose.TabIndex = 9
        '
        'F_DeleteJido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 500)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lstJido)
        Me.Controls.Add(Me.cmbKumi)
        Me.Controls.Add(Me.lblKumi)
        Me.Controls.Add(Me.cmbGakunen)
        Me.Controls.Add(Me.lblGakunen)
        Me.Controls.Add(Me.cmbNendo)
        Me.Controls.Add(Me.lblNendo)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "F_DeleteJido"
        Me.Text = "児童データの一括削除"
        Me.TitlePosition = 1
        Me.TitleString = "児童データの一括削除"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblNendo As System.Windows.Forms.Label
    Friend WithEvents cmbNendo As ComControl.ComYorokuCombobox
    Friend WithEvents lblGakunen As System.Windows.Forms.Label
    Friend WithEvents cmbGakunen As ComControl.ComYorokuCombobox
    Friend WithEvents lblKumi As System.Windows.Forms.Label
    Friend WithEvents cmbKumi As ComControl.ComYorokuCombobox
    Friend WithEvents lstJido As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnDelete As ComControl.ComYorokuButton
    Friend WithEvents btnClose As ComControl.ComYorokuButton
End Class
