Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 名簿テンプレート 横9列(A4 縦)。番・児童氏名の右に空欄の列を 9 つ並べる。
''' 列は mdlMeibo.CreateJidoMeibo の m_dtJidoMeibo。組ごとに改ページし、組の終わりに太線を引く。
''' </summary>
Public Class R_JidoMeibo9
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Const 幅 As Single = 7.27F      '用紙幅 8.27 - 左右の余白
    Private Const 行高 As Single = 0.27F
    ''' <summary>空欄の列の数</summary>
    Private ReadOnly 列数 As Integer

    Private WithEvents PageHeader As PageHeader
    Private WithEvents GroupHeader1 As GroupHeader
    Private WithEvents Detail As Detail
    Private lnKeisen As Line

    ''' <summary>
    ''' The default constructor gives 9 blank columns.
    ''' </summary>
    Public Sub New()
        Me.New(9)
    End Sub

    ''' <summary>
    ''' Subclasses choose the number of blank columns. They share the width left after 番 and 氏名: 9
    ''' columns are (7.27 − 1.95) / 9 ≈ 0.59 inch each, and 1 column is the full 5.32.
    ''' </summary>
    Protected Sub New(ByVal 空欄の列数 As Integer)
        MyBase.New()
        列数 = 空欄の列数
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        PageHeader = New PageHeader With {.Name = "PageHeader", .Height = 0.8F}
        GroupHeader1 = New GroupHeader With {.Name = "GroupHeader1", .Height = 0, .DataField = "strSheetName", .NewPage = NewPage.Before}
        Detail = New Detail With {.Name = "Detail", .Height = 行高}

        PageHeader.Controls.Add(項目("intNendo", 0, 0, 1.2F, 0.3F, 12.0F, TextAlignment.Left))
        PageHeader.Controls.Add(項目("bytNen", 1.2F, 0, 0.8F, 0.3F, 12.0F, TextAlignment.Left))
        PageHeader.Controls.Add(項目("strHeadKumi", 2.0F, 0, 1.0F, 0.3F, 12.0F, TextAlignment.Left))
        PageHeader.Controls.Add(項目("strSyutsuryoku", 幅 - 2.0F, 0, 2.0F, 0.3F, 8.0F, TextAlignment.Right))

        PageHeader.Controls.Add(枠("番", 0, 0.45F, 0.35F, 0.35F))
        PageHeader.Controls.Add(枠("児童氏名", 0.35F, 0.45F, 1.6F, 0.35F))
        Detail.Controls.Add(枠("", 0, 0, 0.35F, 行高))
        Detail.Controls.Add(枠("", 0.35F, 0, 1.6F, 行高))
        Detail.Controls.Add(項目("intSyuseki", 0, 0, 0.35F, 行高, 9.0F, TextAlignment.Center))
        Detail.Controls.Add(項目("strName", 0.38F, 0, 1.54F, 行高, 10.0F, TextAlignment.Left))

        '空欄の列
        Dim w As Single = (幅 - 1.95F) / 列数
        For i As Integer = 0 To 列数 - 1
            PageHeader.Controls.Add(枠("", 1.95F + w * i, 0.45F, w, 0.35F))
            Detail.Controls.Add(枠("", 1.95F + w * i, 0, w, 行高))
        Next

        lnKeisen = 組の区切り(幅, 行高)
        Detail.Controls.Add(lnKeisen)

        Me.Sections.Add(PageHeader)
        Me.Sections.Add(GroupHeader1)
        Me.Sections.Add(Detail)
        Me.PrintWidth = 幅
    End Sub

    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format
        ' Only rows whose intKeisen is exactly "1" show the class-end line.
        lnKeisen.Visible = (CStr(Me.Fields("intKeisen").Value) = "1")
    End Sub

End Class
