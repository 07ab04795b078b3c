<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.ComYorokuPicture2 = New ComControl.ComYorokuPicture()
        Me.ComYorokuPicture3 = New ComControl.ComYorokuPicture()
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComYorokuPicture1
        '
        Me.ComYorokuPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture1.FontSize = 9.0!
        Me.ComYorokuPicture1.ImageName = "bkg_step8"
        Me.ComYorokuPicture1.Location = New System.Drawing.Point(100, 80)
        Me.ComYorokuPicture1.Name = "ComYorokuPicture1"
        Me.ComYorokuPicture1.Size = New System.Drawing.Size(440, 20)
        Me.ComYorokuPicture1.TabIndex = 0
        Me.ComYorokuPicture1.TabStop = False
        '
        'ComYorokuPicture2
        '
        Me.ComYorokuPicture2.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture2.FontSize = 9.0!
        Me.ComYorokuPicture2.ImageName = "icon_step_finished"
        Me.ComYorokuPicture2.Location = New System.Drawing.Point(95, 75)
        Me.ComYorokuPicture2.Name = "ComYorokuPicture2"
        Me.ComYorokuPicture2.Size = New System.Drawing.Size(30, 30)
        Me.ComYorokuPicture2.TabIndex = 1
        Me.ComYorokuPicture2.TabStop = False
        '
        'ComYorokuPicture3
        '
        Me.ComYorokuPicture3.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture3.FontSize = 9.0!
        Me.ComYorokuPicture3.ImageName = "icon_step_line_01"
        Me.ComYorokuPicture3.Location = New System.Drawing.Point(118, 86)
        Me.ComYorokuPicture3.Name = "ComYorokuPicture3"
        Me.ComYorokuPicture3.Size = New System.Drawing.Size(44, 8)
        Me.ComYorokuPicture3.TabIndex = 2
        Me.ComYorokuPicture3.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 262)
        Me.Controls.Add(Me.ComYorokuPicture3)
        Me.Controls.Add(Me.ComYorokuPicture2)
        Me.Controls.Add(Me.ComYorokuPicture1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.ComYorokuPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComYorokuPicture1 As ComYorokuPicture
    Friend WithEvents ComYorokuPicture2 As ComYorokuPicture
    Friend WithEvents ComYorokuPicture3 As ComYorokuPicture
End Class
