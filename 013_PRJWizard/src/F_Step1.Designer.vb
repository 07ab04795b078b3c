<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Step1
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComYorokuPicture5 = New ComControl.ComYorokuPicture()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSelect = New ComControl.ComYorokuButton()
        Me.Panel1 = New ComControl.ComYorokuPanel()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.picLoaded = New ComControl.ComYorokuPicture()
        Me.ComYorokuLabelEx1 = New ComControl.ComYorokuLabelEx()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.picLoaded, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComYorokuPicture5
        '
        Me.ComYorokuPicture5.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture5.FontSize = 9.0!
        Me.ComYorokuPicture5.ImageName = "icon_step_no_1"
        Me.ComYorokuPicture5.Location = New System.Drawing.Point(402, 189)
        Me.ComYorokuPicture5.Name = "ComYorokuPicture5"
        Me.ComYorokuPicture5.Size = New System.Drawing.Size(38, 38)
        Me.ComYorokuPicture5.TabIndex = 44
        Me.ComYorokuPicture5.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(450, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(303, 36)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "指導要録の書式の取り込み"
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.Transparent
        Me.btnSelect.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelect.ForeColor = System.Drawing.Color.White
        Me.btnSelect.HoverImageName = "btn_l_b_format_hover"
        Me.btnSelect.Location = New System.Drawing.Point(442, 365)
        Me.btnSelect.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.NormalImageName = "btn_l_b_format_nml"
        Me.btnSelect.PushedImageName = "btn_l_b_format_press"
        Me.btnSelect.Size = New System.Drawing.Size(290, 43)
        Me.btnSelect.TabIndex = 49
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Controls.Add(Me.picLoaded)
        Me.Panel1.FillColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(235, 433)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 48)
        Me.Panel1.TabIndex = 55
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.White
        Me.lblMessage.Location = New System.Drawing.Point(281, 11)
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
        Me.picLoaded.Location = New System.Drawing.Point(247, 10)
        Me.picLoaded.Name = "picLoaded"
        Me.picLoaded.Size = New System.Drawing.Size(26, 26)
        Me.picLoaded.TabIndex = 55
        Me.picLoaded.TabStop = False
        Me.picLoaded.イメージ表示 = False
        '
        'ComYorokuLabelEx1
        '
        Me.ComYorokuLabelEx1.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuLabelEx1.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.ComYorokuLabelEx1.ForeColor = System.Drawing.Color.White
        Me.ComYorokuLabelEx1.Location = New System.Drawing.Point(332, 243)
        Me.ComYorokuLabelEx1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ComYorokuLabelEx1.Name = "ComYorokuLabelEx1"
        Me.ComYorokuLabelEx1.Size = New System.Drawing.Size(539, 84)
        Me.ComYorokuLabelEx1.TabIndex = 260
        Me.ComYorokuLabelEx1.TextString = "指導要録の書式データを取り込みます。@※指導要録のレイアウト作成については、サンプル出" &
    "版までお問い合わせください。@レイアウトが未完成の場合は、「スキップして次へ」で次に進む" &
    "こともできます。@スキップした場合は、レイアウト完成後に別途取り込みをおこなってください。"
        '
        'F_Step1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 693)
        Me.Controls.Add(Me.ComYorokuLabelEx1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComYorokuPicture5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_Step1"
        Me.StepNo = 1
        Me.Text = "F_Step1"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture5, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.btnSelect, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuLabelEx1, 0)
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picLoaded, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ComYorokuPicture5 As ComControl.ComYorokuPicture
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSelect As ComControl.ComYorokuButton
    Friend WithEvents Panel1 As ComControl.ComYorokuPanel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents picLoaded As ComControl.ComYorokuPicture
    Friend WithEvents ComYorokuLabelEx1 As ComControl.ComYorokuLabelEx
End Class
