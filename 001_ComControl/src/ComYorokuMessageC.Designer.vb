<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuMessageC
    Inherits ComYorokuMessage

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

    'メモ: 次のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnNo = New ComControl.ComYorokuButton()
        Me.btnYes = New ComControl.ComYorokuButton()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.SuspendLayout()
        '
        'btnNo
        '
        Me.btnNo.BackColor = System.Drawing.Color.Transparent
        Me.btnNo.CaptionOffsetY = 4
        Me.btnNo.CaptionPosition = Global.ComControl.ComYorokuButton.ECaption.center
        Me.btnNo.ForeColor = System.Drawing.Color.White
        Me.btnNo.HoverImageName = "btn_m_g_not_save_hover"
        Me.btnNo.Location = New System.Drawing.Point(14, 267)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.NormalImageName = "btn_m_g_not_save_nml"
        Me.btnNo.PushedImageName = "btn_m_g_not_save_press"
        Me.btnNo.Size = New System.Drawing.Size(154, 33)
        Me.btnNo.TabIndex = 5
        '
        'btnYes
        '
        Me.btnYes.BackColor = System.Drawing.Color.Transparent
        Me.btnYes.CaptionOffsetY = 4
        Me.btnYes.CaptionPosition = Global.ComControl.ComYorokuButton.ECaption.center
        Me.btnYes.ForeColor = System.Drawing.Color.White
        Me.btnYes.HoverImageName = "btn_m_p_save_hover"
        Me.btnYes.Location = New System.Drawing.Point(363, 267)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.NormalImageName = "btn_m_p_save_nml"
        Me.btnYes.PushedImageName = "btn_m_p_save_press"
        Me.btnYes.Size = New System.Drawing.Size(154, 33)
        Me.btnYes.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.CaptionOffsetY = 4
        Me.btnCancel.CaptionPosition = Global.ComControl.ComYorokuButton.ECaption.center
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_icon_hover"
        Me.btnCancel.Location = New System.Drawing.Point(188, 267)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_icon_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_icon_press"
        Me.btnCancel.Size = New System.Drawing.Size(154, 33)
        Me.btnCancel.TabIndex = 4
        '
        'ComYorokuMessageC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 379)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnYes)
        Me.Name = "ComYorokuMessageC"
        Me.Text = "ComYorokuMessageC"
        Me.Controls.SetChildIndex(Me.btnYes, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnNo, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNo As ComYorokuButton
    Friend WithEvents btnYes As ComYorokuButton
    Friend WithEvents btnCancel As ComYorokuButton
End Class
