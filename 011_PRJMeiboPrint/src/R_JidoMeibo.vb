Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 児童名簿(A4 横)。1 行 1 人で、氏名・性別・保護者・兄弟姉妹・住所・地区・電話・連絡先を出す。
''' 列は mdlMeibo.CreateJidoMeibo の m_dtJidoMeibo。組ごとに改ページし、組の終わりに太線を引く。
''' </summary>
Public Class R_JidoMeibo
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Const 幅 As Single = 10.69F     '用紙幅 11.69 - 左右の余白
    ''' <summary>
    ''' Every detail row is this tall, and the group-end line is drawn at this height, the bottom
    ''' edge of the row.
    ''' </summary>
    Private Const 行高 As Single = 0.5F

    Private WithEvents PageHeader As PageHeader
    Private WithEvents GroupHeader1 As GroupHeader
    Private WithEvents Detail As Detail
    Private lnKeisen As Line

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        PageHeader = New PageHeader With {.Name = "PageHeader", .Height = 1.1F}
        GroupHeader1 = New GroupHeader With {.Name = "GroupHeader1", .Height = 0, .DataField = "strSheetName", .NewPage = NewPage.Before}
        Detail = New Detail With {.Name = "Detail", .Height = 行高}

        '見出し
        PageHeader.Controls.Add(New Label With {.Name = "lblTitle", .Text = "児　童　名　簿", .Left = 0, .Top = 0, .Width = 幅, .Height = 0.4F,
                                                .Font = New Font(帳票フォント, 16.0F, FontStyle.Bold), .Alignment = TextAlignment.Center})
        PageHeader.Controls.Add(項目("intNendo", 0, 0.4F, 1.2F, 0.3F, 12.0F, TextAlignment.Left))
        PageHeader.Controls.Add(項目("bytNen", 1.2F, 0.4F, 0.8F, 0.3F, 12.0F, TextAlignment.Left))
        PageHeader.Controls.Add(項目("strHeadKumi", 2.0F, 0.4F, 1.0F, 0.3F, 12.0F, TextAlignment.Left))
        PageHeader.Controls.Add(項目("strSyutsuryoku", 幅 - 2.5F, 0.4F, 2.5F, 0.3F, 9.0F, TextAlignment.Right))

        '列の見出し(見出し、幅)
        Dim 見出し() As String = {"番", "ふりがな／児童氏名", "性別", "保護者", "兄弟姉妹", "〒／住所", "地区", "電話番号", "連絡先１", "連絡先２"}
        Dim 列幅() As Single = {0.35F, 1.6F, 0.4F, 1.0F, 1.2F, 2.5F, 0.7F, 1.0F, 0.97F, 0.97F}
        Dim 左(列幅.Length - 1) As Single
        Dim x As Single = 0
        For i As Integer = 0 To 列幅.Length - 1
            左(i) = x
            PageHeader.Controls.Add(枠(見出し(i), x, 0.8F, 列幅(i), 0.3F))
            Detail.Controls.Add(枠("", x, 0, 列幅(i), 行高))
            x += 列幅(i)
        Next

        '明細(枠の内側に 0.03 インチ空ける)
        With Detail.Controls
            .Add(項目("intSyuseki", 左(0), 0, 列幅(0), 行高, 10.0F, TextAlignment.Center))
            .Add(項目("strFName", 左(1) + 0.03F, 0.02F, 列幅(1) - 0.06F, 0.16F, 7.0F, TextAlignment.Left))
            .Add(項目("strName", 左(1) + 0.03F, 0.18F, 列幅(1) - 0.06F, 0.3F, 11.0F, TextAlignment.Left))
            .Add(項目("strSex", 左(2), 0, 列幅(2), 行高, 10.0F, TextAlignment.Center))
            .Add(項目("strHogo", 左(3) + 0.03F, 0, 列幅(3) - 0.06F, 行高, 10.0F, TextAlignment.Left))
            .Add(項目("strBrosis", 左(4) + 0.03F, 0, 列幅(4) - 0.06F, 行高, 8.0F, TextAlignment.Left))
            .Add(項目("strYubin", 左(5) + 0.03F, 0.02F, 列幅(5) - 0.06F, 0.15F, 7.0F, TextAlignment.Left))
            .Add(項目("strAdre1", 左(5) + 0.03F, 0.17F, 列幅(5) - 0.06F, 0.16F, 8.0F, TextAlignment.Left))
            .Add(項目("strAdre2", 左(5) + 0.03F, 0.33F, 列幅(5) - 0.06F, 0.16F, 8.0F, TextAlignment.Left))
            .Add(項目("strChiku", 左(6) + 0.03F, 0, 列幅(6) - 0.06F, 行高, 9.0F, TextAlignment.Left))
            .Add(項目("strTel", 左(7) + 0.03F, 0, 列幅(7) - 0.06F, 行高, 9.0F, TextAlignment.Left))
            .Add(項目("strRenraku1", 左(8) + 0.03F, 0.02F, 列幅(8) - 0.06F, 0.23F, 8.0F, TextAlignment.Left))
            .Add(項目("strTelkin1", 左(8) + 0.03F, 0.25F, 列幅(8) - 0.06F, 0.23F, 8.0F, TextAlignment.Left))
            .Add(項目("strRenraku2", 左(9) + 0.03F, 0.02F, 列幅(9) - 0.06F, 0.23F, 8.0F, TextAlignment.Left))
            .Add(項目("strTelkin2", 左(9) + 0.03F, 0.25F, 列幅(9) - 0.06F, 0.23F, 8.0F, TextAlignment.Left))
        End With
        lnKeisen = 組の区切り(幅, 行高)
        Detail.Controls.Add(lnKeisen)

        Me.Sections.Add(PageHeader)
        Me.Sections.Add(GroupHeader1)
        Me.Sections.Add(Detail)
        Me.PrintWidth = 幅
    End Sub

    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format
        ' CStr of a missing value gives an empty string, so only rows whose intKeisen is exactly
        ' "1" show the line.
        lnKeisen.Visible = (CStr(Me.Fields("intKeisen").Value) = "1")
    End Sub

End Class
