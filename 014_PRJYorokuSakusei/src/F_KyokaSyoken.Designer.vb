Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KyokaSyoken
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
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.sprSubject = New PRJ_YorokuSakusei.YorokuSpread()
        Me.chkKyokaBetu = New System.Windows.Forms.CheckBox()
        Me.btnOK = New ComControl.ComButton()
        Me.btnCancel = New ComControl.ComButton()
        CType(Me.sprSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(20, 12)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.TabIndex = 0
        Me.lblSubject.Text = "教科"
        '
        'sprSubject
        '
        Me.sprSubject.Location = New System.Drawing.Point(20, 30)
        Me.sprSubject.Name = "sprSubject"
        Me.sprSubject.Size = New System.Drawing.Size(294, 268)
        Me.sprSubject.TabIndex = 1
        '
        'chkKyokaBetu
        '
        Me.chkKyokaBetu.AutoSize = True
        Me.chkKyokaBetu.Location = New System.Drawing.Point(20, 310)
        Me.chkKyokaBetu.Name = "chkKyokaBetu"
        Me.chkKyokaBetu.TabIndex = 2
        Me.chkKyokaBetu.Text = "所見を教科ごとに書く"
        Me.chkKyokaBetu.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(120, 355)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 29)
        Me.btnOK.TabIndex = 3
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
        Me.btnCancel.Location = New System.Drawing.Point(225, 355)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 29)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'F_KyokaSyoken
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(340, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkKyokaBetu)
        Me.Controls.Add(Me.sprSubject)
        Me.Controls.Add(Me.lblSubject)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_KyokaSyoken"
        Me.Text = "教科別所見の設定"
        CType(Me.sprSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents sprSubject As PRJ_YorokuSakusei.YorokuSpread
    Friend WithEvents chkKyokaBetu As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As ComControl.ComButton
    Friend WithEvents btnCancel As ComControl.ComButton
End Class
