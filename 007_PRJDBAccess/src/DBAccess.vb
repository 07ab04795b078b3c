' Reads and writes guidance-record rows (table D_SIDO, joined to D_JIDO for names and the transfer
' flag) and destination rows (table D_SINGAKU) through clsDB. Each list class inherits LIST_BASE.
' Its shared functions build SQL text in a StringBuilder and return years, grades, class names, a
' count or an existence flag straight from the database, without needing a loaded list. LoadData
' clears the list, gets a DataTable from the private SelectData and maps each row onto a new item;
' Update then hands every item to that item's own Update. Filter values are concatenated into the
' SQL text, and single quotes in string values are doubled first.
Imports ComLib.DB
Imports ComShare.GL

#Region "D_SIDO"
''' <summary>
''' Typed list of D_SIDO items; an item exists for each D_SIDO row that SelectData returned, and the
''' same pupil Id may appear once per grade.
''' </summary>
Public Class LIST_D_SIDO ' 指導要録
    Inherits LIST_BASE
    ''' <summary>
    ''' Shadows the base indexer so callers get D_SIDO without casting; the Object index goes
    ''' through CInt, so a non-numeric index throws, and DirectCast throws if the slot holds
    ''' anything other than D_SIDO.
    ''' </summary>
    Default Public Shadows Property Item(ByVal intIndex As Object) As D_SIDO
        Get
            Return DirectCast(MyBase.Item(CInt(intIndex)), D_SIDO)
        End Get
        Set(value As D_SIDO)
            MyBase.Item(CInt(intIndex)) = value
        End Set
    End Property
    ' 指定年度の学年のうち、指導要録が存在する年度のリストを返す
    Public Shared Function FindNendoJidoExist(ByVal DB As clsDB, _
                                              ByVal intNendo As Integer) As List(Of Integer)
        ' Years come back newest first, converted through ToString and CInt.
        Dim strSelect As New System.Text.StringBuilder
        With strSelect
            .AppendLine(" SELECT DISTINCT intNendo")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            ' The comparison is inclusive: with rows for years 5, 7 and 8 and intNendo 7, the
            ' result is 7, 5.
            .AppendLine("   intNendo <= " & intNendo.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   intNendo DESC")
        End With
        Dim lstResult As New List(Of Integer)
        Using dtTmp As DataTable = DB.Fill(strSelect.ToString)
            For Each dr As DataRow In dtTmp.Rows
                lstResult.Add(CInt(dr("intNendo").ToString))
            Next
        End Using
        Return lstResult
    End Function
    ''' <summary>
    ''' Returns, newest first, the years before intNendo that have records in the final grade;
    ''' SelectData's graduate branch uses the same year and grade condition, so the two must be
    ''' changed together.
    ''' </summary>
    Public Shared Function FindNendoSotugyoExist(ByVal DB As clsDB, _
                                                 ByVal intNendo As Integer) As List(Of Integer)
        Dim strSelect As New System.Text.StringBuilder
        With strSelect
            .AppendLine(" SELECT DISTINCT intNendo")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            ' Strictly less than, unlike FindNendoJidoExist, so the given year itself is never
            ' returned.
            .AppendLine("   intNendo < " & intNendo.ToString)
            .AppendLine(" AND")
            ' Only an exact 6 selects grade 6; any other maximum, such as 4, still selects grade
            ' 3.
            If clsGlobal.G_MaxGakunen = 6 Then
                .AppendLine("   bytNen = 6")
            Else
                .AppendLine("   bytNen = 3")
            End If
            .AppendLine(" ORDER BY")
            .AppendLine("   intNendo DESC")
        End With
        Dim lstResult As New List(Of Integer)
        Using dtTmp As DataTable = DB.Fill(strSelect.ToString)
            For Each dr As DataRow In dtTmp.Rows
                lstResult.Add(CInt(dr("intNendo").ToString))
            Next
        End Using
        Return lstResult
    End Function

    '指導要録の指定範囲内の人数を返す
    Public Shared Function GetNinzu(ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Dim strSelect As New System.Text.StringBuilder
        With strSelect
            ' Counts the lngIdJido values of every class in the given year and grade together;
            ' strKumi is not a filter here.
            .AppendLine(" SELECT COUNT(lngIdJido) AS NINZU")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & intGakunen.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   strKumi")
        End With
        Dim intResult As Integer = 0
        Using dtTmp As DataTable = DB.Fill(strSelect.ToString)
            ' Without a row the result stays 0, so a year or grade with no records returns 0
            ' rather than throwing.
            If dtTmp.Rows.Count > 0 Then
                intResult = CInt(dtTmp.Rows(0)("NINZU").ToString)
            End If
        End Using
        Return intResult
    End Function
    ' 指定年度の学年のリストを返す
    Public Shared Function GetGakunen(ByVal DB As clsDB, _
                                      ByVal intNendo As Integer) As List(Of Integer)
        Dim lstResult As New List(Of Integer)
        Dim strSelect As New System.Text.StringBuilder
        With strSelect
            ' Distinct grades for the year in ascending order; an empty list means the year has no
            ' records.
            .AppendLine(" SELECT DISTINCT bytNen")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   bytNen")
        End With
        Using dtTmp As DataTable = DB.Fill(strSelect.ToString)
            For Each dr As DataRow In dtTmp.Rows
                lstResult.Add(CInt(dr("bytNen").ToString))
            Next
        End Using
        Return lstResult
    End Function
    ' 指定年度の学年のクラスリストを返す
    Public Shared Function GetKumi(ByVal DB As clsDB, _
                                   ByVal intNendo As Integer, _
                                   ByVal intGakunen As Integer, _
                                   ByVal intTensyutuHyoji As Integer) As List(Of String)
        ' Class names are taken from D_SIDO, but the join to D_JIDO is needed to read the transfer
        ' flag.
        Dim lstResult As New List(Of String)
        Dim strSelect As New System.Text.StringBuilder
        With strSelect
            .AppendLine(" SELECT DISTINCT A.strKumi")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   D_JIDO B")
            .AppendLine(" ON")
            .AppendLine("   A.lngIdJido = B.lngIdJido")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            ' A grade of -1 drops the grade condition, so the class names of all grades in the
            ' year are merged and deduplicated.
            If Not intGakunen = -1 Then
                .AppendLine(" AND")
                .AppendLine("   A.bytNen = " & intGakunen.ToString)
            End If
            ' Only the value 1 leaves out transferred pupils; any other value keeps them. The SQL
            ' treats a blnTenSyutsu of 1 as transferred.
            If intTensyutuHyoji = 1 Then
                .AppendLine(" AND")
                .AppendLine("   B.blnTenSyutsu <> 1") ' 転出場合を除く
            End If
            .AppendLine(" ORDER BY")
            .AppendLine("   A.strKumi")
        End With
        Using dtTmp As DataTable = DB.Fill(strSelect.ToString)
            For Each dr As DataRow In dtTmp.Rows
                lstResult.Add(dr("strKumi").ToString)
            Next
        End Using
        Return lstResult
    End Function
    ' 指導要録が存在するかチェック
    Public Shared Function Exist(ByVal DB As clsDB, _
                                 ByVal intNendo As Integer, _
                                 ByVal intGakunen As Integer, _
                                 ByVal strKumi As String) As Boolean
        Dim strSelect As New System.Text.StringBuilder
        With strSelect
            .AppendLine(" SELECT lngIdJido")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & intGakunen.ToString)
            .AppendLine(" AND")
            ' Doubling single quotes keeps a class name such as O'B inside the literal, giving
            ' 'O''B'.
            .AppendLine("   strKumi = '" & strKumi.Replace("'", "''") & "'")
        End With
        Using dtTmp As DataTable = DB.Fill(strSelect.ToString)
            ' One matching row is enough; the selected Ids themselves are not used.
            If dtTmp.Rows.Count > 0 Then
                Return True
            End If
        End Using
        Return False
    End Function
    ''' <summary>
    ''' Fills the list for the given filters (see SelectData for which values mean no filter). Clear
    ''' runs first, so items from an earlier load, including unsaved edits, are discarded.
    ''' </summary>
    Public Sub LoadData(ByVal DB As clsDB, _
                        ByVal intId As Integer, _
                        ByVal intNendo As Integer, _
                        ByVal intGakunen As Integer, _
                        ByVal strKumi As String, _
                        Optional ByVal blnSotugyo As Boolean = False)
        Clear()
        Using dt As DataTable = SelectData(DB, intId, intNendo, intGakunen, strKumi, blnSotugyo)
            For Each dr As DataRow In dt.Rows
                Dim NewData As New D_SIDO
                ' These columns go through ToString and then CInt, so a NULL becomes an empty
                ' string and CInt throws; they must hold values in every loaded row.
                NewData.Nendo = CInt(dr("intNendo").ToString)
                NewData.Gakunen = CInt(dr("bytNen").ToString)
                NewData.Kumi = dr("strKumi").ToString
                NewData.Id = CInt(dr("lngIdJido").ToString)
                NewData.Name = dr("strName").ToString
                NewData.FName = dr("strFname").ToString
                NewData.Syuseki = CInt(dr("intSyuseki").ToString)
                NewData.SGkatsudou = dr("strSgkatsudou").ToString
                NewData.SKanten = dr("strSkanten").ToString
                NewData.SHyouka = dr("strShyouka").ToString
                NewData.SogoSyoken = dr("strSyoken").ToString
                NewData.Tokatu1 = dr("strTokatu1").ToString
                NewData.Tokatu2 = dr("strTokatu2").ToString
                NewData.Tokatu3 = dr("strTokatu3").ToString
                NewData.Tokatu4 = dr("strTokatu4").ToString
                NewData.Tokatu5 = dr("strTokatu5").ToString
                NewData.Tokatu6 = dr("strTokatu6").ToString
                NewData.Tokatu7 = dr("strTokatu7").ToString
                NewData.Koudou1 = dr("strKoudou1").ToString
                NewData.Koudou2 = dr("strKoudou2").ToString
                NewData.Koudou3 = dr("strKoudou3").ToString
                NewData.Koudou4 = dr("strKoudou4").ToString
                NewData.Koudou5 = dr("strKoudou5").ToString
                NewData.Koudou6 = dr("strKoudou6").ToString
                NewData.Koudou7 = dr("strKoudou7").ToString
                NewData.Koudou8 = dr("strKoudou8").ToString
                NewData.Koudou9 = dr("strKoudou9").ToString
                NewData.Koudou10 = dr("strKoudou10").ToString
                NewData.Koudou11 = dr("strKoudou11").ToString
                NewData.Koudou12 = dr("strKoudou12").ToString
                NewData.Koudou13 = dr("strKoudou13").ToString
                NewData.EKanten1 = dr("strEkanten1").ToString
                NewData.EKanten2 = dr("strEkanten2").ToString
                NewData.EKanten3 = dr("strEkanten3").ToString
                NewData.EKanten4 = dr("strEkanten4").ToString
                NewData.EKanten5 = dr("strEkanten5").ToString
                NewData.EKanten6 = dr("strEkanten6").ToString
                NewData.Dotoku = dr("strDotoku").ToString
                NewData.KoudouSyoken = dr("strKoudouSyoken").ToString
                NewData.Yobi1 = dr("strYobi1").ToString
                NewData.Yobi2 = dr("strYobi2").ToString
                NewData.Yobi3 = dr("strYobi3").ToString

                ' A NULL in the four day-count columns becomes the value -1, so a stored 0 (read
                ' as 0) stays distinct from a missing value (read as -1).
                If String.IsNullOrEmpty(dr("intJnichi").ToString) = True Then
                    NewData.Jnichi = -1
                Else
                    NewData.Jnichi = CInt(dr("intJnichi").ToString)
                End If
                If String.IsNullOrEmpty(dr("intKibiki").ToString) = True Then
                    NewData.Kibiki = -1
                Else
                    NewData.Kibiki = CInt(dr("intKibiki").ToString)
                End If
                If String.IsNullOrEmpty(dr("intKessekiNisu").ToString) = True Then
                    NewData.KessekiNisu = -1
                Else
                    NewData.KessekiNisu = CInt(dr("intKessekiNisu").ToString)
                End If
                If String.IsNullOrEmpty(dr("intSyusekiNisu").ToString) = True Then
                    NewData.SyusekiNisu = -1
                Else
                    NewData.SyusekiNisu = CInt(dr("intSyusekiNisu").ToString)
                End If
                NewData.Bikon = dr("strBikon").ToString
                NewData.KyokaSyoken = dr("strKyokaSyoken").ToString
                NewData.KyokaSyoken1 = dr("strKyokaSyoken1").ToString
                NewData.KyokaSyoken2 = dr("strKyokaSyoken2").ToString
                NewData.KyokaSyoken3 = dr("strKyokaSyoken3").ToString
                NewData.KyokaSyoken4 = dr("strKyokaSyoken4").ToString
                NewData.KyokaSyoken5 = dr("strKyokaSyoken5").ToString
                NewData.KyokaSyoken6 = dr("strKyokaSyoken6").ToString
                NewData.KyokaSyoken7 = dr("strKyokaSyoken7").ToString
                NewData.KyokaSyoken8 = dr("strKyokaSyoken8").ToString
                NewData.KyokaSyoken9 = dr("strKyokaSyoken9").ToString
                NewData.KyokaSyoken10 = dr("strKyokaSyoken10").ToString
                NewData.KyokaSyoken11 = dr("strKyokaSyoken11").ToString
                ' TenFlag gets the transfer value from D_JIDO; GetKumi's filter treats the number
                ' 1 as transferred.
                NewData.TenFlag = CInt(dr("blnTenSyutsu").ToString)

                ' Reflection fills 72 properties, Hyoka1_0 to Hyoka12_5, from the columns
                ' strHyoka1_0 to strHyoka12_5; the loop bounds must match those in SelectData, and
                ' a property name with no match on D_SIDO throws.
                For intColNo As Integer = 1 To 12
                    For intRowNo As Integer = 0 To 5
                        NewData.GetType.InvokeMember("Hyoka" & intColNo.ToString & "_" & intRowNo.ToString, System.Reflection.BindingFlags.SetProperty, Nothing, NewData, New Object() {dr("strHyoka" & intColNo.ToString & "_" & intRowNo.ToString).ToString})
                    Next
                Next
                ' The property names have no underscore (Hyotei1) but the column names do
                ' (strHyotei_1), so both spellings must be kept when renaming.
                For intIndex As Integer = 1 To 12
                    NewData.GetType.InvokeMember("Hyotei" & intIndex.ToString, System.Reflection.BindingFlags.SetProperty, Nothing, NewData, New Object() {dr("strHyotei_" & intIndex.ToString).ToString})
                Next

                Me.Add(NewData)

            Next
        End Using
    End Sub
    ''' <summary>
    ''' Builds and runs the full select for LoadData; every column that LoadData reads must be
    ''' listed here, or the DataRow lookup throws.
    ''' </summary>
    Private Function SelectData(ByVal DB As clsDB, _
                                ByVal intId As Integer, _
                                ByVal intNendo As Integer, _
                                ByVal intGakunen As Integer, _
                                ByVal strKumi As String, _
                                ByVal blnSotugyo As Boolean) As DataTable
        Dim strSql As New System.Text.StringBuilder
        With strSql
            .AppendLine(" SELECT")
            .AppendLine("   A.lngIdJido")
            .AppendLine("  ,A.intNendo")
            .AppendLine("  ,A.bytNen")
            .AppendLine("  ,A.strKumi")
            .AppendLine("  ,A.intSyuseki")
            .AppendLine("  ,A.strSgkatsudou")
            .AppendLine("  ,A.strSkanten")
            .AppendLine("  ,A.strShyouka")
            .AppendLine("  ,A.strSyoken")
            .AppendLine("  ,A.strTokatu1")
            .AppendLine("  ,A.strTokatu2")
            .AppendLine("  ,A.strTokatu3")
            .AppendLine("  ,A.strTokatu4")
            .AppendLine("  ,A.strTokatu5")
            .AppendLine("  ,A.strTokatu6")
            .AppendLine("  ,A.strTokatu7")
            .AppendLine("  ,A.strKoudou1")
            .AppendLine("  ,A.strKoudou2")
            .AppendLine("  ,A.strKoudou3")
            .AppendLine("  ,A.strKoudou4")
            .AppendLine("  ,A.strKoudou5")
            .AppendLine("  ,A.strKoudou6")
            .AppendLine("  ,A.strKoudou7")
            .AppendLine("  ,A.strKoudou8")
            .AppendLine("  ,A.strKoudou9")
            .AppendLine("  ,A.strKoudou10")
            .AppendLine("  ,A.strKoudou11")
            .AppendLine("  ,A.strKoudou12")
            .AppendLine("  ,A.strKoudou13")
            .AppendLine("  ,A.strEkanten1")
            .AppendLine("  ,A.strEkanten2")
            .AppendLine("  ,A.strEkanten3")
            .AppendLine("  ,A.strEkanten4")
            .AppendLine("  ,A.strEkanten5")
            .AppendLine("  ,A.strEkanten6")
            .AppendLine("  ,A.strDotoku")
            .AppendLine("  ,A.strKoudouSyoken")
            .AppendLine("  ,A.intJnichi")
            .AppendLine("  ,A.intKibiki")
            .AppendLine("  ,A.intKessekiNisu")
            .AppendLine("  ,A.intSyusekiNisu")
            .AppendLine("  ,A.strBikon")
            .AppendLine("  ,A.strKyokaSyoken")
            .AppendLine("  ,A.strKyokaSyoken1")
            .AppendLine("  ,A.strKyokaSyoken2")
            .AppendLine("  ,A.strKyokaSyoken3")
            .AppendLine("  ,A.strKyokaSyoken4")
            .AppendLine("  ,A.strKyokaSyoken5")
            .AppendLine("  ,A.strKyokaSyoken6")
            .AppendLine("  ,A.strKyokaSyoken7")
            .AppendLine("  ,A.strKyokaSyoken8")
            .AppendLine("  ,A.strKyokaSyoken9")
            .AppendLine("  ,A.strKyokaSyoken10")
            .AppendLine("  ,A.strKyokaSyoken11")
            .AppendLine("  ,B.strName")
            .AppendLine("  ,B.strFname")
            .AppendLine("  ,B.blnTenSyutsu")
            .AppendLine("  ,A.strYobi1")
            .AppendLine("  ,A.strYobi2")
            .AppendLine("  ,A.strYobi3")
            ' Adds the same 72 evaluation columns and 12 rating columns that LoadData copies by
            ' reflection, using the same bounds.
            For intColNo As Integer = 1 To 12
                For intRowNo As Integer = 0 To 5
                    .AppendLine("  ,A.strHyoka" & intColNo.ToString & "_" & intRowNo.ToString)
                Next
            Next
            For intIndex As Integer = 1 To 12
                .AppendLine("  ,A.strHyotei_" & intIndex.ToString)
            Next
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   D_JIDO B")
            .AppendLine(" ON")
            .AppendLine("   A.lngIdJido = B.lngIdJido")
            .AppendLine(" WHERE")
            ' SqlSupporter collects the optional equality conditions, and its Where text is
            ' appended after the WHERE keyword.
            Dim Sql As New SqlSupporter
            ' When blnSotugyo is set, intId, intGakunen and strKumi are ignored. Only years
            ' before intNendo in the final grade are read.
            If Not blnSotugyo Then
                ' -1 for the Id or the year means no filter; the grade is filtered only when it is
                ' positive, so 0 or -1 loads every grade.
                If intId <> -1 Then
                    Sql.Add("A.lngIdJido", intId)
                End If
                If intNendo <> -1 Then
                    Sql.Add("A.intNendo", intNendo)
                End If
                If intGakunen > 0 Then
                    Sql.Add("A.bytNen", intGakunen)
                End If
                ' A tab character is the marker for "all classes"; an empty string still filters,
                ' to rows whose class is empty.
                If Not strKumi = vbTab Then
                    Sql.Add("A.strKumi", strKumi.Replace("'", "''"))
                End If
                .AppendLine(" " & Sql.Where)
            Else
                .AppendLine("   A.intNendo < " & intNendo.ToString)
                .AppendLine(" AND")
                If clsGlobal.G_MaxGakunen = 6 Then
                    .AppendLine("   A.bytNen = 6")
                Else
                    .AppendLine("   A.bytNen = 3")
                End If
            End If
            ' Items come grouped by grade, then class, then seat number, with the reading name
            ' breaking ties; FindData returns the first match in this order.
            .AppendLine(" ORDER BY")
            .AppendLine("   A.bytNen")
            .AppendLine("  ,A.strKumi")
            .AppendLine("  ,A.intSyuseki")
            .AppendLine("  ,B.strFname")
        End With
        Dim dt As DataTable = Nothing
        Try
            dt = DB.Fill(strSql.ToString())
        Catch ex As Exception
            Throw
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Appends an empty D_SIDO and returns it as Object to match the base signature; nothing is
    ''' written until Update.
    ''' </summary>
    Public Overrides Function AddNew() As Object
        Dim NewData As New D_SIDO
        Me.Add(NewData)
        Return NewData
    End Function
    ''' <summary>
    ''' Writes item by item in list order and passes blnUseModifiedFlag unchanged to each item's
    ''' Update.
    ''' </summary>
    Public Sub Update(ByVal DB As clsDB, ByVal blnUseModifiedFlag As Boolean)
        For Each sidoData As D_SIDO In Me
            sidoData.Update(DB, blnUseModifiedFlag)
        Next
    End Sub
    Public Sub RemoveData(ByVal intId As Integer)
        ' The loop runs backward because RemoveAt shifts later items down; this removes every item
        ' with the Id, for example the records of one pupil in grades 1 to 3.
        For index As Integer = Me.Count - 1 To 0 Step -1
            If Me(index).Id = intId Then
                Me.RemoveAt(index)
            End If
        Next
    End Sub
    ''' <summary>
    ''' With an Object parameter the comparison with Id is late-bound; the first item in list order
    ''' wins, and Nothing means no match.
    ''' </summary>
    Public Function FindData(ByVal intId As Object) As D_SIDO
        For Each Data As D_SIDO In Me
            If Data.Id = intId Then
                Return Data
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Adding the grade separates the records of one pupil across grades, which are present
    ''' together when the list was loaded without a grade filter.
    ''' </summary>
    Public Function FindData(ByVal intId As Integer, ByVal intGakunen As Integer) As D_SIDO
        For Each Data As D_SIDO In Me
            If Data.Id = intId AndAlso _
                Data.Gakunen = intGakunen Then
                Return Data
            End If
        Next
        Return Nothing
    End Function
