' Three typed list classes each load, save and delete the rows of one settings table for a given
' SyoshikiMei string, and look up entries in memory. LoadData clears the list and fills it from
' SelectData. SelectData reads the M_ table filtered by that key and, when that returns no rows,
' reads the matching S_ table as a default set. SaveData writes the list back by deleting every
' row for the key and then inserting one row per entry, so edits made after LoadData replace the
' stored set. DeleteData is shared and removes a key's rows without needing a list, while FindData
' only searches entries already loaded, so LoadData has to run first.
Option Explicit On

Imports System.Text

''' <summary>
''' Typed list of M_GAIKOKUGO entries; storage, Add, Clear and enumeration are inherited from
''' LIST_BASE.
''' </summary>
Public Class LIST_M_GAIKOKUGO
    Inherits LIST_BASE


    ''/// <summary>
    ''/// LIST_M_GAIKOKUGOインデックス。
    ''/// </summary>
    ''/// <param name="intIndex">インデックス</param>
    ''/// <value>LIST_M_GAIKOKUGO値</value>
    ''/// <returns>LIST_M_GAIKOKUGO値</returns>
    ''/// <remarks>Item(n)で値1個指定可</remarks>
    Default Public Shadows Property Item(intIndex As Integer) As M_GAIKOKUGO
        Get
            ' DirectCast does no conversion, so an element of any other type at this index raises
            ' InvalidCastException instead of returning Nothing.
            Return DirectCast(MyBase.Item(intIndex), M_GAIKOKUGO)
        End Get
        Set(ByVal value As M_GAIKOKUGO)
            ' Because the property is declared Shadows, code holding a LIST_BASE reference reaches
            ' the base Item, not this typed one.
            MyBase.Item(intIndex) = value
        End Set
    End Property

    ''/// <summary>
    ''/// M_GAIKOKUGOデータ読込。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim row As DataRow
        Dim ent As M_GAIKOKUGO

        ' Clearing first makes repeated loads replace the contents instead of appending duplicate
        ' entries.
        Clear()

        ' The DataTable is disposed after the loop; each entry keeps its own string copies, not
        ' references to the rows.
        Using dt As DataTable = SelectData(DB, strSyoshikiMei)
            For Each row In dt.Rows
                ent = New M_GAIKOKUGO

                ' ToString turns a DBNull column into an empty string, so NULL values arrive as ""
                ' rather than raising an error; KantenDef is the S_GAIKOKUGO name in the
                ' saved-data query and the row's own KantenNm in the fallback query.
                ent.Id = row("ID").ToString
                ent.Visible = row("Visible").ToString
                ent.KantenId = row("KantenId").ToString
                ent.KantenNm = row("KantenNm").ToString
                ent.KantenDef = row("KantenDef").ToString
                ent.UseFlag1 = row("UseFlag1").ToString
                ent.UseFlag2 = row("UseFlag2").ToString
                ent.UseFlag3 = row("UseFlag3").ToString
                ent.UseFlag4 = row("UseFlag4").ToString
                ent.UseFlag5 = row("UseFlag5").ToString
                ent.UseFlag6 = row("UseFlag6").ToString

                Add(ent)
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Returns saved rows for the key joined to S_GAIKOKUGO on both ID and KantenId. A saved row
    ''' with no matching pair in S_GAIKOKUGO is dropped, and if every saved row is dropped the
    ''' default query below runs even though M_GAKUSYU rows exist.
    ''' </summary>
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB _
                              , ByVal strSyoshikiMei As String) As DataTable

        Dim dt As DataTable = Nothing
        Dim sql As New StringBuilder

        With sql
            .AppendLine(" SELECT")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.Visible")
            .AppendLine("  ,A.KantenId")
            .AppendLine("  ,A.KantenNm")
            .AppendLine("  ,B.KantenNm AS KantenDef")
            .AppendLine("  ,A.UseFlag1")
            .AppendLine("  ,A.UseFlag2")
            .AppendLine("  ,A.UseFlag3")
            .AppendLine("  ,A.UseFlag4")
            .AppendLine("  ,A.UseFlag5")
            .AppendLine("  ,A.UseFlag6")
            .AppendLine(" FROM")
            .AppendLine("   M_GAIKOKUGO A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   S_GAIKOKUGO B")
            .AppendLine(" ON ")
            .AppendLine("   A.ID = B.ID")
            .AppendLine(" AND")
            .AppendLine("   A.KantenId = B.KantenId")
            .AppendLine(" WHERE")
            ' Doubling each single quote keeps the value inside the quoted literal; a key O'X is
            ' written as 'O''X'.
            .AppendLine("   A.SyoshikiMei = '" & strSyoshikiMei.Replace("'", "''") & "'")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.KantenId")
        End With

        Try
            dt = DB.Fill(sql.ToString)

            ' With no saved rows for the key, every S_GAIKOKUGO row is returned, unfiltered by
            ' key. Example: a new key loads these defaults, a SaveData with the same key stores
            ' them under it, and the next load then takes the first query.
            If dt.Rows.Count = 0 Then
                '初期値設定
                sql.Clear()
                With sql
                    .AppendLine(" SELECT")
                    .AppendLine("   A.ID")
                    .AppendLine("  ,A.Visible")
                    .AppendLine("  ,A.KantenId")
                    .AppendLine("  ,A.KantenNm")
                    ' In the defaults KantenDef aliases the same column as KantenNm, so the
                    ' editable name and its default start out equal.
                    .AppendLine("  ,A.KantenNm AS KantenDef")
                    .AppendLine("  ,A.UseFlag1")
                    .AppendLine("  ,A.UseFlag2")
                    .AppendLine("  ,A.UseFlag3")
                    .AppendLine("  ,A.UseFlag4")
                    .AppendLine("  ,A.UseFlag5")
                    .AppendLine("  ,A.UseFlag6")
                    .AppendLine(" FROM")
                    .AppendLine("   S_GAIKOKUGO A")
                    ' Only ID is ordered here, unlike ID then KantenId above, so rows sharing an
                    ' ID come in whatever order the database returns.
                    .AppendLine(" ORDER BY")
                    .AppendLine("   A.ID")
                End With

                dt = DB.Fill(sql.ToString)
            End If

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace; this catch
            ' adds no handling of its own.
            Throw
        End Try

        Return dt

    End Function

    ''/// <summary>
    ''/// M_GAIKOKUGO登録。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Sub SaveData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim ent As M_GAIKOKUGO
        Dim sql As New StringBuilder

        With sql
            .AppendLine(" DELETE FROM M_GAIKOKUGO")
            .AppendLine(" WHERE")
            .AppendLine("   SyoshikiMei = '" & strSyoshikiMei.Replace("'", "''") & "'")
        End With


        ' The delete runs before the inserts, so saving the same list twice leaves one copy;
        ' saving an empty list leaves no rows for the key.
        DB.Execute(sql.ToString)

        Dim withClause As SqlSupporter

        For Each ent In Me
            ' A new SqlSupporter is built for each entry, carrying the key plus the entry's
            ' fields; KantenDef is not written, because LoadData derives it from S_GAIKOKUGO.
            withClause = New SqlSupporter

            withClause.Add("SyoshikiMei", strSyoshikiMei)
            withClause.Add("ID", ent.Id)
            withClause.Add("KantenId", ent.KantenId)
            withClause.Add("KantenNm", ent.KantenNm)
            withClause.Add("Visible", ent.Visible)
            withClause.Add("UseFlag1", ent.UseFlag1)
            withClause.Add("UseFlag2", ent.UseFlag2)
            withClause.Add("UseFlag3", ent.UseFlag3)
            withClause.Add("UseFlag4", ent.UseFlag4)
            withClause.Add("UseFlag5", ent.UseFlag5)
            withClause.Add("UseFlag6", ent.UseFlag6)

            DB.Execute(withClause.InsertSql("M_GAIKOKUGO"))
        Next

    End Sub

    ''/// <summary>
    ''/// M_GAIKOKUGO削除。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Shared Sub DeleteData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        ' Works on the table directly and leaves any loaded list unchanged; the statement comes
        ' from SqlSupporter.DeleteSql given the table, column and value.
        Dim withClause As New SqlSupporter

        DB.Execute(withClause.DeleteSql("M_GAIKOKUGO" _
                                       , "SyoshikiMei", strSyoshikiMei))

    End Sub

    ''/// <summary>
    ''/// M_GAIKOKUGO検索。
    ''/// </summary>
    ''/// <returns>M_GAIKOKUGO</returns>
    Public Overloads Function FindData(ByVal intKantenId As Integer) As M_GAIKOKUGO

        Dim ent As M_GAIKOKUGO

        ' Linear scan returning the first entry whose KantenId matches, or Nothing when none does
        ' or nothing is loaded. ID is not compared, so when several IDs share a KantenId, the one
        ' earliest in load order wins.
        For Each ent In Me
            If ent.KantenId = intKantenId Then
                Return ent
            End If
        Next

        Return Nothing
    End Function

End Class

''' <summary>
''' Typed list of M_GAKUSYU_HYOKA entries, keyed by ID and KantenId, each carrying a subject name
''' taken from S_SUBJECT.
''' </summary>
Public Class LIST_M_GAKUSYU_HYOKA
    Inherits LIST_BASE


    ''/// <summary>
    ''/// LIST_M_GAKUSYU_HYOKAインデックス。
    ''/// </summary>
    ''/// <param name="intIndex">インデックス</param>
    ''/// <value>LIST_M_GAKUSYU_HYOKA値</value>
    ''/// <returns>LIST_M_GAKUSYU_HYOKA値</returns>
    ''/// <remarks>Item(n)で値1個指定可</remarks>
    Default Public Shadows Property Item(intIndex As Integer) As M_GAKUSYU_HYOKA
        Get
            ' DirectCast raises InvalidCastException when the element at this index is not an
            ' M_GAKUSYU_HYOKA.
            Return DirectCast(MyBase.Item(intIndex), M_GAKUSYU_HYOKA)
        End Get
        Set(ByVal value As M_GAKUSYU_HYOKA)
            MyBase.Item(intIndex) = value
        End Set
    End Property

    ''/// <summary>
    ''/// M_GAKUSYU_HYOKAデータ読込。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim row As DataRow
        Dim ent As M_GAKUSYU_HYOKA

        ' Clearing first makes a reload replace the list instead of appending to it.
        Clear()

        Using dt As DataTable = SelectData(DB, strSyoshikiMei)
            For Each row In dt.Rows
                ent = New M_GAKUSYU_HYOKA

                ent.Id = row("ID").ToString
                ' SubjectNm always comes from S_SUBJECT by ID; the KantenDisp column the queries
                ' also select is never read, only its KantenDef alias.
                ent.SubjectNm = row("SubjectNm").ToString
                ent.Visible = row("Visible").ToString
                ent.KantenId = row("KantenId").ToString
                ent.KantenNm = row("KantenNm").ToString
                ent.KantenDef = row("KantenDef").ToString
                ent.UseFlag1 = row("UseFlag1").ToString
                ent.UseFlag2 = row("UseFlag2").ToString
                ent.UseFlag3 = row("UseFlag3").ToString
                ent.UseFlag4 = row("UseFlag4").ToString
                ent.UseFlag5 = row("UseFlag5").ToString
                ent.UseFlag6 = row("UseFlag6").ToString

                Add(ent)
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Three-way join: a saved row is returned only when S_SUBJECT has its ID and S_GAKUSYU_HYOKA
    ''' has its ID and KantenId pair; otherwise it is dropped, and an all-dropped result triggers
    ''' the default query.
    ''' </summary>
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB _
                              , ByVal strSyoshikiMei As String) As DataTable

        Dim dt As DataTable = Nothing
        Dim sql As New StringBuilder

        With sql
            .AppendLine(" SELECT")
            .AppendLine("   A.ID")
            .AppendLine("  ,B.SubjectNm")
            .AppendLine("  ,A.Visible")
            .AppendLine("  ,A.KantenId")
            .AppendLine("  ,A.KantenNm")
            .AppendLine("  ,C.KantenDisp AS KantenDef")
            .AppendLine("  ,A.UseFlag1")
            .AppendLine("  ,A.UseFlag2")
            .AppendLine("  ,A.UseFlag3")
            .AppendLine("  ,A.UseFlag4")
            .AppendLine("  ,A.UseFlag5")
            .AppendLine("  ,A.UseFlag6")
            .AppendLine("  ,C.KantenDisp")
            .AppendLine(" FROM")
            .AppendLine("   M_GAKUSYU_HYOKA A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   S_SUBJECT B")
            .AppendLine(" ON ")
            .AppendLine("   A.ID = B.ID")
            .AppendLine(" INNER JOIN")
            .AppendLine("   S_GAKUSYU_HYOKA C")
            .AppendLine(" ON ")
            .AppendLine("   A.ID = C.ID")
            .AppendLine(" AND")
            .AppendLine("   A.KantenId = C.KantenId")
            .AppendLine(" WHERE")
            ' Single quotes are doubled so the key cannot end the literal early.
            .AppendLine("   A.SyoshikiMei = '" & strSyoshikiMei.Replace("'", "''") & "'")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.KantenId")
        End With

        Try
            dt = DB.Fill(sql.ToString)

            ' With no saved rows, every S_GAKUSYU_HYOKA row that has a subject is returned for any
            ' key. KantenDef comes from KantenDisp, so unlike the other lists KantenNm and
            ' KantenDef can differ from the start.
            If dt.Rows.Count = 0 Then
                '初期値設定
                sql.Clear()
                With sql
                    .AppendLine(" SELECT")
                    .AppendLine("   A.ID")
                    .AppendLine("  ,B.SubjectNm")
                    .AppendLine("  ,A.Visible")
                    .AppendLine("  ,A.KantenId")
                    .AppendLine("  ,A.KantenDisp")
                    .AppendLine("  ,A.KantenNm")
                    .AppendLine("  ,A.KantenDisp AS KantenDef")
                    .AppendLine("  ,A.UseFlag1")
                    .AppendLine("  ,A.UseFlag2")
                    .AppendLine("  ,A.UseFlag3")
                    .AppendLine("  ,A.UseFlag4")
                    .AppendLine("  ,A.UseFlag5")
                    .AppendLine("  ,A.UseFlag6")
                    .AppendLine(" FROM")
                    .AppendLine("   S_GAKUSYU_HYOKA A")
                    .AppendLine(" INNER JOIN")
                    .AppendLine("   S_SUBJECT B")
                    .AppendLine(" ON ")
                    .AppendLine("   A.ID = B.ID")
                    .AppendLine(" ORDER BY")
                    .AppendLine("   A.ID")
                End With

                dt = DB.Fill(sql.ToString)
            End If

        Catch ex As Exception
            ' Rethrows unchanged, keeping the original stack trace.
            Throw
        End Try

        Return dt

    End Function

    ''/// <summary>
    ''/// M_GAKUSYU_HYOKA登録。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Sub SaveData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim ent As M_GAKUSYU_HYOKA
        Dim sql As New StringBuilder

        With sql
            .AppendLine(" DELETE FROM M_GAKUSYU_HYOKA")
            .AppendLine(" WHERE")
            .AppendLine("   SyoshikiMei = '" & strSyoshikiMei.Replace("'", "''") & "'")
        End With


        ' Deleting the key's rows first makes the inserts below a full replacement of the stored
        ' set.
        DB.Execute(sql.ToString)

        Dim withClause As SqlSupporter

        ' Each insert writes the key and the entry's own fields; SubjectNm and KantenDef are not
        ' stored, since LoadData reads them from S_SUBJECT and S_GAKUSYU_HYOKA.
        For Each ent In Me
            withClause = New SqlSupporter

            withClause.Add("SyoshikiMei", strSyoshikiMei)
            withClause.Add("ID", ent.Id)
            withClause.Add("KantenId", ent.KantenId)
            withClause.Add("KantenNm", ent.KantenNm)
            withClause.Add("Visible", ent.Visible)
            withClause.Add("UseFlag1", ent.UseFlag1)
            withClause.Add("UseFlag2", ent.UseFlag2)
            withClause.Add("UseFlag3", ent.UseFlag3)
            withClause.Add("UseFlag4", ent.UseFlag4)
            withClause.Add("UseFlag5", ent.UseFlag5)
            withClause.Add("UseFlag6", ent.UseFlag6)

            DB.Execute(withClause.InsertSql("M_GAKUSYU_HYOKA"))
        Next

    End Sub

    ''/// <summary>
    ''/// M_GAKUSYU_HYOKA削除。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Shared Sub DeleteData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim withClause As New SqlSupporter

        ' Shared, so it needs no loaded list and leaves any list's contents unchanged.
        DB.Execute(withClause.DeleteSql("M_GAKUSYU_HYOKA" _
                                       , "SyoshikiMei", strSyoshikiMei))

    End Sub

    ''/// <summary>
    ''/// M_GAKUSYU_HYOKA検索。
    ''/// </summary>
    ''/// <returns>M_GAKUSYU_HYOKA</returns>
    Public Overloads Function FindData(ByVal intId As Integer _
            , ByVal intKantenId As Integer) As M_GAKUSYU_HYOKA

        Dim ent As M_GAKUSYU_HYOKA

        ' Returns the first entry matching both ID and KantenId, or Nothing; after LoadData there
        ' is normally one such entry per pair, because the saved query joins on that pair.
        For Each ent In Me
            If ent.Id = intId AndAlso
               ent.KantenId = intKantenId Then
                Return ent
            End If
        Next

        Return Nothing
    End Function

    ''/// <summary>
    ''/// M_GAKUSYU_HYOKA検索。
    ''/// </summary>
    ''/// <returns>M_GAKUSYU_HYOKA</returns>
    Public Overloads Function FindData(ByVal intId As Integer) As List(Of M_GAKUSYU_HYOKA)

        Dim rtn As New List(Of M_GAKUSYU_HYOKA)
        Dim ent As M_GAKUSYU_HYOKA

        ' Collects every entry with the given ID in list order; the result is a new list, empty
        ' rather than Nothing when nothing matches.
        For Each ent In Me
            If ent.Id = intId Then
                rtn.Add(ent)
            End If
        Next

        Return rtn
    End Function

