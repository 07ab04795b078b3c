Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SyoshikiHaihu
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
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.lblSyoshikiMei = New System.Windows.Forms.Label()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.btnSelect = New ComControl.ComButton()
        Me.btnHaihu = New ComControl.ComButton()
        Me.btnCancel = New ComControl.ComButton()
        Me.SuspendLayout()
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.Location = New System.Drawing.Point(20, 22)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.TabIndex = 0
        Me.lblTitle1.Text = "書式名"
        '
        'lblSyoshikiMei
        '
        Me.lblSyoshikiMei.AutoSize = True
        Me.lblSyoshikiMei.Location = New System.Drawing.Point(110, 22)
        Me.lblSyoshikiMei.Name = "lblSyoshikiMei"
        Me.lblSyoshikiMei.TabIndex = 1
        Me.lblSyoshikiMei.Text = "書式名"
        '
        'lblTitle2
        '
        Me.lblTitle2.AutoSize = True
        Me.lblTitle2.Location = New System.Drawing.Point(20, 58)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.TabIndex = 2
        Me.lblTitle2.Text = "配布先"
        '
        'txtFolder
        '
        Me.txtFolder.Location = New System.Drawing.Point(110, 54)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.Size = New System.Drawing.Size(300, 20)
        Me.txtFolder.TabIndex = 3
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnSelect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect.ForeColor = System.Drawing.Color.Black
        Me.btnSelect.Location = New System.Drawing.Point(420, 50)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(90, 29)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "参照"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnHaihu
        '
        Me.btnHaihu.BackColor = System.Drawing.SystemColors.Control
        Me.btnHaihu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHaihu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHaihu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHaihu.ForeColor = System.Drawing.Color.Black
        Me.btnHaihu.Location = New System.Drawing.Point(220, 100)
        Me.btnHaihu.Name = "btnHaihu"
        Me.btnHaihu.Size = New System.Drawing.Size(90, 29)
        Me.btnHaihu.TabIndex = 5
        Me.btnHaihu.Text = "配布"
        Me.btnHaihu.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(320, 100)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'F_SyoshikiHaihu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(530, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnHaihu)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.lblTitle2)
        Me.Controls.Add(Me.lblSyoshikiMei)
        Me.Controls.Add(Me.lblTitle1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_SyoshikiHaihu"
        Me.Text = "書式の配布"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents lblSyoshikiMei As System.Windows.Forms.Label
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnSelect As ComControl.ComButton
    Friend WithEvents btnHaihu As ComControl.ComButton
    Friend WithEvents btnCancel As ComControl.ComButton
End Class
