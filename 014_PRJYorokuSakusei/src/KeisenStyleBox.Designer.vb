<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeisenStyleBox
    Inherits System.Windows.Forms.UserControl

    'UserControl は dispose をオーバーライドしてコンポーネントリストをクリーンアップします。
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
        Me.btnOutside = New System.Windows.Forms.Button
        Me.btnInside = New System.Windows.Forms.Button
        Me.chkPlace8 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.chkPlace7 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.chkPlace6 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.chkPlace5 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.chkPlace4 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.chkPlace3 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.chkPlace2 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.chkPlace1 = New PRJ_YorokuSakusei.YorokuCheckBox
        Me.rdbLineType8 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType7 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType6 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType5 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType4 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType3 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType2 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType0 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.rdbLineType1 = New PRJ_YorokuSakusei.YorokuLineStyleButton
        Me.SuspendLayout()
        '
        'btnOutside
        '
        Me.btnOutside.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnOutside.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOutside.Location = New System.Drawing.Point(221, 28)
        Me.btnOutside.Name = "btnOutside"
        Me.btnOutside.Size = New System.Drawing.Size(24, 24)
        Me.btnOutside.TabIndex = 10
        Me.btnOutside.Text = "外"
        Me.btnOutside.UseVisualStyleBackColor = True
        '
        'btnInside
        '
        Me.btnInside.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnInside.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInside.Location = New System.Drawing.Point(249, 28)
        Me.btnInside.Name = "btnInside"
        Me.btnInside.Size = New System.Drawing.Size(24, 24)
        Me.btnInside.TabIndex = 10
        Me.btnInside.Text = "内"
        Me.btnInside.UseVisualStyleBackColor = True
        '
        'chkPlace8
        '
        Me.chkPlace8.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace8.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace8.Location = New System.Drawing.Point(183, 28)
        Me.chkPlace8.Name = "chkPlace8"
        Me.chkPlace8.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace8.TabIndex = 9
        Me.chkPlace8.Text = "斜"
        Me.chkPlace8.UseVisualStyleBackColor = True
        '
        'chkPlace7
        '
        Me.chkPlace7.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace7.Location = New System.Drawing.Point(158, 28)
        Me.chkPlace7.Name = "chkPlace7"
        Me.chkPlace7.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace7.TabIndex = 9
        Me.chkPlace7.Text = "斜"
        Me.chkPlace7.UseVisualStyleBackColor = True
        '
        'chkPlace6
        '
        Me.chkPlace6.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace6.Location = New System.Drawing.Point(133, 28)
        Me.chkPlace6.Name = "chkPlace6"
        Me.chkPlace6.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace6.TabIndex = 9
        Me.chkPlace6.Text = "縦"
        Me.chkPlace6.UseVisualStyleBackColor = True
        '
        'chkPlace5
        '
        Me.chkPlace5.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace5.Location = New System.Drawing.Point(108, 28)
        Me.chkPlace5.Name = "chkPlace5"
        Me.chkPlace5.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace5.TabIndex = 9
        Me.chkPlace5.Text = "横"
        Me.chkPlace5.UseVisualStyleBackColor = True
        '
        'chkPlace4
        '
        Me.chkPlace4.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace4.Location = New System.Drawing.Point(83, 28)
        Me.chkPlace4.Name = "chkPlace4"
        Me.chkPlace4.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace4.TabIndex = 9
        Me.chkPlace4.Text = "下"
        Me.chkPlace4.UseVisualStyleBackColor = True
        '
        'chkPlace3
        '
        Me.chkPlace3.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace3.Location = New System.Drawing.Point(58, 28)
        Me.chkPlace3.Name = "chkPlace3"
        Me.chkPlace3.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace3.TabIndex = 9
        Me.chkPlace3.Text = "右"
        Me.chkPlace3.UseVisualStyleBackColor = True
        '
        'chkPlace2
        '
        Me.chkPlace2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace2.Location = New System.Drawing.Point(33, 28)
        Me.chkPlace2.Name = "chkPlace2"
        Me.chkPlace2.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace2.TabIndex = 9
        Me.chkPlace2.Text = "上"
        Me.chkPlace2.UseVisualStyleBackColor = True
        '
        'chkPlace1
        '
        Me.chkPlace1.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPlace1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPlace1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPlace1.Location = New System.Drawing.Point(8, 28)
        Me.chkPlace1.Name = "chkPlace1"
        Me.chkPlace1.Size = New System.Drawing.Size(24, 24)
        Me.chkPlace1.TabIndex = 9
        Me.chkPlace1.Text = "左"
        Me.chkPlace1.UseVisualStyleBackColor = True
        '
        'rdbLineType8
        '
        Me.rdbLineType8.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType8.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType8.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType8.LineStyle = YorokuKeisen.Enum線種.二重線Ｂ
        Me.rdbLineType8.Location = New System.Drawing.Point(281, 1)
        Me.rdbLineType8.Name = "rdbLineType8"
        Me.rdbLineType8.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType8.TabIndex = 1
        Me.rdbLineType8.TabStop = True
        Me.rdbLineType8.UseVisualStyleBackColor = True
        '
        'rdbLineType7
        '
        Me.rdbLineType7.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType7.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType7.LineStyle = YorokuKeisen.Enum線種.二重線Ａ
        Me.rdbLineType7.Location = New System.Drawing.Point(245, 1)
        Me.rdbLineType7.Name = "rdbLineType7"
        Me.rdbLineType7.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType7.TabIndex = 2
        Me.rdbLineType7.TabStop = True
        Me.rdbLineType7.UseVisualStyleBackColor = True
        '
        'rdbLineType6
        '
        Me.rdbLineType6.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType6.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType6.LineStyle = YorokuKeisen.Enum線種.二重線
        Me.rdbLineType6.Location = New System.Drawing.Point(205, 1)
        Me.rdbLineType6.Name = "rdbLineType6"
        Me.rdbLineType6.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType6.TabIndex = 3
        Me.rdbLineType6.TabStop = True
        Me.rdbLineType6.UseVisualStyleBackColor = True
        '
        'rdbLineType5
        '
        Me.rdbLineType5.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType5.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType5.LineStyle = YorokuKeisen.Enum線種.細線
        Me.rdbLineType5.Location = New System.Drawing.Point(171, 1)
        Me.rdbLineType5.Name = "rdbLineType5"
        Me.rdbLineType5.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType5.TabIndex = 4
        Me.rdbLineType5.TabStop = True
        Me.rdbLineType5.UseVisualStyleBackColor = True
        '
        'rdbLineType4
        '
        Me.rdbLineType4.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType4.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType4.LineStyle = YorokuKeisen.Enum線種.太線
        Me.rdbLineType4.Location = New System.Drawing.Point(136, 1)
        Me.rdbLineType4.Name = "rdbLineType4"
        Me.rdbLineType4.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType4.TabIndex = 5
        Me.rdbLineType4.TabStop = True
        Me.rdbLineType4.UseVisualStyleBackColor = True
        '
        'rdbLineType3
        '
        Me.rdbLineType3.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType3.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType3.LineStyle = YorokuKeisen.Enum線種.破線
        Me.rdbLineType3.Location = New System.Drawing.Point(101, 1)
        Me.rdbLineType3.Name = "rdbLineType3"
        Me.rdbLineType3.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType3.TabIndex = 6
        Me.rdbLineType3.TabStop = True
        Me.rdbLineType3.UseVisualStyleBackColor = True
        '
        'rdbLineType2
        '
        Me.rdbLineType2.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType2.LineStyle = YorokuKeisen.Enum線種.点線
        Me.rdbLineType2.Location = New System.Drawing.Point(67, 1)
        Me.rdbLineType2.Name = "rdbLineType2"
        Me.rdbLineType2.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType2.TabIndex = 7
        Me.rdbLineType2.TabStop = True
        Me.rdbLineType2.UseVisualStyleBackColor = True
        '
        'rdbLineType0
        '
        Me.rdbLineType0.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType0.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType0.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType0.LineStyle = YorokuKeisen.Enum線種.なし
        Me.rdbLineType0.Location = New System.Drawing.Point(0, 1)
        Me.rdbLineType0.Name = "rdbLineType0"
        Me.rdbLineType0.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType0.TabIndex = 8
        Me.rdbLineType0.TabStop = True
        Me.rdbLineType0.Text = "無し"
        Me.rdbLineType0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdbLineType0.UseVisualStyleBackColor = True
        '
        'rdbLineType1
        '
        Me.rdbLineType1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType1.LineStyle = YorokuKeisen.Enum線種.実線
        Me.rdbLineType1.Location = New System.Drawing.Point(33, 1)
        Me.rdbLineType1.Name = "rdbLineType1"
        Me.rdbLineType1.Size = New System.Drawing.Size(30, 22)
        Me.rdbLineType1.TabIndex = 8
        Me.rdbLineType1.TabStop = True
        Me.rdbLineType1.UseVisualStyleBackColor = True
        '
        'KeisenStyleBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.Controls.Add(Me.btnInside)
        Me.Controls.Add(Me.btnOutside)
        Me.Controls.Add(Me.chkPlace8)
        Me.Controls.Add(Me.chkPlace7)
        Me.Controls.Add(Me.chkPlace6)
        Me.Controls.Add(Me.chkPlace5)
        Me.Controls.Add(Me.chkPlace4)
        Me.Controls.Add(Me.chkPlace3)
        Me.Controls.Add(Me.chkPlace2)
        Me.Controls.Add(Me.chkPlace1)
        Me.Controls.Add(Me.rdbLineType8)
        Me.Controls.Add(Me.rdbLineType7)
        Me.Controls.Add(Me.rdbLineType6)
        Me.Controls.Add(Me.rdbLineType5)
        Me.Controls.Add(Me.rdbLineType4)
        Me.Controls.Add(Me.rdbLineType3)
        Me.Controls.Add(Me.rdbLineType2)
        Me.Controls.Add(Me.rdbLineType0)
        Me.Controls.Add(Me.rdbLineType1)
        Me.Name = "KeisenStyleBox"
        Me.Size = New System.Drawing.Size(318, 59)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdbLineType8 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType7 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType6 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType5 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType4 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType3 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType2 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType1 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents chkPlace1 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkPlace2 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkPlace3 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkPlace4 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkPlace5 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkPlace6 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkPlace7 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents chkPlace8 As PRJ_YorokuSakusei.YorokuCheckBox
    Friend WithEvents btnOutside As System.Windows.Forms.Button
    Friend WithEvents btnInside As System.Windows.Forms.Button
    Friend WithEvents rdbLineType0 As PRJ_YorokuSakusei.YorokuLineStyleButton

End Class
