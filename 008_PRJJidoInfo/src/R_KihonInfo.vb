Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 児童基本情報(A4 縦、児童 1 人 1 ページ)。列は mdlJido.CreateJidoKihon の m_dtJidoKihon。
''' </summary>
Public Class R_KihonInfo
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Const 幅 As Single = 7.27F      '用紙幅 8.27 - 左右の余白
    Private Const 見出し幅 As Single = 1.1F
    ''' <summary>
    ''' Width of each value when two label-value pairs share a row: (7.27 - 2×1.1) / 2 = 2.535
    ''' inches, so label, value, label, value fill 幅 exactly.
    ''' </summary>
    Private Const 値幅 As Single = (幅 - 2 * 見出し幅) / 2
    Private Const 行高 As Single = 0.3F

    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    ''' <summary>
    ''' _y is the top of the next row. AddRow and AddDateRow place their controls at it and then
    ''' advance it, so rows stack in the order they are called.
    ''' </summary>
    Private _y As Single

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail With {.Name = "Detail", .Height = 10.6F, .NewPage = NewPage.After, .CanGrow = False}
        With Detail.Controls
            .Add(RptLabel("児童基本情報", 0, 0, 幅, 0.4F, False, 16, True))
            .Add(RptField("intNendo", 0, 0.55F, 0.6F, 0.25F, False, TextAlignment.Right, 10))
            .Add(RptLabel("年度", 0.6F, 0.55F, 0.4F, 0.25F, False, 10, False, TextAlignment.Left))
            .Add(RptField("strNenkumi", 1.1F, 0.55F, 2.6F, 0.25F, False, TextAlignment.Left, 10))
            .Add(RptField("strSyutsuryoku", 幅 - 2.5F, 0.55F, 2.5F, 0.25F, False, TextAlignment.Right))
        End With

        _y = 0.95F
        AddRow("氏名", "strName", "ふりがな", "strFname")
        AddRow("児童ID", "lngIdJido", "性別", "strSex")
        AddDateRow("生年月日", "intSeinen", "bytSeituki", "bytSeihi", "入学年月日", "intNyunen", "intNyugakuTuki", "intNyugakuHi")
        AddRow("編入", "strHennyu", "郵便番号", "strYubin")
        With Detail.Controls
            .Add(RptLabel("住所", 0, _y, 見出し幅, 行高))
            .Add(RptField("strAdre1", 見出し幅, _y, 値幅 + 見出し幅, 行高))
            .Add(RptField("strAdre2", 2 * 見出し幅 + 値幅, _y, 値幅, 行高))
        End With
        _y += 行高
        AddRow("電話番号", "strTel", "地区", "strChiku")
        AddRow("メール", "strEmail")
        AddRow("保護者", "strHogo", "ふりがな", "strFHogo")
        AddRow("保護者住所", "strFAdre1")
        AddRow("連絡先１", "strRenraku1", "電話１", "strTelkin1")
        AddRow("連絡先２", "strRenraku2", "電話２", "strTelkin2")
        AddDateRow("転入年月日", "intTenNNen", "bytTenNTuki", "bytTenNHi", "転出年月日", "intTenSNen", "bytTenSTuki", "bytTenSHi")

        '学年の履歴(1 年から 6 年)
        _y += 0.2F
        Dim w As Single = (幅 - 見出し幅) / 4
        With Detail.Controls
            .Add(RptLabel("学年の履歴", 0, _y, 見出し幅, 行高 * 7))
            .Add(RptLabel("学年", 見出し幅, _y, w, 行高))
            .Add(RptLabel("年度", 見出し幅 + w, _y, w, 行高))
            .Add(RptLabel("組", 見出し幅 + 2 * w, _y, w, 行高))
            .Add(RptLabel("番", 見出し幅 + 3 * w, _y, w, 行高))
            For i As Integer = 1 To 6
                Dim y As Single = _y + 行高 * i
                Dim lbl As Label = RptLabel(i & "年", 見出し幅, y, w, 行高)
                lbl.BackColor = Color.Transparent
                .Add(lbl)
                .Add(RptField("intNen" & i, 見出し幅 + w, y, w, 行高, True, TextAlignment.Center))
                .Add(RptField("strKumi" & i, 見出し幅 + 2 * w, y, w, 行高, True, TextAlignment.Center))
                .Add(RptField("intSyuseki" & i, 見出し幅 + 3 * w, y, w, 行高, True, TextAlignment.Center))
            Next
        End With
        _y += 行高 * 7 + 0.2F

        With Detail.Controls
            .Add(RptLabel("兄弟", 0, _y, 見出し幅, 0.6F))
            .Add(RptField("strKyodai", 見出し幅, _y, 幅 - 見出し幅, 0.6F))
            _y += 0.8F
            .Add(RptLabel("メモ", 0, _y, 見出し幅, 1.6F))
            .Add(RptField("strMemo", 見出し幅, _y, 幅 - 見出し幅, 1.6F))
        End With

        Me.Sections.Add(Detail)
        Me.PrintWidth = 幅
    End Sub

    ''' <summary>見出しと値の組を 1 行に 1 つ(全幅)か 2 つ並べる</summary>
    Private Sub AddRow(ByVal 見出し1 As String, ByVal 列1 As String, Optional ByVal 見出し2 As String = Nothing, Optional ByVal 列2 As String = Nothing)
        With Detail.Controls
            .Add(RptLabel(見出し1, 0, _y, 見出し幅, 行高))
            ' With no second heading, the value spans the rest of the row: 7.27 - 1.1 = 6.17
            ' inches.
            If 見出し2 Is Nothing Then
                .Add(RptField(列1, 見出し幅, _y, 幅 - 見出し幅, 行高))
            Else
                .Add(RptField(列1, 見出し幅, _y, 値幅, 行高))
                .Add(RptLabel(見出し2, 見出し幅 + 値幅, _y, 見出し幅, 行高))
                .Add(RptField(列2, 2 * 見出し幅 + 値幅, _y, 値幅, 行高))
            End If
        End With
        _y += 行高
    End Sub

    ''' <summary>年・月・日の組を 2 つ並べる</summary>
    Private Sub AddDateRow(ByVal 見出し1 As String, ByVal 年1 As String, ByVal 月1 As String, ByVal 日1 As String,
                           ByVal 見出し2 As String, ByVal 年2 As String, ByVal 月2 As String, ByVal 日2 As String)
        Dim items()() As String = {New String() {見出し1, 年1, 月1, 日1}, New String() {見出し2, 年2, 月2, 日2}}
        For i As Integer = 0 To 1
            ' x is the left edge of the value area: 1.1 for the first pair and 1.1 + 2.535 + 1.1 =
            ' 4.735 for the second. The parts end at x + 2.3, inside the 2.535-inch value width.
            Dim x As Single = i * (見出し幅 + 値幅) + 見出し幅
            With Detail.Controls
                .Add(RptLabel(items(i)(0), x - 見出し幅, _y, 見出し幅, 行高))
                .Add(RptField(items(i)(1), x, _y, 0.75F, 行高, False, TextAlignment.Right))
                .Add(RptLabel("年", x + 0.75F, _y, 0.25F, 行高, False))
                .Add(RptField(items(i)(2), x + 1.0F, _y, 0.4F, 行高, False, TextAlignment.Right))
                .Add(RptLabel("月", x + 1.4F, _y, 0.25F, 行高, False))
                .Add(RptField(items(i)(3), x + 1.65F, _y, 0.4F, 行高, False, TextAlignment.Right))
                .Add(RptLabel("日", x + 2.05F, _y, 0.25F, 行高, False))
                ' The year, month and day parts are made without borders. This transparent
                ' bordered label over the whole value area draws one box around them.
                Dim frame As Label = RptLabel("", x, _y, 値幅, 行高)
                frame.BackColor = Color.Transparent
                .Add(frame)
            End With
        Next
        _y += 行高
    End Sub

End Class
