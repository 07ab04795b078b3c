<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuMessage
    Inherits ComYorokuSubFormBase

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
        Me.lblSubMessage = New System.Windows.Forms.Label()
        Me.lblRedMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(27, 69)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(67, 24)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Label1"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSubMessage
        '
        Me.lblSubMessage.AutoSize = True
        Me.lblSubMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblSubMessage.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSubMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblSubMessage.Location = New System.Drawing.Point(27, 111)
        Me.lblSubMessage.Name = "lblSubMessage"
        Me.lblSubMessage.Size = New System.Drawing.Size(0, 20)
        Me.lblSubMessage.TabIndex = 0
        Me.lblSubMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRedMessage
        '
        Me.lblRedMessage.AutoSize = True
        Me.lblRedMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblRedMessage.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRedMessage.ForeColor = System.Drawing.Color.Red
        Me.lblRedMessage.Location = New System.Drawing.Point(76, 147)
        Me.lblRedMessage.Name = "lblRedMessage"
        Me.lblRedMessage.Size = New System.Drawing.Size(0, 20)
        Me.lblRedMessage.TabIndex = 0
        Me.lblRedMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComYorokuMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(406, 379)
        Me.Controls.Add(Me.lblRedMessage)
        Me.Controls.Add(Me.lblSubMessage)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "ComYorokuMessage"
        Me.Text = "ComYorokuMessage"
        Me.TitlePosition = 1
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Protected WithEvents lblSubMessage As System.Windows.Forms.Label
    Protected WithEvents lblRedMessage As System.Windows.Forms.Label
End Class
