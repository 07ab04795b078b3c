<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Step3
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
        Me.lblSetumei1 = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.picNo = New ComControl.ComYorokuPicture()
        Me.btnClass1 = New ComControl.ComYorokuButton()
        Me.lblClass1 = New System.Windows.Forms.Label()
        Me.lbl1Nen = New System.Windows.Forms.Label()
        Me.lbl2Nen = New System.Windows.Forms.Label()
        Me.lblClass2 = New System.Windows.Forms.Label()
        Me.btnClass2 = New ComControl.ComYorokuButton()
        Me.lbl3Nen = New System.Windows.Forms.Label()
        Me.lblClass3 = New System.Windows.Forms.Label()
        Me.btnClass3 = New ComControl.ComYorokuButton()
        Me.lbl6Nen = New System.Windows.Forms.Label()
        Me.lblClass6 = New System.Windows.Forms.Label()
        Me.btnClass6 = New ComControl.ComYorokuButton()
        Me.lbl5Nen = New System.Windows.Forms.Label()
        Me.lblClass5 = New System.Windows.Forms.Label()
        Me.btnClass5 = New ComControl.ComYorokuButton()
        Me.lbl4Nen = New System.Windows.Forms.Label()
        Me.lblClass4 = New System.Windows.Forms.Label()
        Me.btnClass4 = New ComControl.ComYorokuButton()
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSetumei1
        '
        Me.lblSetumei1.AutoSize = True
        Me.lblSetumei1.BackColor = System.Drawing.Color.Transparent
        Me.lblSetumei1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSetumei1.ForeColor = System.Drawing.Color.White
        Me.lblSetumei1.Location = New System.Drawing.Point(374, 242)
        Me.lblSetumei1.Name = "lblSetumei1"
        Me.lblSetumei1.Size = New System.Drawing.Size(416, 63)
        Me.lblSetumei1.TabIndex = 50
        Me.lblSetumei1.Text = "学年ごとにクラスを登録し、各クラスの学級担任を登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "各学年のボタンからその学年のクラスを登録してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その後、各クラスの学級担任を登録してください。"
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.White
        Me.lblComment.Location = New System.Drawing.Point(516, 191)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(159, 36)
        Me.lblComment.TabIndex = 49
        Me.lblComment.Text = "クラスの設定"
        '
        'picNo
        '
        Me.picNo.BackColor = System.Drawing.Color.Transparent
        Me.picNo.FontSize = 9.0!
        Me.picNo.ImageName = "icon_step_no_3"
        Me.picNo.Location = New System.Drawing.Point(468, 189)
        Me.picNo.Name = "picNo"
        Me.picNo.Size = New System.Drawing.Size(38, 38)
        Me.picNo.TabIndex = 48
        Me.picNo.TabStop = False
        '
        'btnClass1
        '
        Me.btnClass1.BackColor = System.Drawing.Color.Transparent
        Me.btnClass1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClass1.ForeColor = System.Drawing.Color.White
        Me.btnClass1.HoverImageName = "btn_m_b_1st_hover"
        Me.btnClass1.Location = New System.Drawing.Point(336, 345)
        Me.btnClass1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnClass1.Name = "btnClass1"
        Me.btnClass1.NormalImageName = "btn_m_b_1st_nml"
        Me.btnClass1.PushedImageName = "btn_m_b_1st_press"
        Me.btnClass1.Size = New System.Drawing.Size(126, 33)
        Me.btnClass1.TabIndex = 52
        Me.btnClass1.Tag = "1"
        '
        'lblClass1
        '
        Me.lblClass1.AutoSize = True
        Me.lblClass1.BackColor = System.Drawing.Color.Transparent
        Me.lblClass1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass1.ForeColor = System.Drawing.Color.White
        Me.lblClass1.Location = New System.Drawing.Point(353, 387)
        Me.lblClass1.Name = "lblClass1"
        Me.lblClass1.Size = New System.Drawing.Size(68, 18)
        Me.lblClass1.TabIndex = 53
        Me.lblClass1.Text = "クラス数："
        '
        'lbl1Nen
        '
        Me.lbl1Nen.AutoSize = True
        Me.lbl1Nen.BackColor = System.Drawing.Color.Transparent
        Me.lbl1Nen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl1Nen.ForeColor = System.Drawing.Color.White
        Me.lbl1Nen.Location = New System.Drawing.Point(422, 386)
        Me.lbl1Nen.Name = "lbl1Nen"
        Me.lbl1Nen.Size = New System.Drawing.Size(19, 21)
        Me.lbl1Nen.TabIndex = 54
        Me.lbl1Nen.Text = "4"
        '
        'lbl2Nen
        '
        Me.lbl2Nen.AutoSize = True
        Me.lbl2Nen.BackColor = System.Drawing.Color.Transparent
        Me.lbl2Nen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl2Nen.ForeColor = System.Drawing.Color.White
        Me.lbl2Nen.Location = New System.Drawing.Point(604, 386)
        Me.lbl2Nen.Name = "lbl2Nen"
        Me.lbl2Nen.Size = New System.Drawing.Size(19, 21)
        Me.lbl2Nen.TabIndex = 57
        Me.lbl2Nen.Text = "4"
        '
        'lblClass2
        '
        Me.lblClass2.AutoSize = True
        Me.lblClass2.BackColor = System.Drawing.Color.Transparent
        Me.lblClass2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass2.ForeColor = System.Drawing.Color.White
        Me.lblClass2.Location = New System.Drawing.Point(535, 387)
        Me.lblClass2.Name = "lblClass2"
        Me.lblClass2.Size = New System.Drawing.Size(68, 18)
        Me.lblClass2.TabIndex = 56
        Me.lblClass2.Text = "クラス数："
        '
        'btnClass2
        '
        Me.btnClass2.BackColor = System.Drawing.Color.Transparent
        Me.btnClass2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClass2.ForeColor = System.Drawing.Color.White
        Me.btnClass2.HoverImageName = "btn_m_b_2nd_hover"
        Me.btnClass2.Location = New System.Drawing.Point(518, 345)
        Me.btnClass2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnClass2.Name = "btnClass2"
        Me.btnClass2.NormalImageName = "btn_m_b_2nd_nml"
        Me.btnClass2.PushedImageName = "btn_m_b_2nd_press"
        Me.btnClass2.Size = New System.Drawing.Size(126, 33)
        Me.btnClass2.TabIndex = 55
        Me.btnClass2.Tag = "2"
        '
        'lbl3Nen
        '
        Me.lbl3Nen.AutoSize = True
        Me.lbl3Nen.BackColor = System.Drawing.Color.Transparent
        Me.lbl3Nen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl3Nen.ForeColor = System.Drawing.Color.White
        Me.lbl3Nen.Location = New System.Drawing.Point(779, 386)
        Me.lbl3Nen.Name = "lbl3Nen"
        Me.lbl3Nen.Size = New System.Drawing.Size(19, 21)
        Me.lbl3Nen.TabIndex = 60
        Me.lbl3Nen.Text = "5"
        '
        'lblClass3
        '
        Me.lblClass3.AutoSize = True
        Me.lblClass3.BackColor = System.Drawing.Color.Transparent
        Me.lblClass3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass3.ForeColor = System.Drawing.Color.White
        Me.lblClass3.Location = New System.Drawing.Point(710, 387)
        Me.lblClass3.Name = "lblClass3"
        Me.lblClass3.Size = New System.Drawing.Size(68, 18)
        Me.lblClass3.TabIndex = 59
        Me.lblClass3.Text = "クラス数："
        '
        'btnClass3
        '
        Me.btnClass3.BackColor = System.Drawing.Color.Transparent
        Me.btnClass3.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClass3.ForeColor = System.Drawing.Color.White
        Me.btnClass3.HoverImageName = "btn_m_b_3rd_hover"
        Me.btnClass3.Location = New System.Drawing.Point(693, 345)
        Me.btnClass3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnClass3.Name = "btnClass3"
        Me.btnClass3.NormalImageName = "btn_m_b_3rd_nml"
        Me.btnClass3.PushedImageName = "btn_m_b_3rd_press"
        Me.btnClass3.Size = New System.Drawing.Size(126, 33)
        Me.btnClass3.TabIndex = 58
        Me.btnClass3.Tag = "3"
        '
        'lbl6Nen
        '
        Me.lbl6Nen.AutoSize = True
        Me.lbl6Nen.BackColor = System.Drawing.Color.Transparent
        Me.lbl6Nen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl6Nen.ForeColor = System.Drawing.Color.White
        Me.lbl6Nen.Location = New System.Drawing.Point(779, 482)
        Me.lbl6Nen.Name = "lbl6Nen"
        Me.lbl6Nen.Size = New System.Drawing.Size(19, 21)
        Me.lbl6Nen.TabIndex = 69
        Me.lbl6Nen.Text = "0"
        '
        'lblClass6
        '
        Me.lblClass6.AutoSize = True
        Me.lblClass6.BackColor = System.Drawing.Color.Transparent
        Me.lblClass6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass6.ForeColor = System.Drawing.Color.White
        Me.lblClass6.Location = New System.Drawing.Point(710, 483)
        Me.lblClass6.Name = "lblClass6"
        Me.lblClass6.Size = New System.Drawing.Size(68, 18)
        Me.lblClass6.TabIndex = 68
        Me.lblClass6.Text = "クラス数："
        '
        'btnClass6
        '
        Me.btnClass6.BackColor = System.Drawing.Color.Transparent
        Me.btnClass6.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClass6.ForeColor = System.Drawing.Color.White
        Me.btnClass6.HoverImageName = "btn_m_b_6th_hover"
        Me.btnClass6.Location = New System.Drawing.Point(693, 441)
        Me.btnClass6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnClass6.Name = "btnClass6"
        Me.btnClass6.NormalImageName = "btn_m_b_6th_nml"
        Me.btnClass6.PushedImageName = "btn_m_b_6th_press"
        Me.btnClass6.Size = New System.Drawing.Size(126, 33)
        Me.btnClass6.TabIndex = 67
        Me.btnClass6.Tag = "6"
        '
        'lbl5Nen
        '
        Me.lbl5Nen.AutoSize = True
        Me.lbl5Nen.BackColor = System.Drawing.Color.Transparent
        Me.lbl5Nen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl5Nen.ForeColor = System.Drawing.Color.White
        Me.lbl5Nen.Location = New System.Drawing.Point(604, 482)
        Me.lbl5Nen.Name = "lbl5Nen"
        Me.lbl5Nen.Size = New System.Drawing.Size(19, 21)
        Me.lbl5Nen.TabIndex = 66
        Me.lbl5Nen.Text = "0"
        '
        'lblClass5
        '
        Me.lblClass5.AutoSize = True
        Me.lblClass5.BackColor = System.Drawing.Color.Transparent
        Me.lblClass5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass5.ForeColor = System.Drawing.Color.White
        Me.lblClass5.Location = New System.Drawing.Point(535, 483)
        Me.lblClass5.Name = "lblClass5"
        Me.lblClass5.Size = New System.Drawing.Size(68, 18)
        Me.lblClass5.TabIndex = 65
        Me.lblClass5.Text = "クラス数："
        '
        'btnClass5
        '
        Me.btnClass5.BackColor = System.Drawing.Color.Transparent
        Me.btnClass5.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClass5.ForeColor = System.Drawing.Color.White
        Me.btnClass5.HoverImageName = "btn_m_b_5th_hover"
        Me.btnClass5.Location = New System.Drawing.Point(518, 441)
        Me.btnClass5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnClass5.Name = "btnClass5"
        Me.btnClass5.NormalImageName = "btn_m_b_5th_nml"
        Me.btnClass5.PushedImageName = "btn_m_b_5th_press"
        Me.btnClass5.Size = New System.Drawing.Size(126, 33)
        Me.btnClass5.TabIndex = 64
        Me.btnClass5.Tag = "5"
        '
        'lbl4Nen
        '
        Me.lbl4Nen.AutoSize = True
        Me.lbl4Nen.BackColor = System.Drawing.Color.Transparent
        Me.lbl4Nen.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl4Nen.ForeColor = System.Drawing.Color.White
        Me.lbl4Nen.Location = New System.Drawing.Point(422, 482)
        Me.lbl4Nen.Name = "lbl4Nen"
        Me.lbl4Nen.Size = New System.Drawing.Size(19, 21)
        Me.lbl4Nen.TabIndex = 63
        Me.lbl4Nen.Text = "4"
        '
        'lblClass4
        '
        Me.lblClass4.AutoSize = True
        Me.lblClass4.BackColor = System.Drawing.Color.Transparent
        Me.lblClass4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClass4.ForeColor = System.Drawing.Color.White
        Me.lblClass4.Location = New System.Drawing.Point(353, 483)
        Me.lblClass4.Name = "lblClass4"
        Me.lblClass4.Size = New System.Drawing.Size(68, 18)
        Me.lblClass4.TabIndex = 62
        Me.lblClass4.Text = "クラス数："
        '
        'btnClass4
        '
        Me.btnClass4.BackColor = System.Drawing.Color.Transparent
        Me.btnClass4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClass4.ForeColor = System.Drawing.Color.White
        Me.btnClass4.HoverImageName = "btn_m_b_4th_hover"
        Me.btnClass4.Location = New System.Drawing.Point(336, 441)
        Me.btnClass4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnClass4.Name = "btnClass4"
        Me.btnClass4.NormalImageName = "btn_m_b_4th_nml"
        Me.btnClass4.PushedImageName = "btn_m_b_4th_press"
        Me.btnClass4.Size = New System.Drawing.Size(126, 33)
        Me.btnClass4.TabIndex = 61
        Me.btnClass4.Tag = "4"
        '
        'F_Step3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.lbl6Nen)
        Me.Controls.Add(Me.lblClass6)
        Me.Controls.Add(Me.btnClass6)
        Me.Controls.Add(Me.lbl5Nen)
        Me.Controls.Add(Me.lblClass5)
        Me.Controls.Add(Me.btnClass5)
        Me.Controls.Add(Me.lbl4Nen)
        Me.Controls.Add(Me.lblClass4)
        Me.Controls.Add(Me.btnClass4)
        Me.Controls.Add(Me.lbl3Nen)
        Me.Controls.Add(Me.lblClass3)
        Me.Controls.Add(Me.btnClass3)
        Me.Controls.Add(Me.lbl2Nen)
        Me.Controls.Add(Me.lblClass2)
        Me.Controls.Add(Me.btnClass2)
        Me.Controls.Add(Me.lbl1Nen)
        Me.Controls.Add(Me.lblClass1)
        Me.Controls.Add(Me.btnClass1)
        Me.Controls.Add(Me.lblSetumei1)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.picNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Step3"
        Me.StepNo = 3
        Me.Text = "F_Step3"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.picNo, 0)
        Me.Controls.SetChildIndex(Me.lblComment, 0)
        Me.Controls.SetChildIndex(Me.lblSetumei1, 0)
        Me.Controls.SetChildIndex(Me.btnClass1, 0)
        Me.Controls.SetChildIndex(Me.lblClass1, 0)
        Me.Controls.SetChildIndex(Me.lbl1Nen, 0)
        Me.Controls.SetChildIndex(Me.btnClass2, 0)
        Me.Controls.SetChildIndex(Me.lblClass2, 0)
        Me.Controls.SetChildIndex(Me.lbl2Nen, 0)
        Me.Controls.SetChildIndex(Me.btnClass3, 0)
        Me.Controls.SetChildIndex(Me.lblClass3, 0)
        Me.Controls.SetChildIndex(Me.lbl3Nen, 0)
        Me.Controls.SetChildIndex(Me.btnClass4, 0)
        Me.Controls.SetChildIndex(Me.lblClass4, 0)
        Me.Controls.SetChildIndex(Me.lbl4Nen, 0)
        Me.Controls.SetChildIndex(Me.btnClass5, 0)
        Me.Controls.SetChildIndex(Me.lblClass5, 0)
        Me.Controls.SetChildIndex(Me.lbl5Nen, 0)
        Me.Controls.SetChildIndex(Me.btnClass6, 0)
        Me.Controls.SetChildIndex(Me.lblClass6, 0)
        Me.Controls.SetChildIndex(Me.lbl6Nen, 0)
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSetumei1 As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents picNo As ComControl.ComYorokuPicture
    Friend WithEvents btnClass1 As ComControl.ComYorokuButton
    Friend WithEvents lblClass1 As System.Windows.Forms.Label
    Friend WithEvents lbl1Nen As System.Windows.Forms.Label
    Friend WithEvents lbl2Nen As System.Windows.Forms.Label
    Friend WithEvents lblClass2 As System.Windows.Forms.Label
    Friend WithEvents btnClass2 As ComControl.ComYorokuButton
    Friend WithEvents lbl3Nen As System.Windows.Forms.Label
    Friend WithEvents lblClass3 As System.Windows.Forms.Label
    Friend WithEvents btnClass3 As ComControl.ComYorokuButton
    Friend WithEvents lbl6Nen As System.Windows.Forms.Label
    Friend WithEvents lblClass6 As System.Windows.Forms.Label
    Friend WithEvents btnClass6 As ComControl.ComYorokuButton
    Friend WithEvents lbl5Nen As System.Windows.Forms.Label
    Friend WithEvents lblClass5 As System.Windows.Forms.Label
    Friend WithEvents btnClass5 As ComControl.ComYorokuButton
    Friend WithEvents lbl4Nen As System.Windows.Forms.Label
    Friend WithEvents lblClass4 As System.Windows.Forms.Label
    Friend WithEvents btnClass4 As ComControl.ComYorokuButton
End Class
