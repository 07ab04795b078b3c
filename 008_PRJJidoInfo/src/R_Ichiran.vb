Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 児童情報一覧(A4 横、1 行 1 人)。列は mdlJido.CreateJidoList の m_dtJidoList。
''' </summary>
Public Class R_Ichiran
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Print width in inches. The thirteen column widths laid out in InitializeComponent total
    ''' 10.6, so the table fits inside it.
    ''' </summary>
    Private Const 幅 As Single = 10.69F     '用紙幅 11.69 - 左右の余白
    ''' <summary>
    ''' One pupil per line: this is the height of each detail row and of the column headings.
    ''' </summary>
    Private Const 行高 As Single = 0.28F

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader With {.Name = "PageHeader", .Height = 0.9F}
        Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail With {.Name = "Detail", .Height = 行高}
        PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter With {.Name = "PageFooter", .Height = 0.3F}

        PageHeader.Controls.Add(RptLabel("児童情報一覧", 0, 0, 幅, 0.35F, False, 14, True))
        PageHeader.Controls.Add(RptField("strSyutsuryoku", 幅 - 2.5F, 0.05F, 2.5F, 0.25F, False, TextAlignment.Right))

        '見出し、列、幅(生年月日は年・月・日の 3 列に 1 つの見出し)
        Dim columns(,) As Object = {{"年度", "intNendo", 0.55F, TextAlignment.Center},
                                    {"年", "bytNen", 0.35F, TextAlignment.Center},
                                    {"組", "strKumi", 0.45F, TextAlignment.Center},
                                    {"番", "intSyuseki", 0.35F, TextAlignment.Center},
                                    {"児童氏名", "strName", 1.5F, TextAlignment.Left},
                                    {"ふりがな", "strFName", 1.6F, TextAlignment.Left},
                                    {"性別", "strSex", 0.45F, TextAlignment.Center},
                                    {"生年月日", "intSeinen", 0.55F, TextAlignment.Right},
                                    {"", "bytSeituki", 0.35F, TextAlignment.Right},
                                    {"", "bytSeihi", 0.35F, TextAlignment.Right},
                                    {"郵便番号", "strYubin", 0.8F, TextAlignment.Center},
                                    {"住所", "strAdre1", 2.2F, TextAlignment.Left},
                                    {"電話番号", "strTel", 1.1F, TextAlignment.Left}}
        Dim x As Single = 0
        For i As Integer = 0 To columns.GetLength(0) - 1
            Dim w As Single = CSng(columns(i, 2))
            If CStr(columns(i, 1)) = "intSeinen" Then
                PageHeader.Controls.Add(RptLabel("生年月日", x, 0.6F, w + 0.7F, 行高))
            ElseIf CStr(columns(i, 0)) <> "" Then
                PageHeader.Controls.Add(RptLabel(CStr(columns(i, 0)), x, 0.6F, w, 行高))
            End If
            Detail.Controls.Add(RptField(CStr(columns(i, 1)), x, 0, w, 行高, True, CType(columns(i, 3), TextAlignment)))
            x += w
        Next

        PageFooter.Controls.Add(RptLabel("{PageNumber} / {PageCount}", 0, 0.05F, 幅, 0.25F, False))

        Me.Sections.Add(PageHeader)
        Me.Sections.Add(Detail)
        Me.Sections.Add(PageFooter)
        Me.PrintWidth = 幅
    End Sub

End Class
