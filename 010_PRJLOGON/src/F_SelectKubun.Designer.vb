<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SelectKubun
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
        Me.btnKanri = New ComControl.ComYorokuButton()
        Me.btnTannin = New ComControl.ComYorokuButton()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(80, 70)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(394, 24)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "どちらの権限でログインするか、選択してください。"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKanri
        '
        Me.btnKanri.BackColor = System.Drawing.Color.Transparent
        Me.btnKanri.HoverImageName = "btn_m_p_manager_hover"
        Me.btnKanri.Location = New System.Drawing.Point(59, 124)
        Me.btnKanri.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnKanri.Name = "btnKanri"
        Me.btnKanri.NormalImageName = "btn_m_p_manager_nml"
        Me.btnKanri.PushedImageName = "btn_m_p_manager_press"
        Me.btnKanri.Size = New System.Drawing.Size(182, 33)
        Me.btnKanri.TabIndex = 2
        '
        'btnTannin
        '
        Me.btnTannin.BackColor = System.Drawing.Color.Transparent
        Me.btnTannin.HoverImageName = "btn_m_p_h_teacher_hover"
        Me.btnTannin.Location = New System.Drawing.Point(297, 124)
        Me.btnTannin.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnTannin.Name = "btnTannin"
        Me.btnTannin.NormalImageName = "btn_m_p_h_teacher_nml"
        Me.btnTannin.PushedImageName = "btn_m_p_h_teacher_press"
        Me.btnTannin.Size = New System.Drawing.Size(182, 33)
        Me.btnTannin.TabIndex = 3
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(213, 191)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 4
        '
        'F_SelectKubun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 270)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnTannin)
        Me.Controls.Add(Me.btnKanri)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "F_SelectKubun"
        Me.Text = "権限の選択"
        Me.TitlePosition = 1
        Me.TitleString = "権限の選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnKanri As ComControl.ComYorokuButton
    Friend WithEvents btnTannin As ComControl.ComYorokuButton
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
End Class
