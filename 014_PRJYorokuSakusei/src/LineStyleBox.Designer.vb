Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LineStyleBox
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.pnlLine = New System.Windows.Forms.Panel()
        Me.rdbLineType8 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.rdbLineType7 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.rdbLineType6 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.rdbLineType5 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.rdbLineType4 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.rdbLineType3 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.rdbLineType2 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.rdbLineType1 = New PRJ_YorokuSakusei.YorokuLineStyleButton()
        Me.pnlLine.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLine
        '
        Me.pnlLine.Controls.Add(Me.rdbLineType8)
        Me.pnlLine.Controls.Add(Me.rdbLineType7)
        Me.pnlLine.Controls.Add(Me.rdbLineType6)
        Me.pnlLine.Controls.Add(Me.rdbLineType5)
        Me.pnlLine.Controls.Add(Me.rdbLineType4)
        Me.pnlLine.Controls.Add(Me.rdbLineType3)
        Me.pnlLine.Controls.Add(Me.rdbLineType2)
        Me.pnlLine.Controls.Add(Me.rdbLineType1)
        Me.pnlLine.Location = New System.Drawing.Point(0, 0)
        Me.pnlLine.Name = "pnlLine"
        Me.pnlLine.Size = New System.Drawing.Size(320, 22)
        Me.pnlLine.TabIndex = 17
        '
        'rdbLineType8
        '
        Me.rdbLineType8.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType8.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType8.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType8.LineStyle = YorokuKeisen.Enum線種.二重線Ｂ
        Me.rdbLineType8.Location = New System.Drawing.Point(280, 0)
        Me.rdbLineType8.Name = "rdbLineType8"
        Me.rdbLineType8.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType8.TabIndex = 0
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
        Me.rdbLineType7.Location = New System.Drawing.Point(240, 0)
        Me.rdbLineType7.Name = "rdbLineType7"
        Me.rdbLineType7.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType7.TabIndex = 0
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
        Me.rdbLineType6.Location = New System.Drawing.Point(200, 0)
        Me.rdbLineType6.Name = "rdbLineType6"
        Me.rdbLineType6.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType6.TabIndex = 0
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
        Me.rdbLineType5.Location = New System.Drawing.Point(160, 0)
        Me.rdbLineType5.Name = "rdbLineType5"
        Me.rdbLineType5.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType5.TabIndex = 0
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
        Me.rdbLineType4.Location = New System.Drawing.Point(120, 0)
        Me.rdbLineType4.Name = "rdbLineType4"
        Me.rdbLineType4.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType4.TabIndex = 0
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
        Me.rdbLineType3.Location = New System.Drawing.Point(80, 0)
        Me.rdbLineType3.Name = "rdbLineType3"
        Me.rdbLineType3.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType3.TabIndex = 0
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
        Me.rdbLineType2.Location = New System.Drawing.Point(40, 0)
        Me.rdbLineType2.Name = "rdbLineType2"
        Me.rdbLineType2.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType2.TabIndex = 0
        Me.rdbLineType2.TabStop = True
        Me.rdbLineType2.UseVisualStyleBackColor = True
        '
        'rdbLineType1
        '
        Me.rdbLineType1.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbLineType1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.rdbLineType1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rdbLineType1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbLineType1.LineStyle = YorokuKeisen.Enum線種.実線
        Me.rdbLineType1.Location = New System.Drawing.Point(0, 0)
        Me.rdbLineType1.Name = "rdbLineType1"
        Me.rdbLineType1.Size = New System.Drawing.Size(40, 22)
        Me.rdbLineType1.TabIndex = 0
        Me.rdbLineType1.TabStop = True
        Me.rdbLineType1.UseVisualStyleBackColor = True
        '
        'LineStyleBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlLine)
        Me.Name = "LineStyleBox"
        Me.Size = New System.Drawing.Size(320, 22)
        Me.pnlLine.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLine As System.Windows.Forms.Panel
    Friend WithEvents rdbLineType8 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType7 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType6 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType5 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType4 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType3 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType2 As PRJ_YorokuSakusei.YorokuLineStyleButton
    Friend WithEvents rdbLineType1 As PRJ_YorokuSakusei.YorokuLineStyleButton

End Class
