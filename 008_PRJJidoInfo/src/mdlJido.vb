' Builds two in-memory tables of pupil data for printed or Excel output: a one-row-per-pupil list
' and a detailed basic-information sheet. Each Create routine must run before its matching Set
' routine, because the Set routine clears and fills the module-level table and would fail on
' Nothing. SetJidoList copies every pupil it is given. SetJidoKihon copies only the selected IDs,
' and for each row it also loads the pupil's class history and sibling text from the database,
' opening and closing a separate connection for each lookup. The chosen output mode, kind and
' range are kept in module fields for other code to read.
Imports Microsoft.VisualBasic
Imports ComLib.Message
Imports ComLib.DB
Imports PRJ_DBAccess
Imports ComShare
Public Module mdlJido
    ''' <summary>
    ''' Shared state telling whether output goes to the printer or to Excel; no routine in this
    ''' module reads it, so callers must set it before the output step that uses it.
    ''' </summary>
    Public m_PrintKbn As Enum印刷区分
    Public Enum Enum印刷区分
        印刷
        Excel出力
    End Enum
    ''' <summary>
    ''' Shared state choosing between the pupil list and the basic-information sheet, matching the
    ''' two tables below; nothing here reads it.
    ''' </summary>
    Public m_PrintSyurui As Enum印刷種類
    Public Enum Enum印刷種類
        児童一覧
        基本情報
    End Enum
    ''' <summary>
    ''' Shared state for which pupils are output: those shown, all search results, or a hand-picked
    ''' set. Nothing here reads it; the Set routines act only on the list or IDs passed to them.
    ''' </summary>
    Public m_PrintHani As Enum印刷範囲
    Public Enum Enum印刷範囲
        表示中の児童
        検索条件すべて
        児童の選択
    End Enum

    ''' <summary>
    ''' Stays Nothing until CreateJidoList runs, and SetJidoList calls Clear on it, so calling
    ''' SetJidoList first raises a NullReferenceException.
    ''' </summary>
    Public m_dtJidoList As DataTable = Nothing
    ''' <summary>
    ''' Stays Nothing until CreateJidoKihon runs; SetJidoKihon depends on that order in the same
    ''' way.
    ''' </summary>
    Public m_dtJidoKihon As DataTable = Nothing

    ''' <summary>
    ''' 児童基本情報データテーブル作成
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub CreateJidoKihon()
        Try
            ' Each call replaces the whole table, so any earlier rows and column set are dropped.
            ' Every column is typed String so that padded, pre-formatted text can be stored as it
            ' is.
            m_dtJidoKihon = New DataTable
            With m_dtJidoKihon.Columns
                .Add(New DataColumn("intNendo", GetType(String)))
                .Add(New DataColumn("strNenkumi", GetType(String)))
                .Add(New DataColumn("strName", GetType(String)))
                .Add(New DataColumn("strFname", GetType(String)))
                .Add(New DataColumn("lngIdJido", GetType(String)))
                .Add(New DataColumn("strSex", GetType(String)))
                .Add(New DataColumn("intSeinen", GetType(String)))
                .Add(New DataColumn("bytSeituki", GetType(String)))
                .Add(New DataColumn("bytSeihi", GetType(String)))
                .Add(New DataColumn("intNyunen", GetType(String)))
                .Add(New DataColumn("intNyugakuTuki", GetType(String)))
                .Add(New DataColumn("intNyugakuHi", GetType(String)))
                .Add(New DataColumn("intNyugakuGakunen", GetType(String)))
                .Add(New DataColumn("strHennyu", GetType(String)))
                ' Six numbered year, class and attendance column sets, slots 1 to 6, which the
                ' history loop in setPrintData fills by grade.
                .Add(New DataColumn("intNen1", GetType(String)))
                .Add(New DataColumn("strKumi1", GetType(String)))
                .Add(New DataColumn("intSyuseki1", GetType(String)))
                .Add(New DataColumn("intNen2", GetType(String)))
                .Add(New DataColumn("strKumi2", GetType(String)))
                .Add(New DataColumn("intSyuseki2", GetType(String)))
                .Add(New DataColumn("intNen3", GetType(String)))
                .Add(New DataColumn("strKumi3", GetType(String)))
                .Add(New DataColumn("intSyuseki3", GetType(String)))
                .Add(New DataColumn("intNen4", GetType(String)))
                .Add(New DataColumn("strKumi4", GetType(String)))
                .Add(New DataColumn("intSyuseki4", GetType(String)))
                .Add(New DataColumn("intNen5", GetType(String)))
                .Add(New DataColumn("strKumi5", GetType(String)))
                .Add(New DataColumn("intSyuseki5", GetType(String)))
                .Add(New DataColumn("intNen6", GetType(String)))
                .Add(New DataColumn("strKumi6", GetType(String)))
                .Add(New DataColumn("intSyuseki6", GetType(String)))
                .Add(New DataColumn("strYubin", GetType(String)))
                .Add(New DataColumn("strAdre1", GetType(String)))
                .Add(New DataColumn("strAdre2", GetType(String)))
                .Add(New DataColumn("strTel", GetType(String)))
                .Add(New DataColumn("strChiku", GetType(String)))
                .Add(New DataColumn("strEmail", GetType(String)))
                .Add(New DataColumn("strHogo", GetType(String)))
                .Add(New DataColumn("strFHogo", GetType(String)))
                .Add(New DataColumn("strFAdre1", GetType(String)))
                .Add(New DataColumn("strKyodai", GetType(String)))
                .Add(New DataColumn("strRenraku1", GetType(String)))
                .Add(New DataColumn("strTelkin1", GetType(String)))
                .Add(New DataColumn("strRenraku2", GetType(String)))
                .Add(New DataColumn("strTelkin2", GetType(String)))
                .Add(New DataColumn("intTenNNen", GetType(String)))
                .Add(New DataColumn("bytTenNTuki", GetType(String)))
                .Add(New DataColumn("bytTenNHi", GetType(String)))
                .Add(New DataColumn("intTenSNen", GetType(String)))
                .Add(New DataColumn("bytTenSTuki", GetType(String)))
                .Add(New DataColumn("bytTenSHi", GetType(String)))
                .Add(New DataColumn("strMemo", GetType(String)))
                .Add(New DataColumn("strSyutsuryoku", GetType(String)))
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 児童基本情報データセット
    ''' </summary>
    ''' <param name="L_D_JIDO"> 印刷対象の児童 </param>
    ''' <param name="lstSelect"> 印刷対象の児童Id </param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SetJidoKihon(ByVal L_D_JIDO As LIST_D_JIDO, ByVal lstSelect As List(Of Integer))
        'データテーブルクリア
        m_dtJidoKihon.Clear()
        ' Adds one row per ID in lstSelect order. A repeated ID yields a repeated row, and an
        ' empty list leaves the table cleared with no rows.
        For Each intId As Integer In lstSelect
            setPrintData(L_D_JIDO.FindData(intId))
        Next
    End Sub

    ''' <summary>
    ''' 印刷データセット
    ''' </summary>
    ''' <param name="P_JIDO">印刷対象の児童</param>
    Sub setPrintData(ByVal P_JIDO As D_JIDO)
        ' The new row has the table's columns but only joins the table at the final Rows.Add. If a
        ' database lookup below throws, no partial row is left behind. Columns never assigned,
        ' such as unfilled history slots, stay DBNull.
        Dim dr As DataRow = m_dtJidoKihon.NewRow
        ' Many values get fixed runs of leading spaces (four or two), unlike the list table. In
        ' strNenkumi, PadLeft(2) pads a one-digit attendance number with one space, so grade 3,
        ' class 2, number 7 gives "3年  2組   7番". If Id converts to "123", lngIdJido becomes four
        ' spaces plus "00000123". strSyutsuryoku stamps the current date as yyyy/MM/dd with a
        ' trailing space.
        With dr
            '年度
            .Item("intNendo") = clsUtil.gfncEmptyCnvInt(P_JIDO.Nendo)
            '学年・組・出席番号
            .Item("strNenkumi") = clsUtil.gfncEmptyCnvInt(P_JIDO.Gakunen) & "年" & Space(2) _
                                & P_JIDO.Kumi & "組" & Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.Syuseki).PadLeft(2) & "番"
            '児童名
            .Item("strName") = P_JIDO.Name
            '児童名ふりがな
            .Item("strFname") = P_JIDO.FName
            'ID
            .Item("lngIdJido") = Space(4) & clsUtil.gfncEmptyCnvInt(P_JIDO.Id).ToString.PadLeft(8, "0"c)
            '性別
            .Item("strSex") = Space(4) & P_JIDO.Sex
            '生年
            .Item("intSeinen") = Space(4) & clsUtil.gfncEmptyCnvInt(P_JIDO.SeiNen)
            '生月
            .Item("bytSeituki") = Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.SeiTuki)
            '生日
            .Item("bytSeihi") = Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.SeiHi)
            '入園年
            .Item("intNyunen") = Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.NyugakuNen)
            '入園月
            .Item("intNyugakuTuki") = clsUtil.gfncEmptyCnvInt(P_JIDO.NyugakuTuki)
            '入園日
            .Item("intNyugakuHi") = clsUtil.gfncEmptyCnvInt(P_JIDO.NyugakuHi)
            '入園学年
            .Item("intNyugakuGakunen") = String.Empty
            ' The admission grade is filled only for a transfer (編入) with a positive
            ' NyugakuGakunen. Otherwise it keeps the empty string set just above.
            If P_JIDO.HennyuFlag = Enum_HennyuFlag.編入 Then
                If P_JIDO.NyugakuGakunen > 0 Then
                    .Item("intNyugakuGakunen") = clsUtil.gfncEmptyCnvInt(P_JIDO.intNyugakuGakunen)
                End If
            End If

            ' For example, a transfer with NyugakuGakunen 4 gives "4年編入", a transfer with 0 or
            ' less gives "年編入" with no number, and any other flag gives an empty string.
            If P_JIDO.HennyuFlag = Enum_HennyuFlag.編入 Then
                If P_JIDO.NyugakuGakunen > 0 Then
                    .Item("strHennyu") = P_JIDO.NyugakuGakunen.ToString & "年編入"
                Else
                    .Item("strHennyu") = "年編入"
                End If
            Else
                .Item("strHennyu") = ""
            End If

            ' Passed as Nothing so that GetRireki, through its ByRef parameter, creates the list
            ' before loading this pupil's history into it.
            Dim L_D_RIREKI As LIST_D_RIREKI = Nothing
            GetRireki(L_D_RIREKI, P_JIDO)

            Dim i As Integer
            ' First history year, which assumes one grade per year. For Nendo 30 and Gakunen 3 the
            ' loop looks up years 28, 29 and 30 and puts them into slots 1, 2 and 3.
            Dim intNendo As Integer = P_JIDO.Nendo - P_JIDO.Gakunen + 1
            ' A Gakunen of 0 or less skips the loop, leaving every slot DBNull. Only six slots
            ' exist, so a Gakunen above 6 would address a column like intNen7 that is not defined,
            ' and DataRow throws.
            For i = 1 To P_JIDO.Gakunen
                Dim D_R_JIDO As D_RIREKI = L_D_RIREKI.FindData(intNendo)
                ' A year with no history record leaves that slot's three columns DBNull rather
                ' than blank text.
                If Not D_R_JIDO Is Nothing Then
                    .Item("intNen" & i) = clsUtil.gfncEmptyCnvInt(D_R_JIDO.Nendo)
                    .Item("strKumi" & i) = D_R_JIDO.Kumi
                    .Item("intSyuseki" & i) = clsUtil.gfncEmptyCnvInt(D_R_JIDO.Syuseki)
                End If
                ' The year advances even when no record was found, which keeps slot i tied to
                ' grade i.
                intNendo = intNendo + 1
            Next
            '郵便番号
            .Item("strYubin") = Space(4) & P_JIDO.PostNumber
            '住所（市区町村）
            .Item("strAdre1") = P_JIDO.Address1
            '住所（番地）
            .Item("strAdre2") = P_JIDO.Address2
            '電話番号
            .Item("strTel") = Space(4) & P_JIDO.Tel
            '地区
            .Item("strChiku") = Space(4) & P_JIDO.Chiku
            'Eメール
            .Item("strEmail") = Space(4) & P_JIDO.EMail
            '保護者
            .Item("strHogo") = Space(4) & P_JIDO.Hogosya
            '保護者ふりがな
            .Item("strFHogo") = Space(4) & P_JIDO.FHogosya
            '保護者住所
            .Item("strFAdre1") = P_JIDO.strHogoAdre1

            ' A second connection per pupil, separate from the one GetRireki opens, used only for
            ' the sibling lookup.
            Dim clsDb As New ComLib.DB.clsDB
            Dim sqlstr As String = String.Empty
            '兄弟の取得
            Dim LIST_D_KYOUDAI As New LIST_D_KYOUDAI
            ' Connect runs before the Try, so if connecting fails the Finally block, and with it
            ' DisConnect, is never reached.
            clsDb.Connect()
            Try
                ' The sibling text is built from the pupil's phone number, ID and school year, in
                ' basic-information layout (labelled entries, two per line).
                .Item("strKyodai") = LIST_D_KYOUDAI.GetKyoudai( _
                                                                clsDb, _
                                                                P_JIDO.Tel, _
                                                                P_JIDO.Id, _
                                                                P_JIDO.Nendo, _
                                                                LIST_D_KYOUDAI.Enum表示区分.基本情報, _
                                                                "")
            Catch ex As Exception
                ' A bare Throw keeps the original stack trace; the Finally block still disconnects
                ' before the exception leaves this routine.
                Throw
            Finally
                clsDb.DisConnect(True)
            End Try
            '連絡先１
            .Item("strRenraku1") = P_JIDO.Renraku1
            '電話１
            .Item("strTelkin1") = Space(4) & P_JIDO.TelKin1
            '連絡先２
            .Item("strRenraku2") = P_JIDO.Renraku2
            '電話２
            .Item("strTelkin2") = Space(4) & P_JIDO.TelKin2
            '転入_年
            .Item("intTenNNen") = Space(4) & clsUtil.gfncEmptyCnvInt(P_JIDO.intTenNNen)
            '転入_月
            .Item("bytTenNTuki") = Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.bytTenNTuki)
            '転入_日
            .Item("bytTenNHi") = Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.bytTenNHi)
            '転出_年
            .Item("intTenSNen") = Space(4) & clsUtil.gfncEmptyCnvInt(P_JIDO.intTenSNen)
            '転出_月
            .Item("bytTenSTuki") = Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.bytTenSTuki)
            '転出_日
            .Item("bytTenSHi") = Space(2) & clsUtil.gfncEmptyCnvInt(P_JIDO.bytTenSHi)
            'メモ
            .Item("strMemo") = P_JIDO.Memo
            '出力日
            .Item("strSyutsuryoku") = "出力日：" + Now.ToString("yyyy/MM/dd ")
        End With
        'データの追加
        m_dtJidoKihon.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' 履歴データ取得
    ''' </summary>
    ''' <param name="P_L_RIREKI"> 履歴情報 </param>
    ''' <param name="P_JIDO"> 児童 </param>
    ''' <remarks>
    ''' </remarks>
    Public Sub GetRireki(ByRef P_L_RIREKI As LIST_D_RIREKI, ByVal P_JIDO As D_JIDO)
        ' Because the parameter is ByRef, a caller passing Nothing gets a new list back. A caller
        ' passing an existing list has LoadData run on that same instance.
        If P_L_RIREKI Is Nothing Then
            P_L_RIREKI = New LIST_D_RIREKI
        End If

        ' Opens and closes its own connection on every call, so building one basic-information row
        ' costs two connect/disconnect cycles.
        Dim clsDB As New ComLib.DB.clsDB
        'コネクション接続
        clsDB.Connect()
        Try
            ' History is looked up by pupil Id alone; setPrintData then picks years out of the
            ' result with FindData.
            P_L_RIREKI.LoadData(clsDB, P_JIDO.Id)
        Catch ex As Exception
            Throw
        Finally
            'コネクション切断
            clsDB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' 児童一覧データテーブル作成
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Sub CreateJidoList()
        Try
            ' Same pattern as CreateJidoKihon: the table is rebuilt on each call and every column
            ' is typed String. The set is flat, with no history slots and no sibling column.
            m_dtJidoList = New DataTable
            With m_dtJidoList.Columns
                .Add(New DataColumn("intNendo", GetType(String)))
                .Add(New DataColumn("bytNen", GetType(String)))
                .Add(New DataColumn("strKumi", GetType(String)))
                .Add(New DataColumn("intSyuseki", GetType(String)))
                .Add(New DataColumn("strName", GetType(String)))
                .Add(New DataColumn("strFName", GetType(String)))
                .Add(New DataColumn("strSex", GetType(String)))
                .Add(New DataColumn("intSeinen", GetType(String)))
                .Add(New DataColumn("bytSeituki", GetType(String)))
                .Add(New DataColumn("bytSeihi", GetType(String)))
                .Add(New DataColumn("intNyunen", GetType(String)))
                .Add(New DataColumn("intTenNNen", GetType(String)))
                .Add(New DataColumn("bytTenNTuki", GetType(String)))
                .Add(New DataColumn("bytTenNHi", GetType(String)))
                .Add(New DataColumn("intTenSNen", GetType(String)))
                .Add(New DataColumn("bytTenSTuki", GetType(String)))
                .Add(New DataColumn("bytTenSHi", GetType(String)))
                .Add(New DataColumn("lngIdJido", GetType(String)))
                .Add(New DataColumn("strYubin", GetType(String)))
                .Add(New DataColumn("strAdre1", GetType(String)))
                .Add(New DataColumn("strAdre2", GetType(String)))
                .Add(New DataColumn("strChiku", GetType(String)))
                .Add(New DataColumn("strHogo", GetType(String)))
                .Add(New DataColumn("strTel", GetType(String)))
                .Add(New DataColumn("strRenraku1", GetType(String)))
                .Add(New DataColumn("strRenraku2", GetType(String)))
                .Add(New DataColumn("strTelkin1", GetType(String)))
                .Add(New DataColumn("strTelkin2", GetType(String)))
                .Add(New DataColumn("strEmail", GetType(String)))
                .Add(New DataColumn("strMemo", GetType(String)))
                .Add(New DataColumn("strSyutsuryoku", GetType(String)))
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 児童一覧データセット
    ''' </summary>
    ''' <param name="P_L_JIDO"> 児童 </param>
    ''' <remarks>
    ''' </remarks>
    Public Sub SetJidoList(ByVal P_L_JIDO As LIST_D_JIDO)
        'データテーブルクリア
        m_dtJidoList.Clear()
        ' Every pupil in the list becomes one row, in the list's enumeration order; no selection
        ' by ID happens here. An empty list leaves the table cleared.
        For Each o_JIDO As D_JIDO In P_L_JIDO
            setPrintList(o_JIDO)
        Next
    End Sub

    ''' <summary>
    ''' 印刷データセット
    ''' </summary>
    Sub setPrintList(ByVal P_JIDO As D_JIDO)
        ' Built from P_JIDO alone, with no database access. Values are stored without the space
        ' padding used in the basic-information table, and only the ID is zero-padded to eight
        ' digits. Transfer-in and transfer-out dates come from the Tennyu and Tensyutu properties,
        ' not the intTenNNen-style properties used in setPrintData.
        Dim dr As DataRow = m_dtJidoList.NewRow
        With dr
            '年度
            .Item("intNendo") = clsUtil.gfncEmptyCnvInt(P_JIDO.Nendo)
            '学年
            .Item("bytNen") = clsUtil.gfncEmptyCnvInt(P_JIDO.Gakunen)
            '組
            .Item("strKumi") = P_JIDO.Kumi
            '出席番号
            .Item("intSyuseki") = clsUtil.gfncEmptyCnvInt(P_JIDO.Syuseki)
            '児童名
            .Item("strName") = P_JIDO.Name
            '児童名ふりがな
            .Item("strFName") = P_JIDO.FName
            '性別
            .Item("strSex") = P_JIDO.Sex
            '生年
            .Item("intSeinen") = clsUtil.gfncEmptyCnvInt(P_JIDO.SeiNen)
            '生月
            .Item("bytSeituki") = clsUtil.gfncEmptyCnvInt(P_JIDO.SeiTuki)
            '生日
            .Item("bytSeihi") = clsUtil.gfncEmptyCnvInt(P_JIDO.SeiHi)
            '入園年
            .Item("intNyunen") = clsUtil.gfncEmptyCnvInt(P_JIDO.NyugakuNen)
            '転入_年
            .Item("intTenNNen") = clsUtil.gfncEmptyCnvInt(P_JIDO.TennyuNen)
            '転入_月
            .Item("bytTenNTuki") = clsUtil.gfncEmptyCnvInt(P_JIDO.TennyuTuki)
            '転入_日
            .Item("bytTenNHi") = clsUtil.gfncEmptyCnvInt(P_JIDO.TennyuHi)
            '転出_年
            .Item("intTenSNen") = clsUtil.gfncEmptyCnvInt(P_JIDO.TensyutuNen)
            '転出_月
            .Item("bytTenSTuki") = clsUtil.gfncEmptyCnvInt(P_JIDO.TensyutuTuki)
            '転出_日
            .Item("bytTenSHi") = clsUtil.gfncEmptyCnvInt(P_JIDO.TensyutuHi)
            'ID
            .Item("lngIdJido") = clsUtil.gfncEmptyCnvInt(P_JIDO.Id).ToString.PadLeft(8, "0"c)
            '郵便番号
            .Item("strYubin") = P_JIDO.PostNumber
            '住所（市区町村）
            .Item("strAdre1") = P_JIDO.Address1
            '住所（番地）
            .Item("strAdre2") = P_JIDO.Address2
            '地区
            .Item("strChiku") = P_JIDO.Chiku
            '保護者
            .Item("strHogo") = P_JIDO.Hogosya
            '電話番号
            .Item("strTel") = P_JIDO.Tel
            '連絡事先１
            .Item("strRenraku1") = P_JIDO.Renraku1
            '連絡事先２
            .Item("strRenraku2") = P_JIDO.Renraku2
            '電話１
            .Item("strTelkin1") = P_JIDO.TelKin1
            '電話２
            .Item("strTelkin2") = P_JIDO.TelKin2
            'Eメール
            .Item("strEmail") = P_JIDO.EMail
            'メモ
            .Item("strMemo") = P_JIDO.Memo
            '出力日
            .Item("strSyutsuryoku") = "出力日：" + Now.ToString("yyyy/MM/dd ")
        End With
        'データの追加
        m_dtJidoList.Rows.Add(dr)
    End Sub
End Module
