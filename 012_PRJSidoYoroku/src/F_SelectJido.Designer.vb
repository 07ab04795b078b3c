<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SelectJido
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.chkAll = New ComControl.ComYorokuCheckBox()
        Me.lblAll = New System.Windows.Forms.Label()
        Me.sprList = New ComSpread.ComSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnOK = New ComControl.ComYorokuButton()
        Me.btnCancel = New ComControl.ComYorokuButton()
        Me.pnlBase.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.lblMessage)
        Me.pnlBase.Controls.Add(Me.chkAll)
        Me.pnlBase.Controls.Add(Me.lblAll)
        Me.pnlBase.Controls.Add(Me.sprList)
        Me.pnlBase.Controls.Add(Me.btnOK)
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.FillColor = System.Drawing.Color.Transparent
        Me.pnlBase.Location = New System.Drawing.Point(20, 78)
        Me.pnlBase.Size = New System.Drawing.Size(440, 482)
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(10, 6)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(420, 24)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "{0}する児童を選択してください。"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.Transparent
        Me.chkAll.BoxImageName = "ckbox_s"
        Me.chkAll.Location = New System.Drawing.Point(10, 40)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(32, 20)
        Me.chkAll.TabIndex = 1
        '
        'lblAll
        '
        Me.lblAll.AutoSize = True
        Me.lblAll.BackColor = System.Drawing.Color.Transparent
        Me.lblAll.Font = New System.Drawing.Font("メイリオ", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.lblAll.Location = New System.Drawing.Point(42, 41)
        Me.lblAll.Name = "lblAll"
        Me.lblAll.Size = New System.Drawing.Size(80, 21)
        Me.lblAll.TabIndex = 2
        Me.lblAll.Text = "すべて選択"
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = ""
        Me.sprList.Location = New System.Drawing.Point(10, 70)
        Me.sprList.Name = "sprList"
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.Size = New System.Drawing.Size(420, 350)
        Me.sprList.TabIndex = 3
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.HoverImageName = "btn_m_p_ok_hover"
        Me.btnOK.Location = New System.Drawing.Point(76, 436)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(0)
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
        Me.btnCancel.Location = New System.Drawing.Point(240, 436)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.NormalImageName = "btn_m_g_cancel_nml"
        Me.btnCancel.PushedImageName = "btn_m_g_cancel_press"
        Me.btnCancel.Size = New System.Drawing.Size(120, 33)
        Me.btnCancel.TabIndex = 5
        '
        'F_SelectJido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 36.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 580)
        Me.Name = "F_SelectJido"
        Me.Text = "{0}する児童の選択"
        Me.TitlePosition = 1
        Me.TitleString = "{0}する児童の選択"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents chkAll As ComControl.ComYorokuCheckBox
    Friend WithEvents lblAll As System.Windows.Forms.Label
    Friend WithEvents sprList As ComSpread.ComSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnOK As ComControl.ComYorokuButton
    Friend WithEvents btnCancel As ComControl.ComYorokuButton
End Class
