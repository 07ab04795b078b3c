Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WizardStep1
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSyoshiki = New System.Windows.Forms.Label()
        Me.lstSyoshiki = New System.Windows.Forms.ListBox()
        Me.btnOpen = New ComControl.ComButton()
        Me.btnImport = New ComControl.ComButton()
        Me.lblTemplate = New System.Windows.Forms.Label()
        Me.cmbTemplate = New System.Windows.Forms.ComboBox()
        Me.btnNew = New ComControl.ComButton()
        Me.btnClose = New ComControl.ComButton()
        Me.SuspendLayout()
        '
        'lblSyoshiki
        '
        Me.lblSyoshiki.AutoSize = True
        Me.lblSyoshiki.Location = New System.Drawing.Point(20, 18)
        Me.lblSyoshiki.Name = "lblSyoshiki"
        Me.lblSyoshiki.Size = New System.Drawing.Size(140, 13)
        Me.lblSyoshiki.TabIndex = 0
        Me.lblSyoshiki.Text = "保存されている書式"
        '
        'lstSyoshiki
        '
        Me.lstSyoshiki.FormattingEnabled = True
        Me.lstSyoshiki.ItemHeight = 13
        Me.lstSyoshiki.Location = New System.Drawing.Point(23, 38)
        Me.lstSyoshiki.Name = "lstSyoshiki"
        Me.lstSyoshiki.Size = New System.Drawing.Size(300, 160)
        Me.lstSyoshiki.TabIndex = 1
        '
        'btnOpen
        '
        Me.btnOpen.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.ForeColor = System.Drawing.Color.Black
        Me.btnOpen.Location = New System.Drawing.Point(340, 38)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(100, 29)
        Me.btnOpen.TabIndex = 2
        Me.btnOpen.Text = "編集"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.SystemColors.Control
        Me.btnImport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnImport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.ForeColor = System.Drawing.Color.Black
        Me.btnImport.Location = New System.Drawing.Point(340, 77)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(100, 29)
        Me.btnImport.TabIndex = 3
        Me.btnImport.Text = "書式取込"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'lblTemplate
        '
        Me.lblTemplate.AutoSize = True
        Me.lblTemplate.Location = New System.Drawing.Point(20, 220)
        Me.lblTemplate.Name = "lblTemplate"
        Me.lblTemplate.Size = New System.Drawing.Size(168, 13)
        Me.lblTemplate.TabIndex = 4
        Me.lblTemplate.Text = "テンプレートから新規作成"
        '
        'cmbTemplate
        '
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.FormattingEnabled = True
        Me.cmbTemplate.Location = New System.Drawing.Point(23, 242)
        Me.cmbTemplate.Name = "cmbTemplate"
        Me.cmbTemplate.Size = New System.Drawing.Size(300, 21)
        Me.cmbTemplate.TabIndex = 5
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.SystemColors.Control
        Me.btnNew.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.ForeColor = System.Drawing.Color.Black
        Me.btnNew.Location = New System.Drawing.Point(340, 238)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(100, 29)
        Me.btnNew.TabIndex = 6
        Me.btnNew.Text = "新規作成"
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(340, 290)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 29)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "終了"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'F_WizardStep1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(464, 340)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.cmbTemplate)
        Me.Controls.Add(Me.lblTemplate)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.lstSyoshiki)
        Me.Controls.Add(Me.lblSyoshiki)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_WizardStep1"
        Me.Text = "指導要録の書式設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSyoshiki As System.Windows.Forms.Label
    Friend WithEvents lstSyoshiki As System.Windows.Forms.ListBox
    Friend WithEvents btnOpen As ComControl.ComButton
    Friend WithEvents btnImport As ComControl.ComButton
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents cmbTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents btnNew As ComControl.ComButton
    Friend WithEvents btnClose As ComControl.ComButton
End Class
