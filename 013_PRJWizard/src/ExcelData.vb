' Holds one spreadsheet row of child data as a list of strings addressed by fixed zero-based
' column positions, checks each cell, and turns the row into a JD_IMPORT record. Entry year and
' current grade are derived from the row against G_M_SYSTEM.Nendo and G_MaxGakunen, and the grade
' picks which class and seat-number cells CheckData inspects. CheckData appends every problem it
' finds as an ImpErrorData to the caller's list, and SetJido appends one converted record to the
' caller's import list. SetJido converts numeric cells with CInt, so cells that pass CheckData's
' numeric checks convert cleanly, while other non-empty text can make CInt throw. The row needs at
' least 37 items, indices 0 to 36, or Item throws.
Imports System.Text.RegularExpressions
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess

Public Class ExcelData
    Inherits List(Of String)
    ''' <summary>
    ''' Each constant is the list index of one spreadsheet column; _MESSAGE holds that column's
    ''' label at the same index, so adding, removing or reordering a column means changing both
    ''' together.
    ''' </summary>
    Public Const EXCEL_COL_NAME As Integer = 0
    Public Const EXCEL_COL_NYUNEN As Integer = 1
    Public Const EXCEL_COL_KUMI_1 As Integer = 2
    Public Const EXCEL_COL_SYUSEKI_1 As Integer = 3
    Public Const EXCEL_COL_KUMI_2 As Integer = 4
    Public Const EXCEL_COL_SYUSEKI_2 As Integer = 5
    Public Const EXCEL_COL_KUMI_3 As Integer = 6
    Public Const EXCEL_COL_SYUSEKI_3 As Integer = 7
    Public Const EXCEL_COL_KUMI_4 As Integer = 8
    Public Const EXCEL_COL_SYUSEKI_4 As Integer = 9
    Public Const EXCEL_COL_KUMI_5 As Integer = 10
    Public Const EXCEL_COL_SYUSEKI_5 As Integer = 11
    Public Const EXCEL_COL_KUMI_6 As Integer = 12
    Public Const EXCEL_COL_SYUSEKI_6 As Integer = 13
    Public Const EXCEL_COL_FNAME As Integer = 14
    Public Const EXCEL_COL_SEX As Integer = 15
    Public Const EXCEL_COL_SEINEN As Integer = 16
    Public Const EXCEL_COL_SEITUKI As Integer = 17
    Public Const EXCEL_COL_SEIHI As Integer = 18
    Public Const EXCEL_COL_POST As Integer = 19
    Public Const EXCEL_COL_ADDRESS1 As Integer = 20
    Public Const EXCEL_COL_HOGO As Integer = 21
    Public Const EXCEL_COL_FHOGO As Integer = 22
    Public Const EXCEL_COL_TENNYUNEN As Integer = 23
    Public Const EXCEL_COL_TENNYUTUKI As Integer = 24
    Public Const EXCEL_COL_TENNYUHI As Integer = 25
    Public Const EXCEL_COL_TENSYUTUNEN As Integer = 26
    Public Const EXCEL_COL_TENSYUTUTUKI As Integer = 27
    Public Const EXCEL_COL_TENSYUTUHI As Integer = 28
    Public Const EXCEL_COL_TEL As Integer = 29
    Public Const EXCEL_COL_EMAIL As Integer = 30
    Public Const EXCEL_COL_CHIKU As Integer = 31
    Public Const EXCEL_COL_RENRAKU1 As Integer = 32
    Public Const EXCEL_COL_RENRAKU2 As Integer = 33
    Public Const EXCEL_COL_TELKIN1 As Integer = 34
    Public Const EXCEL_COL_TELKIN2 As Integer = 35
    Public Const EXCEL_COL_MEMO As Integer = 36
    ''' <summary>
    ''' Shared label list of 37 entries, matching indices 0 to 36. CheckData builds error text as
    ''' _MESSAGE.Item(intCol), so a column and its label must share the same position.
    ''' </summary>
    Public Shared _MESSAGE As New List(Of String) From {
        "児童氏名", "入学年度", "１年生 組", "１年生 出席番号",
        "２年生 組", "２年生 出席番号", "３年生 組", "３年生 出席番号",
        "４年生 組", "４年生 出席番号", "５年生 組", "５年生 出席番号",
        "６年生 組", "６年生 出席番号", "ふりがな", "性別",
        "生年月日 年（西暦）", "生年月日 月", "生年月日 日", "住所 郵便番号",
        "住所 住所", "保護者情報 保護者名", "保護者情報 保護者名ふりがな",
        "転入年月日 年（西暦）", "転入年月日 月", "転入年月日 日",
        "転出年月日 年（西暦）", "転出年月日 月", "転出年月日 日", "電話番号", "E-mail",
        "選択項目の設定 地区班名", "選択項目の設定 連絡先名称１", "選択項目の設定 連絡先名称２",
        "選択項目の設定連絡先電話番号１", "選択項目の設定連絡先電話番号２", "備考"}
    ''' <summary>
    ''' Returns the raw child-name cell with no trimming or validation.
    ''' </summary>
    Public ReadOnly Property Name() As String
        Get
            Return Me.Item(EXCEL_COL_NAME)
        End Get
    End Property
    Public ReadOnly Property NyugakuNendo() As String
        Get
            Return Me.Item(EXCEL_COL_NYUNEN)
        End Get
    End Property
    ''' <summary>
    ''' Current grade is the school year minus the entry year plus one. For example, Nendo 2024 with
    ''' entry year 2021 gives 2024 - 2021 + 1 = 4. NyuNen already limits the entry year to Nendo-5
    ''' through Nendo, so the raw result is 1 to 6; any value above G_MaxGakunen, and any invalid
    ''' entry year, yields -1.
    ''' </summary>
    Public ReadOnly Property Gakunen() As Integer
        Get
            Dim intGakunen As Integer
            Dim intNyuNen As Integer
            intNyuNen = NyuNen
            If intNyuNen = -1 Then
                Return -1
            End If
            intGakunen = G_M_SYSTEM.Nendo - intNyuNen + 1
            If intGakunen > G_MaxGakunen Then
                intGakunen = -1
            End If
            Return intGakunen
        End Get
    End Property
    ''' <summary>
    ''' Class cell for the grade the child is in now; it returns an empty string when Gakunen is -1
    ''' or outside 1 to 6.
    ''' </summary>
    Public ReadOnly Property Kumi() As String
        Get
            Kumi = String.Empty
            Select Case Gakunen
                Case 1
                    Kumi = Me.Item(EXCEL_COL_KUMI_1)
                Case 2
                    Kumi = Me.Item(EXCEL_COL_KUMI_2)
                Case 3
                    Kumi = Me.Item(EXCEL_COL_KUMI_3)
                Case 4
                    Kumi = Me.Item(EXCEL_COL_KUMI_4)
                Case 5
                    Kumi = Me.Item(EXCEL_COL_KUMI_5)
                Case 6
                    Kumi = Me.Item(EXCEL_COL_KUMI_6)
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Same lookup for an explicit grade, used by CheckData to walk grades. Grades outside 1 to 6
    ''' return an empty string, so the caller's loops can run past 6 without error.
    ''' </summary>
    Public ReadOnly Property Kumi(ByVal intGakunen As Integer) As String
        Get
            Kumi = String.Empty
            Select Case intGakunen
                Case 1
                    Kumi = Me.Item(EXCEL_COL_KUMI_1)
                Case 2
                    Kumi = Me.Item(EXCEL_COL_KUMI_2)
                Case 3
                    Kumi = Me.Item(EXCEL_COL_KUMI_3)
                Case 4
                    Kumi = Me.Item(EXCEL_COL_KUMI_4)
                Case 5
                    Kumi = Me.Item(EXCEL_COL_KUMI_5)
                Case 6
                    Kumi = Me.Item(EXCEL_COL_KUMI_6)
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Seat-number cell for an explicit grade, with the same empty result outside 1 to 6 as Kumi.
    ''' </summary>
    Public ReadOnly Property SyusekiNo(ByVal intGakunen As Integer) As String
        Get
            SyusekiNo = String.Empty
            Select Case intGakunen
                Case 1
                    SyusekiNo = Me.Item(EXCEL_COL_SYUSEKI_1)
                Case 2
                    SyusekiNo = Me.Item(EXCEL_COL_SYUSEKI_2)
                Case 3
                    SyusekiNo = Me.Item(EXCEL_COL_SYUSEKI_3)
                Case 4
                    SyusekiNo = Me.Item(EXCEL_COL_SYUSEKI_4)
                Case 5
                    SyusekiNo = Me.Item(EXCEL_COL_SYUSEKI_5)
                Case 6
                    SyusekiNo = Me.Item(EXCEL_COL_SYUSEKI_6)
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Entry year as an integer, or -1 when the cell is empty, is not an integer, or falls outside
    ''' Nendo-5 through Nendo. With Nendo 2024 the accepted years are 2019 to 2024. Both Gakunen and
    ''' SetJido depend on this -1 convention.
    ''' </summary>
    Public ReadOnly Property NyuNen() As Integer
        Get
            If String.IsNullOrEmpty(Me.Item(EXCEL_COL_NYUNEN)) Then
                Return -1
            End If
            Dim intNyuNen As Integer = 0
            If (Not Integer.TryParse(Me.Item(EXCEL_COL_NYUNEN), intNyuNen)) Then
                Return -1
            End If
            If intNyuNen > G_M_SYSTEM.Nendo OrElse intNyuNen < (G_M_SYSTEM.Nendo - 5) Then
                Return -1
            End If
            Return intNyuNen
        End Get
    End Property
    ''' <summary>
    ''' Visits every column from 0 to 36 exactly once and appends one message for each failed rule
    ''' without stopping, so a single row can add several errors. intType only changes the
    ''' entry-year rule, and intResult is scratch space shared by all the TryParse calls.
    ''' </summary>
    Public Sub CheckData(ByVal prmErrorList As LIST_JD_IMP_ERR, ByVal intType As F_JidoImport.Enum読み込み種別)
        Dim intResult As Integer = 0
        For intCol As Integer = 0 To EXCEL_COL_MEMO
            Select Case intCol
                Case Is = EXCEL_COL_NAME, EXCEL_COL_HOGO
                    ' The limit is 40 as measured by ComShare.clsUtil.LenB; the message describes
                    ' this as 20 full-width or 40 half-width characters.
                    If (ComShare.clsUtil.LenB(Me.Item(intCol)) > 40) Then
                        prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は全角20文字、または半角40文字以内で入力してください。"))
                    End If

                Case Is = EXCEL_COL_NYUNEN
                    ' The entry year is mandatory and must be a four-digit integer (1000 to 9999).
                    ' Unlike most other columns, an empty cell is an error here.
                    If String.IsNullOrEmpty(Me.Item(intCol)) OrElse (Not Integer.TryParse(Me.Item(intCol), intResult)) OrElse (intResult < 1000) OrElse (intResult > 9999) Then
                        prmErrorList.Add(New ImpErrorData(Me, "入学年度は整数4桁で入力してください。"))
                    Else
                        ' Outside 新年度クラス編成 mode, the year must fall within the last G_MaxGakunen
                        ' years; with Nendo 2024 and G_MaxGakunen 6 that is 2019 to 2024. In that
                        ' mode it must equal G_M_KANRI(0).Nendo exactly. CInt cannot fail here
                        ' because TryParse has already succeeded.
                        If intType <> F_JidoImport.Enum読み込み種別.新年度クラス編成 Then
                            If CInt(Me.Item(intCol)) > G_M_SYSTEM.Nendo OrElse CInt(Me.Item(intCol)) < (G_M_SYSTEM.Nendo - (G_MaxGakunen - 1)) Then
                                prmErrorList.Add(New ImpErrorData(Me, "読み込み対象の入学年度でありません。"))
                            End If
                        Else
                            If (CInt(Me.Item(intCol)) <> G_M_KANRI(0).Nendo) Then
                                prmErrorList.Add(New ImpErrorData(Me, "読み込み対象の入学年度でありません。"))
                            End If
                        End If
                    End If
                    ' Grade checks run only when Gakunen resolves to a grade; with a -1 grade,
                    ' only the entry-year message is reported.
                    If (Gakunen <> -1) Then
                        ' This loop runs exactly once, for the current grade. It requires that
                        ' grade's class cell but not its seat number.
                        For intColNen As Integer = Gakunen To Gakunen
                            If String.IsNullOrEmpty(Kumi(intColNen)) Then
                                prmErrorList.Add(New ImpErrorData(Me, intColNen.ToString & "年生時の組が入力されていません。"))
                            End If
                        Next
                        ' Every later grade up to G_MaxGakunen must have both class and seat
                        ' number empty. For a grade-4 child with G_MaxGakunen 6, grades 5 and 6
                        ' are checked. Only the first offending grade is reported, because the
                        ' loop exits after adding a message.
                        For intColNen As Integer = Gakunen + 1 To G_MaxGakunen
                            If (Not (String.IsNullOrEmpty(Kumi(intColNen)) AndAlso (String.IsNullOrEmpty(SyusekiNo(intColNen))))) Then
                                prmErrorList.Add(New ImpErrorData(Me, "来年度以降の学年に組、番号が入力されています。"))
                                Exit For
                            End If
                        Next

                    End If

                Case Is = EXCEL_COL_KUMI_1,
                         EXCEL_COL_KUMI_2,
                         EXCEL_COL_KUMI_3,
                         EXCEL_COL_KUMI_4,
                         EXCEL_COL_KUMI_5,
                         EXCEL_COL_KUMI_6
                    ' An empty class is allowed here; a value containing a single quote is
                    ' rejected.
                    If (Not String.IsNullOrEmpty(Me.Item(intCol))) Then
                        If Me.Item(intCol).Contains("'") Then
                            prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "にはシングルクォーテーション(')を入力しないでください。"))
                        End If
                    End If

                Case Is = EXCEL_COL_SYUSEKI_1,
                         EXCEL_COL_SYUSEKI_2,
                         EXCEL_COL_SYUSEKI_3,
                         EXCEL_COL_SYUSEKI_4,
                         EXCEL_COL_SYUSEKI_5,
                         EXCEL_COL_SYUSEKI_6
                    If (Not String.IsNullOrEmpty(Me.Item(intCol))) Then

                        ' A seat number may be empty; otherwise it must parse as an integer from 1
                        ' to 99.
                        If (Not Integer.TryParse(Me.Item(intCol).ToString, intResult)) OrElse (intResult < 1) OrElse (intResult > 99) Then
                            prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は整数2桁で入力してください。"))
                        End If
                    End If

                Case Is = EXCEL_COL_FNAME,
                          EXCEL_COL_FHOGO
                    ' Same LenB-based measure as the name check, with a limit of 48.
                    If (ComShare.clsUtil.LenB(Me.Item(intCol)) > 48) Then
                        prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は全角40文字、または半角48文字以内で入力してください。"))
                    End If
                Case Is = EXCEL_COL_SEX
                    ' An empty cell is accepted; any other value must be exactly "男" or "女", with
                    ' no trimming.
                    If Not (String.IsNullOrEmpty(Me.Item(intCol))) AndAlso (Me.Item(intCol).ToString <> "男") AndAlso (Me.Item(intCol).ToString <> "女") Then
                        prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "には「男」もしくは「女」を入力してください。"))
                    End If
                Case Is = EXCEL_COL_SEINEN, EXCEL_COL_TENNYUNEN, EXCEL_COL_TENSYUTUNEN
                    If (Not String.IsNullOrEmpty(Me.Item(intCol))) Then
                        ' The birth, move-in and move-out years share one rule: empty, or an
                        ' integer from 1000 to 9999.
                        If (Not Integer.TryParse(Me.Item(intCol).ToString, intResult)) OrElse (intResult < 1000) OrElse (intResult > 9999) Then
                            prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は整数4桁で入力してください。"))
                        End If
                    End If
                Case Is = EXCEL_COL_SEITUKI, EXCEL_COL_TENNYUTUKI, EXCEL_COL_TENSYUTUTUKI
                    If (Not String.IsNullOrEmpty(Me.Item(intCol))) Then
                        ' Months are checked separately from years and days, so each part of a
                        ' date passes or fails on its own.
                        If (Not Integer.TryParse(Me.Item(intCol).ToString, intResult)) OrElse (intResult < 1) OrElse (intResult > 12) Then
                            prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は1～12の範囲で入力してください。"))
                        End If
                    End If

                Case Is = EXCEL_COL_SEIHI, EXCEL_COL_TENNYUHI, EXCEL_COL_TENSYUTUHI
                    If (Not String.IsNullOrEmpty(Me.Item(intCol))) Then
                        ' The day is checked only against 1 to 31, not against its month, so day
                        ' 31 passes with month 2.
                        If (Not Integer.TryParse(Me.Item(intCol).ToString, intResult)) OrElse (intResult < 1) OrElse (intResult > 31) Then
                            prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は1～31の範囲で入力してください。"))
                        End If
                    End If
                Case Is = EXCEL_COL_POST
                    If (Not String.IsNullOrEmpty(Me.Item(intCol))) Then
                        ' The pattern must match the whole value: three digits, a hyphen, then
                        ' four digits. With ECMAScript matching, \d means only ASCII 0 to 9, so
                        ' "123-4567" passes while "1234567" and full-width digits fail.
                        Dim r As New Regex("^\d{3}-\d{4}$", RegexOptions.ECMAScript)
                        Dim result As Boolean = r.IsMatch(Me.Item(intCol).ToString)
                        If result = False Then
                            prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は999-9999の形式で入力してください。"))
                        End If
                    End If
                Case Is = EXCEL_COL_ADDRESS1, EXCEL_COL_EMAIL, EXCEL_COL_MEMO
                    ' Length counts UTF-16 characters, not the LenB measure used for the name
                    ' fields.
                    If (Not String.IsNullOrEmpty(Me.Item(intCol))) AndAlso (Me.Item(intCol).Length > 100) Then
                        prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は100文字以内で入力してください。"))
                    End If
                Case EXCEL_COL_TEL,
                    EXCEL_COL_CHIKU,
                    EXCEL_COL_RENRAKU1, EXCEL_COL_RENRAKU2, EXCEL_COL_TELKIN1, EXCEL_COL_TELKIN2
                    ' Phone, district and contact fields share a 20-character limit, measured with
                    ' Length.
                    If (Me.Item(intCol).Length > 20) Then
                        prmErrorList.Add(New ImpErrorData(Me, "" & _MESSAGE.Item(intCol) & "は20文字以内で入力してください。"))
                    End If
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Builds one JD_IMPORT from the row and appends it to prmList. Text cells are copied as they
    ''' are, and optional numeric cells are converted only when they are non-empty, so blank cells
    ''' leave those JD_IMPORT properties unset.
    ''' </summary>
    Public Sub SetJido(ByVal prmList As LIST_JD_IMPORT, ByVal intType As F_JidoImport.Enum読み込み種別)
        Dim mData As New JD_IMPORT
        With mData
            .Name = Me.Item(EXCEL_COL_NAME).ToString
            ' CInt throws if the entry-year cell is empty or not numeric. The value set here is
            ' then replaced by Me.NyuNen below.
            .NyuNen = CInt(Me.Item(EXCEL_COL_NYUNEN).ToString)
            .Sex = Me.Item(EXCEL_COL_SEX).ToString
            .FName = Me.Item(EXCEL_COL_FNAME).ToString
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SEINEN).ToString)) Then
                .SeiNen = CInt(Me.Item(EXCEL_COL_SEINEN).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SEITUKI).ToString)) Then
                .SeiTuki = CInt(Me.Item(EXCEL_COL_SEITUKI).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SEIHI).ToString)) Then
                .SeiHi = CInt(Me.Item(EXCEL_COL_SEIHI).ToString)
            End If
        End With
        With mData
            ' All six class cells are copied regardless of the current grade.
            .Kumi_1 = Me.Item(EXCEL_COL_KUMI_1).ToString
            .Kumi_2 = Me.Item(EXCEL_COL_KUMI_2).ToString
            .Kumi_3 = Me.Item(EXCEL_COL_KUMI_3).ToString
            .Kumi_4 = Me.Item(EXCEL_COL_KUMI_4).ToString
            .Kumi_5 = Me.Item(EXCEL_COL_KUMI_5).ToString
            .Kumi_6 = Me.Item(EXCEL_COL_KUMI_6).ToString
            ' The stored entry year is the range-checked value, so a year outside Nendo-5 through
            ' Nendo is saved as -1.
            .NyuNen = Me.NyuNen
            ' A seat number is converted only when present; CheckData's 1-to-99 rule is not
            ' re-applied here.
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SYUSEKI_1).ToString)) Then
                .Syuseki_1 = CInt(Me.Item(EXCEL_COL_SYUSEKI_1).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SYUSEKI_2).ToString)) Then
                .Syuseki_2 = CInt(Me.Item(EXCEL_COL_SYUSEKI_2).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SYUSEKI_3).ToString)) Then
                .Syuseki_3 = CInt(Me.Item(EXCEL_COL_SYUSEKI_3).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SYUSEKI_4).ToString)) Then
                .Syuseki_4 = CInt(Me.Item(EXCEL_COL_SYUSEKI_4).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SYUSEKI_5).ToString)) Then
                .Syuseki_5 = CInt(Me.Item(EXCEL_COL_SYUSEKI_5).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_SYUSEKI_6).ToString)) Then
                .Syuseki_6 = CInt(Me.Item(EXCEL_COL_SYUSEKI_6).ToString)
            End If
        End With
        With mData
            .PostNumber = Me.Item(EXCEL_COL_POST).ToString
            .Address1 = Me.Item(EXCEL_COL_ADDRESS1).ToString
            .Tel = Me.Item(EXCEL_COL_TEL).ToString
            .EMail = Me.Item(EXCEL_COL_EMAIL).ToString
            .Hogo = Me.Item(EXCEL_COL_HOGO).ToString
            .FHogo = Me.Item(EXCEL_COL_FHOGO).ToString
            .Chiku = Me.Item(EXCEL_COL_CHIKU).ToString
            .Renraku1 = Me.Item(EXCEL_COL_RENRAKU1).ToString
            .Renraku2 = Me.Item(EXCEL_COL_RENRAKU2).ToString
            .TelKin1 = Me.Item(EXCEL_COL_TELKIN1).ToString
            .TelKin2 = Me.Item(EXCEL_COL_TELKIN2).ToString
            ' Move-in and move-out date parts are converted one by one, so a partial date such as
            ' a year with no month is stored as given.
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_TENNYUNEN).ToString)) Then
                .TennyuNen = CInt(Me.Item(EXCEL_COL_TENNYUNEN).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_TENNYUTUKI).ToString)) Then
                .TennyuTuki = CInt(Me.Item(EXCEL_COL_TENNYUTUKI).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_TENNYUHI).ToString)) Then
                .TennyuHi = CInt(Me.Item(EXCEL_COL_TENNYUHI).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_TENSYUTUNEN).ToString)) Then
                .TensyutuNen = CInt(Me.Item(EXCEL_COL_TENSYUTUNEN).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_TENSYUTUNEN).ToString)) Then
                .TensyutuNen = CInt(Me.Item(EXCEL_COL_TENSYUTUNEN).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_TENSYUTUTUKI).ToString)) Then
                .TensyutuTuki = CInt(Me.Item(EXCEL_COL_TENSYUTUTUKI).ToString)
            End If
            If Not (String.IsNullOrEmpty(Me.Item(EXCEL_COL_TENSYUTUHI).ToString)) Then
                .TensyutuHi = CInt(Me.Item(EXCEL_COL_TENSYUTUHI).ToString)
            End If
            .Memo = Me.Item(EXCEL_COL_MEMO).ToString

        End With

        ' Each call adds one record, so calling SetJido twice for the same row adds two entries.
        prmList.Add(mData)
    End Sub

End Class
