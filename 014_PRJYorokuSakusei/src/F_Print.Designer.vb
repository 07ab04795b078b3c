<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Print
    Inherits ComControl.ComForm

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
        Me.btnPrint = New ComControl.ComButtonStandard()
        Me.btnClose = New ComControl.ComButtonStandard()
        Me.chkLayout = New System.Windows.Forms.CheckBox()
        Me.chkPage1 = New System.Windows.Forms.CheckBox()
        Me.chkPage2 = New System.Windows.Forms.CheckBox()
        Me.chkPage3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrint.CausesValidation = False
        Me.btnPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(131, 205)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(112, 41)
        Me.btnPrint.TabIndex = 30
        Me.btnPrint.Text = "印刷"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.CausesValidation = False
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(292, 205)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(112, 41)
        Me.btnClose.TabIndex = 31
        Me.btnClose.Text = "キャンセル"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'chkLayout
        '
        Me.chkLayout.AutoSize = True
        Me.chkLayout.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLayout.Location = New System.Drawing.Point(39, 140)
        Me.chkLayout.Name = "chkLayout"
        Me.chkLayout.Size = New System.Drawing.Size(222, 17)
        Me.chkLayout.TabIndex = 32
        Me.chkLayout.Text = "書式のレイアウトのみ印刷する"
        Me.chkLayout.UseVisualStyleBackColor = True
        '
        'chkPage1
        '
        Me.chkPage1.AutoSize = True
        Me.chkPage1.Checked = True
        Me.chkPage1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPage1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkPage1.Location = New System.Drawing.Point(33, 37)
        Me.chkPage1.Name = "chkPage1"
        Me.chkPage1.Size = New System.Drawing.Size(68, 17)
        Me.chkPage1.TabIndex = 32
        Me.chkPage1.Text = "様式１"
        Me.chkPage1.UseVisualStyleBackColor = True
        '
        'chkPage2
        '
        Me.chkPage2.AutoSize = True
        Me.chkPage2.Checked = True
        Me.chkPage2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPage2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkPage2.Location = New System.Drawing.Point(133, 37)
        Me.chkPage2.Name = "chkPage2"
        Me.chkPage2.Size = New System.Drawing.Size(96, 17)
        Me.chkPage2.TabIndex = 32
        Me.chkPage2.Text = "様式２－１"
        Me.chkPage2.UseVisualStyleBackColor = True
        '
        'chkPage3
        '
        Me.chkPage3.AutoSize = True
        Me.chkPage3.Checked = True
        Me.chkPage3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPage3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkPage3.Location = New System.Drawing.Point(244, 37)
        Me.chkPage3.Name = "chkPage3"
        Me.chkPage3.Size = New System.Drawing.Size(96, 17)
        Me.chkPage3.TabIndex = 32
        Me.chkPage3.Text = "様式２－２"
        Me.chkPage3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPage3)
        Me.GroupBox1.Controls.Add(Me.chkPage1)
        Me.GroupBox1.Controls.Add(Me.chkPage2)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(39, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(412, 89)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ページの選択"
        '
        'PrintDocument1
        '
        '
        'F_Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(495, 279)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkLayout)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "F_Print"
        Me.Text = "印刷"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPrint As ComControl.ComButtonStandard
    Friend WithEvents btnClose As ComControl.ComButtonStandard
    Friend WithEvents chkLayout As System.Windows.Forms.CheckBox
    Friend WithEvents chkPage1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPage2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPage3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
