<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComSpreadPrintDialog
    Inherits ComControl.ComYorokuSubFormBase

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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.numScale = New ComControl.ComNumber()
        Me.rdbBairitsu2 = New ComControl.ComRadioButton()
        Me.rdbBairitsu1 = New ComControl.ComRadioButton()
        Me.cmbPaperSize = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.btnOK = New ComControl.ComYorokuButton()
        Me.Panel1.SuspendLayout()
        CType(Me.numScale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.numScale)
        Me.Panel1.Controls.Add(Me.rdbBairitsu2)
        Me.Panel1.Controls.Add(Me.rdbBairitsu1)
        Me.Panel1.Controls.Add(Me.cmbPaperSize)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(20, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(361, 175)
        Me.Panel1.TabIndex = 0
        '
        'numScale
        '
        Me.numScale.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.numScale.DisplayFormat = New GrapeCity.Win.Input.Interop.NumberDisplayFormat("##0", "", "", "-", "", "", "")
        Me.numScale.DropDown = New GrapeCity.Win.Input.Interop.DropDown(CType(0, GrapeCity.Win.Input.Interop.ButtonPosition), False, CType(0, GrapeCity.Win.Input.Interop.Visibility))
        Me.numScale.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.numScale.Format = New GrapeCity.Win.Input.Interop.NumberFormat("##0", "", "", "-", "", "", "")
        Me.numScale.Location = New System.Drawing.Point(185, 85)
        Me.numScale.MaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numScale.MinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numScale.Name = "numScale"
        Me.numScale.PopUpCalculator.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numScale.Size = New System.Drawing.Size(72, 28)
        Spin1.Visible = CType(1, GrapeCity.Win.Input.Interop.Visibility)
        Spin1.Wrap = False
        Me.numScale.Spin = Spin1
        Me.numScale.TabIndex = 168
        Me.numScale.TagSave = False
        Me.numScale.TextHAlign = CType(1, GrapeCity.Win.Input.Interop.AlignHorizontal)
        Me.numScale.TextVAlign = CType(2, GrapeCity.Win.Input.Interop.AlignVertical)
        Me.numScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.numScale.ValueSign = CType(1, GrapeCity.Win.Input.Interop.ValueSign)
        '
        'rdbBairitsu2
        '
        Me.rdbBairitsu2.AutoSize = True
        Me.rdbBairitsu2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.rdbBairitsu2.Location = New System.Drawing.Point(22, 123)
        Me.rdbBairitsu2.Name = "rdbBairitsu2"
        Me.rdbBairitsu2.Size = New System.Drawing.Size(156, 28)
        Me.rdbBairitsu2.TabIndex = 2
        Me.rdbBairitsu2.TabStop = True
        Me.rdbBairitsu2.Text = "１ページに収める"
        Me.rdbBairitsu2.UseVisualStyleBackColor = True
        '
        'rdbBairitsu1
        '
        Me.rdbBairitsu1.AutoSize = True
        Me.rdbBairitsu1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.rdbBairitsu1.Location = New System.Drawing.Point(22, 85)
        Me.rdbBairitsu1.Name = "rdbBairitsu1"
        Me.rdbBairitsu1.Size = New System.Drawing.Size(140, 28)
        Me.rdbBairitsu1.TabIndex = 2
        Me.rdbBairitsu1.TabStop = True
        Me.rdbBairitsu1.Text = "倍率を指定する"
        Me.rdbBairitsu1.UseVisualStyleBackColor = True
        '
        'cmbPaperSize
        '
        Me.cmbPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSize.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbPaperSize.FormattingEnabled = True
        Me.cmbPaperSize.Location = New System.Drawing.Point(130, 22)
        Me.cmbPaperSize.Name = "cmbPaperSize"
        Me.cmbPaperSize.Size = New System.Drawing.Size(143, 32)
        Me.cmbPaperSize.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "用紙サイズ"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.CaptionOffsetY = 4
        Me.btnCancel.CaptionPosition = -1
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(219, 255)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.CaptionOffsetY = 4
        Me.btnOK.CaptionPosition = -1
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.HoverImageName = "btn_m_p_ok_hover"
        Me.btnOK.Location = New System.Drawing.Point(64, 255)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.NormalImageName = "btn_m_p_ok_nml"
        Me.btnOK.PushedImageName = "btn_m_p_ok_press"
        Me.btnOK.Size = New System.Drawing.Size(134, 33)
        Me.btnOK.TabIndex = 4
        '
        'ComSpreadPrintDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(401, 313)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ComSpreadPrintDialog"
        Me.Text = "用紙サイズの指定"
        Me.TitlePosition = ComControl.ComYorokuSubFormBase.TITLE_POSITION.CENTER
        Me.TitleString = "用紙サイズの指定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbPaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numScale As ComControl.ComNumber
    Friend WithEvents rdbBairitsu2 As ComControl.ComRadioButton
    Friend WithEvents rdbBairitsu1 As ComControl.ComRadioButton
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
    Friend WithEvents btnOK As ComControl.ComYorokuButton
End Class
