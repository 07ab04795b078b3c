<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ClassHensei
    Inherits ComControl.ComYorokuFormW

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
        Me.lblComment = New System.Windows.Forms.Label()
        Me.picNo = New ComControl.ComYorokuPicture()
        Me.lblSetumei = New System.Windows.Forms.Label()
        Me.btnTab2 = New ComControl.ComYorokuButton()
        Me.btnTab3 = New ComControl.ComYorokuButton()
        Me.btnTab4 = New ComControl.ComYorokuButton()
        Me.btnTab5 = New ComControl.ComYorokuButton()
        Me.btnTab6 = New ComControl.ComYorokuButton()
        Me.btnConfirm = New ComControl.ComYorokuButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.sprList = New ComSpread.ComSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.White
        Me.lblComment.Location = New System.Drawing.Point(500, 191)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(207, 36)
        Me.lblComment.TabIndex = 50
        Me.lblComment.Text = "新しいクラスの編成"
        '
        'picNo
        '
        Me.picNo.BackColor = System.Drawing.Color.Transparent
        Me.picNo.FontSize = 9.0!
        Me.picNo.ImageName = "icon_step_no_4"
        Me.picNo.Location = New System.Drawing.Point(452, 189)
        Me.picNo.Name = "picNo"
        Me.picNo.Size = New System.Drawing.Size(38, 38)
        Me.picNo.TabIndex = 51
        Me.picNo.TabStop = False
        '
        'lblSetumei
        '
        Me.lblSetumei.AutoSize = True
        Me.lblSetumei.BackColor = System.Drawing.Color.Transparent
        Me.lblSetumei.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSetumei.ForeColor = System.Drawing.Color.White
        Me.lblSetumei.Location = New System.Drawing.Point(200, 236)
        Me.lblSetumei.Name = "lblSetumei"
        Me.lblSetumei.Size = New System.Drawing.Size(620, 42)
        Me.lblSetumei.TabIndex = 52
        Me.lblSetumei.Text = "昨年度の児童を、今年度のクラスに振り分けます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "学年ごとに、新しい組と出席番号を入力してください。"
        '
        'btnTab2
        '
        Me.btnTab2.BackColor = System.Drawing.Color.Transparent
        Me.btnTab2.HoverImageName = "tab_new_2nd_hover"
        Me.btnTab2.Location = New System.Drawing.Point(200, 282)
        Me.btnTab2.Name = "btnTab2"
        Me.btnTab2.NormalImageName = "tab_new_2nd_nml"
        Me.btnTab2.PushedImageName = "tab_new_2nd_active"
        Me.btnTab2.Size = New System.Drawing.Size(90, 40)
        Me.btnTab2.TabIndex = 62
        Me.btnTab2.Tag = "tab_new_2nd"
        '
        'btnTab3
        '
        Me.btnTab3.BackColor = System.Drawing.Color.Transparent
        Me.btnTab3.HoverImageName = "tab_new_3rd_hover"
        Me.btnTab3.Location = New System.Drawing.Point(300, 282)
        Me.btnTab3.Name = "btnTab3"
        Me.btnTab3.NormalImageName = "tab_new_3rd_nml"
        Me.btnTab3.PushedImageName = "tab_new_3rd_active"
        Me.btnTab3.Size = New System.Drawing.Size(90, 40)
        Me.btnTab3.TabIndex = 63
        Me.btnTab3.Tag = "tab_new_3rd"
        '
        'btnTab4
        '
        Me.btnTab4.BackColor = System.Drawing.Color.Transparent
        Me.btnTab4.HoverImageName = "tab_new_4th_hover"
        Me.btnTab4.Location = New System.Drawing.Point(400, 282)
        Me.btnTab4.Name = "btnTab4"
        Me.btnTab4.NormalImageName = "tab_new_4th_nml"
        Me.btnTab4.PushedImageName = "tab_new_4th_active"
        Me.btnTab4.Size = New System.Drawing.Size(90, 40)
        Me.btnTab4.TabIndex = 64
        Me.btnTab4.Tag = "tab_new_4th"
        '
        'btnTab5
        '
        Me.btnTab5.BackColor = System.Drawing.Color.Transparent
        Me.btnTab5.HoverImageName = "tab_new_5th_hover"
        Me.btnTab5.Location = New System.Drawing.Point(500, 282)
        Me.btnTab5.Name = "btnTab5"
        Me.btnTab5.NormalImageName = "tab_new_5th_nml"
        Me.btnTab5.PushedImageName = "tab_new_5th_active"
        Me.btnTab5.Size = New System.Drawing.Size(90, 40)
        Me.btnTab5.TabIndex = 65
        Me.btnTab5.Tag = "tab_new_5th"
        '
        'btnTab6
        '
        Me.btnTab6.BackColor = System.Drawing.Color.Transparent
        Me.btnTab6.HoverImageName = "tab_new_6th_hover"
        Me.btnTab6.Location = New System.Drawing.Point(600, 282)
        Me.btnTab6.Name = "btnTab6"
        Me.btnTab6.NormalImageName = "tab_new_6th_nml"
        Me.btnTab6.PushedImageName = "tab_new_6th_active"
        Me.btnTab6.Size = New System.Drawing.Size(90, 40)
        Me.btnTab6.TabIndex = 66
        Me.btnTab6.Tag = "tab_new_6th"
        '
        'btnConfirm
        '
        Me.btnConfirm.BackColor = System.Drawing.Color.Transparent
        Me.btnConfirm.HoverImageName = "btn_m_b_confirm_class_hover"
        Me.btnConfirm.Location = New System.Drawing.Point(750, 286)
        Me.btnConfirm.Name = "btnConfirm"
        Me.btnConfirm.NormalImageName = "btn_m_b_confirm_class_nml"
        Me.btnConfirm.PushedImageName = "btn_m_b_confirm_class_press"
        Me.btnConfirm.Size = New System.Drawing.Size(200, 33)
        Me.btnConfirm.TabIndex = 67
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Panel1.Controls.Add(Me.sprList)
        Me.Panel1.Location = New System.Drawing.Point(200, 322)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(750, 248)
        Me.Panel1.TabIndex = 68
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = ""
        Me.sprList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprList.Location = New System.Drawing.Point(10, 10)
        Me.sprList.Name = "sprList"
        Me.sprList.RightLintPos = Nothing
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(730, 228)
        Me.sprList.TabIndex = 1
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        '
        'F_ClassHensei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnConfirm)
        Me.Controls.Add(Me.btnTab2)
        Me.Controls.Add(Me.btnTab3)
        Me.Controls.Add(Me.btnTab4)
        Me.Controls.Add(Me.btnTab5)
        Me.Controls.Add(Me.btnTab6)
        Me.Controls.Add(Me.lblSetumei)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.picNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_ClassHensei"
        Me.StepNo = 14
        Me.Text = "F_ClassHensei"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.picNo, 0)
        Me.Controls.SetChildIndex(Me.lblComment, 0)
        Me.Controls.SetChildIndex(Me.lblSetumei, 0)
        Me.Controls.SetChildIndex(Me.btnTab2, 0)
        Me.Controls.SetChildIndex(Me.btnTab3, 0)
        Me.Controls.SetChildIndex(Me.btnTab4, 0)
        Me.Controls.SetChildIndex(Me.btnTab5, 0)
        Me.Controls.SetChildIndex(Me.btnTab6, 0)
        Me.Controls.SetChildIndex(Me.btnConfirm, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents picNo As ComControl.ComYorokuPicture
    Friend WithEvents lblSetumei As System.Windows.Forms.Label
    Friend WithEvents btnTab2 As ComControl.ComYorokuButton
    Friend WithEvents btnTab3 As ComControl.ComYorokuButton
    Friend WithEvents btnTab4 As ComControl.ComYorokuButton
    Friend WithEvents btnTab5 As ComControl.ComYorokuButton
    Friend WithEvents btnTab6 As ComControl.ComYorokuButton
    Friend WithEvents btnConfirm As ComControl.ComYorokuButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents sprList As ComSpread.ComSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
