<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuFormJA
    Inherits ComControl.ComYorokuFormJ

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
        Me.pnlBase = New ComControl.ComYorokuPanel()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBase.BackColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(30, 83)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1081, 578)
        Me.pnlBase.TabIndex = 16
        '
        'ComYorokuFormJA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ComYorokuFormJA"
        Me.Text = "ComYorokuFormJA"
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents pnlBase As ComControl.ComYorokuPanel
End Class
