' Builds each section of a student guidance record as a FarPoint Spread grid layout and then
' handles editing in that grid. Every SetXxx method follows one order: DefineCommonColumn, a
' DefineColumn call per field with its print width, Initialize with the number of header rows,
' SetHeader calls for grouped or multi-line captions, and finally the base SetData to fill the
' rows. Some layouts take their columns from master tables in YorokuGlobal, filtered by visibility
' and by grade. The event overrides highlight the active row and its header cells, narrow the
' allowed year range when a year cell is left or validated, and enable or disable date and reason
' cells from a flag checkbox. They also recompute attendance totals and fill in a school address
' after a combo pick. P_MODE and the stored 進学先 list are the state that these events share with
' the layout methods.
Imports ComSpread
Imports FarPoint.Win.Spread

''' <summary>
''' ColumnList entry k is shown in sheet column k + 1, so code moving between FindByPropery or
''' ColumnList indexes and ActiveSheet cells adds or subtracts 1; sheet column 0 has no ColumnList
''' entry.
''' </summary>
Public Class HyokaHyoteiSpread
    Inherits SidoYorokuSpread

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Chooses which cells the flag checkbox enables or disables (入学, 転入, 転学), whether leaving a
    ''' numeric cell recalculates attendance (出欠の記録), and which date triples CheckInputData checks.
    ''' No SetXxx method assigns it, so the caller must set it to match the layout that was built.
    ''' </summary>
    Public Property P_MODE As F_EditSido.Enum種類

    ''' <summary>
    ''' Stays Nothing until SetSotugyoInfo stores its list; OnComboCloseUp searches it by school
    ''' name to copy the matching address.
    ''' </summary>
    Protected _L_D_SINGAKU As PRJ_DBAccess.LIST_D_SINGAKU = Nothing

#Region "評価評定"
    ''' <summary>
    ''' 評価評定データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetHyokaHyotei(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO, ByVal intGakunen As Integer)
        HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        ' Both the ColCnt start value of 4 and the header loop starting at index 4 assume that
        ' DefineCommonColumn adds four ColumnList entries ahead of the subject columns.
        Call DefineCommonColumn()

        Dim ColCnt As Integer
        ' A grade of -1 adds no subject columns and nothing to RightLintPos, so the header loop
        ' below runs zero times and only the common columns remain.
        If intGakunen <> -1 Then
            ColCnt = 4
            ' Subject ids are scanned in ascending order, so the columns are grouped by subject:
            ' each subject's viewpoint columns come first, followed by its 評定 column.
            For Subject_id As Integer = 1 To 12

                Dim M_GAKUSYU_HYOTEI_DAT = PRJ_YorokuSakusei.YorokuGlobal.M_GAKUSYU_HYOTEI.FindData(Subject_id)
                ' A hidden subject adds no columns and, because of the Continue, no RightLintPos
                ' entry either.
                If M_GAKUSYU_HYOTEI_DAT.Visible <> 1 Then
                    Continue For
                End If
                Dim KANTEN_DATs = PRJ_YorokuSakusei.YorokuGlobal.M_GAKUSYU_HYOKA.FindData(Subject_id)
                Dim blnGakunen As Boolean = False

                ' Only viewpoints enabled for this grade get a column. The property name uses
                ' KantenId - 1, so subject 3 with KantenId 1 becomes "Hyoka3_0", and the
                ' ColumnType lookup that follows must build exactly the same string.
                For Each KANTEN_DAT In KANTEN_DATs
                    If KANTEN_DAT.UseFlag(intGakunen) = True Then
                        Call DefineColumn(New ComColumnType("Hyoka" & Subject_id.ToString & "_" & (KANTEN_DAT.KantenId - 1).ToString,
                                                            40, Subject_id, KANTEN_DAT.KantenId), False)
                        Me.ColumnType("Hyoka" & Subject_id.ToString & "_" & (KANTEN_DAT.KantenId - 1).ToString).PrintWidth = 34
                        blnGakunen = True
                        ColCnt += 1
                    End If
                Next
                ' for ENd
                If M_GAKUSYU_HYOTEI_DAT.UseFlag(intGakunen) = True AndAlso blnGakunen = True Then
                    Call DefineColumn(New ComColumnType("Hyotei" & Subject_id.ToString, 40, Subject_id), False)
                    Me.ColumnType("Hyotei" & Subject_id.ToString).PrintWidth = 34
                    ColCnt += 1
                End If
                ' Records the running column count after each visible subject. Subject 1 with
                ' three viewpoints and a 評定 takes ColCnt from 4 to 8, and subject 2 with two
                ' viewpoints and no 評定 takes it to 10, so 8 and then 10 are added. A visible
                ' subject that added no columns repeats the previous value.
                Me.RightLintPos.Add(ColCnt)
            Next
        End If

        ' Called only after every column is defined. The two header rows it sets up are the rows 0
        ' and 1 used by SetHeader below, and row 1 can only be resized after this call.
        Call Initialize(False, 2, 32)
        ActiveSheet.Rows(1).Height = 120
        Dim SubID As Integer
        '' Header
        SubID = -1
        For i As Integer = 4 To ColumnList.Count - 1
            ' Only evaluation columns can open a subject group. Any other column in this range is
            ' a 評定 column, and it gets only the fixed row-1 caption in the Else branch.
            If ColumnList(i).ColumnType = ComColumnType.Enum列タイプ.評価 Then
                Dim KANTEN_DAT = PRJ_YorokuSakusei.YorokuGlobal.M_GAKUSYU_HYOKA.FindData(ColumnList(i).SubjectId, ColumnList(i).KantenId)
                If KANTEN_DAT.Id <> SubID Then
                    Dim intColCOunt As Integer = 0
                    ' Counts the consecutive columns from i that share this SubjectId, including
                    ' the 評定 column built with the same subject id. Three viewpoints plus 評定 give
                    ' a row-0 span of 4.
                    For j As Integer = i To ColumnList.Count - 1
                        If ColumnList(j).SubjectId <> ColumnList(i).SubjectId Then
                            Exit For
                        End If
                        intColCOunt += 1
                    Next
                    ' The viewpoint record's Id serves as the subject key into the 評定 master, and
                    ' the master supplies the subject name shown across the group.
                    Dim M_GAKUSYU_HYOTEI_DAT = PRJ_YorokuSakusei.YorokuGlobal.M_GAKUSYU_HYOTEI.FindData(KANTEN_DAT.Id)
                    Call SetHeader(0, ColumnList(i).PropertyName, M_GAKUSYU_HYOTEI_DAT.SubjectNm, 1, intColCOunt, False)
                    SubID = KANTEN_DAT.Id
                End If
                Call SetHeader(1, ColumnList(i).PropertyName, KANTEN_DAT.KantenNm, 1, 1, True)
            Else
                Call SetHeader(1, ColumnList(i).PropertyName, "評定", 1, 1, True)
            End If
        Next

        ' Rows are filled only once the columns and both header rows are final.
        Call MyBase.SetData(L_D_SIDO)
    End Sub
