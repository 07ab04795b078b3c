<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Menu
    Inherits ComControl.ComYorokuFormL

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
        Me.btnJidoInfo = New ComControl.ComYorokuButton()
        Me.btnSidoYoroku = New ComControl.ComYorokuButton()
        Me.btnMeiboPrint = New ComControl.ComYorokuButton()
        Me.btnKihonSettei = New ComControl.ComYorokuButton()
        Me.btnDataKanri = New ComControl.ComYorokuButton()
        Me.btnClassHensei = New ComControl.ComYorokuButton()
        Me.btnShutdown = New ComControl.ComYorokuButton()
        Me.SuspendLayout()
        '
        'btnJidoInfo
        '
        Me.btnJidoInfo.BackColor = System.Drawing.Color.Transparent
        Me.btnJidoInfo.Caption = "児童情報"
        Me.btnJidoInfo.CaptionPosition = -1
        Me.btnJidoInfo.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnJidoInfo.ForeColor = System.Drawing.Color.White
        Me.btnJidoInfo.HoverImageName = "btn_t_name_hover"
        Me.btnJidoInfo.Location = New System.Drawing.Point(372, 135)
        Me.btnJidoInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnJidoInfo.Name = "btnJidoInfo"
        Me.btnJidoInfo.NormalImageName = "btn_t_name_nml"
        Me.btnJidoInfo.PushedImageName = "btn_t_name_press"
        Me.btnJidoInfo.Size = New System.Drawing.Size(396, 59)
        Me.btnJidoInfo.TabIndex = 0
        '
        'btnSidoYoroku
        '
        Me.btnSidoYoroku.BackColor = System.Drawing.Color.Transparent
        Me.btnSidoYoroku.Caption = "指導要録"
        Me.btnSidoYoroku.CaptionPosition = -1
        Me.btnSidoYoroku.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSidoYoroku.ForeColor = System.Drawing.Color.White
        Me.btnSidoYoroku.HoverImageName = "btn_t_name_hover"
        Me.btnSidoYoroku.Location = New System.Drawing.Point(372, 200)
        Me.btnSidoYoroku.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSidoYoroku.Name = "btnSidoYoroku"
        Me.btnSidoYoroku.NormalImageName = "btn_t_name_nml"
        Me.btnSidoYoroku.PushedImageName = "btn_t_name_press"
        Me.btnSidoYoroku.Size = New System.Drawing.Size(396, 59)
        Me.btnSidoYoroku.TabIndex = 1
        Me.btnSidoYoroku.メニューボタン番号 = 1
        '
        'btnMeiboPrint
        '
        Me.btnMeiboPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnMeiboPrint.Caption = "名簿印刷"
        Me.btnMeiboPrint.CaptionPosition = -1
        Me.btnMeiboPrint.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMeiboPrint.ForeColor = System.Drawing.Color.White
        Me.btnMeiboPrint.HoverImageName = "btn_t_name_hover"
        Me.btnMeiboPrint.Location = New System.Drawing.Point(372, 265)
        Me.btnMeiboPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnMeiboPrint.Name = "btnMeiboPrint"
        Me.btnMeiboPrint.NormalImageName = "btn_t_name_nml"
        Me.btnMeiboPrint.PushedImageName = "btn_t_name_press"
        Me.btnMeiboPrint.Size = New System.Drawing.Size(396, 59)
        Me.btnMeiboPrint.TabIndex = 2
        Me.btnMeiboPrint.メニューボタン番号 = 2
        '
        'btnKihonSettei
        '
        Me.btnKihonSettei.BackColor = System.Drawing.Color.Transparent
        Me.btnKihonSettei.Caption = "基本設定"
        Me.btnKihonSettei.CaptionPosition = -1
        Me.btnKihonSettei.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKihonSettei.ForeColor = System.Drawing.Color.White
        Me.btnKihonSettei.HoverImageName = "btn_t_name_hover"
        Me.btnKihonSettei.Location = New System.Drawing.Point(372, 330)
        Me.btnKihonSettei.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnKihonSettei.Name = "btnKihonSettei"
        Me.btnKihonSettei.NormalImageName = "btn_t_name_nml"
        Me.btnKihonSettei.PushedImageName = "btn_t_name_press"
        Me.btnKihonSettei.Size = New System.Drawing.Size(396, 59)
        Me.btnKihonSettei.TabIndex = 3
        Me.btnKihonSettei.メニューボタン番号 = 3
        '
        'btnDataKanri
        '
        Me.btnDataKanri.BackColor = System.Drawing.Color.Transparent
        Me.btnDataKanri.Caption = "データ管理"
        Me.btnDataKanri.CaptionPosition = -1
        Me.btnDataKanri.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDataKanri.ForeColor = System.Drawing.Color.White
        Me.btnDataKanri.HoverImageName = "btn_t_name_hover"
        Me.btnDataKanri.Location = New System.Drawing.Point(372, 395)
        Me.btnDataKanri.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnDataKanri.Name = "btnDataKanri"
        Me.btnDataKanri.NormalImageName = "btn_t_name_nml"
        Me.btnDataKanri.PushedImageName = "btn_t_name_press"
        Me.btnDataKanri.Size = New System.Drawing.Size(396, 59)
        Me.btnDataKanri.TabIndex = 4
        Me.btnDataKanri.メニューボタン番号 = 4
        '
        'btnClassHensei
        '
        Me.btnClassHensei.BackColor = System.Drawing.Color.Transparent
        Me.btnClassHensei.Caption = "新年度のクラス編成"
        Me.btnClassHensei.CaptionPosition = -1
        Me.btnClassHensei.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClassHensei.ForeColor = System.Drawing.Color.White
        Me.btnClassHensei.HoverImageName = "btn_t_name_hover"
        Me.btnClassHensei.Location = New System.Drawing.Point(372, 460)
        Me.btnClassHensei.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnClassHensei.Name = "btnClassHensei"
        Me.btnClassHensei.NormalImageName = "btn_t_name_nml"
        Me.btnClassHensei.PushedImageName = "btn_t_name_press"
        Me.btnClassHensei.Size = New System.Drawing.Size(396, 59)
        Me.btnClassHensei.TabIndex = 5
        Me.btnClassHensei.メニューボタン番号 = 5
        '
        'btnShutdown
        '
        Me.btnShutdown.BackColor = System.Drawing.Color.Transparent
        Me.btnShutdown.HoverImageName = "btn_m_g_shutdown_hover"
        Me.btnShutdown.Location = New System.Drawing.Point(434, 598)
        Me.btnShutdown.Name = "btnShutdown"
        Me.btnShutdown.NormalImageName = "btn_m_g_shutdown_nml"
        Me.btnShutdown.PushedImageName = "btn_m_g_shutdown_press"
        Me.btnShutdown.Size = New System.Drawing.Size(272, 33)
        Me.btnShutdown.TabIndex = 6
        '
        'F_Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 687)
        Me.Controls.Add(Me.btnJidoInfo)
        Me.Controls.Add(Me.btnSidoYoroku)
        Me.Controls.Add(Me.btnMeiboPrint)
        Me.Controls.Add(Me.btnKihonSettei)
        Me.Controls.Add(Me.btnDataKanri)
        Me.Controls.Add(Me.btnClassHensei)
        Me.Controls.Add(Me.btnShutdown)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.LogoutMessage = False
        Me.Name = "F_Menu"
        Me.Text = "F_Menu"
        Me.キャンセルボタン = False
        Me.メニューに戻る = False
        Me.保存ボタン = False
        Me.Controls.SetChildIndex(Me.btnJidoInfo, 0)
        Me.Controls.SetChildIndex(Me.btnSidoYoroku, 0)
        Me.Controls.SetChildIndex(Me.btnMeiboPrint, 0)
        Me.Controls.SetChildIndex(Me.btnKihonSettei, 0)
        Me.Controls.SetChildIndex(Me.btnDataKanri, 0)
        Me.Controls.SetChildIndex(Me.btnClassHensei, 0)
        Me.Controls.SetChildIndex(Me.btnShutdown, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnJidoInfo As ComControl.ComYorokuButton
    Friend WithEvents btnSidoYoroku As ComControl.ComYorokuButton
    Friend WithEvents btnMeiboPrint As ComControl.ComYorokuButton
    Friend WithEvents btnKihonSettei As ComControl.ComYorokuButton
    Friend WithEvents btnDataKanri As ComControl.ComYorokuButton
    Friend WithEvents btnClassHensei As ComControl.ComYorokuButton
    Friend WithEvents btnShutdown As ComControl.ComYorokuButton
End Class