End Class
#End Region
#Region "D_SINGAKU"
''' <summary>
''' Typed list of D_SINGAKU items, each loaded from a D_SINGAKU row in intOrderby order.
''' </summary>
Public Class LIST_D_SINGAKU ' 進学先
    Inherits LIST_BASE
    ''' <summary>
    ''' Checks the database, not the loaded list, for a row whose strSingaku equals the name; quotes
    ''' are doubled before concatenation.
    ''' </summary>
    Public Shared Function IsExist(ByVal DB As clsDB, ByVal strName As String) As Boolean
        Dim strSelect As New System.Text.StringBuilder
        With strSelect
            .AppendLine(" SELECT")
            .AppendLine("   strSingaku")
            .AppendLine(" FROM")
            .AppendLine("   D_SINGAKU")
            .AppendLine(" WHERE")
            .AppendLine("   strSingaku = '" & strName.Replace("'", "''") & "'")
        End With
        Using dt As DataTable = DB.Fill(strSelect.ToString)
            If dt.Rows.Count > 0 Then
                Return True
            End If
        End Using
        Return False
    End Function

    ''' <summary>
    ''' Loads every destination row, with no filter; Clear first drops any items that were not
    ''' saved.
    ''' </summary>
    Public Sub LoadData(ByVal DB As clsDB)
        Clear()
        Using dt As DataTable = SelectData(DB)
            For Each dr As DataRow In dt.Rows
                Dim NewData As New D_SINGAKU
                ' intOrderby goes through CInt, so a NULL or non-numeric value in any row throws
                ' while loading.
                NewData.Orderby = CInt(dr("intOrderby").ToString)
                NewData.Singaku = dr("strSingaku").ToString
                NewData.SingakuAdrs = dr("strSingakuAdrs").ToString
                NewData.Yobi1 = dr("strYobi1").ToString
                NewData.Yobi2 = dr("strYobi2").ToString
                NewData.Yobi3 = dr("strYobi3").ToString
                Me.Add(NewData)
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Reads the whole table sorted by intOrderby, which fixes the item order used by FindData and
    ''' Update.
    ''' </summary>
    Private Function SelectData(ByVal DB As clsDB) As DataTable
        Dim strSql As New System.Text.StringBuilder
        With strSql
            .AppendLine(" SELECT")
            .AppendLine("   intOrderby")
            .AppendLine("  ,strSingaku")
            .AppendLine("  ,strSingakuAdrs")
            .AppendLine("  ,strYobi1")
            .AppendLine("  ,strYobi2")
            .AppendLine("  ,strYobi3")
            .AppendLine(" FROM")
            .AppendLine("   D_SINGAKU")
            .AppendLine(" ORDER BY")
            .AppendLine("   intOrderby")
        End With
        Dim dt As DataTable = Nothing
        Try
            dt = DB.Fill(strSql.ToString())
        Catch ex As Exception
            Throw
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Appends an empty D_SINGAKU and returns it; nothing reaches the table until Update.
    ''' </summary>
    Public Overrides Function AddNew() As Object
        Dim NewData As New D_SINGAKU
        Me.Add(NewData)
        Return NewData
    End Function
    Public Sub Update(ByVal DB As clsDB)
        ' All rows are deleted before the items write themselves back, so afterwards the table
        ' holds only what the items' Update calls write, and an item taken out of the list
        ' disappears from the table.
        DB.Execute("DELETE FROM D_SINGAKU")
        For Each data As D_SINGAKU In Me
            data.Update(DB)
        Next
    End Sub
    ''' <summary>
    ''' Searches the loaded items, not the database, and returns the first item whose Singaku equals
    ''' the name, or Nothing.
    ''' </summary>
    Public Function FindData(ByVal strName As String) As D_SINGAKU
        For Each Data As D_SINGAKU In Me
            If Data.Singaku = strName Then
                Return Data
            End If
        Next
        Return Nothing
    End Function
End Class
#End Region
