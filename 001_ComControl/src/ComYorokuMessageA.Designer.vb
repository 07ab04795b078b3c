<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuMessageA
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New ComControl.ComYorokuButton()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.CaptionOffsetY = 4
        Me.btnOK.CaptionPosition = -1
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.HoverImageName = "btn_m_g_close_hover"
        Me.btnOK.Location = New System.Drawing.Point(124, 278)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.NormalImageName = "btn_m_g_close_nml"
        Me.btnOK.PushedImageName = "btn_m_g_close_press"
        Me.btnOK.Size = New System.Drawing.Size(98, 33)
        Me.btnOK.TabIndex = 1
        '
        'ComYorokuMessageA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 379)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "ComYorokuMessageA"
        Me.Text = "ComYorokuMessageA"
        Me.Controls.SetChildIndex(Me.lblSubMessage, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As ComYorokuButton
End Class
