<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuFormA
    Inherits ComYorokuFormB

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
        Me.ComYorokuPicture4 = New ComControl.ComYorokuPicture()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComYorokuPicture4
        '
        Me.ComYorokuPicture4.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture4.FontSize = 9.0!
        Me.ComYorokuPicture4.ImageName = "bkg_plate_green_1"
        Me.ComYorokuPicture4.Location = New System.Drawing.Point(142, 67)
        Me.ComYorokuPicture4.Name = "ComYorokuPicture4"
        Me.ComYorokuPicture4.Size = New System.Drawing.Size(860, 598)
        Me.ComYorokuPicture4.TabIndex = 10
        Me.ComYorokuPicture4.TabStop = False
        '
        'ComYorokuFormA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.ComYorokuPicture4)
        Me.Name = "ComYorokuFormA"
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ComYorokuPicture4 As ComControl.ComYorokuPicture
End Class
