Partial Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

    Friend WithEvents ComYorokuPanel8 As ComControl.ComYorokuPanel
    Friend WithEvents Label100 As Label
    Friend WithEvents edtTensyutuHi As ComControl.ComYorokuEdit
    Friend WithEvents Label97 As Label
    Friend WithEvents JidoLabelHeader6 As JidoLabelHeader
    Friend WithEvents pnlInfo6 As ComControl.ComYorokuPanel
    Friend WithEvents edtMemo As ComControl.ComYorokuEdit
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents ComYorokuPicture22 As ComControl.ComYorokuPicture

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Me.Label100.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label100.Location = New System.Drawing.Point(354, 126)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(24, 21)
        Me.Label100.TabIndex = 54
        Me.Label100.Text = "月"
        '
        'edtTensyutuHi
        '
        Me.edtTensyutuHi.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.edtTensyutuHi.BackColor = System.Drawing.Color.Transparent
        Me.edtTensyutuHi.DataProperty = "TensyutuHi"
        Me.edtTensyutuHi.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtTensyutuHi.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.edtTensyutuHi.InvalidCharacter = "1234567890"
        Me.edtTensyutuHi.Location = New System.Drawing.Point(404, 69)
        Me.edtTensyutuHi.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.edtTensyutuHi.MaxLength = 2
        Me.edtTensyutuHi.MaxValue = 31
        Me.edtTensyutuHi.MinValue = 1
        Me.edtTensyutuHi.Name = "edtTensyutuHi"
        Me.edtTensyutuHi.NumValue = True
        Me.edtTensyutuHi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtTensyutuHi.Size = New System.Drawing.Size(60, 32)
        Me.edtTensyutuHi.TabIndex = 3
        Me.edtTensyutuHi.TextValue = ""
        Me.edtTensyutuHi.色タイプ = 2
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label97.Location = New System.Drawing.Point(355, 76)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(24, 21)
        Me.Label97.TabIndex = 54
        Me.Label97.Text = "月"
        '
        'JidoLabelHeader6
        '
        Me.JidoLabelHeader6.Font = New System.Drawing.Font("メイリオ", 10.5!)
        Me.JidoLabelHeader6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.JidoLabelHeader6.Location = New System.Drawing.Point(8, 11)
        Me.JidoLabelHeader6.Name = "JidoLabelHeader6"
        Me.JidoLabelHeader6.Size = New System.Drawing.Size(706, 21)
        Me.JidoLabelHeader6.TabIndex = 211
        Me.JidoLabelHeader6.Text = "「＊」のついた項目は、指導要録に記載のある項目です。"
        '
        'pnlInfo6
        '
        Me.pnlInfo6.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfo6.Controls.Add(Me.ComYorokuPanel8)
        Me.pnlInfo6.Location = New System.Drawing.Point(30, 152)
        Me.pnlInfo6.Name = "pnlInfo6"
        Me.pnlInfo6.Size = New System.Drawing.Size(1080, 464)
        Me.pnlInfo6.TabIndex = 0
        '
        'ComYorokuPanel8
        '
        Me.ComYorokuPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel8.Controls.Add(Me.edtMemo)
        Me.ComYorokuPanel8.Controls.Add(Me.Label105)
        Me.ComYorokuPanel8.Controls.Add(Me.ComYorokuPicture22)
        Me.ComYorokuPanel8.FillColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ComYorokuPanel8.Location = New System.Drawing.Point(10, 11)
        Me.ComYorokuPanel8.Name = "ComYorokuPanel8"
        Me.ComYorokuPanel8.Size = New System.Drawing.Size(525, 411)
        Me.ComYorokuPanel8.TabIndex = 20
        '
        'edtMemo
        '
        Me.edtMemo.Alignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.edtMemo.BackColor = System.Drawing.Color.Transparent
        Me.edtMemo.DataProperty = "Memo"
        Me.edtMemo.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold)
        Me.edtMemo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.edtMemo.Location = New System.Drawing.Point(20, 33)
        Me.edtMemo.Margin = New System.Windows.Forms.Padding(6)
        Me.edtMemo.MaxLength = 32767
        Me.edtMemo.MultiLine = True
        Me.edtMemo.Name = "edtMemo"
        Me.edtMemo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.edtMemo.Size = New System.Drawing.Size(485, 364)
        Me.edtMemo.TabIndex = 39
        Me.edtMemo.TextValue = ""
        Me.edtMemo.色タイプ = 0
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label105.Location = New System.Drawing.Point(26, 6)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(38, 21)
        Me.Label105.TabIndex = 21
        Me.Label105.Text = "備考"
        '
        'ComYorokuPicture22
        '
        Me.ComYorokuPicture22.BackColor = System.Drawing.Color.Transparent
        Me.ComYorokuPicture22.FontSize = 9.0!
        Me.ComYorokuPicture22.ImageName = "icon_title_circle"
        Me.ComYorokuPicture22.Location = New System.Drawing.Point(10, 9)
        Me.ComYorokuPicture22.Name = "ComYorokuPicture22"
        Me.ComYorokuPicture22.Size = New System.Drawing.Size(14, 14)
        Me.ComYorokuPicture22.TabIndex = 20
        Me.ComYorokuPicture22.TabStop = False
        '
        'F_JidoKihon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Controls.Add(Me.pnlInfo1)
        Me.Controls.Add(Me.pnlInfo4)
        Me.Controls.Add(Me.pnlInfo5)
        Me.Controls.Add(Me.pnlInfo3)
        Me.Controls.Add(Me.pnlInfo2)
        Me.Controls.Add(Me.pnlInfo6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "F_JidoKihon"
        Me.Text = ""
        Me.メニューに戻る = False
        Me.ログアウトボタン = False
        Me.Controls.SetChildIndex(Me.lblTitle, 0)
        Me.Controls.SetChildIndex(Me.ComYorokuPicture4, 0)
        Me.Controls.SetChildIndex(Me.pnlBtn, 0)
        Me.Controls.SetChildIndex(Me.pnlHeader, 0)
        Me.Controls.SetChildIndex(Me.lblComment, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo6, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo2, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo3, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo5, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo4, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo1, 0)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo1.ResumeLayout(False)
        Me.pnlInfo1.PerformLayout()
        Me.pnlRenraku.ResumeLayout(False)
        Me.pnlRenraku.PerformLayout()
        CType(Me.ComYorokuPicture9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKyoudai.ResumeLayout(False)
        Me.pnlKyoudai.PerformLayout()
        CType(Me.ComYorokuPicture7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHogo.ResumeLayout(False)
        Me.pnlHogo.PerformLayout()
        CType(Me.ComYorokuPicture8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAddress.ResumeLayout(False)
        Me.pnlAddress.PerformLayout()
        CType(Me.ComYorokuPicture6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlJido.ResumeLayout(False)
        Me.pnlJido.PerformLayout()
        CType(Me.ComYorokuPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlInfo2.ResumeLayout(False)
        Me.ComYorokuPanel2.ResumeLayout(False)
        Me.ComYorokuPanel2.PerformLayout()
        Me.pnlKumi.ResumeLayout(False)
        Me.pnlKumi.PerformLayout()
        CType(Me.ComYorokuPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComYorokuPicture13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComYorokuPanel1.ResumeLayout(False)
        Me.ComYorokuPanel1.PerformLayout()
        CType(Me.ComYorokuPicture12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNyugakuNen.ResumeLayout(False)
        Me.pnlNyugakuNen.PerformLayout()
        CType(Me.ComYorokuPicture10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo3.ResumeLayout(False)
        Me.ComYorokuPanel5.ResumeLayout(False)
        Me.ComYorokuPanel5.PerformLayout()
        CType(Me.ComYorokuPicture16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComYorokuPanel6.ResumeLayout(False)
        Me.ComYorokuPanel6.PerformLayout()
        CType(Me.ComYorokuPicture17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo4.ResumeLayout(False)
        Me.pnlTennyu3.ResumeLayout(False)
        Me.pnlTennyu3.PerformLayout()
        CType(Me.ComYorokuPicture18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTennyu2.ResumeLayout(False)
        Me.pnlTennyu2.PerformLayout()
        CType(Me.ComYorokuPicture14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTennyu1.ResumeLayout(False)
        Me.pnlTennyu1.PerformLayout()
        CType(Me.ComYorokuPicture15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo5.ResumeLayout(False)
        Me.pnlTensyutu3.ResumeLayout(False)
        Me.pnlTensyutu3.PerformLayout()
        CType(Me.ComYorokuPicture19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTensyutu2.ResumeLayout(False)
        Me.pnlTensyutu2.PerformLayout()
        CType(Me.ComYorokuPicture20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTensyutu1.ResumeLayout(False)
        Me.pnlTensyutu1.PerformLayout()
        CType(Me.ComYorokuPicture21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo6.ResumeLayout(False)
        Me.ComYorokuPanel8.ResumeLayout(False)
        Me.ComYorokuPanel8.PerformLayout()
        CType(Me.ComYorokuPicture22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
