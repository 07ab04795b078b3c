''' <summary>
''' Holds one user account row of D_PASSWORD and reads grade and class lists from D_PASSWORD2 for a
''' given year. Update chooses between insert, update and delete from Id and DelFlag, and calls
''' GetMaxId on insert to number the new row. GetGakunenKumi filters on the instance's Id, so Id
''' must be loaded before it is called; GetGakunen and GetKumi are shared and need only the year,
''' plus the grade for GetKumi. Each query is built by joining integer values into SQL text, run
''' through DB.Fill, and its rows are copied in ORDER BY order.
''' </summary>
Public Class D_PASSWORD

    ''' <summary>
    ''' Id -1 sends Update down the insert path, where it is replaced by GetMaxId + 1.
    ''' </summary>
    Public Property Id As Integer = -1
    Public Property UserName As String = String.Empty
    Public Property Password As String = String.Empty
    Public Property LoginDate As String = String.Empty
    ''' <summary>
    ''' Update writes this value to the blnZaiseki column.
    ''' </summary>
    Public Property Zaiseki As Integer = 0
    ''' <summary>
    ''' Update writes this value to the blnChkUser column.
    ''' </summary>
    Public Property JidoFlag As Integer = 0
    Public Property SyoshikiMei As String = String.Empty
    Public Property Yobi1 As String = String.Empty
    Public Property Yobi2 As String = String.Empty
    Public Property Yobi3 As String = String.Empty
    Public Property UserKubun As Integer = 0
    ''' <summary>
    ''' DBUserKubun is the value Update stores in bytUserkbn and the value UserKubunString turns
    ''' into text.
    ''' </summary>
    Public Property DBUserKubun As Integer = 0
    ''' <summary>
    ''' DelFlag 1 makes Update delete an existing row instead of updating it; any other value,
    ''' including the -1 default, updates it.
    ''' </summary>
    Public Property DelFlag As Integer = -1

    '-----------------------------------------------------------------
    '　機能：学年の取得
    '　引数：DB        - クラスDB
    '　　　：intNendo  - 年度
    '　備考：
    '-----------------------------------------------------------------
    Public Shared Function GetGakunen(ByVal DB As ComLib.DB.clsDB _
                                    , ByVal intNendo As Integer) As List(Of Integer)

        ' Returns the distinct grades for the year in ascending order; a year with no rows gives
        ' an empty list.
        Dim lstGakunen As New List(Of Integer)
        Dim SQL As New Text.StringBuilder

        With SQL
            .AppendLine(" SELECT DISTINCT bytNen")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   bytNen")
        End With

        Using dtPassword2 As DataTable = DB.Fill(SQL.ToString)

            For Each dr As DataRow In dtPassword2.Rows
                ' The value goes through its string form, so a stored 2 becomes "2" and then 2.
                lstGakunen.Add(CInt(dr("bytNen").ToString))
            Next

        End Using

        Return lstGakunen

    End Function

    '-----------------------------------------------------------------
    '　機能：組の取得
    '　引数：DB        - クラスDB
    '　　　：intNendo  - 年度
    '　　　：intGakunen- 学年
    '　備考：
    '-----------------------------------------------------------------
    Public Shared Function GetKumi(ByVal DB As ComLib.DB.clsDB _
                                    , ByVal intNendo As Integer _
                                    , ByVal intGakunen As Integer) As List(Of String)

        ' Returns the distinct classes of one grade in one year, sorted by class; no match gives
        ' an empty list.
        Dim lstKumi As New List(Of String)
        Dim SQL As New Text.StringBuilder

        With SQL
            .AppendLine(" SELECT DISTINCT strKumi")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & intGakunen.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   strKumi")
        End With

        Using dtPassword2 As DataTable = DB.Fill(SQL.ToString)

            For Each dr As DataRow In dtPassword2.Rows
                ' A DBNull strKumi turns into an empty string through ToString.
                lstKumi.Add(dr("strKumi").ToString)
            Next

        End Using

        Return lstKumi

    End Function

    '-----------------------------------------------------------------
    '　機能：学年組の取得
    '　引数：DB        - クラスDB
    '　　　：intNendo  - 年度
    '　備考：
    '-----------------------------------------------------------------
    Public Function GetGakunenKumi(ByVal DB As ComLib.DB.clsDB _
                                    , ByVal intNendo As Integer) As List(Of D_NEN_KUMI)

        ' The result depends on Me.Id as well as the year, so only the pairs recorded for this
        ' user's Id are returned.
        Dim lstNen_Kumi As New List(Of D_NEN_KUMI)
        Dim SQL As New Text.StringBuilder
        Dim clsNen_Kumi As D_NEN_KUMI

        With SQL
            ' DISTINCT applies to the pair, so sorting by grade and then class gives a list like
            ' (1,"A"), (1,"B"), (2,"A").
            .AppendLine(" SELECT DISTINCT bytNen, strKumi")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   IntId = " & Me.Id.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   bytNen")
            .AppendLine("  ,strKumi")
        End With

        Using dtPassword2 As DataTable = DB.Fill(SQL.ToString)

            For Each dr As DataRow In dtPassword2.Rows

                ' A new object for each row keeps the list entries from sharing one instance.
                clsNen_Kumi = New D_NEN_KUMI
                clsNen_Kumi.Gakunen = CInt(dr("bytNen").ToString)
                clsNen_Kumi.Kumi = dr("strKumi").ToString

                lstNen_Kumi.Add(clsNen_Kumi)

            Next

        End Using

        Return lstNen_Kumi

    End Function

    '-----------------------------------------------------------------
    '　機能：ユーザー区分の文字列を返す
    '　引数：
    '　備考：
    '-----------------------------------------------------------------
    Public Function UserKubunString() As String

        Dim userKbn As String = String.Empty

        ' 1, 2 and 3 map to their labels, with 3 combining the first two; any other value,
        ' including the default 0, returns an empty string.
        Select Case Me.DBUserKubun
            Case 1
                userKbn = "管理者"
            Case 2
                userKbn = "クラス担任"
            Case 3
                userKbn = "クラス担任＋管理者"
        End Select

        Return userKbn

    End Function

    '-----------------------------------------------------------------
    '　機能：DBへの更新処理
    '　引数：DB        - クラスDB
    '　　　：intNendo  - 年度
    '　備考：Idが-1なら新規登録,それ以外なら更新
    '-----------------------------------------------------------------
    Public Sub Update(ByVal DB As ComLib.DB.clsDB _
                    , ByVal intNendo As Integer)

        ' Id -1 inserts whether or not DelFlag is set. The new Id is the current maximum plus one,
        ' so a maximum of 41 gives 42. It stays on the object, so a later call takes the update
        ' path.
        If Me.Id = -1 Then

            'Idは採番
            Me.Id = Me.GetMaxId(DB) + 1

            ' Each Add pairs a D_PASSWORD column name with a property value, and InsertSql turns
            ' the pairs into the INSERT statement that Execute runs.
            Dim ss As New SqlSupporter()

            ss.Add("IntId", Me.Id)
            ss.Add("strUser", Me.UserName)
            ss.Add("strPassWord", Me.Password)
            ss.Add("bytUserkbn", Me.DBUserKubun)
            ss.Add("dtLogin", Me.LoginDate)
            ss.Add("blnZaiseki", Me.Zaiseki)
            ss.Add("blnChkUser", Me.JidoFlag)
            ss.Add("strSyoshikiMei", Me.SyoshikiMei)
            ss.Add("strYobi1", Me.Yobi1)
            ss.Add("strYobi2", Me.Yobi2)
            ss.Add("strYobi3", Me.Yobi3)

            DB.Execute(ss.InsertSql("D_PASSWORD"))

        Else

            ' Existing rows are updated unless DelFlag is exactly 1.
            If Me.DelFlag <> 1 Then

                Dim ss As New SqlSupporter()

                ' These are the same columns as the insert without IntId, which becomes the WHERE
                ' key of the UPDATE.
                ss.Add("strUser", Me.UserName)
                ss.Add("strPassWord", Me.Password)
                ss.Add("bytUserkbn", Me.DBUserKubun)
                ss.Add("dtLogin", Me.LoginDate)
                ss.Add("blnZaiseki", Me.Zaiseki)
                ss.Add("blnChkUser", Me.JidoFlag)
                ss.Add("strSyoshikiMei", Me.SyoshikiMei)
                ss.Add("strYobi1", Me.Yobi1)
                ss.Add("strYobi2", Me.Yobi2)
                ss.Add("strYobi3", Me.Yobi3)

                DB.Execute(ss.UpdateSql("D_PASSWORD", _
                                     "IntId", Me.Id))

            Else

                Dim ss As New SqlSupporter()

                ' The D_PASSWORD row is removed by IntId alone, while D_PASSWORD2 rows are removed
                ' only for this Id in the given year, so that user's rows in other years remain;
                ' intNendo is used only here.
                DB.Execute(ss.DeleteSql("D_PASSWORD", _
                                     "IntId", Me.Id))

                DB.Execute(ss.DeleteSql("D_PASSWORD2", _
                                     "IntId", Me.Id, "intNendo", intNendo))

            End If

        End If

    End Sub

    '-----------------------------------------------------------------
    '　機能：最大Idの取得
    '　引数：DB        - クラスDB
    '　　　：
    '　備考：
    '-----------------------------------------------------------------
    Public Shared Function GetMaxId(ByVal DB As ComLib.DB.clsDB) As Integer

        Dim SQL As New Text.StringBuilder
        ' Stays 0 when the table is empty, so the first inserted user gets Id 1.
        Dim intMaxId As Integer = 0

        With SQL
            .AppendLine("SELECT MAX(IntId) AS MaxId FROM D_PASSWORD")
        End With

        Using dt As DataTable = DB.Fill(SQL.ToString)

            If dt.Rows.Count > 0 Then

                ' MAX over no rows returns NULL, whose string form is empty; this check leaves
                ' intMaxId at 0 in that case instead of calling CInt on "".
                If String.IsNullOrEmpty(dt.Rows(0).Item("MaxId").ToString) = False Then
                    intMaxId = CInt(dt.Rows(0).Item("MaxId").ToString)
                End If

            End If

        End Using

        Return intMaxId

    End Function


End Class
