<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Step4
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
        Me.Panel1 = New ComControl.ComYorokuPanel()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.picLoaded = New ComControl.ComYorokuPicture()
        Me.btnImport = New ComControl.ComYorokuButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.picNo = New ComControl.ComYorokuPicture()
        Me.btnHimawari = New ComControl.ComYorokuButton()
        Me.Panel1.SuspendLayout()
        CType(Me.picLoaded, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Controls.Add(Me.picLoaded)
        Me.Panel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(235, 452)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 48)
        Me.Panel1.TabIndex = 62
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.White
        Me.lblMessage.Location = New System.Drawing.Point(293, 11)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(186, 24)
        Me.lblMessage.TabIndex = 56
        Me.lblMessage.Text = "取り込みが完了しました"
        '
        'picLoaded
        '
        Me.picLoaded.BackColor = System.Drawing.Color.Transparent
        Me.picLoaded.FontSize = 9.0!
        Me.picLoaded.ImageName = "icon_check"
        Me.picLoaded.Location = New System.Drawing.Point(259, 10)
        Me.picLoaded.Name = "picLoaded"
        Me.picLoaded.Size = New System.Drawing.Size(26, 26)
        Me.picLoaded.TabIndex = 55
        Me.picLoaded.TabStop = False
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnImport.ForeColor = System.Drawing.Color.White
        Me.btnImport.HoverImageName = "btn_m_b_load_CI_hover"
        Me.btnImport.Location = New System.Drawing.Point(669, 382)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.NormalImageName = "btn_m_b_load_CI_nml"
        Me.btnImport.PushedImageName = "btn_m_b_load_CI_press"
        Me.btnImport.Size = New System.Drawing.Size(210, 33)
        Me.btnImport.TabIndex = 61
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(328, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(528, 84)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "児童の情報を一括登録することができます。以下のどちらかを選択してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "①ひまわり先生から児童名簿等の児童情" & _
            "報を取り込みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　  ※現時点でひまわり先生に登録されている情報が取り込まれます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "②専用シートで児" & _
            "童情報データを新たに作成し、児童情報を一括で取り込みます。"
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.White
        Me.lblComment.Location = New System.Drawing.Point(522, 193)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(183, 36)
        Me.lblComment.TabIndex = 57
        Me.lblComment.Text = "児童情報の登録"
        '
        'picNo
        '
        Me.picNo.BackColor = System.Drawing.Color.Transparent
        Me.picNo.FontSize = 9.0!
        Me.picNo.ImageName = "icon_step_no_4"
        Me.picNo.Location = New System.Drawing.Point(474, 189)
        Me.picNo.Name = "picNo"
        Me.picNo.Size = New System.Drawing.Size(38, 38)
        Me.picNo.TabIndex = 56
        Me.picNo.TabStop = False
        '
        'btnHimawari
        '
        Me.btnHimawari.BackColor = System.Drawing.Color.Transparent
        Me.btnHimawari.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHimawari.ForeColor = System.Drawing.Color.White
        Me.btnHimawari.HoverImageName = "btn_b_load_himawari_hover"
        Me.btnHimawari.Location = New System.Drawing.Point(303, 371)
        Me.btnHimawari.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnHimawari.Name = "btnHimawari"
        Me.btnHimawari.NormalImageName = "btn_b_load_himawari_nml"
        Me.btnHimawari.PushedImageName = "btn_b_load_himawari_press"
        Me.btnHimawari.Size = New System.Drawing.Size(320, 55)
        Me.btnHimawari.TabIndex = 63
        '
        'F_Step4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.btnHimawari)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.picNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Step4"
        Me.StepNo = 4
        Me.Text = "F_Step4"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.picNo, 0)
        Me.Controls.SetChildIndex(Me.lblComment, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.btnImport, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.btnHimawari, 0)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picLoaded, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As ComControl.ComYorokuPanel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents picLoaded As ComControl.ComYorokuPicture
    Friend WithEvents btnImport As ComControl.ComYorokuButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents picNo As ComControl.ComYorokuPicture
    Friend WithEvents btnHimawari As ComControl.ComYorokuButton
End Class