End Class

''' <summary>
''' Typed list of M_GAKUSYU_HYOTEI entries, one per ID with no KantenId, pairing an editable subject
''' name with its S_SUBJECT default.
''' </summary>
Public Class LIST_M_GAKUSYU_HYOTEI
    Inherits LIST_BASE


    ''/// <summary>
    ''/// LIST_M_GAKUSYU_HYOTEIインデックス。
    ''/// </summary>
    ''/// <param name="intIndex">インデックス</param>
    ''/// <value>LIST_M_GAKUSYU_HYOTEI値</value>
    ''/// <returns>LIST_M_GAKUSYU_HYOTEI値</returns>
    ''/// <remarks>Item(n)で値1個指定可</remarks>
    Default Public Shadows Property Item(intIndex As Integer) As M_GAKUSYU_HYOTEI
        Get
            ' DirectCast raises InvalidCastException when the element at this index is not an
            ' M_GAKUSYU_HYOTEI.
            Return DirectCast(MyBase.Item(intIndex), M_GAKUSYU_HYOTEI)
        End Get
        Set(ByVal value As M_GAKUSYU_HYOTEI)
            MyBase.Item(intIndex) = value
        End Set
    End Property

    ''/// <summary>
    ''/// M_GAKUSYU_HYOTEIデータ読込。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim row As DataRow
        Dim ent As M_GAKUSYU_HYOTEI

        ' Clearing first keeps a reload from appending to earlier contents.
        Clear()

        Using dt As DataTable = SelectData(DB, strSyoshikiMei)
            For Each row In dt.Rows
                ent = New M_GAKUSYU_HYOTEI

                ent.Id = row("ID").ToString
                ' SubjectNm is the stored value and can be edited, while SubjectDef is always the
                ' S_SUBJECT name for the ID; DBNull columns become empty strings.
                ent.SubjectNm = row("SubjectNm").ToString
                ent.SubjectDef = row("SubjectDef").ToString
                ent.Visible = row("Visible").ToString
                ent.UseFlag1 = row("UseFlag1").ToString
                ent.UseFlag2 = row("UseFlag2").ToString
                ent.UseFlag3 = row("UseFlag3").ToString
                ent.UseFlag4 = row("UseFlag4").ToString
                ent.UseFlag5 = row("UseFlag5").ToString
                ent.UseFlag6 = row("UseFlag6").ToString

                Add(ent)
            Next
        End Using

    End Sub

    ''' <summary>
    ''' Saved rows are joined to S_SUBJECT on ID, so a saved ID missing from S_SUBJECT is dropped,
    ''' and if all are dropped the defaults below are used.
    ''' </summary>
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB _
                              , ByVal strSyoshikiMei As String) As DataTable

        Dim dt As DataTable = Nothing
        Dim sql As New StringBuilder

        With sql
            .AppendLine(" SELECT")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.SubjectNm")
            .AppendLine("  ,B.SubjectNm AS SubjectDef")
            .AppendLine("  ,A.Visible")
            .AppendLine("  ,A.UseFlag1")
            .AppendLine("  ,A.UseFlag2")
            .AppendLine("  ,A.UseFlag3")
            .AppendLine("  ,A.UseFlag4")
            .AppendLine("  ,A.UseFlag5")
            .AppendLine("  ,A.UseFlag6")
            .AppendLine(" FROM")
            .AppendLine("   M_GAKUSYU_HYOTEI A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   S_SUBJECT B")
            .AppendLine(" ON ")
            .AppendLine("   A.ID = B.ID")
            .AppendLine(" WHERE")
            ' Doubling single quotes keeps the key inside the SQL literal.
            .AppendLine("   A.SyoshikiMei = '" & strSyoshikiMei.Replace("'", "''") & "'")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.ID")
        End With

        Try
            dt = DB.Fill(sql.ToString)

            ' With no saved rows, every S_GAKUSYU_HYOTEI row with a subject is returned for any
            ' key, and both SubjectNm and SubjectDef take the S_SUBJECT name, so they start out
            ' equal.
            If dt.Rows.Count = 0 Then
                '初期値設定
                sql.Clear()
                With sql
                    .AppendLine(" SELECT")
                    .AppendLine("   A.ID")
                    .AppendLine("  ,B.SubjectNm")
                    .AppendLine("  ,B.SubjectNm AS SubjectDef")
                    .AppendLine("  ,A.Visible")
                    .AppendLine("  ,A.UseFlag1")
                    .AppendLine("  ,A.UseFlag2")
                    .AppendLine("  ,A.UseFlag3")
                    .AppendLine("  ,A.UseFlag4")
                    .AppendLine("  ,A.UseFlag5")
                    .AppendLine("  ,A.UseFlag6")
                    .AppendLine(" FROM")
                    .AppendLine("   S_GAKUSYU_HYOTEI A")
                    .AppendLine(" INNER JOIN")
                    .AppendLine("   S_SUBJECT B")
                    .AppendLine(" ON ")
                    .AppendLine("   A.ID = B.ID")
                    .AppendLine(" ORDER BY")
                    .AppendLine("   A.ID")
                End With

                dt = DB.Fill(sql.ToString)
            End If
        Catch ex As Exception
            ' Rethrows the same exception; no handling is added here.
            Throw
        End Try

        Return dt

    End Function

    ''/// <summary>
    ''/// M_GAKUSYU_HYOTEI登録。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Sub SaveData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim ent As M_GAKUSYU_HYOTEI
        Dim sql As New StringBuilder

        With sql
            .AppendLine(" DELETE FROM M_GAKUSYU_HYOTEI")
            .AppendLine(" WHERE")
            .AppendLine("   SyoshikiMei = '" & strSyoshikiMei.Replace("'", "''") & "'")
        End With


        ' The key's rows are removed before the inserts, so an empty list leaves no stored rows
        ' for the key.
        DB.Execute(sql.ToString)

        Dim withClause As SqlSupporter

        ' Each insert stores the key, ID, the edited SubjectNm and the flags; SubjectDef is not
        ' written because LoadData rereads it from S_SUBJECT.
        For Each ent In Me
            withClause = New SqlSupporter

            withClause.Add("SyoshikiMei", strSyoshikiMei)
            withClause.Add("ID", ent.Id)
            withClause.Add("SubjectNm", ent.SubjectNm)
            withClause.Add("Visible", ent.Visible)
            withClause.Add("UseFlag1", ent.UseFlag1)
            withClause.Add("UseFlag2", ent.UseFlag2)
            withClause.Add("UseFlag3", ent.UseFlag3)
            withClause.Add("UseFlag4", ent.UseFlag4)
            withClause.Add("UseFlag5", ent.UseFlag5)
            withClause.Add("UseFlag6", ent.UseFlag6)

            DB.Execute(withClause.InsertSql("M_GAKUSYU_HYOTEI"))
        Next

    End Sub

    ''/// <summary>
    ''/// M_GAKUSYU_HYOTEI削除。
    ''/// </summary>
    ''/// <param name="DB">Database接続constructローカル変数名</param>
    Public Shared Sub DeleteData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)

        Dim withClause As New SqlSupporter

        ' Shared delete by key through SqlSupporter.DeleteSql; it does not touch any list in
        ' memory.
        DB.Execute(withClause.DeleteSql("M_GAKUSYU_HYOTEI" _
                                       , "SyoshikiMei", strSyoshikiMei))

    End Sub

    ''/// <summary>
    ''/// M_GAKUSYU_HYOTEI検索。
    ''/// </summary>
    ''/// <returns>M_GAKUSYU_HYOTEI</returns>
    Public Overloads Function FindData(ByVal intId As Integer) As M_GAKUSYU_HYOTEI

        Dim ent As M_GAKUSYU_HYOTEI

        ' Returns the first entry whose ID matches, in load order, or Nothing when none matches or
        ' the list was never loaded.
        For Each ent In Me
            If ent.Id = intId Then
                Return ent
            End If
        Next

        Return Nothing
    End Function

End Class
