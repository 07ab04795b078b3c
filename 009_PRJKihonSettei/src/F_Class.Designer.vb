<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Class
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.Panel3 = New ComControl.ComYorokuPanel()
        Me.btnTab6 = New ComControl.ComYorokuButton()
        Me.btnTab5 = New ComControl.ComYorokuButton()
        Me.btnTab4 = New ComControl.ComYorokuButton()
        Me.btnTab3 = New ComControl.ComYorokuButton()
        Me.btnTab2 = New ComControl.ComYorokuButton()
        Me.btnTab1 = New ComControl.ComYorokuButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.sprList = New PRJ_Wizard.ClassSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbCheck = New ComControl.ComYorokuCombobox()
        Me.btnDelete = New ComControl.ComYorokuButton()
        Me.btnNew = New ComControl.ComYorokuButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSave = New ComControl.ComYorokuButton()
        Me.pnlBase.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Panel4)
        Me.pnlBase.Controls.Add(Me.Panel3)
        Me.pnlBase.FillColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(636, 586)
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.CaptionOffsetY = 4
        Me.btnCancel.CaptionPosition = -1
        Me.btnCancel.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(380, 11)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.btnTab6)
        Me.Panel3.Controls.Add(Me.btnTab5)
        Me.Panel3.Controls.Add(Me.btnTab4)
        Me.Panel3.Controls.Add(Me.btnTab3)
        Me.Panel3.Controls.Add(Me.btnTab2)
        Me.Panel3.Controls.Add(Me.btnTab1)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.FillColor = System.Drawing.Color.White
        Me.Panel3.Location = New System.Drawing.Point(3, 67)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(630, 518)
        Me.Panel3.TabIndex = 4
        '
        'btnTab6
        '
        Me.btnTab6.BackColor = System.Drawing.Color.Transparent
        Me.btnTab6.HoverImageName = "tab_6th_hover"
        Me.btnTab6.Location = New System.Drawing.Point(518, 15)
        Me.btnTab6.Margin = New System.Windows.Forms.Padding(125, 225, 125, 225)
        Me.btnTab6.Name = "btnTab6"
        Me.btnTab6.NormalImageName = "tab_6th_nml"
        Me.btnTab6.PushedImageName = "tab_6th_active"
        Me.btnTab6.Size = New System.Drawing.Size(90, 40)
        Me.btnTab6.TabIndex = 10
        Me.btnTab6.Tag = "tab_6th"
        '
        'btnTab5
        '
        Me.btnTab5.BackColor = System.Drawing.Color.Transparent
        Me.btnTab5.HoverImageName = "tab_5th_hover"
        Me.btnTab5.Location = New System.Drawing.Point(418, 15)
        Me.btnTab5.Margin = New System.Windows.Forms.Padding(68, 108, 68, 108)
        Me.btnTab5.Name = "btnTab5"
        Me.btnTab5.NormalImageName = "tab_5th_nml"
        Me.btnTab5.PushedImageName = "tab_5th_active"
        Me.btnTab5.Size = New System.Drawing.Size(90, 40)
        Me.btnTab5.TabIndex = 9
        Me.btnTab5.Tag = "tab_5th"
        '
        'btnTab4
        '
        Me.btnTab4.BackColor = System.Drawing.Color.Transparent
        Me.btnTab4.HoverImageName = "tab_4th_hover"
        Me.btnTab4.Location = New System.Drawing.Point(320, 15)
        Me.btnTab4.Margin = New System.Windows.Forms.Padding(37, 52, 37, 52)
        Me.btnTab4.Name = "btnTab4"
        Me.btnTab4.NormalImageName = "tab_4th_nml"
        Me.btnTab4.PushedImageName = "tab_4th_active"
        Me.btnTab4.Size = New System.Drawing.Size(90, 40)
        Me.btnTab4.TabIndex = 8
        Me.btnTab4.Tag = "tab_4th"
        '
        'btnTab3
        '
        Me.btnTab3.BackColor = System.Drawing.Color.Transparent
        Me.btnTab3.HoverImageName = "tab_3rd_hover"
        Me.btnTab3.Location = New System.Drawing.Point(220, 15)
        Me.btnTab3.Margin = New System.Windows.Forms.Padding(20, 25, 20, 25)
        Me.btnTab3.Name = "btnTab3"
        Me.btnTab3.NormalImageName = "tab_3rd_nml"
        Me.btnTab3.PushedImageName = "tab_3rd_active"
        Me.btnTab3.Size = New System.Drawing.Size(90, 40)
        Me.btnTab3.TabIndex = 7
        Me.btnTab3.Tag = "tab_3rd"
        '
        'btnTab2
        '
        Me.btnTab2.BackColor = System.Drawing.Color.Transparent
        Me.btnTab2.HoverImageName = "tab_2nd_hover"
        Me.btnTab2.Location = New System.Drawing.Point(120, 15)
        Me.btnTab2.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnTab2.Name = "btnTab2"
        Me.btnTab2.NormalImageName = "tab_2nd_nml"
        Me.btnTab2.PushedImageName = "tab_2nd_active"
        Me.btnTab2.Size = New System.Drawing.Size(90, 40)
        Me.btnTab2.TabIndex = 6
        Me.btnTab2.Tag = "tab_2nd"
        '
        'btnTab1
        '
        Me.btnTab1.BackColor = System.Drawing.Color.Transparent
        Me.btnTab1.HoverImageName = "tab_1st_active"
        Me.btnTab1.Location = New System.Drawing.Point(20, 14)
        Me.btnTab1.Margin = New System.Windows.Forms.Padding(6)
        Me.btnTab1.Name = "btnTab1"
        Me.btnTab1.NormalImageName = "tab_1st_active"
        Me.btnTab1.PushedImageName = "tab_1st_active"
        Me.btnTab1.Size = New System.Drawing.Size(90, 40)
        Me.btnTab1.TabIndex = 5
        Me.btnTab1.Tag = "tab_1st"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.Panel1.Controls.Add(Me.sprList)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Location = New System.Drawing.Point(20, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(588, 449)
        Me.Panel1.TabIndex = 4
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = ""
        Me.sprList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprList.Location = New System.Drawing.Point(10, 54)
        Me.sprList.Name = "sprList"
        Me.sprList.RightLintPos = Nothing
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(568, 335)
        Me.sprList.TabIndex = 13
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmbCheck)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Location = New System.Drawing.Point(4, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(220, 51)
        Me.Panel2.TabIndex = 6
        '
        'cmbCheck
        '
        Me.cmbCheck.BackColor = System.Drawing.Color.Transparent
        Me.cmbCheck.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbCheck.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.cmbCheck.Location = New System.Drawing.Point(3, 6)
        Me.cmbCheck.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbCheck.MaxLength = 32767
        Me.cmbCheck.Name = "cmbCheck"
        Me.cmbCheck.SelectedIndex = -1
        Me.cmbCheck.SelectedItem = Nothing
        Me.cmbCheck.SelectedValue = Nothing
        Me.cmbCheck.Size = New System.Drawing.Size(72, 38)
        Me.cmbCheck.TabIndex = 5
        Me.cmbCheck.TextValue = ""
        Me.cmbCheck.色タイプ = 2
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.DisableImageName = "btn_m_y_delete_inact"
        Me.btnDelete.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.HoverImageName = "btn_m_y_delete_hover"
        Me.btnDelete.Location = New System.Drawing.Point(86, 9)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(6)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.NormalImageName = "btn_m_y_delete_nml"
        Me.btnDelete.PushedImageName = "btn_m_y_delete_press"
        Me.btnDelete.Size = New System.Drawing.Size(80, 33)
        Me.btnDelete.TabIndex = 3
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnNew.ForeColor = System.Drawing.Color.White
        Me.btnNew.HoverImageName = "btn_m_o_add_class_hover"
        Me.btnNew.Location = New System.Drawing.Point(214, 403)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(6)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.NormalImageName = "btn_m_o_add_class_nml"
        Me.btnNew.PushedImageName = "btn_m_o_add_class_press"
        Me.btnNew.Size = New System.Drawing.Size(150, 33)
        Me.btnNew.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(630, 63)
        Me.Panel4.TabIndex = 68
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(612, 45)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "学年ごとのクラス数とクラス名、各クラスの学級担任を登録・変更します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※担任のユーザー区分は「先生の登録」メニューで設定できます。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.CaptionOffsetY = 4
        Me.btnSave.CaptionPosition = -1
        Me.btnSave.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.HoverImageName = "btn_m_p_save_back_hover"
        Me.btnSave.Location = New System.Drawing.Point(516, 11)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.NormalImageName = "btn_m_p_save_back_nml"
        Me.btnSave.PushedImageName = "btn_m_p_save_back_press"
        Me.btnSave.Size = New System.Drawing.Size(140, 33)
        Me.btnSave.TabIndex = 3
        '
        'F_Class
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 684)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Name = "F_Class"
        Me.Text = "クラスの設定"
        Me.TitleString = "クラスの設定"
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnSave, 0)
        Me.pnlBase.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
    Friend WithEvents Panel3 As ComControl.ComYorokuPanel
    Friend WithEvents btnTab6 As ComControl.ComYorokuButton
    Friend WithEvents btnTab5 As ComControl.ComYorokuButton
    Friend WithEvents btnTab4 As ComControl.ComYorokuButton
    Friend WithEvents btnTab3 As ComControl.ComYorokuButton
    Friend WithEvents btnTab2 As ComControl.ComYorokuButton
    Friend WithEvents btnTab1 As ComControl.ComYorokuButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnDelete As ComControl.ComYorokuButton
    Friend WithEvents btnNew As ComControl.ComYorokuButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSave As ComControl.ComYorokuButton
    Friend WithEvents cmbCheck As ComControl.ComYorokuCombobox
    Friend WithEvents sprList As PRJ_Wizard.ClassSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
