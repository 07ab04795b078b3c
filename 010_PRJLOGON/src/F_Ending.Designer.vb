<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Ending
    Inherits System.Windows.Forms.Form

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
        Me.ComYorokuPicture1 = New ComControl.ComYorokuPicture()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComYorokuPicture1
        '
        Me.ComYorokuPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture1.FontSize = 9.0!
        Me.ComYorokuPicture1.ImageName = "終了画面"
        Me.ComYorokuPicture1.Location = New System.Drawing.Point(0, 0)
        Me.ComYorokuPicture1.Name = "ComYorokuPicture1"
        Me.ComYorokuPicture1.Size = New System.Drawing.Size(340, 151)
        Me.ComYorokuPicture1.TabIndex = 0
        Me.ComYorokuPicture1.TabStop = False
        '
        'F_Ending
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(340, 151)
        Me.Controls.Add(Me.ComYorokuPicture1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "F_Ending"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F_Startup"
        Me.TransparencyKey = System.Drawing.Color.DarkGray
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComYorokuPicture1 As ComControl.ComYorokuPicture
End Class
