<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComYorokuFormJ
    Inherits ComControl.ComYorokuFormB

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
        Me.ComYorokuPicture4 = New ComControl.ComYorokuPictureEx()
        Me.lblSubTitle = New System.Windows.Forms.Label()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComYorokuPicture4
        '
        Me.ComYorokuPicture4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComYorokuPicture4.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture4.FontSize = 9.0!
        Me.ComYorokuPicture4.ImageName = "bkg_plate_green_l"
        Me.ComYorokuPicture4.Location = New System.Drawing.Point(10, 63)
        Me.ComYorokuPicture4.Name = "ComYorokuPicture4"
        Me.ComYorokuPicture4.Size = New System.Drawing.Size(1121, 615)
        Me.ComYorokuPicture4.TabIndex = 8
        Me.ComYorokuPicture4.TabStop = False
        '
        'lblSubTitle
        '
        Me.lblSubTitle.AutoSize = True
        Me.lblSubTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblSubTitle.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSubTitle.ForeColor = System.Drawing.Color.White
        Me.lblSubTitle.Location = New System.Drawing.Point(193, 18)
        Me.lblSubTitle.Name = "lblSubTitle"
        Me.lblSubTitle.Size = New System.Drawing.Size(0, 24)
        Me.lblSubTitle.TabIndex = 6
        '
        'ComYorokuFormJ
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.ComYorokuPicture4)
        Me.Controls.Add(Me.lblSubTitle)
        Me.MinimumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "ComYorokuFormJ"
        Me.Text = "ComYorokuFormJ"
        Me.Controls.SetChildIndex(Me.lblSubTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected WithEvents ComYorokuPicture4 As ComYorokuPictureEx
    Friend WithEvents lblSubTitle As System.Windows.Forms.Label
End Class
