<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SidoYoroku
    Inherits F_ListBase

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
        Me.sprJido = New ComSpread.ComJidoList()
        Me.sprJido_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnKomoku09 = New ComControl.ComYorokuButton()
        Me.btnKomoku10 = New ComControl.ComYorokuButton()
        Me.btnKomoku11 = New ComControl.ComYorokuButton()
        Me.btnKomoku12 = New ComControl.ComYorokuButton()
        Me.btnKomoku13 = New ComControl.ComYorokuButton()
        Me.btnKomoku14 = New ComControl.ComYorokuButton()
        Me.btnKomoku00 = New ComControl.ComYorokuButton()
        Me.btnKomoku01 = New ComControl.ComYorokuButton()
        Me.btnKomoku02 = New ComControl.ComYorokuButton()
        Me.btnKomoku03 = New ComControl.ComYorokuButton()
        Me.btnKomoku04 = New ComControl.ComYorokuButton()
        Me.btnKomoku07 = New ComControl.ComYorokuButton()
        Me.btnKomoku05 = New ComControl.ComYorokuButton()
        Me.btnKomoku06 = New ComControl.ComYorokuButton()
        Me.btnKomoku08 = New ComControl.ComYorokuButton()
        Me.btnKomoku15 = New ComControl.ComYorokuButton()
        Me.btnKomoku16 = New ComControl.ComYorokuButton()
        Me.lblYoshiki1 = New System.Windows.Forms.Label()
        Me.lblYoshiki2 = New System.Windows.Forms.Label()
        Me.lblPrint = New System.Windows.Forms.Label()
        Me.btnPrint1 = New ComControl.ComYorokuButton()
        Me.btnPrint2 = New ComControl.ComYorokuButton()
        Me.pnlHeader.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprJido_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.sprJido)
        Me.Panel4.Controls.Add(Me.btnKomoku09)
        Me.Panel4.Controls.Add(Me.btnKomoku10)
        Me.Panel4.Controls.Add(Me.btnKomoku11)
        Me.Panel4.Controls.Add(Me.btnKomoku12)
        Me.Panel4.Controls.Add(Me.btnKomoku13)
        Me.Panel4.Controls.Add(Me.btnKomoku14)
        Me.Panel4.Controls.Add(Me.btnKomoku00)
        Me.Panel4.Controls.Add(Me.btnKomoku01)
        Me.Panel4.Controls.Add(Me.btnKomoku02)
        Me.Panel4.Controls.Add(Me.btnKomoku03)
        Me.Panel4.Controls.Add(Me.btnKomoku04)
        Me.Panel4.Controls.Add(Me.btnKomoku07)
        Me.Panel4.Controls.Add(Me.btnKomoku05)
        Me.Panel4.Controls.Add(Me.btnKomoku06)
        Me.Panel4.Controls.Add(Me.btnKomoku08)
        Me.Panel4.Controls.Add(Me.btnKomoku15)
        Me.Panel4.Controls.Add(Me.btnKomoku16)
        Me.Panel4.Controls.Add(Me.lblYoshiki1)
        Me.Panel4.Controls.Add(Me.lblYoshiki2)
        Me.Panel4.Controls.Add(Me.lblPrint)
        Me.Panel4.Controls.Add(Me.btnPrint1)
        Me.Panel4.Controls.Add(Me.btnPrint2)
        '
        'sprJido
        '
        Me.sprJido.AccessibleDescription = ""
        Me.sprJido.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.sprJido.Location = New System.Drawing.Point(10, 10)
        Me.sprJido.Name = "sprJido"
        Me.sprJido.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprJido_Sheet1})
        Me.sprJido.Size = New System.Drawing.Size(300, 436)
        Me.sprJido.TabIndex = 2
        '
        'sprJido_Sheet1
        '
        Me.sprJido_Sheet1.Reset()
        Me.sprJido_Sheet1.SheetName = "Sheet1"
        '
        'btnKomoku09
        '
        Me.btnKomoku09.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku09.Caption = "児童・保護者"
        Me.btnKomoku09.CaptionPosition = -1
        Me.btnKomoku09.CaptionOffsetY = 8
        Me.btnKomoku09.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku09.ForeColor = System.Drawing.Color.White
        Me.btnKomoku09.HoverImageName = "btn_m_gn_edit_form1_1_hover"
        Me.btnKomoku09.Location = New System.Drawing.Point(330, 42)
        Me.btnKomoku09.Name = "btnKomoku09"
        Me.btnKomoku09.NormalImageName = "btn_m_gn_edit_form1_1_nml"
        Me.btnKomoku09.PushedImageName = "btn_m_gn_edit_form1_1_press"
        Me.btnKomoku09.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku09.TabIndex = 3
        Me.btnKomoku09.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.児童情報
        '
        'btnKomoku10
        '
        Me.btnKomoku10.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku10.Caption = "入学・編入学"
        Me.btnKomoku10.CaptionPosition = -1
        Me.btnKomoku10.CaptionOffsetY = 8
        Me.btnKomoku10.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku10.ForeColor = System.Drawing.Color.White
        Me.btnKomoku10.HoverImageName = "btn_m_gn_edit_form1_2_hover"
        Me.btnKomoku10.Location = New System.Drawing.Point(505, 42)
        Me.btnKomoku10.Name = "btnKomoku10"
        Me.btnKomoku10.NormalImageName = "btn_m_gn_edit_form1_2_nml"
        Me.btnKomoku10.PushedImageName = "btn_m_gn_edit_form1_2_press"
        Me.btnKomoku10.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku10.TabIndex = 4
        Me.btnKomoku10.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.入学
        '
        'btnKomoku11
        '
        Me.btnKomoku11.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku11.Caption = "転入学"
        Me.btnKomoku11.CaptionPosition = -1
        Me.btnKomoku11.CaptionOffsetY = 8
        Me.btnKomoku11.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku11.ForeColor = System.Drawing.Color.White
        Me.btnKomoku11.HoverImageName = "btn_m_gn_edit_form1_3_hover"
        Me.btnKomoku11.Location = New System.Drawing.Point(680, 42)
        Me.btnKomoku11.Name = "btnKomoku11"
        Me.btnKomoku11.NormalImageName = "btn_m_gn_edit_form1_3_nml"
        Me.btnKomoku11.PushedImageName = "btn_m_gn_edit_form1_3_press"
        Me.btnKomoku11.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku11.TabIndex = 5
        Me.btnKomoku11.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.転入
        '
        'btnKomoku12
        '
        Me.btnKomoku12.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku12.Caption = "転学・退学"
        Me.btnKomoku12.CaptionPosition = -1
        Me.btnKomoku12.CaptionOffsetY = 8
        Me.btnKomoku12.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku12.ForeColor = System.Drawing.Color.White
        Me.btnKomoku12.HoverImageName = "btn_m_gn_edit_form1_4_hover"
        Me.btnKomoku12.Location = New System.Drawing.Point(855, 42)
        Me.btnKomoku12.Name = "btnKomoku12"
        Me.btnKomoku12.NormalImageName = "btn_m_gn_edit_form1_4_nml"
        Me.btnKomoku12.PushedImageName = "btn_m_gn_edit_form1_4_press"
        Me.btnKomoku12.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku12.TabIndex = 6
        Me.btnKomoku12.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.転学
        '
        'btnKomoku13
        '
        Me.btnKomoku13.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku13.Caption = "卒業・進学先"
        Me.btnKomoku13.CaptionPosition = -1
        Me.btnKomoku13.CaptionOffsetY = 8
        Me.btnKomoku13.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku13.ForeColor = System.Drawing.Color.White
        Me.btnKomoku13.HoverImageName = "btn_m_gn_edit_form1_5_hover"
        Me.btnKomoku13.Location = New System.Drawing.Point(330, 82)
        Me.btnKomoku13.Name = "btnKomoku13"
        Me.btnKomoku13.NormalImageName = "btn_m_gn_edit_form1_5_nml"
        Me.btnKomoku13.PushedImageName = "btn_m_gn_edit_form1_5_press"
        Me.btnKomoku13.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku13.TabIndex = 7
        Me.btnKomoku13.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.卒業
        '
        'btnKomoku14
        '
        Me.btnKomoku14.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku14.Caption = "備考"
        Me.btnKomoku14.CaptionPosition = -1
        Me.btnKomoku14.CaptionOffsetY = 8
        Me.btnKomoku14.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku14.ForeColor = System.Drawing.Color.White
        Me.btnKomoku14.HoverImageName = "btn_m_gn_edit_form1_6_hover"
        Me.btnKomoku14.Location = New System.Drawing.Point(505, 82)
        Me.btnKomoku14.Name = "btnKomoku14"
        Me.btnKomoku14.NormalImageName = "btn_m_gn_edit_form1_6_nml"
        Me.btnKomoku14.PushedImageName = "btn_m_gn_edit_form1_6_press"
        Me.btnKomoku14.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku14.TabIndex = 8
        Me.btnKomoku14.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.備考
        '
        'btnKomoku00
        '
        Me.btnKomoku00.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku00.Caption = "学習の記録"
        Me.btnKomoku00.CaptionPosition = -1
        Me.btnKomoku00.CaptionOffsetY = 8
        Me.btnKomoku00.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku00.ForeColor = System.Drawing.Color.White
        Me.btnKomoku00.HoverImageName = "btn_m_gn_edit_form2_1_hover"
        Me.btnKomoku00.Location = New System.Drawing.Point(330, 162)
        Me.btnKomoku00.Name = "btnKomoku00"
        Me.btnKomoku00.NormalImageName = "btn_m_gn_edit_form2_1_nml"
        Me.btnKomoku00.PushedImageName = "btn_m_gn_edit_form2_1_press"
        Me.btnKomoku00.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku00.TabIndex = 9
        Me.btnKomoku00.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.学習のようす
        '
        'btnKomoku01
        '
        Me.btnKomoku01.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku01.Caption = "特別の教科 道徳"
        Me.btnKomoku01.CaptionPosition = -1
        Me.btnKomoku01.CaptionOffsetY = 8
        Me.btnKomoku01.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku01.ForeColor = System.Drawing.Color.White
        Me.btnKomoku01.HoverImageName = "btn_m_gn_edit_form2_2_hover"
        Me.btnKomoku01.Location = New System.Drawing.Point(505, 162)
        Me.btnKomoku01.Name = "btnKomoku01"
        Me.btnKomoku01.NormalImageName = "btn_m_gn_edit_form2_2_nml"
        Me.btnKomoku01.PushedImageName = "btn_m_gn_edit_form2_2_press"
        Me.btnKomoku01.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku01.TabIndex = 10
        Me.btnKomoku01.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.道徳
        '
        'btnKomoku02
        '
        Me.btnKomoku02.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku02.Caption = "外国語活動"
        Me.btnKomoku02.CaptionPosition = -1
        Me.btnKomoku02.CaptionOffsetY = 8
        Me.btnKomoku02.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku02.ForeColor = System.Drawing.Color.White
        Me.btnKomoku02.HoverImageName = "btn_m_gn_edit_form2_3_hover"
        Me.btnKomoku02.Location = New System.Drawing.Point(680, 162)
        Me.btnKomoku02.Name = "btnKomoku02"
        Me.btnKomoku02.NormalImageName = "btn_m_gn_edit_form2_3_nml"
        Me.btnKomoku02.PushedImageName = "btn_m_gn_edit_form2_3_press"
        Me.btnKomoku02.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku02.TabIndex = 11
        Me.btnKomoku02.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.外国語
        '
        'btnKomoku03
        '
        Me.btnKomoku03.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku03.Caption = "総合的な学習"
        Me.btnKomoku03.CaptionPosition = -1
        Me.btnKomoku03.CaptionOffsetY = 8
        Me.btnKomoku03.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku03.ForeColor = System.Drawing.Color.White
        Me.btnKomoku03.HoverImageName = "btn_m_gn_edit_form2_4_hover"
        Me.btnKomoku03.Location = New System.Drawing.Point(855, 162)
        Me.btnKomoku03.Name = "btnKomoku03"
        Me.btnKomoku03.NormalImageName = "btn_m_gn_edit_form2_4_nml"
        Me.btnKomoku03.PushedImageName = "btn_m_gn_edit_form2_4_press"
        Me.btnKomoku03.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku03.TabIndex = 12
        Me.btnKomoku03.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.総合的な学習
        '
        'btnKomoku04
        '
        Me.btnKomoku04.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku04.Caption = "特別活動"
        Me.btnKomoku04.CaptionPosition = -1
        Me.btnKomoku04.CaptionOffsetY = 8
        Me.btnKomoku04.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku04.ForeColor = System.Drawing.Color.White
        Me.btnKomoku04.HoverImageName = "btn_m_gn_edit_form2_5_hover"
        Me.btnKomoku04.Location = New System.Drawing.Point(330, 202)
        Me.btnKomoku04.Name = "btnKomoku04"
        Me.btnKomoku04.NormalImageName = "btn_m_gn_edit_form2_5_nml"
        Me.btnKomoku04.PushedImageName = "btn_m_gn_edit_form2_5_press"
        Me.btnKomoku04.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku04.TabIndex = 13
        Me.btnKomoku04.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.特別活動
        '
        'btnKomoku07
        '
        Me.btnKomoku07.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku07.Caption = "各教科等の記録"
        Me.btnKomoku07.CaptionPosition = -1
        Me.btnKomoku07.CaptionOffsetY = 8
        Me.btnKomoku07.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku07.ForeColor = System.Drawing.Color.White
        Me.btnKomoku07.HoverImageName = "btn_m_gn_edit_form2_6_hover"
        Me.btnKomoku07.Location = New System.Drawing.Point(505, 202)
        Me.btnKomoku07.Name = "btnKomoku07"
        Me.btnKomoku07.NormalImageName = "btn_m_gn_edit_form2_6_nml"
        Me.btnKomoku07.PushedImageName = "btn_m_gn_edit_form2_6_press"
        Me.btnKomoku07.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku07.TabIndex = 14
        Me.btnKomoku07.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.教科別所見
        '
        'btnKomoku05
        '
        Me.btnKomoku05.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku05.Caption = "行動の記録"
        Me.btnKomoku05.CaptionPosition = -1
        Me.btnKomoku05.CaptionOffsetY = 8
        Me.btnKomoku05.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku05.ForeColor = System.Drawing.Color.White
        Me.btnKomoku05.HoverImageName = "btn_m_gn_edit_form2_7_hover"
        Me.btnKomoku05.Location = New System.Drawing.Point(680, 202)
        Me.btnKomoku05.Name = "btnKomoku05"
        Me.btnKomoku05.NormalImageName = "btn_m_gn_edit_form2_7_nml"
        Me.btnKomoku05.PushedImageName = "btn_m_gn_edit_form2_7_press"
        Me.btnKomoku05.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku05.TabIndex = 15
        Me.btnKomoku05.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.行動の記録
        '
        'btnKomoku06
        '
        Me.btnKomoku06.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku06.Caption = "総合所見"
        Me.btnKomoku06.CaptionPosition = -1
        Me.btnKomoku06.CaptionOffsetY = 8
        Me.btnKomoku06.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku06.ForeColor = System.Drawing.Color.White
        Me.btnKomoku06.HoverImageName = "btn_m_gn_edit_form2_8_hover"
        Me.btnKomoku06.Location = New System.Drawing.Point(855, 202)
        Me.btnKomoku06.Name = "btnKomoku06"
        Me.btnKomoku06.NormalImageName = "btn_m_gn_edit_form2_8_nml"
        Me.btnKomoku06.PushedImageName = "btn_m_gn_edit_form2_8_press"
        Me.btnKomoku06.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku06.TabIndex = 16
        Me.btnKomoku06.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.総合所見
        '
        'btnKomoku08
        '
        Me.btnKomoku08.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku08.Caption = "出欠の記録"
        Me.btnKomoku08.CaptionPosition = -1
        Me.btnKomoku08.CaptionOffsetY = 8
        Me.btnKomoku08.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku08.ForeColor = System.Drawing.Color.White
        Me.btnKomoku08.HoverImageName = "btn_m_gn_edit_form2_9_hover"
        Me.btnKomoku08.Location = New System.Drawing.Point(330, 242)
        Me.btnKomoku08.Name = "btnKomoku08"
        Me.btnKomoku08.NormalImageName = "btn_m_gn_edit_form2_9_nml"
        Me.btnKomoku08.PushedImageName = "btn_m_gn_edit_form2_9_press"
        Me.btnKomoku08.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku08.TabIndex = 17
        Me.btnKomoku08.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.出欠の記録
        '
        'btnKomoku15
        '
        Me.btnKomoku15.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku15.Caption = "入学時の障害"
        Me.btnKomoku15.CaptionPosition = -1
        Me.btnKomoku15.CaptionOffsetY = 8
        Me.btnKomoku15.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku15.ForeColor = System.Drawing.Color.White
        Me.btnKomoku15.HoverImageName = "btn_m_gn_edit_form2_8_hover"
        Me.btnKomoku15.Location = New System.Drawing.Point(505, 242)
        Me.btnKomoku15.Name = "btnKomoku15"
        Me.btnKomoku15.NormalImageName = "btn_m_gn_edit_form2_8_nml"
        Me.btnKomoku15.PushedImageName = "btn_m_gn_edit_form2_8_press"
        Me.btnKomoku15.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku15.TabIndex = 18
        Me.btnKomoku15.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.入学時の障害
        '
        'btnKomoku16
        '
        Me.btnKomoku16.BackColor = System.Drawing.Color.Transparent
        Me.btnKomoku16.Caption = "特別支援 行動"
        Me.btnKomoku16.CaptionPosition = -1
        Me.btnKomoku16.CaptionOffsetY = 8
        Me.btnKomoku16.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKomoku16.ForeColor = System.Drawing.Color.White
        Me.btnKomoku16.HoverImageName = "btn_m_gn_edit_form2_9_hover"
        Me.btnKomoku16.Location = New System.Drawing.Point(680, 242)
        Me.btnKomoku16.Name = "btnKomoku16"
        Me.btnKomoku16.NormalImageName = "btn_m_gn_edit_form2_9_nml"
        Me.btnKomoku16.PushedImageName = "btn_m_gn_edit_form2_9_press"
        Me.btnKomoku16.Size = New System.Drawing.Size(150, 33)
        Me.btnKomoku16.TabIndex = 19
        Me.btnKomoku16.Tag = PRJ_SidoYoroku.F_EditSido.Enum種類.特別支援行動の記録
        '
        'lblYoshiki1
        '
        Me.lblYoshiki1.AutoSize = True
        Me.lblYoshiki1.BackColor = System.Drawing.Color.Transparent
        Me.lblYoshiki1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYoshiki1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblYoshiki1.Location = New System.Drawing.Point(330, 12)
        Me.lblYoshiki1.Name = "lblYoshiki1"
        Me.lblYoshiki1.TabIndex = 20
        Me.lblYoshiki1.Text = "様式1（学籍に関する記録）の編集"
        '
        'lblYoshiki2
        '
        Me.lblYoshiki2.AutoSize = True
        Me.lblYoshiki2.BackColor = System.Drawing.Color.Transparent
        Me.lblYoshiki2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYoshiki2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblYoshiki2.Location = New System.Drawing.Point(330, 132)
        Me.lblYoshiki2.Name = "lblYoshiki2"
        Me.lblYoshiki2.TabIndex = 21
        Me.lblYoshiki2.Text = "様式2（指導に関する記録）の編集"
        '
        'lblPrint
        '
        Me.lblPrint.AutoSize = True
        Me.lblPrint.BackColor = System.Drawing.Color.Transparent
        Me.lblPrint.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.lblPrint.Location = New System.Drawing.Point(330, 332)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.TabIndex = 22
        Me.lblPrint.Text = "指導要録の印刷（一覧で選んだ児童を表示中の児童とします）"
        '
        'btnPrint1
        '
        Me.btnPrint1.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint1.Caption = "様式1の印刷"
        Me.btnPrint1.CaptionPosition = -1
        Me.btnPrint1.CaptionOffsetY = 8
        Me.btnPrint1.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint1.ForeColor = System.Drawing.Color.White
        Me.btnPrint1.HoverImageName = "btn_m_p_print_form1_hover"
        Me.btnPrint1.Location = New System.Drawing.Point(330, 362)
        Me.btnPrint1.Name = "btnPrint1"
        Me.btnPrint1.NormalImageName = "btn_m_p_print_form1_nml"
        Me.btnPrint1.PushedImageName = "btn_m_p_print_form1_press"
        Me.btnPrint1.Size = New System.Drawing.Size(130, 33)
        Me.btnPrint1.TabIndex = 23
        '
        'btnPrint2
        '
        Me.btnPrint2.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint2.Caption = "様式2の印刷"
        Me.btnPrint2.CaptionPosition = -1
        Me.btnPrint2.CaptionOffsetY = 8
        Me.btnPrint2.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPrint2.ForeColor = System.Drawing.Color.White
        Me.btnPrint2.HoverImageName = "btn_m_p_print_form2_hover"
        Me.btnPrint2.Location = New System.Drawing.Point(505, 362)
        Me.btnPrint2.Name = "btnPrint2"
        Me.btnPrint2.NormalImageName = "btn_m_p_print_form2_nml"
        Me.btnPrint2.PushedImageName = "btn_m_p_print_form2_press"
        Me.btnPrint2.Size = New System.Drawing.Size(130, 33)
        Me.btnPrint2.TabIndex = 24
        '
        'F_SidoYoroku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.Name = "F_SidoYoroku"
        Me.Text = "F_SidoYoroku"
        Me.メニューに戻る = True
        Me.保存ボタン = False
        Me.キャンセルボタン = False
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ComYorokuPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprJido_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sprJido As ComSpread.ComJidoList
    Friend WithEvents sprJido_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnKomoku09 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku10 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku11 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku12 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku13 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku14 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku00 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku01 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku02 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku03 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku04 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku07 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku05 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku06 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku08 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku15 As ComControl.ComYorokuButton
    Friend WithEvents btnKomoku16 As ComControl.ComYorokuButton
    Friend WithEvents lblYoshiki1 As System.Windows.Forms.Label
    Friend WithEvents lblYoshiki2 As System.Windows.Forms.Label
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents btnPrint1 As ComControl.ComYorokuButton
    Friend WithEvents btnPrint2 As ComControl.ComYorokuButton
End Class
