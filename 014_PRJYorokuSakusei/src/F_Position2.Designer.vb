Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Position2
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
        Me.components = New System.ComponentModel.Container()
        Dim Spin3 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.numValue1 = New PRJ_YorokuSakusei.YorokuSingle()
        Me.btnOK = New ComControl.ComButton()
        Me.btnCancel = New ComControl.ComButton()
        Me.lblRange1 = New System.Windows.Forms.Label()
        Me.rdbType1 = New System.Windows.Forms.RadioButton()
        Me.rdbType2 = New System.Windows.Forms.RadioButton()
        CType(Me.numValue1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.Location = New System.Drawing.Point(57, 49)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(63, 13)
        Me.lblTitle1.TabIndex = 0
        Me.lblTitle1.Text = "左上　Ｘ"
        '
        'numValue1
        '
        Me.numValue1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numValue1.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearOrZero
        Me.numValue1.ClipContent = GrapeCity.Win.Input.Interop.ClipContent.FormattedText
        Me.numValue1.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue1.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.NotShown)
        Me.numValue1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numValue1.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numValue1.Location = New System.Drawing.Point(129, 44)
        Me.numValue1.MaxValue = 99!
        Me.numValue1.MinValue = 4!
        Me.numValue1.Name = "numValue1"
        Me.numValue1.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numValue1.Size = New System.Drawing.Size(71, 24)
        Spin3.Visible = GrapeCity.Win.Input.Interop.Visibility.Auto
        Me.numValue1.Spin = Spin3
        Me.numValue1.TabIndex = 0
        Me.numValue1.TagSave = False
        Me.numValue1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Far
        Me.numValue1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.numValue1.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.numValue1.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Plus
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(37, 152)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 29)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "確定"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(161, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblRange1
        '
        Me.lblRange1.Location = New System.Drawing.Point(110, 71)
        Me.lblRange1.Name = "lblRange1"
        Me.lblRange1.Size = New System.Drawing.Size(104, 18)
        Me.lblRange1.TabIndex = 20
        Me.lblRange1.Text = "000～000"
        Me.lblRange1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdbType1
        '
        Me.rdbType1.AutoSize = True
        Me.rdbType1.Checked = True
        Me.rdbType1.Location = New System.Drawing.Point(42, 18)
        Me.rdbType1.Name = "rdbType1"
        Me.rdbType1.Size = New System.Drawing.Size(95, 17)
        Me.rdbType1.TabIndex = 21
        Me.rdbType1.TabStop = True
        Me.rdbType1.Text = "高さを指定"
        Me.rdbType1.UseVisualStyleBackColor = True
        '
        'rdbType2
        '
        Me.rdbType2.AutoSize = True
        Me.rdbType2.Location = New System.Drawing.Point(42, 108)
        Me.rdbType2.Name = "rdbType2"
        Me.rdbType2.Size = New System.Drawing.Size(81, 17)
        Me.rdbType2.TabIndex = 21
        Me.rdbType2.Text = "均等割り"
        Me.rdbType2.UseVisualStyleBackColor = True
        '
        'F_Position2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(287, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.rdbType2)
        Me.Controls.Add(Me.rdbType1)
        Me.Controls.Add(Me.lblRange1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.numValue1)
        Me.Controls.Add(Me.lblTitle1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Position2"
        Me.Text = "F_Position1"
        CType(Me.numValue1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents numValue1 As YorokuSingle
    Friend WithEvents btnOK As ComControl.ComButton
    Friend WithEvents btnCancel As ComControl.ComButton
    Friend WithEvents lblRange1 As System.Windows.Forms.Label
    Friend WithEvents rdbType1 As RadioButton
    Friend WithEvents rdbType2 As RadioButton
End Class
