' Loads children whose class has ClassKbn 0 from the database into this list as JD_BASE items, and
' derives a distinct year/class list from them. LoadData(DB) fills every field from a four-table
' join ordered by year, class and roster number. LoadData(DB, classId) fills only id, name and
' MeiboNo for one class and then re-sorts the list in memory. Each LoadData uses its matching
' SelectData overload, and both append without clearing the list, so repeated calls accumulate
' items. GetNenKumi reads whatever has been loaded, so it should follow a LoadData call.
Imports System.Text
Imports ComLib.DB

''' <summary>
''' 次年度児童リスト
''' </summary>
Public Class LIST_JD_BASE
    Inherits LIST_BASE

    ''' <summary>
    ''' データ読み込み
    ''' </summary>
    ''' <param name="DB">データベースアクセスクラス</param>
    Public Sub LoadData(ByVal DB As clsDB)

        ' Rows arrive in Nen, Kumi, MeiboNo, SyusekiNo order and items are added in that order,
        ' which is the order GetNenKumi later reports classes in.
        Using P_DT As DataTable = SelectData(DB)

            Dim L_DATA As JD_BASE
            For Each DR As DataRow In P_DT.Rows
                L_DATA = New JD_BASE
                L_DATA.Nen = DR("Nen").ToString
                L_DATA.Kumi = DR("Kumi").ToString

                L_DATA.Name = DR("Name").ToString
                L_DATA.FName = DR("FName").ToString
                L_DATA.Sex = DR("Sex").ToString
                ' Birth year, month and day go through ConvertInteger, so an empty column becomes
                ' -1 instead of throwing; a non-numeric value still makes CInt throw.
                L_DATA.Seinen = ConvertInteger(DR("Seinen").ToString)
                L_DATA.Seituki = ConvertInteger(DR("Seituki").ToString)
                L_DATA.Seihi = ConvertInteger(DR("Seihi").ToString)

                ' The transfer flag and transfer date follow the same rule, so -1 marks any
                ' missing part of them.
                L_DATA.TenFlg = ConvertInteger(DR("TenFlg").ToString)
                L_DATA.Tennen = ConvertInteger(DR("Tennen").ToString)
                L_DATA.Tentuki = ConvertInteger(DR("Tentuki").ToString)
                L_DATA.Tenhi = ConvertInteger(DR("Tenhi").ToString)

                L_DATA.Hogo = DR("Hogo").ToString
                L_DATA.Kankei = DR("Kankei").ToString
                L_DATA.Yubin = DR("Yubin").ToString
                L_DATA.Adre = DR("Adre").ToString
                L_DATA.Tel = DR("Tel").ToString
                L_DATA.Fax = DR("Fax").ToString
                L_DATA.Telkin1 = DR("Telkin1").ToString
                L_DATA.Telkin2 = DR("Telkin2").ToString
                L_DATA.Renraku = DR("Renraku").ToString
                L_DATA.Family1 = DR("Family1").ToString
                L_DATA.FKankei1 = DR("FKankei1").ToString
                L_DATA.Family2 = DR("Family2").ToString
                L_DATA.FKankei2 = DR("FKankei2").ToString
                L_DATA.Family3 = DR("Family3").ToString
                L_DATA.FKankei3 = DR("FKankei3").ToString
                L_DATA.Family4 = DR("Family4").ToString
                L_DATA.FKankei4 = DR("FKankei4").ToString
                L_DATA.Family5 = DR("Family5").ToString
                L_DATA.FKankei5 = DR("FKankei5").ToString
                L_DATA.FMemo = DR("FMemo").ToString

                ' NiniHanei comes from the class teacher's M_SENSEI row; any value other than 1
                ' keeps the stored MeiboNo, e.g. MeiboNo 3 and SyusekiNo 7 give 7 when NiniHanei
                ' is 1 and 3 when it is 0.
                If CInt(DR("NiniHanei").ToString) = 1 Then
                    '次年度担任反映済みの場合は、出席番号を名簿順として採用

                    L_DATA.MeiboNo = DR("SyusekiNo").ToString
                Else
                    L_DATA.MeiboNo = DR("MeiboNo").ToString
                End If
                Me.Add(L_DATA)
            Next

        End Using
    End Sub

    ''' <summary>
    ''' 文字型を整数に変換
    ''' </summary>
    ''' <param name="strValue">変換元</param>
    ''' <returns>変換結果</returns>
    Private Function ConvertInteger(ByVal strValue As String) As Integer
        ' Null or empty text maps to -1, and a database null reaches here as an empty string
        ' through DBNull's ToString; e.g. "" gives -1 and "2015" gives 2015, while text CInt
        ' cannot parse raises InvalidCastException.
        If String.IsNullOrEmpty(strValue) Then
            Return -1
        End If
        Return CInt(strValue)
    End Function

    ''' <summary>
    ''' 次年度児童データ取得
    ''' </summary>
    ''' <param name="DB">データベースアクセスクラス</param>
    ''' <returns>実行結果</returns>
    Private Function SelectData(ByVal DB As clsDB) As DataTable

        ' The inner joins keep only children assigned in D_JIDO_CLASS to a class in M_CLASS with
        ' ClassKbn 0, whose teacher exists in M_SENSEI, and who exist in D_JIDO; a child missing
        ' any of these is not returned. There is no WHERE clause, so every such class is read.
        Dim SQL As New StringBuilder
        With SQL
            .AppendLine(" SELECT")
            .AppendLine("      B.Nen")
            .AppendLine("     ,B.Kumi")
            .AppendLine("     ,A.MeiboNo")
            .AppendLine("     ,A.SyusekiNo")
            .AppendLine("     ,C.NiniHanei")
            .AppendLine("     ,D.Name ")
            .AppendLine("     ,D.FName ")
            .AppendLine("     ,D.Sex ")
            .AppendLine("     ,D.Seinen ")
            .AppendLine("     ,D.Seituki ")
            .AppendLine("     ,D.Seihi ")
            .AppendLine("     ,D.TenFlg")
            .AppendLine("     ,D.Tennen ")
            .AppendLine("     ,D.Tentuki ")
            .AppendLine("     ,D.Tenhi ")
            .AppendLine("     ,D.Hogo ")
            .AppendLine("     ,D.Kankei ")
            .AppendLine("     ,D.Yubin ")
            .AppendLine("     ,D.Adre ")
            .AppendLine("     ,D.Tel ")
            .AppendLine("     ,D.Fax ")
            .AppendLine("     ,D.Telkin1 ")
            .AppendLine("     ,D.Telkin2 ")
            .AppendLine("     ,D.Renraku ")
            .AppendLine("     ,D.Family1 ")
            .AppendLine("     ,D.FKankei1 ")
            .AppendLine("     ,D.Family2 ")
            .AppendLine("     ,D.FKankei2 ")
            .AppendLine("     ,D.Family3 ")
            .AppendLine("     ,D.FKankei3 ")
            .AppendLine("     ,D.Family4 ")
            .AppendLine("     ,D.FKankei4 ")
            .AppendLine("     ,D.Family5 ")
            .AppendLine("     ,D.FKankei5 ")
            .AppendLine("     ,D.FMemo ")
            .AppendLine(" FROM")
            .AppendLine("    D_JIDO_CLASS A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   M_CLASS B")
            .AppendLine(" ON")
            .AppendLine("   A.ClassIdJido = B.ClassId")
            .AppendLine(" AND")
            .AppendLine("   B.ClassKbn = 0")
            .AppendLine(" INNER JOIN")
            .AppendLine("   M_SENSEI C")
            .AppendLine(" ON")
            .AppendLine("   B.TeacherId = C.TeacherId")
            .AppendLine(" INNER JOIN")
            .AppendLine("   D_JIDO D")
            .AppendLine(" ON")
            .AppendLine("   A.JidoId = D.JidoId")
            ' Groups rows by year, then class; children sharing a MeiboNo are further ordered by
            ' attendance number.
            .AppendLine(" ORDER BY")
            .AppendLine("   B.Nen")
            .AppendLine("  ,B.Kumi")
            .AppendLine("  ,A.MeiboNo")
            .AppendLine("  ,A.SyusekiNo")
        End With

        ' The catch rethrows the same exception, so Fill errors reach the caller unchanged.
        Try
            Return DB.Fill(SQL.ToString)
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' クラス別生徒データ読込
    ''' </summary>
    ''' <param name="DB">データベースアクセスクラス</param>
    ''' <param name="strClassId">クラスID</param>
    Public Sub LoadData(ByVal DB As clsDB, ByVal strClassId As String)

        ' Only JidoId, Name and MeiboNo are set here; NiniHanei and SyusekiNo are fetched but not
        ' consulted, so MeiboNo is always the stored roster number.
        Using P_DT As DataTable = SelectData(DB, strClassId)

            Dim LDat As JD_BASE
            For Each DR As DataRow In P_DT.Rows
                LDat = New JD_BASE
                LDat.JidoId = DR("JidoId").ToString
                LDat.Name = DR("Name").ToString
                LDat.MeiboNo = DR("MeiboNo").ToString
                Me.Add(LDat)
            Next

        End Using

        Dim J_Jd1 As JD_BASE
        Dim J_Jd2 As JD_BASE

        ' Pairwise exchange sort over the whole list, including items from earlier loads: for each
        ' position I1, any later item whose MeiboNo compares smaller is swapped in. The result is
        ' ascending under the > comparison of MeiboNo's declared type, e.g. 3,1,2 becomes 1,3,2
        ' after I1=0 and 1,2,3 after I1=1.
        For I1 As Integer = 0 To Me.Count - 1
            For I2 As Integer = I1 + 1 To Me.Count - 1
                ' Both items are re-read on every inner step because a swap changes which item
                ' sits at I1.
                J_Jd1 = CType(Me(I1), JD_BASE)
                J_Jd2 = CType(Me(I2), JD_BASE)

                If J_Jd1.MeiboNo > J_Jd2.MeiboNo Then
                    Me(I1) = J_Jd2
                    Me(I2) = J_Jd1
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' 生徒情報取得
    ''' </summary>
    ''' <param name="DB">データベースアクセスクラス</param>
    ''' <param name="strClassId">クラスID</param>
    ''' <returns>実行結果</returns>
    Private Function SelectData(ByVal DB As clsDB, ByVal strClassId As String) As DataTable

        ' Same joins as the full query, narrowed to one assigned class and returning only the
        ' columns this overload needs.
        Dim SQL As New StringBuilder
        With SQL
            .AppendLine(" SELECT")
            .AppendLine("      A.MeiboNo")
            .AppendLine("     ,A.SyusekiNo")
            .AppendLine("     ,C.NiniHanei")
            .AppendLine("     ,D.JidoId")
            .AppendLine("     ,D.Name ")
            .AppendLine(" FROM")
            .AppendLine("    D_JIDO_CLASS A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   M_CLASS B")
            .AppendLine(" ON")
            .AppendLine("   A.ClassIdJido = B.ClassId")
            .AppendLine(" AND")
            .AppendLine("   B.ClassKbn = 0")
            .AppendLine(" INNER JOIN")
            .AppendLine("   M_SENSEI C")
            .AppendLine(" ON")
            .AppendLine("   B.TeacherId = C.TeacherId")
            .AppendLine(" INNER JOIN")
            .AppendLine("   D_JIDO D")
            .AppendLine(" ON")
            .AppendLine("   A.JidoId = D.JidoId")
            .AppendLine(" WHERE")
            ' Single quotes in the class id are doubled so the value stays one SQL string literal,
            ' e.g. A'1 becomes 'A''1'.
            .AppendLine("   A.ClassIdJido = '" & Replace(strClassId, "'", "''") & "'")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.MeiboNo")
            .AppendLine("  ,A.SyusekiNo")
        End With

        Try
            Return DB.Fill(SQL.ToString)
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年組リスト取得
    ''' </summary>
    ''' <returns>年組リスト</returns>
    Public Function GetNenKumi() As List(Of NenKumi)

        ' Each distinct Nen/Kumi pair is added once, in the order first met in the list; after
        ' LoadData(DB) that is year, then class order. Exist stays False on every entry. Each item
        ' is checked against every pair found so far, so cost grows with items times distinct
        ' pairs.
        Dim L_List As New List(Of NenKumi)

        For Each J_Jd As JD_BASE In Me

            Dim L_Exist As Boolean = False
            For Each J_NenKumi As NenKumi In L_List
                If J_Jd.Nen = J_NenKumi.Nen AndAlso J_Jd.Kumi = J_NenKumi.Kumi Then
                    L_Exist = True
                    Exit For
                End If
            Next

            If L_Exist = False Then
                Dim J_Add As New NenKumi
                J_Add.Nen = J_Jd.Nen
                J_Add.Kumi = J_Jd.Kumi
                L_List.Add(J_Add)
            End If

        Next

        Return L_List

    End Function

End Class

''' <summary>
''' 年組
''' </summary>
Public Class NenKumi

    ''' <summary>年</summary>
    Public Property Nen As Integer = 0
    ''' <summary>組</summary>
    Public Property Kumi As String = String.Empty
    ''' <summary>振り分け画面に表示済みかどうか</summary>
    Public Property Exist As Boolean = False

End Class
