<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ConfirmClass
    Inherits ComControl.ComYorokuSubForm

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
        Me.btnClose = New ComControl.ComYorokuButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnTab5th = New ComControl.ComYorokuButton()
        Me.btnTab4th = New ComControl.ComYorokuButton()
        Me.btnTab3rd = New ComControl.ComYorokuButton()
        Me.btnTab2nd = New ComControl.ComYorokuButton()
        Me.btnTab1st = New ComControl.ComYorokuButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbClass = New ComControl.ComYorokuCombobox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sprList = New ComSpread.ComSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblNendo = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlBase.Controls.Add(Me.btnClose)
        Me.pnlBase.Controls.Add(Me.Panel3)
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(1092, 634)
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.HoverImageName = "btn_m_g_close_hover"
        Me.btnClose.Location = New System.Drawing.Point(493, 587)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.NormalImageName = "btn_m_g_close_nml"
        Me.btnClose.PushedImageName = "btn_m_g_close_press"
        Me.btnClose.Size = New System.Drawing.Size(98, 33)
        Me.btnClose.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.btnTab5th)
        Me.Panel3.Controls.Add(Me.btnTab4th)
        Me.Panel3.Controls.Add(Me.btnTab3rd)
        Me.Panel3.Controls.Add(Me.btnTab2nd)
        Me.Panel3.Controls.Add(Me.btnTab1st)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1092, 569)
        Me.Panel3.TabIndex = 0
        '
        'btnTab5th
        '
        Me.btnTab5th.BackColor = System.Drawing.Color.Transparent
        Me.btnTab5th.HoverImageName = "tab_6th_hover"
        Me.btnTab5th.Location = New System.Drawing.Point(423, 15)
        Me.btnTab5th.Margin = New System.Windows.Forms.Padding(68, 108, 68, 108)
        Me.btnTab5th.Name = "btnTab5th"
        Me.btnTab5th.NormalImageName = "tab_6th_nml"
        Me.btnTab5th.PushedImageName = "tab_6th_active"
        Me.btnTab5th.Size = New System.Drawing.Size(90, 40)
        Me.btnTab5th.TabIndex = 4
        Me.btnTab5th.Tag = "tab_6th"
        '
        'btnTab4th
        '
        Me.btnTab4th.BackColor = System.Drawing.Color.Transparent
        Me.btnTab4th.HoverImageName = "tab_5th_hover"
        Me.btnTab4th.Location = New System.Drawing.Point(322, 15)
        Me.btnTab4th.Margin = New System.Windows.Forms.Padding(37, 52, 37, 52)
        Me.btnTab4th.Name = "btnTab4th"
        Me.btnTab4th.NormalImageName = "tab_5th_nml"
        Me.btnTab4th.PushedImageName = "tab_5th_active"
        Me.btnTab4th.Size = New System.Drawing.Size(90, 40)
        Me.btnTab4th.TabIndex = 3
        Me.btnTab4th.Tag = "tab_5th"
        '
        'btnTab3rd
        '
        Me.btnTab3rd.BackColor = System.Drawing.Color.Transparent
        Me.btnTab3rd.HoverImageName = "tab_4th_hover"
        Me.btnTab3rd.Location = New System.Drawing.Point(221, 15)
        Me.btnTab3rd.Margin = New System.Windows.Forms.Padding(20, 25, 20, 25)
        Me.btnTab3rd.Name = "btnTab3rd"
        Me.btnTab3rd.NormalImageName = "tab_4th_nml"
        Me.btnTab3rd.PushedImageName = "tab_4th_active"
        Me.btnTab3rd.Size = New System.Drawing.Size(90, 40)
        Me.btnTab3rd.TabIndex = 2
        Me.btnTab3rd.Tag = "tab_4th"
        '
        'btnTab2nd
        '
        Me.btnTab2nd.BackColor = System.Drawing.Color.Transparent
        Me.btnTab2nd.HoverImageName = "tab_3rd_hover"
        Me.btnTab2nd.Location = New System.Drawing.Point(120, 15)
        Me.btnTab2nd.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnTab2nd.Name = "btnTab2nd"
        Me.btnTab2nd.NormalImageName = "tab_3rd_nml"
        Me.btnTab2nd.PushedImageName = "tab_3rd_active"
        Me.btnTab2nd.Size = New System.Drawing.Size(90, 40)
        Me.btnTab2nd.TabIndex = 1
        Me.btnTab2nd.Tag = "tab_3rd"
        '
        'btnTab1st
        '
        Me.btnTab1st.BackColor = System.Drawing.Color.Transparent
        Me.btnTab1st.HoverImageName = "tab_2nd_active"
        Me.btnTab1st.Location = New System.Drawing.Point(20, 15)
        Me.btnTab1st.Margin = New System.Windows.Forms.Padding(6)
        Me.btnTab1st.Name = "btnTab1st"
        Me.btnTab1st.NormalImageName = "tab_2nd_active"
        Me.btnTab1st.PushedImageName = "tab_2nd_active"
        Me.btnTab1st.Size = New System.Drawing.Size(90, 40)
        Me.btnTab1st.TabIndex = 0
        Me.btnTab1st.Tag = "tab_2nd"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmbClass)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.sprList)
        Me.Panel1.Location = New System.Drawing.Point(20, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1052, 516)
        Me.Panel1.TabIndex = 4
        '
        'cmbClass
        '
        Me.cmbClass.BackColor = System.Drawing.Color.Transparent
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbClass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbClass.Location = New System.Drawing.Point(99, 10)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbClass.MaxLength = 32767
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.SelectedIndex = -1
        Me.cmbClass.SelectedItem = Nothing
        Me.cmbClass.SelectedValue = Nothing
        Me.cmbClass.Size = New System.Drawing.Size(192, 38)
        Me.cmbClass.TabIndex = 0
        Me.cmbClass.TextValue = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 21)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "表示設定："
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, "
        Me.sprList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sprList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprList.Location = New System.Drawing.Point(5, 54)
        Me.sprList.Name = "sprList"
        Me.sprList.RightLintPos = Nothing
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(1042, 456)
        Me.sprList.TabIndex = 1
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        '
        'lblNendo
        '
        Me.lblNendo.AutoSize = True
        Me.lblNendo.BackColor = System.Drawing.Color.Transparent
        Me.lblNendo.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNendo.ForeColor = System.Drawing.Color.White
        Me.lblNendo.Location = New System.Drawing.Point(643, 24)
        Me.lblNendo.Name = "lblNendo"
        Me.lblNendo.Size = New System.Drawing.Size(144, 18)
        Me.lblNendo.TabIndex = 70
        Me.lblNendo.Text = "（{0}年度2～$SG年生）"
        '
        'F_ConfirmClass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1132, 732)
        Me.Controls.Add(Me.lblNendo)
        Me.Name = "F_ConfirmClass"
        Me.Text = "                                          新しいクラス編成の確認"
        Me.TitleString = "                                          新しいクラス編成の確認"
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.lblNendo, 0)
        Me.pnlBase.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnTab5th As ComControl.ComYorokuButton
    Friend WithEvents btnTab4th As ComControl.ComYorokuButton
    Friend WithEvents btnTab3rd As ComControl.ComYorokuButton
    Friend WithEvents btnTab2nd As ComControl.ComYorokuButton
    Friend WithEvents btnTab1st As ComControl.ComYorokuButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbClass As ComControl.ComYorokuCombobox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sprList As ComSpread.ComSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnClose As ComControl.ComYorokuButton
    Friend WithEvents lblNendo As System.Windows.Forms.Label
End Class
