<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Position1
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
        Dim Spin1 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin2 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin3 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Dim Spin4 As GrapeCity.Win.Input.Interop.Spin = New GrapeCity.Win.Input.Interop.Spin()
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.lblTitle3 = New System.Windows.Forms.Label()
        Me.numValue1 = New PRJ_YorokuSakusei.YorokuSingle()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.numValue2 = New PRJ_YorokuSakusei.YorokuSingle()
        Me.numValue3 = New PRJ_YorokuSakusei.YorokuSingle()
        Me.lblTitle4 = New System.Windows.Forms.Label()
        Me.numValue4 = New PRJ_YorokuSakusei.YorokuSingle()
        Me.btnOK = New ComControl.ComButton()
        Me.btnCancel = New ComControl.ComButton()
        Me.lblRange1 = New System.Windows.Forms.Label()
        Me.lblRange2 = New System.Windows.Forms.Label()
        Me.lblRange3 = New System.Windows.Forms.Label()
        Me.lblRange4 = New System.Windows.Forms.Label()
        CType(Me.numValue1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numValue2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numValue3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numValue4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.Location = New System.Drawing.Point(34, 32)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(63, 13)
        Me.lblTitle1.TabIndex = 0
        Me.lblTitle1.Text = "左上　Ｘ"
        '
        'lblTitle3
        '
        Me.lblTitle3.AutoSize = True
        Me.lblTitle3.Location = New System.Drawing.Point(34, 90)
        Me.lblTitle3.Name = "lblTitle3"
        Me.lblTitle3.Size = New System.Drawing.Size(21, 13)
        Me.lblTitle3.TabIndex = 0
        Me.lblTitle3.Text = "幅"
        '
        'numValue1
        '
        Me.numValue1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numValue1.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearText
        Me.numValue1.ClipContent = GrapeCity.Win.Input.Interop.ClipContent.VisibleText
        Me.numValue1.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue1.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.NotSet)
        Me.numValue1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numValue1.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numValue1.Location = New System.Drawing.Point(106, 27)
        Me.numValue1.MaxValue = 99.0!
        Me.numValue1.MinValue = 4.0!
        Me.numValue1.Name = "numValue1"
        Me.numValue1.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numValue1.Size = New System.Drawing.Size(71, 24)
        Spin1.Visible = GrapeCity.Win.Input.Interop.Visibility.NotShown
        Me.numValue1.Spin = Spin1
        Me.numValue1.TabIndex = 0
        Me.numValue1.TagSave = False
        Me.numValue1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.numValue1.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numValue1.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.numValue1.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Free
        '
        'lblTitle2
        '
        Me.lblTitle2.AutoSize = True
        Me.lblTitle2.Location = New System.Drawing.Point(198, 32)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.Size = New System.Drawing.Size(63, 13)
        Me.lblTitle2.TabIndex = 0
        Me.lblTitle2.Text = "左上　Ｙ"
        '
        'numValue2
        '
        Me.numValue2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numValue2.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearText
        Me.numValue2.ClipContent = GrapeCity.Win.Input.Interop.ClipContent.VisibleText
        Me.numValue2.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue2.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.NotSet)
        Me.numValue2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numValue2.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numValue2.Location = New System.Drawing.Point(267, 27)
        Me.numValue2.MaxValue = 99.0!
        Me.numValue2.MinValue = 4.0!
        Me.numValue2.Name = "numValue2"
        Me.numValue2.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numValue2.Size = New System.Drawing.Size(71, 24)
        Spin2.Visible = GrapeCity.Win.Input.Interop.Visibility.NotShown
        Me.numValue2.Spin = Spin2
        Me.numValue2.TabIndex = 1
        Me.numValue2.TagSave = False
        Me.numValue2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.numValue2.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numValue2.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.numValue2.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Free
        '
        'numValue3
        '
        Me.numValue3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numValue3.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearText
        Me.numValue3.ClipContent = GrapeCity.Win.Input.Interop.ClipContent.VisibleText
        Me.numValue3.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue3.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.NotSet)
        Me.numValue3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numValue3.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numValue3.Location = New System.Drawing.Point(106, 83)
        Me.numValue3.MaxValue = 99.0!
        Me.numValue3.MinValue = 4.0!
        Me.numValue3.Name = "numValue3"
        Me.numValue3.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numValue3.Size = New System.Drawing.Size(71, 24)
        Spin3.Visible = GrapeCity.Win.Input.Interop.Visibility.NotShown
        Me.numValue3.Spin = Spin3
        Me.numValue3.TabIndex = 2
        Me.numValue3.TagSave = False
        Me.numValue3.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.numValue3.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numValue3.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.numValue3.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Free
        '
        'lblTitle4
        '
        Me.lblTitle4.AutoSize = True
        Me.lblTitle4.Location = New System.Drawing.Point(198, 90)
        Me.lblTitle4.Name = "lblTitle4"
        Me.lblTitle4.Size = New System.Drawing.Size(35, 13)
        Me.lblTitle4.TabIndex = 0
        Me.lblTitle4.Text = "高さ"
        '
        'numValue4
        '
        Me.numValue4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numValue4.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.ClearText
        Me.numValue4.ClipContent = GrapeCity.Win.Input.Interop.ClipContent.VisibleText
        Me.numValue4.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue4.DropDown = New GrapeCity.Win.Input.Interop.DropDown(GrapeCity.Win.Input.Interop.ButtonPosition.None, False, GrapeCity.Win.Input.Interop.Visibility.NotSet)
        Me.numValue4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numValue4.Format = New GrapeCity.Win.Input.Interop.NumberFormat("####0.0", "", "", "-", "", "", "")
        Me.numValue4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numValue4.Location = New System.Drawing.Point(267, 83)
        Me.numValue4.MaxValue = 99.0!
        Me.numValue4.MinValue = 4.0!
        Me.numValue4.Name = "numValue4"
        Me.numValue4.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numValue4.Size = New System.Drawing.Size(71, 24)
        Spin4.Visible = GrapeCity.Win.Input.Interop.Visibility.NotShown
        Me.numValue4.Spin = Spin4
        Me.numValue4.TabIndex = 3
        Me.numValue4.TagSave = False
        Me.numValue4.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Right
        Me.numValue4.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.numValue4.Value = New Decimal(New Integer() {40, 0, 0, 65536})
        Me.numValue4.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Free
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(106, 160)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 29)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "確定"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(230, 160)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 29)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblRange1
        '
        Me.lblRange1.Location = New System.Drawing.Point(87, 54)
        Me.lblRange1.Name = "lblRange1"
        Me.lblRange1.Size = New System.Drawing.Size(104, 18)
        Me.lblRange1.TabIndex = 20
        Me.lblRange1.Text = "000～000"
        Me.lblRange1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRange2
        '
        Me.lblRange2.Location = New System.Drawing.Point(247, 54)
        Me.lblRange2.Name = "lblRange2"
        Me.lblRange2.Size = New System.Drawing.Size(104, 18)
        Me.lblRange2.TabIndex = 20
        Me.lblRange2.Text = "000～000"
        Me.lblRange2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRange3
        '
        Me.lblRange3.Location = New System.Drawing.Point(87, 110)
        Me.lblRange3.Name = "lblRange3"
        Me.lblRange3.Size = New System.Drawing.Size(104, 18)
        Me.lblRange3.TabIndex = 20
        Me.lblRange3.Text = "000～000"
        Me.lblRange3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRange4
        '
        Me.lblRange4.Location = New System.Drawing.Point(247, 110)
        Me.lblRange4.Name = "lblRange4"
        Me.lblRange4.Size = New System.Drawing.Size(104, 18)
        Me.lblRange4.TabIndex = 20
        Me.lblRange4.Text = "000～000"
        Me.lblRange4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'F_Position1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(385, 210)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblRange4)
        Me.Controls.Add(Me.lblRange3)
        Me.Controls.Add(Me.lblRange2)
        Me.Controls.Add(Me.lblRange1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.numValue4)
        Me.Controls.Add(Me.numValue2)
        Me.Controls.Add(Me.numValue3)
        Me.Controls.Add(Me.numValue1)
        Me.Controls.Add(Me.lblTitle4)
        Me.Controls.Add(Me.lblTitle3)
        Me.Controls.Add(Me.lblTitle2)
        Me.Controls.Add(Me.lblTitle1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Position1"
        Me.Text = "F_Position1"
        CType(Me.numValue1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numValue2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numValue3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numValue4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents lblTitle3 As System.Windows.Forms.Label
    Friend WithEvents numValue1 As YorokuSingle
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents numValue2 As YorokuSingle
    Friend WithEvents numValue3 As YorokuSingle
    Friend WithEvents lblTitle4 As System.Windows.Forms.Label
    Friend WithEvents numValue4 As YorokuSingle
    Friend WithEvents btnOK As ComControl.ComButton
    Friend WithEvents btnCancel As ComControl.ComButton
    Friend WithEvents lblRange1 As System.Windows.Forms.Label
    Friend WithEvents lblRange2 As System.Windows.Forms.Label
    Friend WithEvents lblRange3 As System.Windows.Forms.Label
    Friend WithEvents lblRange4 As System.Windows.Forms.Label
End Class
