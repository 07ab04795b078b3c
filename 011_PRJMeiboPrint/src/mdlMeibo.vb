' Builds the string-only DataTable that the roster reports print from, and holds module-wide
' settings shared with the viewer form, such as m_PrintSyurui. CreateJidoMeibo must run first to
' create m_dtJidoMeibo with its columns. SetJidoMeibo then clears that table and adds one row per
' D_JIDO entry through setPrintData. Each row is formatted as display text, gets sibling text from
' a database lookup and a guardian name from GetHogo, and is flagged in intKeisen when it ends a
' run of rows with the same Kumi.
Option Explicit On
Option Strict On

''' <summary>
''' 児童名簿モジュール
''' </summary>
''' <remarks></remarks>
Public Module mdlMeibo

    ''' <summary>
    ''' Print settings shared across the program; F_Viewer reads m_PrintSyurui to choose the report
    ''' class.
    ''' </summary>
    Public m_PrintKbn As Enum印刷区分
    Public m_PrintSyurui As Enum帳票種類

    ''' <summary>
    ''' 詳細データ帳票改修（仮運用対応）
    ''' </summary>
    ''' <remarks></remarks>
    Public m_dtJidoMeibo As System.Data.DataTable = Nothing

    ''' <summary>
    ''' 児童名簿テーブル　作成
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateJidoMeibo()

        Try

            ' A new table replaces any previous one, so each call discards earlier rows. Every
            ' column is typed String, including ones named like numbers, because setPrintData
            ' stores formatted text such as the year with 年度 appended.
            m_dtJidoMeibo = New System.Data.DataTable()

            With m_dtJidoMeibo.Columns
                .Add(New System.Data.DataColumn("intNendo", GetType(String)))
                .Add(New System.Data.DataColumn("bytNen", GetType(String)))
                .Add(New System.Data.DataColumn("strHeadKumi", GetType(String)))
                .Add(New System.Data.DataColumn("strKumi", GetType(String)))
                .Add(New System.Data.DataColumn("strSheetName", GetType(String)))
                .Add(New System.Data.DataColumn("intSyuseki", GetType(String)))
                .Add(New System.Data.DataColumn("strName", GetType(String)))
                .Add(New System.Data.DataColumn("strFName", GetType(String)))
                .Add(New System.Data.DataColumn("strSex", GetType(String)))
                .Add(New System.Data.DataColumn("strBrosis", GetType(String)))
                .Add(New System.Data.DataColumn("strYubin", GetType(String)))
                .Add(New System.Data.DataColumn("strAdre1", GetType(String)))
                .Add(New System.Data.DataColumn("strAdre2", GetType(String)))
                .Add(New System.Data.DataColumn("strChiku", GetType(String)))
                .Add(New System.Data.DataColumn("strHogo", GetType(String)))
                .Add(New System.Data.DataColumn("strTel", GetType(String)))
                .Add(New System.Data.DataColumn("strRenraku1", GetType(String)))
                .Add(New System.Data.DataColumn("strRenraku2", GetType(String)))
                .Add(New System.Data.DataColumn("strTelkin1", GetType(String)))
                .Add(New System.Data.DataColumn("strTelkin2", GetType(String)))
                .Add(New System.Data.DataColumn("lngIdJido", GetType(String)))
                .Add(New System.Data.DataColumn("strSyutsuryoku", GetType(String)))
                .Add(New System.Data.DataColumn("intKeisen", GetType(String)))
            End With


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' 児童名簿テーブルにデータを設定
    ''' </summary>
    ''' <param name="P_L_JIDO"></param>
    ''' <remarks></remarks>
    Public Sub SetJidoMeibo(ByVal P_L_JIDO As PRJ_DBAccess.LIST_D_JIDO)

        ' Clear drops the old rows but keeps the columns. It needs CreateJidoMeibo to have run
        ' first, since m_dtJidoMeibo starts as Nothing.
        m_dtJidoMeibo.Clear()
        For i_row As Integer = 0 To P_L_JIDO.Count - 1
            Dim blnKeisen As Boolean = False

            ' The flag marks the last row of each run of equal Kumi values. For example, Kumi 1,
            ' 1, 2 gives flags False, True, True, and the final row is always True. Only the next
            ' row is compared, so a Kumi value split into two separate runs gets a flag at the end
            ' of each run.
            If i_row = P_L_JIDO.Count - 1 Then
                blnKeisen = True
            Else
                If CType(P_L_JIDO(i_row), PRJ_DBAccess.D_JIDO).Kumi <> CType(P_L_JIDO(i_row + 1), PRJ_DBAccess.D_JIDO).Kumi Then
                    blnKeisen = True
                End If
            End If

            '児童名簿テーブルへ出力
            setPrintData(CType(P_L_JIDO(i_row), PRJ_DBAccess.D_JIDO), blnKeisen)
        Next

    End Sub

    ''' <summary>
    ''' 印刷用データ設定
    ''' </summary>
    ''' <param name="P_JIDO"></param>
    ''' <remarks></remarks>
    Public Sub setPrintData(ByVal P_JIDO As PRJ_DBAccess.D_JIDO, ByVal blnKeisen As Boolean)

        Dim dr As System.Data.DataRow
        dr = m_dtJidoMeibo.NewRow

        With dr
            .Item("intNendo") = ComShare.clsUtil.gfncEmptyCnvInt(P_JIDO.Nendo) & "年度"
            ' Full-width spaces surround 年 in the grade text.
            .Item("bytNen") = ComShare.clsUtil.gfncEmptyCnvInt(P_JIDO.Gakunen) & "　年　"

            ' Without a Kumi, strHeadKumi is left unset and the sheet name keeps a space where the
            ' class would be: Gakunen 3 gives "3年 組", while Kumi "2" gives "3年2組".
            If Not String.IsNullOrEmpty(P_JIDO.Kumi) Then
                .Item("strHeadKumi") = P_JIDO.Kumi & "　組"
                .Item("strSheetName") = P_JIDO.Gakunen.ToString() & "年" & P_JIDO.Kumi & "組"
            Else
                .Item("strSheetName") = P_JIDO.Gakunen.ToString() & "年 組"
            End If

            ' The output date comes from the clock when each row is built and ends with a trailing
            ' space.
            .Item("strSyutsuryoku") = "出力日：" & Now.ToString("yyyy/MM/dd ")
            .Item("strKumi") = P_JIDO.Kumi & "組"
            .Item("intSyuseki") = ComShare.clsUtil.gfncEmptyCnvInt(P_JIDO.Syuseki)
            .Item("strName") = P_JIDO.Name
            .Item("strFName") = P_JIDO.FName
            .Item("strSex") = P_JIDO.Sex
            ' A separate connection is opened and closed for every row. The Finally block
            ' disconnects even when GetKyoudai throws, and the exception then passes to the
            ' caller.
            Dim DB As New ComLib.DB.clsDB
            Dim strbrosis As String = String.Empty
            Dim LD_KYOUDAI As New PRJ_DBAccess.LIST_D_KYOUDAI
            DB.Connect()
            Try

                '兄弟姉妹,児童IDを排除しないため、最後の1件（自分自身を排除しないため）を検索する
                strbrosis = LD_KYOUDAI.GetKyoudai(DB, P_JIDO.Tel, P_JIDO.Id, P_JIDO.Nendo, PRJ_DBAccess.LIST_D_KYOUDAI.Enum表示区分.名簿印刷, P_JIDO.Name)

            Catch ex As Exception
                Throw
            Finally
                DB.DisConnect(True)
            End Try
            .Item("strBrosis") = strbrosis
            .Item("strYubin") = P_JIDO.strPostNumber
            .Item("strAdre1") = P_JIDO.Address1
            .Item("strAdre2") = P_JIDO.Address2
            .Item("strChiku") = P_JIDO.Chiku
            .Item("strHogo") = GetHogo(P_JIDO)
            .Item("strTel") = P_JIDO.Tel
            .Item("strRenraku1") = P_JIDO.Renraku1
            .Item("strRenraku2") = P_JIDO.Renraku2
            .Item("strTelkin1") = P_JIDO.TelKin1
            .Item("strTelkin2") = P_JIDO.TelKin2
            ' The ID is zero-padded to eight digits, so 123 becomes "00000123"; PadLeft does not
            ' shorten longer values.
            .Item("lngIdJido") = ComShare.clsUtil.gfncEmptyCnvInt(P_JIDO.Id).ToString().PadLeft(8, "0"c)

            ' Stores the SetJidoMeibo flag as the text "1" or "0".
            If blnKeisen Then
                .Item("intKeisen") = "1"
            Else
                .Item("intKeisen") = "0"
            End If

        End With

        ' The row joins the table only here, after every column has been filled.
        m_dtJidoMeibo.Rows.Add(dr)

    End Sub

    ''' <summary>保護者名取得</summary>
    ''' <param name="P_D_JIDO">D_JIDOクラス</param>
    ''' <remarks>保護者名1+一文字分スペース+保護者名2の場合に、保護者名2を取得する</remarks>
    Public Function GetHogo(ByVal P_D_JIDO As PRJ_DBAccess.D_JIDO) As String

        ' The full guardian name is returned whenever the family-name test below does not apply.
        Dim strHogosya As String = P_D_JIDO.Hogosya
        Dim objCompInfo As System.Globalization.CompareInfo
        objCompInfo = System.Globalization.CultureInfo.CurrentCulture.CompareInfo
        Dim i As Integer = objCompInfo.IndexOf(P_D_JIDO.Name, Strings.Space(1), Globalization.CompareOptions.IgnoreWidth)

        ' This is the position of the first space in the child's name, and IgnoreWidth lets a
        ' full-width space match as well.
        Dim intIndexOf As Integer = objCompInfo.IndexOf(P_D_JIDO.Name, Strings.Space(1), Globalization.CompareOptions.IgnoreWidth)

        ' The length check keeps Substring within the guardian name. Name "AB CD" and Hogosya "AB
        ' EF" give index 2 and equal prefixes "AB", so the result is "EF". A Name with no space,
        ' or with a different prefix, leaves Hogosya unchanged.
        If intIndexOf > -1 AndAlso P_D_JIDO.Hogosya.Length > intIndexOf Then
            If P_D_JIDO.Name.Substring(0, intIndexOf) = P_D_JIDO.Hogosya.Substring(0, intIndexOf) Then
                strHogosya = P_D_JIDO.Hogosya.Substring(intIndexOf + 1).ToString().Trim()
            End If
        End If

        Return strHogosya

    End Function

    ''' <summary>
    ''' 印刷区分
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum印刷区分
        '印刷
        印刷
        'Excel出力
        Excel出力
    End Enum

    ''' <summary>
    ''' 帳票種類
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum帳票種類
        児童名簿
        名簿テンプレート9列
        名簿テンプレート1列
    End Enum

End Module
