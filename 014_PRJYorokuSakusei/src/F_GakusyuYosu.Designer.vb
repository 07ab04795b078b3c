Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_GakusyuYosu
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHyotei = New System.Windows.Forms.Label()
        Me.lblHyoka = New System.Windows.Forms.Label()
        Me.sprHyotei = New PRJ_YorokuSakusei.YorokuSpread()
        Me.sprHyoka = New PRJ_YorokuSakusei.YorokuSpread()
        Me.btnOK = New ComControl.ComButton()
        Me.btnCancel = New ComControl.ComButton()
        CType(Me.sprHyotei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprHyoka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHyotei
        '
        Me.lblHyotei.AutoSize = True
        Me.lblHyotei.Location = New System.Drawing.Point(20, 12)
        Me.lblHyotei.Name = "lblHyotei"
        Me.lblHyotei.TabIndex = 0
        Me.lblHyotei.Text = "教科"
        '
        'lblHyoka
        '
        Me.lblHyoka.AutoSize = True
        Me.lblHyoka.Location = New System.Drawing.Point(20, 345)
        Me.lblHyoka.Name = "lblHyoka"
        Me.lblHyoka.TabIndex = 1
        Me.lblHyoka.Text = "観点"
        '
        'sprHyotei
        '
        Me.sprHyotei.Location = New System.Drawing.Point(20, 30)
        Me.sprHyotei.Name = "sprHyotei"
        Me.sprHyotei.Size = New System.Drawing.Size(452, 312)
        Me.sprHyotei.TabIndex = 2
        '
        'sprHyoka
        '
        Me.sprHyoka.Location = New System.Drawing.Point(20, 363)
        Me.sprHyoka.Name = "sprHyoka"
        Me.sprHyoka.Size = New System.Drawing.Size(632, 270)
        Me.sprHyoka.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(460, 645)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 29)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "確定"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(565, 645)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'F_GakusyuYosu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(680, 690)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.sprHyoka)
        Me.Controls.Add(Me.sprHyotei)
        Me.Controls.Add(Me.lblHyoka)
        Me.Controls.Add(Me.lblHyotei)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_GakusyuYosu"
        Me.Text = "各教科の学習の記録の設定"
        CType(Me.sprHyotei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprHyoka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHyotei As System.Windows.Forms.Label
    Friend WithEvents lblHyoka As System.Windows.Forms.Label
    Friend WithEvents sprHyotei As PRJ_YorokuSakusei.YorokuSpread
    Friend WithEvents sprHyoka As PRJ_YorokuSakusei.YorokuSpread
    Friend WithEvents btnOK As ComControl.ComButton
    Friend WithEvents btnCancel As ComControl.ComButton
End Class
