' Holds a typed list of D_JIDO records read from the D_JIDO table joined to D_SIDO, plus shared
' helpers that query the same tables. LoadData clears the list and calls SelectData to build SQL,
' either filtered by year, grade and class or limited to graduates, then maps each returned row
' onto a new D_JIDO. After loading, RemoveTensyutuJido and RemoveSotugyoJido drop records from
' this list and, when one is passed, from a LIST_D_SIDO by the same Id. CheckSyusekiNo validates
' class and attendance numbers, and Update hands each record its own save. Option Strict Off lets
' the Object column values below be assigned to typed properties with conversion at run time.
Option Strict Off
Option Explicit On

Imports ComLib.DB
Imports ComShare
Imports System.Text

Public Class LIST_D_JIDO
    Inherits LIST_BASE

    ''' <summary>
    ''' intIndex has no declared type, so it is Object here; CType raises InvalidCastException if
    ''' the stored element is not a D_JIDO.
    ''' </summary>
    Default Public Overloads Property Item(ByVal intIndex) As D_JIDO
        Get
            Return CType(MyBase.Item(intIndex), D_JIDO)
        End Get
        Set(Value As D_JIDO)
            MyBase.Item(intIndex) = Value
        End Set
    End Property

    '**************************************************************
    '概要：児童数を取得する
    '**************************************************************
    Public Shared Function GetNinzu(ByVal DB As clsDB, ByVal intNendo As Integer,
                                    ByVal intGakunen As Integer, ByVal strKumi As String) As Integer

        ' Counts D_SIDO rows for one year, grade and class; D_JIDO is not read here.
        Dim SQL As New StringBuilder
        With SQL
            .AppendLine(" SELECT")
            .AppendLine("   COUNT(lngIdJido)")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString())
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & intGakunen.ToString())
            .AppendLine(" AND")
            ' Single quotes are doubled so the class text stays inside one SQL literal, e.g. A'B
            ' becomes 'A''B'.
            .AppendLine("   strKumi = '" & Replace(strKumi, "'", "''") & "'")
        End With

        Using DT As DataTable = DB.Fill(SQL.ToString())
            ' COUNT yields one row, but an absent row or an empty value still gives 0 instead of a
            ' CInt failure on "".
            If DT.Rows.Count = 0 OrElse String.IsNullOrEmpty(DT.Rows(0).Item(0).ToString()) Then Return 0
            Return CInt(DT.Rows(0).Item(0).ToString())
        End Using
    End Function

    '**************************************************************
    '概要：データを読み込む
    '**************************************************************
    Public Sub LoadData(ByVal DB As clsDB, ByVal intNendo As Integer,
                        ByVal intGakunen As Integer, ByVal strKumi As String, Optional ByVal blnSotugyo As Boolean = False)

        ' Clearing first makes each call replace the contents instead of appending to a previous
        ' load.
        Clear()

        Dim C_JIDO As D_JIDO

        Using DT As DataTable = SelectData(DB, intNendo, intGakunen, strKumi, blnSotugyo)
            For Each DR As DataRow In DT.Rows
                C_JIDO = New D_JIDO
                ' Columns converted with CInt need a numeric value; a DBNull raises
                ' InvalidCastException and ends the load part way, leaving the rows added so far
                ' in the list.
                C_JIDO.Nendo = CInt(DR.Item("intNendo").ToString)
                C_JIDO.Gakunen = CInt(DR.Item("bytNen").ToString)
                C_JIDO.Kumi = DR.Item("strKumi").ToString
                C_JIDO.Id = CInt(DR.Item("lngIdJido").ToString)
                C_JIDO.Name = DR.Item("strName").ToString
                C_JIDO.FName = DR.Item("strFname").ToString
                C_JIDO.Sex = DR.Item("strSex").ToString
                C_JIDO.SeiNen = CInt(DR.Item("intSeinen").ToString)
                C_JIDO.SeiTuki = CInt(DR.Item("bytSeituki").ToString)
                C_JIDO.SeiHi = CInt(DR.Item("bytSeihi").ToString)
                C_JIDO.NyugakuNen = CInt(DR.Item("intNyunen"))
                C_JIDO.NyugakuTuki = CInt(DR.Item("intNyugakuTuki"))
                C_JIDO.NyugakuHi = CInt(DR.Item("intNyugakuHi"))
                C_JIDO.NyugakuGakunen = CInt(DR.Item("intNyugakuGakunen"))
                C_JIDO.HennyuFlag = CInt(DR.Item("blnNyugaku"))
                ' These Object values go straight to the properties and are converted at run time
                ' under Option Strict Off, unlike the ToString calls used elsewhere in this loop.
                C_JIDO.HennyuRiyu = DR.Item("strHennyuRiyu")
                C_JIDO.PostNumber = DR.Item("strYubin")
                C_JIDO.Address1 = DR.Item("strAdre1")
                C_JIDO.Address2 = DR.Item("strAdre2")
                C_JIDO.Tel = DR.Item("strTel")
                C_JIDO.Hogosya = DR.Item("strHogo")
                C_JIDO.FHogosya = DR.Item("strFHogo")
                C_JIDO.Chiku = DR.Item("strChiku")
                C_JIDO.Renraku1 = DR.Item("strRenraku1")
                C_JIDO.Renraku2 = DR.Item("strRenraku2")
                C_JIDO.TelKin1 = DR.Item("strTelkin1")
                C_JIDO.TelKin2 = DR.Item("strTelkin2")
                C_JIDO.EMail = DR.Item("strEmail")
                C_JIDO.TennyuNen = CInt(DR.Item("intTenNNen"))
                C_JIDO.TennyuTuki = CInt(DR.Item("bytTenNTuki"))
                C_JIDO.TennyuHi = CInt(DR.Item("bytTenNHi"))
                C_JIDO.TennyuFlag = CInt(DR.Item("blnTenNyu"))
                C_JIDO.TennyuGakunen = CInt(DR.Item("bytTenNGakunen"))
                C_JIDO.TennyuGako = DR.Item("strTenNGakko")
                C_JIDO.TennyuAddress = DR.Item("strTenNAdre")
                C_JIDO.TennyuRiyu = DR.Item("strTenNRiyu")
                C_JIDO.TensyutuNen = CInt(DR.Item("intTenSNen"))
                C_JIDO.TensyutuTuki = CInt(DR.Item("bytTenSTuki"))
                C_JIDO.TensyutuHi = CInt(DR.Item("bytTenSHi"))
                C_JIDO.TensyutuFlag = CInt(DR.Item("blnTenSyutsu"))
                C_JIDO.UkeireNen = CInt(DR.Item("intTenSUkeNen"))
                C_JIDO.UkeireTuki = CInt(DR.Item("bytTenSUkeTuki"))
                C_JIDO.UkeireHi = CInt(DR.Item("bytTenSUkeHi"))
                C_JIDO.TensyutuGako = DR.Item("strTenSGakko")
                ' TensyutuGakunen comes from the text column strTenSNen, so that column must hold
                ' digits, e.g. "3" becomes 3.
                C_JIDO.TensyutuGakunen = CInt(DR.Item("strTenSNen"))
                C_JIDO.TensyutuAddress = DR.Item("strTenSAdre")
                C_JIDO.TensyutuRiyu = DR.Item("strTenSRiyu")
                C_JIDO.Memo = DR.Item("strMemo")
                C_JIDO.SotuNen = CInt(DR.Item("intTenSotuNen"))
                C_JIDO.SotuTuki = CInt(DR.Item("bytTenSotuTuki"))
                C_JIDO.SotuHi = CInt(DR.Item("bytTenSotuHi"))
                C_JIDO.SingakuGako = DR.Item("strSingaku")
                C_JIDO.SingakuAddress = DR.Item("strSingakuAdrs")
                C_JIDO.Foreigner = CInt(DR.Item("blnForeigner"))
                C_JIDO.HogosyaAddress1 = DR.Item("strHogoAdre1")
                C_JIDO.HogosyaAddress2 = DR.Item("strHogoAdre2")
                C_JIDO.FromNen = CInt(DR.Item("intZenFromNen"))
                C_JIDO.FromTuki = CInt(DR.Item("bytZenFromTuki"))
                C_JIDO.ToNen = CInt(DR.Item("intZenToNen"))
                C_JIDO.ToTuki = CInt(DR.Item("bytZenToTuki"))
                C_JIDO.ZaiName = DR.Item("strZenName")
                C_JIDO.NyuJyotai = DR.Item("strNyuJyotai").ToString
                C_JIDO.Yobi1 = (DR.Item("strYobi1"))
                C_JIDO.Yobi2 = (DR.Item("strYobi2"))
                C_JIDO.Yobi3 = (DR.Item("strYobi3"))
                C_JIDO.Syuseki = CInt(DR.Item("intSyuseki").ToString)
                ' Records are appended in the ORDER BY sequence of SelectData.
                Me.Add(C_JIDO)
            Next
        End Using
    End Sub

    '**************************************************************
    '概要：生徒情報を取得する
    '**************************************************************
    Private Function SelectData(ByVal DB As clsDB, ByVal intNendo As Integer,
                                ByVal intGakunen As Integer, ByVal strKumi As String,
                                ByVal blnSotugyo As Boolean) As DataTable

        ' The joined D_SIDO row supplies year, grade, class and attendance number, so a child with
        ' several D_SIDO rows appears once per matching row.
        Dim SQL As New StringBuilder

        With SQL
            .AppendLine(" SELECT")
            .AppendLine("   A.lngIdJido")
            .AppendLine("  ,A.strName")
            .AppendLine("  ,A.strFname")
            .AppendLine("  ,A.strSex")
            .AppendLine("  ,A.intSeinen")
            .AppendLine("  ,A.bytSeituki")
            .AppendLine("  ,A.bytSeihi")

            .AppendLine("  ,A.intNyunen")
            .AppendLine("  ,A.intNyugakuTuki")
            .AppendLine("  ,A.intNyugakuHi")
            .AppendLine("  ,A.intNyugakuGakunen")
            .AppendLine("  ,A.blnNyugaku")
            .AppendLine("  ,A.strHennyuRiyu")

            .AppendLine("  ,A.strYubin")
            .AppendLine("  ,A.strAdre1")
            .AppendLine("  ,A.strAdre2")
            .AppendLine("  ,A.strTel")
            .AppendLine("  ,A.strHogo")
            .AppendLine("  ,A.strFHogo")
            .AppendLine("  ,A.strChiku")
            .AppendLine("  ,A.strRenraku1")
            .AppendLine("  ,A.strRenraku2")
            .AppendLine("  ,A.strTelkin1")
            .AppendLine("  ,A.strTelkin2")
            .AppendLine("  ,A.strEmail")

            .AppendLine("  ,A.intTenNNen")
            .AppendLine("  ,A.bytTenNTuki")
            .AppendLine("  ,A.bytTenNHi")
            .AppendLine("  ,A.blnTenNyu")
            .AppendLine("  ,A.bytTenNGakunen")
            .AppendLine("  ,A.strTenNGakko")
            .AppendLine("  ,A.strTenNAdre")
            .AppendLine("  ,A.strTenNRiyu")

            .AppendLine("  ,A.intTenSNen")
            .AppendLine("  ,A.bytTenSTuki")
            .AppendLine("  ,A.bytTenSHi")
            .AppendLine("  ,A.blnTenSyutsu")
            .AppendLine("  ,A.intTenSUkeNen")
            .AppendLine("  ,A.bytTenSUkeTuki")
            .AppendLine("  ,A.bytTenSUkeHi")
            .AppendLine("  ,A.strTenSGakko")
            .AppendLine("  ,A.strTenSNen")
            .AppendLine("  ,A.strTenSAdre")
            .AppendLine("  ,A.strTenSRiyu")

            .AppendLine("  ,A.strMemo")

            .AppendLine("  ,A.intTenSotuNen")
            .AppendLine("  ,A.bytTenSotuTuki")
            .AppendLine("  ,A.bytTenSotuHi")
            .AppendLine("  ,A.strSingaku")
            .AppendLine("  ,A.strSingakuAdrs")

            .AppendLine("  ,A.blnForeigner")
            .AppendLine("  ,A.strHogoAdre1")
            .AppendLine("  ,A.strHogoAdre2")

            .AppendLine("  ,A.intZenFromNen")
            .AppendLine("  ,A.bytZenFromTuki")
            .AppendLine("  ,A.intZenToNen")
            .AppendLine("  ,A.bytZenToTuki")
            .AppendLine("  ,A.strZenName")
            .AppendLine("  ,A.strNyuJyotai")
            .AppendLine("  ,A.strYobi1")
            .AppendLine("  ,A.strYobi2")
            .AppendLine("  ,A.strYobi3")
            .AppendLine("  ,B.intNendo")
            .AppendLine("  ,B.bytNen")
            .AppendLine("  ,B.strKumi")
            .AppendLine("  ,B.intSyuseki")
            .AppendLine(" FROM")
            .AppendLine("   D_JIDO A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   D_SIDO B")
            .AppendLine(" ON")
            .AppendLine("   A.lngIdJido = B.lngIdJido")

            ' Filters are added to the ON clause with AND; for an INNER JOIN this drops unmatched
            ' pairs just as a WHERE clause would.
            If Not blnSotugyo Then
                '卒業生以外
                If intNendo <> -1 Then
                    .AppendLine(" AND")
                    .AppendLine("   B.intNendo = " & intNendo.ToString())
                End If

                If intGakunen > 0 Then
                    .AppendLine(" AND")
                    .AppendLine("   B.bytNen = " & intGakunen.ToString())
                End If

                If strKumi <> vbTab Then
                    .AppendLine(" AND")
                    .AppendLine("   B.strKumi = '" & strKumi.Replace("'", "''") & "'")
                End If
            Else
                '卒業生のみ
                .AppendLine(" AND")
                .AppendLine("   B.intNendo < " & intNendo.ToString())
                .AppendLine(" AND")
                .AppendLine("   B.bytNen = 6")
            End If

            ' Sorting by grade, class and attendance number, then strFname, fixes the order
            ' LoadData adds records in.
            .AppendLine(" ORDER BY")
            .AppendLine("   B.bytNen")
            .AppendLine("  ,B.strKumi")
            .AppendLine("  ,B.intSyuseki")
            .AppendLine("  ,A.strFname")
        End With

        Dim DT As DataTable = Nothing

        ' The exception is rethrown unchanged, so a query failure reaches the LoadData caller and
        ' DT is only returned on success.
        Try
            DT = DB.Fill(SQL.ToString())
        Catch ex As Exception
            Throw
        End Try
        Return DT
    End Function

    '**************************************************************
    '概要：兄弟を情報を取得する
    '**************************************************************
    Public Shared Sub FindBrother(ByVal DB As clsDB, ByVal DAT As D_JIDO, ByVal intNendo As Integer)

        ' Other children are matched on exact equality of strTel, limited to D_SIDO rows of
        ' intNendo; the Id condition keeps DAT itself out of the result.
        Dim SQL As New StringBuilder

        With SQL
            .AppendLine(" SELECT")
            .AppendLine("   A.lngIdJido")
            .AppendLine("  ,A.strName")
            .AppendLine(" FROM")
            .AppendLine("   D_JIDO A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   D_SIDO B")
            .AppendLine(" ON")
            .AppendLine("   A.lngIdJido = B.lngIdJido")
            .AppendLine(" AND")
            .AppendLine("   B.intNendo = " & intNendo.ToString())
            .AppendLine(" WHERE")
            .AppendLine("   A.strTel = '" & DAT.Tel.Replace("'", "''") & "'")
            .AppendLine(" AND")
            .AppendLine("   A.lngIdJido <> " & DAT.Id.ToString())
            .AppendLine(" ORDER BY")
            .AppendLine("   B.bytNen")
        End With

        ' intSeq picks which Brother slot the next matched row fills, starting at 1.
        Dim intSeq As Integer = 1

        Using DT As DataTable = DB.Fill(SQL.ToString())
            For Each DR As DataRow In DT.Rows
                Dim strName As String = DR.Item("strName").ToString
                ' Only the part after the first full-width space is kept, or failing that after
                ' the first half-width space, e.g. "AAA BBB" becomes "BBB"; a name with neither
                ' space is kept whole.
                Dim intNo As Integer = strName.IndexOf("　")
                Dim intNo1 As Integer = strName.IndexOf(" ")

                If intNo <> -1 Then
                    strName = strName.Substring(intNo + 1).Trim
                ElseIf intNo1 <> -1 Then
                    strName = strName.Substring(intNo1 + 1).Trim
                End If

                ' Only the first five rows by grade fill Brother1 to Brother5; further rows are
                ' ignored, and with fewer than five matches the unfilled slots keep whatever value
                ' they already had.
                Select Case intSeq
                    Case 1
                        DAT.Brother1 = strName
                    Case 2
                        DAT.Brother2 = strName
                    Case 3
                        DAT.Brother3 = strName
                    Case 4
                        DAT.Brother4 = strName
                    Case 5
                        DAT.Brother5 = strName
                End Select
                intSeq += 1
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Creates an empty D_JIDO, appends it, and returns it for the caller to fill.
    ''' </summary>
    Public Overrides Function AddNew() As Object
        Dim DAT As New D_JIDO
        Me.Add(DAT)
        Return DAT
    End Function

    '**************************************************************
    '概要：更新処理
    '**************************************************************
    Public Sub Update(ByVal DB As clsDB, ByVal blnUseModifiedFlag As Boolean)
        ' Each record saves itself; blnUseModifiedFlag is passed through unchanged to every
        ' D_JIDO.Update call.
        Dim C_JIDO As D_JIDO
        For Each C_JIDO In Me
            C_JIDO.Update(DB, blnUseModifiedFlag)
        Next
    End Sub

    ''' <summary>
    ''' Linear search returning the first record whose Id equals intId, compared late bound because
    ''' intId is untyped; Nothing when none matches.
    ''' </summary>
    Public Function FindData(ByVal intId) As D_JIDO
        Dim DAT As D_JIDO
        For Each DAT In Me
            If DAT.Id = intId Then
                Return DAT
            End If
        Next
        Return Nothing
    End Function

    '**************************************************************
    '概要：転出児童を除外する
    '**************************************************************
    Public Sub RemoveTensyutuJido(ByVal L_D_SIDO As LIST_D_SIDO)
        Dim DAT As D_JIDO

        ' Walking from the end means RemoveAt only shifts entries already visited, so no record is
        ' skipped.
        For intCount As Integer = Me.Count - 1 To 0 Step -1
            DAT = CType(Me(intCount), D_JIDO)
            ' TensyutuFlag = 1 selects a record for removal; its D_SIDO entries are removed by Id
            ' only when a list is supplied.
            If DAT.TensyutuFlag = 1 Then
                If L_D_SIDO Is Nothing = False Then
                    L_D_SIDO.RemoveData(DAT.Id)
                End If
                Me.RemoveAt(intCount)
            End If
        Next
    End Sub

    '**************************************************************
    '概要：卒業児童を除外する
    '**************************************************************
    Public Sub RemoveSotugyoJido(ByVal intNendo As Integer, ByVal L_D_SIDO As LIST_D_SIDO)
        Dim DAT As D_JIDO
        For intCount As Integer = Me.Count - 1 To 0 Step -1
            DAT = CType(Me(intCount), D_JIDO)
            ' A record is kept if its year is the given year or later, or its grade is not
            ' G_MaxGakunen; only earlier-year records at that grade are removed.
            If DAT.Nendo >= intNendo OrElse DAT.Gakunen <> ComShare.GL.clsGlobal.G_MaxGakunen Then
                Continue For
            End If
            If L_D_SIDO Is Nothing = False Then
                L_D_SIDO.RemoveData(DAT.Id)
            End If
            Me.RemoveAt(intCount)
        Next
    End Sub

    '**************************************************************
    '概要：出席番号のチェックを行う
    '**************************************************************
    Public Function CheckSyusekiNo() As LIST_D_JIDO

        ' Collects the failing records; an empty result means every record passed, and the first
        ' failed rule sets ErrorMessage on the record itself.
        Dim L_ERROR As New LIST_D_JIDO

        For intCount As Integer = 0 To Me.Count - 1

            ' An empty class or an attendance number of -1 counts as not entered, and the later
            ' checks are skipped for that record.
            If String.IsNullOrEmpty(Me(intCount).Kumi) OrElse Me(intCount).Syuseki = -1 Then
                Me(intCount).ErrorMessage = "組・出席番号が未入力です。"
                L_ERROR.Add(Me(intCount))
                Continue For
            End If

            ' 45 is the upper limit; no other lower limit is checked here.
            If Me(intCount).Syuseki > 45 Then
                Me(intCount).ErrorMessage = "出席番号は45以下でなければなりません。"
                L_ERROR.Add(Me(intCount))
                Continue For
            End If

            '入力済データとの重複チェックを行う

            For intCount1 As Integer = 0 To intCount - 1
                If Me(intCount).Syuseki = Me(intCount1).Syuseki AndAlso
                   Me(intCount).Gakunen = Me(intCount1).Gakunen AndAlso
                   Me(intCount).Kumi = Me(intCount1).Kumi Then
                    Me(intCount).ErrorMessage = "出席番号が他の児童と重複しています。"
                    L_ERROR.Add(Me(intCount))
                    ' Stopping at the first match adds a record to L_ERROR at most once even when
                    ' it repeats several earlier numbers.
                    Exit For
                End If
            Next
        Next

        Return L_ERROR
    End Function
End Class
