<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_JidoImport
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
        Me.btnClose = New ComControl.ComYorokuButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSheet = New ComControl.ComYorokuButton()
        Me.btnImport = New ComControl.ComYorokuButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprError = New ComSpread.ComSpread()
        Me.sprError_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlBase.SuspendLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.sprError)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.btnImport)
        Me.pnlBase.Controls.Add(Me.btnSheet)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(800, 500)
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.HoverImageName = "btn_m_g_close_hover"
        Me.btnClose.Location = New System.Drawing.Point(700, 11)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.NormalImageName = "btn_m_g_close_nml"
        Me.btnClose.PushedImageName = "btn_m_g_close_press"
        Me.btnClose.Size = New System.Drawing.Size(120, 33)
        Me.btnClose.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(10, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(780, 66)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "専用シート（Excel）に入力した児童情報を一括で取り込みます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "「Excel出力」で専用シートを作成し、1 行に 1 人ずつ児童情報を入力してから、「選択」で専用シートを選んでください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "入力内容に誤りのある児童は取り込まれず、下の一覧に表示されます。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSheet
        '
        Me.btnSheet.BackColor = System.Drawing.Color.Transparent
        Me.btnSheet.HoverImageName = "btn_m_y_output_exl_hover"
        Me.btnSheet.Location = New System.Drawing.Point(10, 82)
        Me.btnSheet.Margin = New System.Windows.Forms.Padding(6)
        Me.btnSheet.Name = "btnSheet"
        Me.btnSheet.NormalImageName = "btn_m_y_output_exl_nml"
        Me.btnSheet.PushedImageName = "btn_m_y_output_exl_press"
        Me.btnSheet.Size = New System.Drawing.Size(120, 33)
        Me.btnSheet.TabIndex = 1
        '
        'btnImport
        '
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.HoverImageName = "btn_m_b_choice_hover"
        Me.btnImport.Location = New System.Drawing.Point(150, 82)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(6)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.NormalImageName = "btn_m_b_choice_nml"
        Me.btnImport.PushedImageName = "btn_m_b_choice_press"
        Me.btnImport.Size = New System.Drawing.Size(120, 33)
        Me.btnImport.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 21)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "取り込めなかった児童"
        '
        'sprError
        '
        Me.sprError.AccessibleDescription = ""
        Me.sprError.Location = New System.Drawing.Point(10, 154)
        Me.sprError.Name = "sprError"
        Me.sprError.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprError_Sheet1})
        Me.sprError.Size = New System.Drawing.Size(780, 336)
        Me.sprError.TabIndex = 2
        '
        'sprError_Sheet1
        '
        Me.sprError_Sheet1.Reset()
        Me.sprError_Sheet1.SheetName = "Sheet1"
        '
        'F_JidoImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(840, 598)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "F_JidoImport"
        Me.Text = "児童情報の一括取り込み"
        Me.TitleString = "児童情報の一括取り込み"
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.sprError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprError_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As ComControl.ComYorokuButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSheet As ComControl.ComYorokuButton
    Friend WithEvents btnImport As ComControl.ComYorokuButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprError As ComSpread.ComSpread
    Friend WithEvents sprError_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
