<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Restore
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
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lstBackup = New System.Windows.Forms.ListBox()
        Me.btnSelectFile = New ComControl.ComYorokuButton()
        Me.btnOK = New ComControl.ComYorokuButton()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(30, 66)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(500, 66)
        Me.lblMessage.TabIndex = 1
        Me.lblMessage.Text = "復元するバックアップを選択してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一覧にないファイル（手動バックアップ）は［選択］で選びます。"
        '
        'lstBackup
        '
        Me.lstBackup.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstBackup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lstBackup.IntegralHeight = False
        Me.lstBackup.Location = New System.Drawing.Point(30, 138)
        Me.lstBackup.Name = "lstBackup"
        Me.lstBackup.Size = New System.Drawing.Size(500, 200)
        Me.lstBackup.TabIndex = 2
        '
        'btnSelectFile
        '
        Me.btnSelectFile.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectFile.HoverImageName = "btn_m_b_choice_hover"
        Me.btnSelectFile.Location = New System.Drawing.Point(400, 346)
        Me.btnSelectFile.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.NormalImageName = "btn_m_b_choice_nml"
        Me.btnSelectFile.PushedImageName = "btn_m_b_choice_press"
        Me.btnSelectFile.Size = New System.Drawing.Size(130, 33)
        Me.btnSelectFile.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.HoverImageName = "btn_m_p_ok_hover"
        Me.btnOK.Location = New System.Drawing.Point(140, 400)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.NormalImageName = "btn_m_p_ok_nml"
        Me.btnOK.PushedImageName = "btn_m_p_ok_press"
        Me.btnOK.Size = New System.Drawing.Size(134, 33)
        Me.btnOK.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.HoverImageName = "btn_m_g_cancel_hover"
        Me.btnCancel.Location = New System.Drawing.Point(300, 400)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 5
        '
        'F_Restore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 460)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnSelectFile)
        Me.Controls.Add(Me.lstBackup)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "F_Restore"
        Me.Text = "バックアップからの復元"
        Me.TitlePosition = 1
        Me.TitleString = "バックアップからの復元"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lstBackup As System.Windows.Forms.ListBox
    Friend WithEvents btnSelectFile As ComControl.ComYorokuButton
    Friend WithEvents btnOK As ComControl.ComYorokuButton
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
End Class
