<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuMessageB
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
        Me.btnYes = New ComControl.ComYorokuButton()
        Me.btnNo = New ComControl.ComYorokuButton()
        Me.SuspendLayout()
        '
        'btnYes
        '
        Me.btnYes.BackColor = System.Drawing.Color.Transparent
        Me.btnYes.CaptionOffsetY = 4
        Me.btnYes.CaptionPosition = Global.ComControl.ComYorokuButton.ECaption.center
        Me.btnYes.ForeColor = System.Drawing.Color.White
        Me.btnYes.HoverImageName = "btn_m_p_ok_hover"
        Me.btnYes.Location = New System.Drawing.Point(57, 250)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.NormalImageName = "btn_m_p_ok_nml"
        Me.btnYes.PushedImageName = "btn_m_p_ok_press"
        Me.btnYes.Size = New System.Drawing.Size(120, 33)
        Me.btnYes.TabIndex = 2
        '
        'btnNo
        '
        Me.btnNo.BackColor = System.Drawing.Color.Transparent
        Me.btnNo.CaptionOffsetY = 4
        Me.btnNo.CaptionPosition = Global.ComControl.ComYorokuButton.ECaption.center
        Me.btnNo.ForeColor = System.Drawing.Color.White
        Me.btnNo.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnNo.Location = New System.Drawing.Point(217, 250)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnNo.PushedImageName = "btn_m_g_cancel_press"
        Me.btnNo.Size = New System.Drawing.Size(120, 33)
        Me.btnNo.TabIndex = 3
        '
        'ComYorokuMessageB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 379)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.btnYes)
        Me.Name = "ComYorokuMessageB"
        Me.Text = "ComYorokuMessageB"
        Me.Controls.SetChildIndex(Me.lblSubMessage, 0)
        Me.Controls.SetChildIndex(Me.btnYes, 0)
        Me.Controls.SetChildIndex(Me.btnNo, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnYes As ComYorokuButton
    Friend WithEvents btnNo As ComYorokuButton
End Class
