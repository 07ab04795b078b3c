Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SyoshikiSave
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
        Me.lblSyoshikiMei = New System.Windows.Forms.Label()
        Me.txtSyoshikiMei = New System.Windows.Forms.TextBox()
        Me.lstSyoshiki = New System.Windows.Forms.ListBox()
        Me.btnOK = New ComControl.ComButton()
        Me.btnCancel = New ComControl.ComButton()
        Me.SuspendLayout()
        '
        'lblSyoshikiMei
        '
        Me.lblSyoshikiMei.AutoSize = True
        Me.lblSyoshikiMei.Location = New System.Drawing.Point(20, 22)
        Me.lblSyoshikiMei.Name = "lblSyoshikiMei"
        Me.lblSyoshikiMei.Size = New System.Drawing.Size(56, 13)
        Me.lblSyoshikiMei.TabIndex = 0
        Me.lblSyoshikiMei.Text = "書式名"
        '
        'txtSyoshikiMei
        '
        Me.txtSyoshikiMei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSyoshikiMei.Location = New System.Drawing.Point(90, 18)
        Me.txtSyoshikiMei.MaxLength = 50
        Me.txtSyoshikiMei.Name = "txtSyoshikiMei"
        Me.txtSyoshikiMei.Size = New System.Drawing.Size(250, 20)
        Me.txtSyoshikiMei.TabIndex = 1
        '
        'lstSyoshiki
        '
        Me.lstSyoshiki.FormattingEnabled = True
        Me.lstSyoshiki.ItemHeight = 13
        Me.lstSyoshiki.Location = New System.Drawing.Point(90, 50)
        Me.lstSyoshiki.Name = "lstSyoshiki"
        Me.lstSyoshiki.Size = New System.Drawing.Size(250, 134)
        Me.lstSyoshiki.TabIndex = 2
        Me.lstSyoshiki.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(90, 200)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 29)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "保存"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(250, 200)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'F_SyoshikiSave
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(364, 250)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lstSyoshiki)
        Me.Controls.Add(Me.txtSyoshikiMei)
        Me.Controls.Add(Me.lblSyoshikiMei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_SyoshikiSave"
        Me.Text = "名前を付けて保存"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSyoshikiMei As System.Windows.Forms.Label
    Friend WithEvents txtSyoshikiMei As System.Windows.Forms.TextBox
    Friend WithEvents lstSyoshiki As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As ComControl.ComButton
    Friend WithEvents btnCancel As ComControl.ComButton
End Class