#End Region
#Region "道徳"
    ''' <summary>
    ''' 道徳データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetDotoku(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        Call DefineCommonColumn()

        ' A single wide free-text column with width 0. ColumnWidthHosei is called after Initialize
        ' to adjust the column width.
        Call DefineColumn(New ComColumnType("特別の教科　道徳　（学習状況及び道徳性に係る成長の様子）", "Dotoku", 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        ColumnType("Dotoku").PrintWidth = 0

        Call Initialize(False, 2, 120)
        Call ColumnWidthHosei()

        Call MyBase.SetData(L_D_SIDO)

    End Sub
#End Region

#Region "外国語"
    ''' <summary>
    ''' 外国語データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetGaikokugo(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO, ByVal intGakunen As Integer)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        Call DefineCommonColumn()

        ' Holds the property name of the first qualifying column, which anchors the row-0 group
        ' header, while cnt becomes that header's column span.
        Dim HogosyaStr As String = String.Empty
        Dim cnt As Integer = 0


        For Each GAIKOKUGO_DAT As PRJ_DBAccess.M_GAIKOKUGO In PRJ_YorokuSakusei.YorokuGlobal.M_GAIKOKUGO
            ' Columns need both Visible = 1 and the grade flag. The header loop below repeats
            ' exactly this filter, so its property names match the columns defined here.
            If GAIKOKUGO_DAT.Visible = 1 AndAlso GAIKOKUGO_DAT.UseFlag(intGakunen) Then
                Call DefineColumn(New ComColumnType("", "EKanten" & GAIKOKUGO_DAT.KantenId.ToString, 240, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
                Me.ColumnType("EKanten" & GAIKOKUGO_DAT.KantenId.ToString).PrintWidth = 0
                If String.IsNullOrEmpty(HogosyaStr) Then
                    HogosyaStr = "EKanten" & GAIKOKUGO_DAT.KantenId.ToString
                End If
                cnt += 1
            End If
        Next

        Call Initialize(False, 2, 70)
        ' If no entry qualifies, this call receives an empty property name and a span of 0.
        Call SetHeader(0, HogosyaStr, "外国語活動の記録", 1, cnt, False)

        For Each GAIKOKUGO_DAT As PRJ_DBAccess.M_GAIKOKUGO In PRJ_YorokuSakusei.YorokuGlobal.M_GAIKOKUGO
            If GAIKOKUGO_DAT.Visible = 1 AndAlso GAIKOKUGO_DAT.UseFlag(intGakunen) Then
                Call SetHeader(1, "EKanten" & GAIKOKUGO_DAT.KantenId.ToString, GAIKOKUGO_DAT.KantenNm, 1, 1, False)
            End If
        Next

        Call MyBase.SetData(L_D_SIDO)

    End Sub

#End Region
#Region "総合"
    ''' <summary>
    ''' 総合データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetSogoGakusyu(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        Call DefineCommonColumn()

        ' The order of these three definitions matters: the row-0 header below is anchored on
        ' SGkatsudou and spans 3, so it covers exactly these columns.
        Call DefineColumn(New ComColumnType("", "SGkatsudou", 180, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        Call DefineColumn(New ComColumnType("", "SKanten", 180, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        Call DefineColumn(New ComColumnType("", "SHyouka", 361, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        Me.ColumnType("SGkatsudou").PrintWidth = 0
        Me.ColumnType("SKanten").PrintWidth = 0
        Me.ColumnType("SHyouka").PrintWidth = 0

        Call Initialize(False, 2, 70)

        Call SetHeader(0, "SGkatsudou", "総合的な学習の時間の記録", 1, 3, False)
        Call SetHeader(1, "SGkatsudou", "学習活動", 1, 1, False)
        Call SetHeader(1, "SKanten", "観点", 1, 1, False)
        Call SetHeader(1, "SHyouka", "評価", 1, 1, False)

        Call MyBase.SetData(L_D_SIDO)

    End Sub

#End Region
#Region "特別活動"
    ''' <summary>
    ''' 特別活動データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetTokubetuKatudo(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        Call DefineCommonColumn()

        Dim HogosyaStr As String = String.Empty
        Dim cnt As Integer = 0

        ' Unlike 外国語, only Visible filters the columns here; grade plays no part. The later loops
        ' use the same filter so that every name they build already exists.
        For Each TOKUBETU_DAT As PRJ_DBAccess.M_TOKUBETUKATUDO In PRJ_YorokuSakusei.YorokuGlobal.M_TOKUBETUKATUDO
            If TOKUBETU_DAT.Visible = 1 Then
                Call DefineColumn(New ComColumnType("Tokatu" & TOKUBETU_DAT.KantenId.ToString, 90), False)
                If String.IsNullOrEmpty(HogosyaStr) Then
                    HogosyaStr = "Tokatu" & TOKUBETU_DAT.KantenId.ToString
                End If
                cnt += 1
            End If
        Next

        ' Print widths are set in a second pass over the same master list, after all the columns
        ' exist.
        For Each TOKUBETU_DAT As PRJ_DBAccess.M_TOKUBETUKATUDO In PRJ_YorokuSakusei.YorokuGlobal.M_TOKUBETUKATUDO
            If TOKUBETU_DAT.Visible = 1 Then
                Me.ColumnType("Tokatu" & TOKUBETU_DAT.KantenId.ToString).PrintWidth = 0
            End If
        Next

        Call Initialize(False, 2, 32)
        ' ColumnWidthHosei runs after Initialize and before the captions are written.
        Call ColumnWidthHosei()
        Call SetHeader(0, HogosyaStr, "特別活動の記録", 1, cnt, False)

        For Each TOKUBETU_DAT As PRJ_DBAccess.M_TOKUBETUKATUDO In PRJ_YorokuSakusei.YorokuGlobal.M_TOKUBETUKATUDO
            If TOKUBETU_DAT.Visible = 1 Then
                Call SetHeader(1, "Tokatu" & TOKUBETU_DAT.KantenId.ToString, TOKUBETU_DAT.KantenNm, 1, 1, False)
            End If

        Next

        Call MyBase.SetData(L_D_SIDO)

    End Sub
#End Region
#Region "行動記録"
    ''' <summary>
    ''' 行動記録データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetKodoKiroku(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()

        Dim HogosyaStr As String = String.Empty
        Dim cnt As Integer = 0

        For Each KODOU_DAT As PRJ_DBAccess.M_KODOKIROKU In PRJ_YorokuSakusei.YorokuGlobal.M_KODOKIROKU
            If KODOU_DAT.Visible = 1 Then
                Call DefineColumn(New ComColumnType("Koudou" & KODOU_DAT.KantenId.ToString, 70), False)
                If String.IsNullOrEmpty(HogosyaStr) Then
                    HogosyaStr = "Koudou" & KODOU_DAT.KantenId.ToString
                End If
                cnt += 1
            End If
        Next

        For Each KODOU_DAT As PRJ_DBAccess.M_KODOKIROKU In PRJ_YorokuSakusei.YorokuGlobal.M_KODOKIROKU
            If KODOU_DAT.Visible = 1 Then
                Me.ColumnType("Koudou" & KODOU_DAT.KantenId.ToString).PrintWidth = 0
            End If

        Next

        Call Initialize(False, 2, 32)
        ' Row 1 is given a height of 48 to hold the viewpoint names, each of which has every "/"
        ' turned into a line break below.
        Me.ActiveSheet.Rows(1).Height = 48
        Call SetHeader(0, HogosyaStr, "行動の記録", 1, cnt, False)

        For Each KODOU_DAT As PRJ_DBAccess.M_KODOKIROKU In PRJ_YorokuSakusei.YorokuGlobal.M_KODOKIROKU
            If KODOU_DAT.Visible = 1 Then
                ' A name such as "A/B" is shown on two lines in the header cell.
                Call SetHeader(1, "Koudou" & KODOU_DAT.KantenId.ToString, KODOU_DAT.KantenNm.Replace("/", vbCrLf), 1, 1, False)
            End If
        Next

        Call MyBase.SetData(L_D_SIDO)

    End Sub

#End Region
#Region "総合所見及び指導上参考となる諸事項"
    ''' <summary>
    ''' 総合所見及び指導上参考となる諸事項データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetSogoSyoken(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()

        ' A single free-text column, set up the same way as the 道徳 layout.
        Call DefineColumn(New ComColumnType("総合所見及び指導上参考となる諸事項", "SogoSyoken", 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        ColumnType("SogoSyoken").PrintWidth = 0
        Call Initialize(False, 2, 120)
        Call ColumnWidthHosei()

        Call MyBase.SetData(L_D_SIDO)
    End Sub

#End Region

#Region "出欠の記録"
    ''' <summary>
    ''' 出欠の記録データ設定
    ''' </summary>
    ''' <param name="L_D_SIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetSyuketu(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()

        ' Each count column accepts 0 to 999. YouSyuseki and SyusekiNisu are the only ones built
        ' with False as the last argument, and they are the two that CalculateSyuketu writes.
        Call DefineColumn(New ComColumnType("", "Jnichi", 0, 0, 999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("", "Kibiki", 0, 0, 999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("", "YouSyuseki", 0, 0, 999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
        Call DefineColumn(New ComColumnType("", "KessekiNisu", 0, 0, 999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("", "SyusekiNisu", 0, 0, 999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
        Call DefineColumn(New ComColumnType("", "Bikon", 300, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)

        ' Bikon is assigned 0 here and 360 a few lines later; the later value is the one that
        ' remains. Jnichi keeps whatever print width its column type starts with.
        Me.ColumnType("Bikon").PrintWidth = 0
        Me.ColumnType("Kibiki").PrintWidth = 0
        Me.ColumnType("YouSyuseki").PrintWidth = 0
        Me.ColumnType("KessekiNisu").PrintWidth = 0
        Me.ColumnType("SyusekiNisu").PrintWidth = 0

        Me.ColumnType("Bikon").PrintWidth = 360
        Call Initialize(False, 2, 50)
        Me.ActiveSheet.Rows(1).Height = 44
        ' The group header starts at Jnichi and spans six columns, which relies on the definition
        ' order above to reach Bikon.
        Call SetHeader(0, "Jnichi", "出欠の記録", 1, 6, False)
        Call SetHeader(1, "Jnichi", "授業日数", 1, 1, False)
        ' The two-line caption fits because row 1 was given a height of 44 just before.
        Call SetHeader(1, "Kibiki", "出席停止" & vbCrLf & "忌引等の日数", 1, 1, False)
        Call SetHeader(1, "YouSyuseki", "要出席日数", 1, 1, False)
        Call SetHeader(1, "KessekiNisu", "欠席日数", 1, 1, False)
        Call SetHeader(1, "SyusekiNisu", "出席日数", 1, 1, False)
        Call SetHeader(1, "Bikon", "備考", 1, 1, False)

        Call ColumnWidthHosei()

        Call MyBase.SetData(L_D_SIDO)

    End Sub
#End Region

#Region "各教科・特別活動・自立活動の記録"

    Public Sub SetKyokaSyoken(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO,
                              ByVal DAT As PRJ_DBAccess.M_KYOKASYOKEN)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()
        ' Without a subject record, one generic column is used. With a record, the property name
        ' carries the subject id (SubjectId 5 gives "KyokaSyoken5") and the caption becomes the
        ' subject name followed by の記録.
        If DAT Is Nothing Then
            Call DefineColumn(New ComColumnType("各教科・特別活動・自立活動の記録", "KyokaSyoken", 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
            ColumnType("KyokaSyoken").PrintWidth = 0
        Else
            Call DefineColumn(New ComColumnType(DAT.SubjectNm & "の記録", "KyokaSyoken" & DAT.SubjectId.ToString, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
            Me.ColumnType("KyokaSyoken" & DAT.SubjectId.ToString).PrintWidth = 0
        End If
        Call Initialize(False, 2, 120)
        Call ColumnWidthHosei()

        Call MyBase.SetData(L_D_SIDO)

    End Sub

#End Region

#Region "自立活動"
    Public Sub SetTokusiKodo(ByVal L_D_SIDO As PRJ_DBAccess.LIST_D_SIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()
        ' A single free-text column, built the same way as the other single-column layouts.
        Call DefineColumn(New ComColumnType("特別支援　行動の記録", "KoudouSyoken", 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        Me.ColumnType("KoudouSyoken").PrintWidth = 0
        Call Initialize(False, 2, 120)
        Call ColumnWidthHosei()

        Call MyBase.SetData(L_D_SIDO)

    End Sub

#End Region

#Region "JIDOタブ"
#Region "個人情報"
    Public Sub SetJidoInfo(ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        ' The same two strings serve as both the combo's items and its stored values.
        Dim HoryuItems() As String = {"男", "女"}

        Call DefineCommonColumn()

        Call DefineColumn(New ComColumnType("ふりがな", "FName", 120, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 48, True, True), False)
        Call DefineColumn(New ComColumnType("性別", "Sex", 60, HoryuItems, HoryuItems, False, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, True), False)
        ' Year, month and day are range-checked on their own here (1900–9999, 1–12, 1–31), so a
        ' day such as 31 in a 30-day month passes this stage. The whole date is checked only in
        ' CheckInputData when P_MODE is 児童情報.
        Call DefineColumn(New ComColumnType("年", "SeiNen", 60, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "SeiTuki", 30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("日", "SeiHi", 30, 1, 31, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("住所", "Address1", 400, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 100, True, False), False)

        Call DefineColumn(New ComColumnType("保護者氏名", "Hogosya", 120, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 40, True, True), False)
        Call DefineColumn(New ComColumnType("保護者ふりがな", "FHogosya", 120, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 48, True, True), False)
        Call DefineColumn(New ComColumnType("保護者住所", "HogosyaAddress1", 400, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 100, True, False), False)

        ' Links the guardian name column to its ふりがな column by property name.
        ColumnType("Hogosya").Hurigana = "FHogosya"
        ColumnType("FName").PrintWidth = 96
        ColumnType("Sex").PrintWidth = 50
        ColumnType("SeiNen").PrintWidth = 50
        ColumnType("SeiTuki").PrintWidth = 30
        ColumnType("SeiHi").PrintWidth = 30

        ColumnType("Address1").PrintWidth = 0

        ColumnType("Hogosya").PrintWidth = 96
        ColumnType("FHogosya").PrintWidth = 96

        ColumnType("HogosyaAddress1").PrintWidth = 0

        Call Initialize(False, 2, 50)

        ' Only the birth-date columns get explicit captions here: 生年月日 spans the three columns on
        ' row 0, and 年/月/日 go on row 1.
        Call SetHeader(0, "SeiNen", "生年月日", 1, 3, False)
        Call SetHeader(1, "SeiNen", "年", 1, 1, False)
        Call SetHeader(1, "SeiTuki", "月", 1, 1, False)
        Call SetHeader(1, "SeiHi", "日", 1, 1, False)

        Call MyBase.SetData(L_D_JIDO)

    End Sub
#End Region
#Region "入学情報"
    Public Sub SetNyugakuInfo(ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()
        Call DefineColumn(New ComColumnType("年", "NyugakuNen",
                                              65, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "NyugakuTuki",
                                             30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("日", "NyugakuHi",
                                             30, 1, 31, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        ' The flag column is built with the one-argument constructor. After SetData, its cell
        ' values are read with CBool to decide which cells are enabled.
        Call DefineColumn(New ComColumnType("HennyuFlag"), False)

        ' The grade of a mid-year admission is limited to 1 through G_MaxGakunen.
        Call DefineColumn(New ComColumnType("年", "NyugakuGakunen",
                                             44, 1, ComShare.GL.clsGlobal.G_MaxGakunen,
                                             FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("編入理由", "HennyuRiyu", 300, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)

        Call DefineColumn(New ComColumnType("年", "FromNen",
                                             65, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "FromTuki",
                                             30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("年", "ToNen",
                                             65, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "ToTuki",
                                             30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)

        Call DefineColumn(New ComColumnType("", "ZaiName", 200, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)

        ColumnType("FromNen").PrintWidth = 70
        ColumnType("FromTuki").PrintWidth = 40
        ColumnType("ToNen").PrintWidth = 70
        ColumnType("ToTuki").PrintWidth = 40
        ColumnType("ZaiName").PrintWidth = 210

        ColumnType("NyugakuNen").PrintWidth = 50
        ColumnType("NyugakuTuki").PrintWidth = 30
        ColumnType("NyugakuHi").PrintWidth = 30
        ColumnType("HennyuFlag").PrintWidth = 40
        ColumnType("NyugakuGakunen").PrintWidth = 40
        ColumnType("HennyuRiyu").PrintWidth = 0

        ' FindByPropery returns a ColumnList index, so the width is set on the column definition
        ' before Initialize is called.
        Dim idx As Integer = FindByPropery("HennyuFlag")
        ColumnList(idx).Width = 50

        ' Three header rows are set up: the group caption, the sub-group caption and the 年/月
        ' captions.
        Call Initialize(False, 3, 50)

        ' 入学前の経歴 covers the five columns from FromNen to ZaiName. ZaiName's caption spans rows 1
        ' and 2 because it has no 年/月 split under it.
        Call SetHeader(0, "FromNen", "入学前の経歴", 1, 5, False)
        Call SetHeader(1, "FromNen", "在籍　いつから", 1, 2, False)
        Call SetHeader(1, "ToNen", "在籍　いつまで", 1, 2, False)
        Call SetHeader(1, "ZaiName", "在園・在学名", 2, 1, False)
        Call SetHeader(2, "FromNen", "年", 1, 1, False)
        Call SetHeader(2, "FromTuki", "月", 1, 1, False)
        Call SetHeader(2, "ToNen", "年", 1, 1, False)
        Call SetHeader(2, "ToTuki", "月", 1, 1, False)

        ' This group starts at NyugakuNen and spans six columns, through HennyuRiyu. Each of its
        ' row-1 captions spans two rows, because no row-2 captions exist under them.
        Call SetHeader(0, "NyugakuNen", "入学・編入学", 1, 6, False)
        Call SetHeader(1, "NyugakuNen", "年", 2, 1, False)
        Call SetHeader(1, "NyugakuTuki", "月", 2, 1, False)
        Call SetHeader(1, "NyugakuHi", "日", 2, 1, False)
        Call SetHeader(1, "HennyuFlag", "編入", 2, 1, False)
        Call SetHeader(1, "NyugakuGakunen", "編入" & vbCrLf & "学年", 2, 1, False)
        Call SetHeader(1, "HennyuRiyu", "編入理由", 2, 1, False)

        Call MyBase.SetData(L_D_JIDO)

        ' After the rows are filled, each data row enables or disables its grade and reason cells
        ' from its own flag. CBool turns an empty (Nothing) cell into False, so rows without a
        ' flag get those cells disabled.
        For i As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            Dim intCol As Integer = FindByPropery("HennyuFlag") + 1
            Call EnabledCell(i, "NyugakuGakunen", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "HennyuRiyu", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
        Next

    End Sub
#End Region
#Region "転入情報"
    Public Sub SetTenNyugakuInfo(ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()
        ' The 転入 flag is the first column after the common ones. The header group and the enabling
        ' loop below both depend on this order.
        Call DefineColumn(New ComColumnType("TennyuFlag"), False)
        Call DefineColumn(New ComColumnType("年", "TennyuNen",
                                              60, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "TennyuTuki",
                                             30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("日", "TennyuHi",
                                             30, 1, 31, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("年", "TennyuGakunen",
                                             50, 1, ComShare.GL.clsGlobal.G_MaxGakunen,
                                             FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("", "TennyuGako", 200, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 4000, True, False), False)
        Call DefineColumn(New ComColumnType("", "TennyuAddress", 400, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        Call DefineColumn(New ComColumnType("", "TennyuRiyu", 300, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)

        ColumnType("TennyuFlag").PrintWidth = 40
        ColumnType("TennyuNen").PrintWidth = 50
        ColumnType("TennyuTuki").PrintWidth = 30
        ColumnType("TennyuHi").PrintWidth = 30
        ColumnType("TennyuGakunen").PrintWidth = 40
        ColumnType("TennyuGako").PrintWidth = 0
        ColumnType("TennyuAddress").PrintWidth = 0
        ColumnType("TennyuRiyu").PrintWidth = 0

        Dim idx As Integer = FindByPropery("TennyuFlag")
        ColumnList(idx).Width = 50

        Call Initialize(False, 2, 50)

        ' The row-0 span of 8 covers the flag column and all seven 転入 detail columns.
        Call SetHeader(0, "TennyuFlag", "転入", 1, 8, False)
        Call SetHeader(1, "TennyuFlag", "転入", 1, 1, False)
        Call SetHeader(1, "TennyuNen", "年", 1, 1, False)
        Call SetHeader(1, "TennyuTuki", "月", 1, 1, False)
        Call SetHeader(1, "TennyuHi", "日", 1, 1, False)
        Call SetHeader(1, "TennyuGakunen", "学年", 1, 1, False)
        Call SetHeader(1, "TennyuGako", "前に在籍していた学校名", 1, 1, False)
        Call SetHeader(1, "TennyuAddress", "転入前学校住所", 1, 1, False)
        Call SetHeader(1, "TennyuRiyu", "理由", 1, 1, False)

        Call MyBase.SetData(L_D_JIDO)

        ' Uses the same rule as the 入学 layout, except that the flag here controls all seven detail
        ' cells of the row.
        For i As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            Dim intCol As Integer = FindByPropery("TennyuFlag") + 1
            Call EnabledCell(i, "TennyuNen", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TennyuTuki", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TennyuHi", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TennyuGakunen", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TennyuGako", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TennyuAddress", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TennyuRiyu", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
        Next

    End Sub
#End Region
#Region "転学情報"
    Public Sub SetTengakuInfo(ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Call DefineCommonColumn()
        Call DefineColumn(New ComColumnType("TensyutuFlag"), False)
        Call DefineColumn(New ComColumnType("年", "TensyutuNen",
                                              60, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "TensyutuTuki",
                                             30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("日", "TensyutuHi",
                                             30, 1, 31, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("年", "UkeireNen",
                                             60, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "UkeireTuki",
                                             30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("日", "UkeireHi",
                                             30, 1, 31, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("", "TensyutuGako", 200, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 4000, True, False), False)
        Call DefineColumn(New ComColumnType("年", "TensyutuGakunen",
                                 50, 1, ComShare.GL.clsGlobal.G_MaxGakunen,
                                 FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("", "TensyutuAddress", 400, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        Call DefineColumn(New ComColumnType("", "TensyutuRiyu", 300, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)

        ColumnType("TensyutuFlag").PrintWidth = 40
        ColumnType("TensyutuNen").PrintWidth = 50
        ColumnType("TensyutuTuki").PrintWidth = 30
        ColumnType("TensyutuHi").PrintWidth = 30
        ColumnType("UkeireNen").PrintWidth = 50
        ColumnType("UkeireTuki").PrintWidth = 30
        ColumnType("UkeireHi").PrintWidth = 30
        ColumnType("TensyutuGako").PrintWidth = 160
        ColumnType("TensyutuGakunen").PrintWidth = 40
        ColumnType("TensyutuAddress").PrintWidth = 0
        ColumnType("TensyutuRiyu").PrintWidth = 0

        Dim idx As Integer = FindByPropery("TensyutuFlag")
        ColumnList(idx).Width = 50

        Call Initialize(False, 3, 50)

        ' The span of 11 covers the flag column and all ten 転出 detail columns. Below it, the two
        ' date groups each span three columns on row 1 with 年/月/日 on row 2, while single columns
        ' span rows 1 and 2.
        Call SetHeader(0, "TensyutuFlag", "転出", 1, 11, False)
        Call SetHeader(1, "TensyutuFlag", "転出", 2, 1, False)
        Call SetHeader(1, "TensyutuNen", "学校を去った日", 1, 3, False)
        Call SetHeader(2, "TensyutuNen", "年", 1, 1, False)
        Call SetHeader(2, "TensyutuTuki", "月", 1, 1, False)
        Call SetHeader(2, "TensyutuHi", "日", 1, 1, False)
        Call SetHeader(1, "UkeireNen", "転学先学校の" & vbCrLf & "受入れ日前日", 1, 3, False)
        Call SetHeader(2, "UkeireNen", "年", 1, 1, False)
        Call SetHeader(2, "UkeireTuki", "月", 1, 1, False)
        Call SetHeader(2, "UkeireHi", "日", 1, 1, False)
        Call SetHeader(1, "TensyutuGako", "転学先学校名", 2, 1, False)
        Call SetHeader(1, "TensyutuGakunen", "転学" & vbCrLf & "学年", 2, 1, False)
        Call SetHeader(1, "TensyutuAddress", "転学先学校住所", 2, 1, False)
        Call SetHeader(1, "TensyutuRiyu", "理由", 2, 1, False)
        ' Row 1 is made taller before filling the rows so that the two-line 受入れ日 caption fits.
        Me.ActiveSheet.Rows(1).Height = 40
        Call MyBase.SetData(L_D_JIDO)

        ' The flag controls all ten detail cells of each row, the same set CheckedChanged_Proc and
        ' OnCellClick toggle in 転学 mode.
        For i As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            Dim intCol As Integer = FindByPropery("TensyutuFlag") + 1
            Call EnabledCell(i, "TensyutuNen", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TensyutuTuki", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TensyutuHi", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "UkeireNen", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "UkeireTuki", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "UkeireHi", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TensyutuGako", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TensyutuGakunen", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TensyutuAddress", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
            Call EnabledCell(i, "TensyutuRiyu", CBool(Me.ActiveSheet.Cells(i, intCol).Value))
        Next

    End Sub
#End Region
#Region "卒業情報"
    Public Sub SetSotugyoInfo(ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO, ByVal L_D_SINGAKU As PRJ_DBAccess.LIST_D_SINGAKU)
        Me.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        ' The list is stored first because OnComboCloseUp later looks up the chosen school in it.
        _L_D_SINGAKU = L_D_SINGAKU
        Dim ItemArry As New List(Of String)
        ' The combo offers the schools in list order. Items and values are the same names, so the
        ' cell holds the name string that FindData searches for.
        For Each SINGAKU_DAT As PRJ_DBAccess.D_SINGAKU In L_D_SINGAKU
            ItemArry.Add(SINGAKU_DAT.Singaku)
        Next

        Call DefineCommonColumn()
        Call DefineColumn(New ComColumnType("年", "SotuNen",
                                              60, 1900, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("月", "SotuTuki",
                                             30, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call DefineColumn(New ComColumnType("日", "SotuHi",
                                             30, 1, 31, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        ' SingakuAddress has to stay defined directly after SingakuGako, because OnComboCloseUp
        ' writes the address one sheet column to the right of the combo.
        Call DefineColumn(New ComColumnType("進学先学校名", "SingakuGako",
                                            200, ItemArry.ToArray, ItemArry.ToArray, True, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True), False)
        Call DefineColumn(New ComColumnType("進学先住所", "SingakuAddress", 520, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)

        ColumnType("SotuNen").PrintWidth = 50
        ColumnType("SotuTuki").PrintWidth = 30
        ColumnType("SotuHi").PrintWidth = 30
        ColumnType("SingakuGako").PrintWidth = 250
        ColumnType("SingakuAddress").PrintWidth = 0

        Call Initialize(False, 2, 50)

        Call SetHeader(0, "SotuNen", "卒業", 1, 3, False)
        Call SetHeader(1, "SotuNen", "年", 1, 1, False)
        Call SetHeader(1, "SotuTuki", "月", 1, 1, False)
        Call SetHeader(1, "SotuHi", "日", 1, 1, False)
        Call SetHeader(0, "SingakuGako", "進学先", 1, 2, False)
        Call SetHeader(1, "SingakuGako", "進学先学校名", 1, 1, False)
        Call SetHeader(1, "SingakuAddress", "進学先住所", 1, 1, False)

        MyBase.SetData(L_D_JIDO)

    End Sub
#End Region

#Region "備考"
    ''' <summary>
    ''' Unlike the other layouts, this one and SetShogai leave the scroll bar policy as it is.
    ''' </summary>
    Public Sub SetMemo(ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO)
        Call DefineCommonColumn()
        Call DefineColumn(New ComColumnType("備考", "Memo", 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        ColumnType("Memo").PrintWidth = 0
        Call Initialize(False, 2, 120)
        Call ColumnWidthHosei()
        Call MyBase.SetData(L_D_JIDO)
    End Sub
#End Region

#Region "入学時の障害"
    Public Sub SetShogai(ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO)
        Call DefineCommonColumn()
        Call DefineColumn(New ComColumnType("入学時の障害", "NyuJyotai", 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True, 4000, True, False), False)
        ColumnType("NyuJyotai").PrintWidth = 0
        Call Initialize(False, 2, 120)
        Call ColumnWidthHosei()
        Call MyBase.SetData(L_D_JIDO)
    End Sub

#End Region
#End Region


#Region "イベント"
    ''' <summary>
    ''' Clears the row and header highlight of the active cell when focus leaves the grid, then lets
    ''' the base class continue.
    ''' </summary>
    Protected Overrides Sub OnLeave(e As System.EventArgs)
        Dim intRow As Integer = Me.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = Me.ActiveSheet.ActiveColumnIndex
        Call SetHeaderColor(intRow, intCol, False)
        MyBase.OnLeave(e)


    End Sub

    ''' <summary>
    ''' The active cell's value is taken as the flag. Each mode toggles the same cell set that its
    ''' layout's enabling loop uses, and other modes do nothing.
    ''' </summary>
    Private Sub CheckedChanged_Proc() Handles MyBase.CheckedChanged
        Dim intRow As Integer = Me.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = Me.ActiveSheet.ActiveColumnIndex

        Select Case P_MODE
            Case F_EditSido.Enum種類.入学
                Call EnabledCell(intRow, "NyugakuGakunen", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "HennyuRiyu", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
            Case F_EditSido.Enum種類.転入
                Call EnabledCell(intRow, "TennyuNen", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TennyuTuki", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TennyuHi", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TennyuGakunen", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TennyuGako", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TennyuAddress", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TennyuRiyu", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
            Case F_EditSido.Enum種類.転学
                Call EnabledCell(intRow, "TensyutuNen", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TensyutuTuki", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TensyutuHi", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "UkeireNen", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "UkeireTuki", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "UkeireHi", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TensyutuGako", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TensyutuGakunen", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TensyutuAddress", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
                Call EnabledCell(intRow, "TensyutuRiyu", CBool(Me.ActiveSheet.Cells(intRow, intCol).Value))
        End Select
    End Sub

    Protected Overrides Sub OnCellClick(e As CellClickEventArgs)
        ' The checkbox is toggled in code on every click: Nothing or False becomes True, and True
        ' becomes False. DirectCast only succeeds if the value is a boxed Boolean.
        If TypeOf Me.ActiveSheet.Cells(e.Row, e.Column).CellType Is ComSpread.ComCheckBoxCellType Then
            If Me.ActiveSheet.Cells(e.Row, e.Column).Value IsNot Nothing AndAlso DirectCast(Me.ActiveSheet.Cells(e.Row, e.Column).Value, Boolean) Then
                Me.ActiveSheet.Cells(e.Row, e.Column).Value = False
            Else
                Me.ActiveSheet.Cells(e.Row, e.Column).Value = True
            End If

            ' The dependent cells follow the new flag value before the base click handling runs.
            Select Case P_MODE
                Case F_EditSido.Enum種類.入学
                    Call EnabledCell(e.Row, "NyugakuGakunen", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "HennyuRiyu", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                Case F_EditSido.Enum種類.転入
                    Call EnabledCell(e.Row, "TennyuNen", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TennyuTuki", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TennyuHi", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TennyuGakunen", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TennyuGako", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TennyuAddress", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TennyuRiyu", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                Case F_EditSido.Enum種類.転学
                    Call EnabledCell(e.Row, "TensyutuNen", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TensyutuTuki", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TensyutuHi", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "UkeireNen", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "UkeireTuki", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "UkeireHi", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TensyutuGako", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TensyutuGakunen", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TensyutuAddress", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
                    Call EnabledCell(e.Row, "TensyutuRiyu", CBool(Me.ActiveSheet.Cells(e.Row, e.Column).Value))
            End Select
        End If

        MyBase.OnCellClick(e)

    End Sub

    Protected Overrides Sub OnEnterCell(e As EnterCellEventArgs)
        ' The base class handles entering the cell first, and only then is the new row and its
        ' header highlighted.
        MyBase.OnEnterCell(e)
        Call SetHeaderColor(e.Row, e.Column, True)
    End Sub

    Protected Overrides Sub OnLeaveCell(e As LeaveCellEventArgs)
        ' Column 0 is skipped because it has no ColumnList entry. Bounds are refreshed before the
        ' base class handles leaving the cell.
        If e.Column >= 1 Then
            Call SetMinMaxValue(e.Row, e.Column)
        End If
        MyBase.OnLeaveCell(e)
        Call SetHeaderColor(e.Row, e.Column, False)

        ' Attendance is recalculated only in 出欠の記録 mode, and only when a numeric data cell is
        ' left, so editing Bikon or a header row changes nothing.
        If P_MODE = F_EditSido.Enum種類.出欠の記録 Then
            '出欠集計
            If e.Column = 0 Then Exit Sub
            If e.Row < Me.ActiveSheet.FrozenRowCount Then Exit Sub

            If ColumnList(e.Column - 1).ColumnType <> ComColumnType.Enum列タイプ.数値 Then Exit Sub

            Call CalculateSyuketu(e.Row)
        End If
    End Sub

    Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
        Dim intRow As Integer = Me.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = Me.ActiveSheet.ActiveColumnIndex
        ' Refreshes the year bounds for the active cell before the base validation runs, using the
        ' same column 0 exclusion as OnLeaveCell.
        If intCol >= 1 Then
            Call SetMinMaxValue(intRow, intCol)
        End If
        MyBase.OnValidating(e)

    End Sub

    Protected Overrides Sub OnComboCloseUp(e As FarPoint.Win.Spread.EditorNotifyEventArgs)
        MyBase.OnComboCloseUp(e)
        ' e.Column - 1 turns the sheet column into a ColumnList index. If the chosen name is not
        ' in the stored list, the address cell is left as it is.
        If ColumnList(e.Column - 1).PropertyName = "SingakuGako" AndAlso Me.ActiveSheet.Cells(e.Row, e.Column).Value IsNot Nothing Then
            Dim SINGAKU_DAT As PRJ_DBAccess.D_SINGAKU
            SINGAKU_DAT = _L_D_SINGAKU.FindData(Me.ActiveSheet.Cells(e.Row, e.Column).Value.ToString)
            If SINGAKU_DAT IsNot Nothing Then
                Me.ActiveSheet.Cells(e.Row, e.Column + 1).Value = SINGAKU_DAT.SingakuAdrs
            End If
        End If
    End Sub

#End Region

#Region "出欠の集計"
    ''' <summary>
    ''' Derives the required and actual attendance days from the entered counts. For Jnichi 200,
    ''' Kibiki 3 and KessekiNisu 5, it writes 197 to YouSyuseki and 192 to SyusekiNisu. Nothing is
    ''' clamped, so Kibiki 10 against Jnichi 5 writes -5.
    ''' </summary>
    Private Sub CalculateSyuketu(ByVal intRow As Integer)
        Dim intJyugyoNisu As Integer = GetIntegerValue(intRow, "Jnichi")
        Dim intKibiki As Integer = GetIntegerValue(intRow, "Kibiki")
        Dim intKessekiNisu As Integer = GetIntegerValue(intRow, "KessekiNisu")

        Dim intYouSyusekiNisu As Integer = FindByPropery("YouSyuseki")
        Dim intSyusekiNisu As Integer = FindByPropery("SyusekiNisu")

        ' FindByPropery gives the ColumnList index, and +1 converts it to the sheet column that is
        ' written.
        Me.ActiveSheet.Cells(intRow, intYouSyusekiNisu + 1).Value = intJyugyoNisu - intKibiki
        Me.ActiveSheet.Cells(intRow, intSyusekiNisu + 1).Value = intJyugyoNisu - intKibiki - intKessekiNisu

    End Sub
#End Region

    Public Sub SetHeaderColor(ByVal intRow As Integer, intCol As Integer, ByVal blnSet As Boolean)
        ' Header rows are never highlighted or reset.
        If intRow < Me.ActiveSheet.FrozenRowCount Then
            Exit Sub
        End If

        If blnSet = True Then
            ' Always paints sheet columns 1 to 5 of the row, whatever the layout's column count.
            For i As Integer = 1 To 5
                Me.ActiveSheet.Cells(intRow, i).BackColor = ActiveBorderColor
            Next
            ' For each header row, a cell inside a merged range is colored through the range's
            ' anchor column, so a group caption lights up whichever of its columns is active.
            For j As Integer = 0 To Me.ActiveSheet.FrozenRowCount - 1
                Dim span As FarPoint.Win.Spread.Model.CellRange = Me.ActiveSheet.GetSpanCell(j, intCol)
                If span IsNot Nothing Then
                    Me.ActiveSheet.Cells(j, span.Column).BackColor = ActiveBorderColor
                Else
                    Me.ActiveSheet.Cells(j, intCol).BackColor = ActiveBorderColor
                End If
            Next
        Else
            For i As Integer = 1 To 5
                ' Resets the same columns 1 to 5 and the header cells to their normal colors.
                Me.ActiveSheet.Cells(intRow, i).BackColor = System.Drawing.Color.FromArgb(244, 243, 243)
            Next

            For j As Integer = 0 To Me.ActiveSheet.FrozenRowCount - 1
                Dim span As FarPoint.Win.Spread.Model.CellRange = Me.ActiveSheet.GetSpanCell(j, intCol)
                If span IsNot Nothing Then
                    Me.ActiveSheet.Cells(j, span.Column).BackColor = HeaderBackColor
                Else
                    Me.ActiveSheet.Cells(j, intCol).BackColor = HeaderBackColor
                End If
            Next
        End If
    End Sub

#Region "年度項目のMINMAX値設定"
    Private Sub SetMinMaxValue(ByVal intRow As Integer, ByVal intCol As Integer)
        ' Returns early for header rows and for the last sheet column.
        If intRow < Me.ActiveSheet.FrozenRowCount Then Exit Sub
        If intCol > Me.ActiveSheet.ColumnCount - 2 Then Exit Sub

        ' Only the eight year properties go on; every other column returns without change.
        Dim strPropery As String = ColumnList(intCol - 1).PropertyName

        If strPropery = "SeiNen" OrElse strPropery = "NyugakuNen" _
            OrElse strPropery = "TennyuNen" _
            OrElse strPropery = "TensyutuNen" _
            OrElse strPropery = "UkeireNen" _
            OrElse strPropery = "SotuNen" _
            OrElse strPropery = "FromNen" _
            OrElse strPropery = "ToNen" Then
        Else
            Exit Sub
        End If

        ' The year range depends on the row's grade cell and on the D_JIDO record kept in the row
        ' Tag, from which its Nendo is read.
        Dim intGakunen As Integer = GetIntegerValue(intRow, "Gakunen")
        Dim JIDO_DAT As PRJ_DBAccess.D_JIDO = CType(Me.ActiveSheet.Rows(intRow).Tag, PRJ_DBAccess.D_JIDO)
        ' The cast requires a ComNumberCellType, which the year columns have, since they are
        ' defined with the numeric range constructor.
        Dim tmpCol As ComSpread.ComNumberCellType = CType(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.ComNumberCellType)
        ' The bounds are picked by the active cell's property name, while the cell type being
        ' changed comes from intRow and intCol.
        Dim strActiveName As String = GetActiveProperty()

        If strActiveName = "SeiNen" Then
            tmpCol.CustomMinValue = ComShare.clsUtil.GetSeinenNendoMin(JIDO_DAT.Nendo, intGakunen)
            tmpCol.CustomMaxValue = ComShare.clsUtil.GetSeinenNendoMax(JIDO_DAT.Nendo, intGakunen)

        ElseIf strActiveName = "NyugakuNen" Then
            tmpCol.CustomMinValue = ComShare.clsUtil.GetNyugakuNendoMin(JIDO_DAT.Nendo, intGakunen)
            tmpCol.CustomMaxValue = ComShare.clsUtil.GetNyugakuNendoMax(JIDO_DAT.Nendo, intGakunen)
        ElseIf strActiveName = "TennyuNen" Then
            tmpCol.CustomMinValue = ComShare.clsUtil.GetTennyuNendoMin(JIDO_DAT.Nendo, intGakunen)
            tmpCol.CustomMaxValue = ComShare.clsUtil.GetTennyuNendoMax(JIDO_DAT.Nendo, intGakunen)
        ElseIf strActiveName = "TensyutuNen" Then
            tmpCol.CustomMinValue = ComShare.clsUtil.GetTensyutuNendoMin(JIDO_DAT.Nendo, intGakunen)
            tmpCol.CustomMaxValue = ComShare.clsUtil.GetTensyutuNendoMax(JIDO_DAT.Nendo, intGakunen)
        ElseIf strActiveName = "UkeireNen" Then
            tmpCol.CustomMinValue = ComShare.clsUtil.GetUkeireNendoMin(JIDO_DAT.Nendo, intGakunen)
            tmpCol.CustomMaxValue = ComShare.clsUtil.GetUkeireNendoMax(JIDO_DAT.Nendo, intGakunen)
        ElseIf strActiveName = "SotuNen" Then
            tmpCol.CustomMinValue = ComShare.clsUtil.GetSotugyoNendoMin(JIDO_DAT.Nendo, intGakunen)
            tmpCol.CustomMaxValue = ComShare.clsUtil.GetSotugyoNendoMax(JIDO_DAT.Nendo, intGakunen)
        ElseIf strActiveName = "FromNen" OrElse strActiveName = "ToNen" Then
            tmpCol.CustomMinValue = ComShare.clsUtil.GetZaigakuNendoMin(JIDO_DAT.Nendo, intGakunen)
            tmpCol.CustomMaxValue = ComShare.clsUtil.GetZaigakuNendoMax(JIDO_DAT.Nendo, intGakunen)
        End If

    End Sub
#End Region

    Public Function CheckInputData(ByVal prmForm As Form) As Boolean
        ' Checks each data row in turn and returns False at the first failing date. 転学 checks two
        ' dates per row, while modes with no date columns, or a grid with no data rows, return
        ' True.
        For i As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            If P_MODE = F_EditSido.Enum種類.児童情報 Then
                If Not CheckDateValue(prmForm, i, "SeiNen", "SeiTuki", "SeiHi", "指導要録", "生年月日") Then
                    Return False
                End If
            ElseIf P_MODE = F_EditSido.Enum種類.入学 Then
                If Not CheckDateValue(prmForm, i, "NyugakuNen", "NyugakuTuki", "NyugakuHi", "指導要録", "入学年月日") Then
                    Return False
                End If
            ElseIf P_MODE = F_EditSido.Enum種類.転入 Then
                If Not CheckDateValue(prmForm, i, "TennyuNen", "TennyuTuki", "TennyuHi", "指導要録", "転入年月日") Then
                    Return False
                End If
            ElseIf P_MODE = F_EditSido.Enum種類.転学 Then
                If Not CheckDateValue(prmForm, i, "TensyutuNen", "TensyutuTuki", "TensyutuHi", "指導要録", "転出年月日") Then
                    Return False
                End If
                If Not CheckDateValue(prmForm, i, "UkeireNen", "UkeireTuki", "UkeireHi", "指導要録", "受入年月日") Then
                    Return False
                End If
            ElseIf P_MODE = F_EditSido.Enum種類.卒業 Then
                If Not CheckDateValue(prmForm, i, "SotuNen", "SotuTuki", "SotuHi", "指導要録", "卒業年月日") Then
                    Return False
                End If
            End If
        Next

        Return True

    End Function
End Class
