<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MeiboPrint
    Inherits ComControl.ComYorokuFormJA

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
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.cmbClass = New ComControl.ComYorokuCombobox()
        Me.cmbGakunen = New ComControl.ComYorokuCombobox()
        Me.cmbNendo = New ComControl.ComYorokuCombobox()
        Me.picBar = New ComControl.ComYorokuPicture()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNinzu = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.btnPrint = New ComControl.ComYorokuButton()
        Me.pnlBase.SuspendLayout()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.lblMessage)
        Me.pnlBase.Controls.Add(Me.pnlHeader)
        Me.pnlBase.Size = New System.Drawing.Size(1081, 538)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(0, 41)
        Me.lblTitle.Text = ""
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.lblNinzu)
        Me.pnlHeader.Controls.Add(Me.cmbClass)
        Me.pnlHeader.Controls.Add(Me.cmbGakunen)
        Me.pnlHeader.Controls.Add(Me.cmbNendo)
        Me.pnlHeader.Controls.Add(Me.picBar)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Location = New System.Drawing.Point(10, 10)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1061, 50)
        Me.pnlHeader.TabIndex = 15
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.Transparent
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbClass.Location = New System.Drawing.Point(350, 8)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbClass.MaxLength = 32767
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.SelectedIndex = -1
        Me.cmbClass.SelectedItem = Nothing
        Me.cmbClass.SelectedValue = Nothing
        Me.cmbClass.Size = New System.Drawing.Size(120, 34)
        Me.cmbClass.TabIndex = 4
        Me.cmbClass.TextValue = ""
        Me.cmbClass.色タイプ = ComControl.ComYorokuCombobox.Enum色タイプ.B
        '
        'cmbGakunen
        '
        Me.cmbGakunen.BackColor = System.Drawing.Color.Transparent
        Me.cmbGakunen.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbGakunen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbGakunen.Location = New System.Drawing.Point(241, 8)
        Me.cmbGakunen.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbGakunen.MaxLength = 32767
        Me.cmbGakunen.Name = "cmbGakunen"
        Me.cmbGakunen.SelectedIndex = -1
        Me.cmbGakunen.SelectedItem = Nothing
        Me.cmbGakunen.SelectedValue = Nothing
        Me.cmbGakunen.Size = New System.Drawing.Size(100, 34)
        Me.cmbGakunen.TabIndex = 3
        Me.cmbGakunen.TextValue = ""
        Me.cmbGakunen.色タイプ = ComControl.ComYorokuCombobox.Enum色タイプ.B
        '
        'cmbNendo
        '
        Me.cmbNendo.BackColor = System.Drawing.Color.Transparent
        Me.cmbNendo.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbNendo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbNendo.Location = New System.Drawing.Point(109, 8)
        Me.cmbNendo.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbNendo.MaxLength = 32767
        Me.cmbNendo.Name = "cmbNendo"
        Me.cmbNendo.SelectedIndex = -1
        Me.cmbNendo.SelectedItem = Nothing
        Me.cmbNendo.SelectedValue = Nothing
        Me.cmbNendo.Size = New System.Drawing.Size(124, 34)
        Me.cmbNendo.TabIndex = 2
        Me.cmbNendo.TextValue = ""
        Me.cmbNendo.色タイプ = ComControl.ComYorokuCombobox.Enum色タイプ.B
        '
        'picBar
        '
        Me.picBar.BackColor = System.Drawing.Color.Transparent
        Me.picBar.FontSize = 9.0!
        Me.picBar.ImageName = "line_vertical_separate"
        Me.picBar.Location = New System.Drawing.Point(477, 9)
        Me.picBar.Name = "picBar"
        Me.picBar.Size = New System.Drawing.Size(7, 34)
        Me.picBar.TabIndex = 9
        Me.picBar.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "印刷範囲："
        '
        'lblNinzu
        '
        Me.lblNinzu.AutoSize = True
        Me.lblNinzu.BackColor = System.Drawing.Color.Transparent
        Me.lblNinzu.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNinzu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblNinzu.Location = New System.Drawing.Point(495, 13)
        Me.lblNinzu.Name = "lblNinzu"
        Me.lblNinzu.Size = New System.Drawing.Size(90, 24)
        Me.lblNinzu.TabIndex = 10
        Me.lblNinzu.Text = "児童数："
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(30, 90)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(520, 24)
        Me.lblMessage.TabIndex = 16
        Me.lblMessage.Text = "名簿を印刷する年度・学年・組を選び、「印刷」を押してください。"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.HoverImageName = "btn_m_y_print_hover"
        Me.btnPrint.Location = New System.Drawing.Point(1022, 631)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.NormalImageName = "btn_m_y_print_nml"
        Me.btnPrint.PushedImageName = "btn_m_y_print_press"
        Me.btnPrint.Size = New System.Drawing.Size(90, 33)
        Me.btnPrint.TabIndex = 34
        '
        'F_MeiboPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.btnPrint)
        Me.Name = "F_MeiboPrint"
        Me.Text = "名簿印刷"
        Me.キャンセルボタン = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.画面種別 = ComControl.ComYorokuFormJ.Enum画面種別.名簿印刷
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.btnPrint, 0)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.picBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents cmbNendo As ComControl.ComYorokuCombobox
    Friend WithEvents cmbGakunen As ComControl.ComYorokuCombobox
    Friend WithEvents cmbClass As ComControl.ComYorokuCombobox
    Friend WithEvents picBar As ComControl.ComYorokuPicture
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNinzu As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnPrint As ComControl.ComYorokuButton
End Class
