''' <summary>
''' Reads and saves the M_KODOKIROKU rows that belong to one SyoshikiMei, held as a list of
''' M_KODOKIROKU items. LoadData prefers the rows stored for that SyoshikiMei, joined with
''' S_KODOKIROKU to fetch the default name, and falls back to the whole S_KODOKIROKU table when none
''' are stored. SaveData replaces the stored rows for the SyoshikiMei with the current list
''' contents, and DeleteData removes them without needing a loaded list.
''' </summary>
Public Class LIST_M_KODOIROKU
    Inherits LIST_BASE
    Default Public Shadows Property Item(ByVal intIndex As Integer) As M_KODOKIROKU
        Get
            Return DirectCast(MyBase.Item(intIndex), M_KODOKIROKU)
        End Get
        Set(ByVal value As M_KODOKIROKU)
            MyBase.Item(intIndex) = value
        End Set
    End Property
    ''' <summary>
    ''' Clears first, then builds one item per row; KantenDef holds the S_KODOKIROKU name whether
    ''' the row came from the join or from the fallback query.
    ''' </summary>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Clear()
        Using DT = SelectData(DB, strSyoshikiMei)
            For Each DR As DataRow In DT.Rows
                Dim D As New M_KODOKIROKU()
                D.Id = DR("ID").ToString()
                D.Visible = DR("Visible").ToString()
                D.KantenId = DR("KantenId").ToString()
                D.KantenNm = DR("KantenNm").ToString()
                D.KantenDef = DR("KantenDef").ToString()
                Add(D)
            Next
        End Using
    End Sub
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String) As DataTable
        Dim Sql As New System.Text.StringBuilder
        With Sql
            .AppendLine(" SELECT")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.Visible")
            .AppendLine("  ,A.KantenId")
            .AppendLine("  ,A.KantenNm")
            .AppendLine("  ,B.KantenNm AS KantenDef")
            .AppendLine(" FROM")
            .AppendLine("   M_KODOKIROKU A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   S_KODOKIROKU B")
            .AppendLine(" ON ")
            ' The inner join on both ID and KantenId drops any stored row that has no matching
            ' S_KODOKIROKU row.
            .AppendLine("   A.ID = B.ID")
            .AppendLine(" AND")
            .AppendLine("   A.KantenId = B.KantenId")
            .AppendLine(" WHERE")
            ' Doubling each single quote keeps the value inside the SQL literal, so a name O'X is
            ' written as 'O''X'.
            .AppendLine("   A.SyoshikiMei = '" + strSyoshikiMei.Replace("'", "''") + "'")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.KantenId")
        End With
        Dim ret As DataTable = Nothing
        Try
            ret = DB.Fill(Sql.ToString())
            ' No stored rows for this SyoshikiMei means nothing has been saved for it yet; the
            ' fallback reads S_KODOKIROKU directly, so KantenNm and KantenDef start equal and
            ' Visible comes from that table.
            If ret.Rows.Count = 0 Then
                Sql.Clear()
                With Sql
                    .AppendLine(" SELECT")
                    .AppendLine("   A.ID")
                    .AppendLine("  ,A.Visible")
                    .AppendLine("  ,A.KantenId")
                    .AppendLine("  ,A.KantenNm")
                    .AppendLine("  ,A.KantenNm AS KantenDef")
                    .AppendLine(" FROM")
                    .AppendLine("   S_KODOKIROKU A")
                    .AppendLine(" ORDER BY")
                    .AppendLine("   A.ID")
                End With
                ret = DB.Fill(Sql.ToString())
            End If
        Catch ex As Exception
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Deletes every row for the SyoshikiMei before inserting one row per item, so items removed
    ''' from the list disappear from the table and duplicate items become duplicate rows; KantenDef
    ''' is not written.
    ''' </summary>
    Public Sub SaveData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Dim Sql As New System.Text.StringBuilder()
        With Sql
            .AppendLine(" DELETE FROM M_KODOKIROKU")
            .AppendLine(" WHERE")
            .AppendLine("   SyoshikiMei = '" + strSyoshikiMei.Replace("'", "''") + "'")
        End With
        DB.Execute(Sql.ToString())
        For Each Obj As M_KODOKIROKU In Me
            Dim Supporter As New SqlSupporter
            Supporter.Add("SyoshikiMei", strSyoshikiMei)
            Supporter.Add("ID", Obj.Id)
            Supporter.Add("KantenId", Obj.KantenId)
            Supporter.Add("KantenNm", Obj.KantenNm)
            Supporter.Add("Visible", Obj.Visible)
            DB.Execute(Supporter.InsertSql("M_KODOKIROKU"))
        Next
    End Sub
    Public Shared Sub DeleteData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Dim sql As New SqlSupporter()
        DB.Execute(sql.DeleteSql("M_KODOKIROKU", "SyoshikiMei", strSyoshikiMei))
    End Sub

    ''' <summary>
    ''' Returns the first item whose KantenId matches, or Nothing when there is none.
    ''' </summary>
    Public Function FindData(ByVal intKantenId As Integer) As M_KODOKIROKU

        For Each obj As M_KODOKIROKU In Me
            If obj.KantenId = intKantenId Then
                Return obj
            End If
        Next
        Return Nothing
    End Function
End Class
