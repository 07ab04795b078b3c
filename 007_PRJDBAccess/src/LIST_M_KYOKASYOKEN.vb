''' <summary>
''' Reads and saves the M_KYOKASYOKEN rows belonging to one SyoshikiMei as a list of M_KYOKASYOKEN
''' items. LoadData prefers stored rows for that SyoshikiMei, joined with S_KYOKASYOKEN for the
''' default SubjectNm, and falls back to S_KYOKASYOKEN alone when none exist. SaveData rewrites the
''' stored rows for the SyoshikiMei from the list, DeleteData removes them without a loaded list,
''' and FindData looks an item up by SubjectId.
''' </summary>
Public Class LIST_M_KYOKASYOKEN
    Inherits LIST_BASE
    Default Public Shadows Property Item(ByVal intIndex As Integer) As M_KYOKASYOKEN
        Get
            Return DirectCast(MyBase.Item(intIndex), M_KYOKASYOKEN)
        End Get
        Set(ByVal value As M_KYOKASYOKEN)
            MyBase.Item(intIndex) = value
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds the list from scratch; SubjectNmDef carries the S_KYOKASYOKEN name in both the
    ''' joined and the fallback result, so it can serve as the default to compare SubjectNm against.
    ''' </summary>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Clear()
        Using DT = SelectData(DB, strSyoshikiMei)

            For Each DR As DataRow In DT.Rows
                Dim D As New M_KYOKASYOKEN()
                D.Id = DR("ID").ToString()
                D.Visible = DR("Visible").ToString()
                D.SubjectId = DR("SubjectId").ToString()
                D.SubjectNm = DR("SubjectNm").ToString()
                D.SubjectNmDef = DR("SubjectNmDef").ToString()
                D.KyokaBetu = DR("KyokaBetu").ToString()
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
            .AppendLine("  ,A.SubjectId")
            .AppendLine("  ,A.SubjectNm")
            .AppendLine("  ,B.SubjectNm AS SubjectNmDef")
            .AppendLine("  ,A.KyokaBetu")
            .AppendLine(" FROM")
            .AppendLine("   M_KYOKASYOKEN A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   S_KYOKASYOKEN B")
            .AppendLine(" ON ")
            .AppendLine("   A.ID = B.ID")
            .AppendLine(" AND")
            ' Joining on ID and SubjectId together means a stored row without a matching
            ' S_KYOKASYOKEN row is left out of the result.
            .AppendLine("   A.SubjectId = B.SubjectId")
            .AppendLine(" WHERE")
            ' Single quotes in the value are doubled so it stays one SQL string literal, e.g. O'X
            ' becomes 'O''X'.
            .AppendLine("   A.SyoshikiMei = '" + strSyoshikiMei.Replace("'", "''") + "'")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.SubjectId")
        End With
        Dim ret As DataTable = Nothing
        Try
            ret = DB.Fill(Sql.ToString())
            ' Fallback for a SyoshikiMei with nothing stored: SubjectNm and SubjectNmDef both take
            ' the S_KYOKASYOKEN name, Visible comes from that table, and KyokaBetu is set to the
            ' literal 0.
            If ret.Rows.Count = 0 Then
                Sql.Clear()
                With Sql
                    .AppendLine(" SELECT")
                    .AppendLine("   A.ID")
                    .AppendLine("  ,A.Visible")
                    .AppendLine("  ,A.SubjectId")
                    .AppendLine("  ,A.SubjectNm")
                    .AppendLine("  ,A.SubjectNm AS SubjectNmDef")
                    .AppendLine("  ,0 AS KyokaBetu")
                    .AppendLine(" FROM")
                    .AppendLine("   S_KYOKASYOKEN A")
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
    ''' Delete-then-insert: after it runs, the table holds one row per list item for this
    ''' SyoshikiMei, including KyokaBetu, so items dropped from the list vanish from the table;
    ''' SubjectNmDef is read on load but never stored.
    ''' </summary>
    Public Sub SaveData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Dim Sql As New System.Text.StringBuilder()
        With Sql
            .AppendLine(" DELETE FROM M_KYOKASYOKEN")
            .AppendLine(" WHERE")
            .AppendLine("   SyoshikiMei = '" + strSyoshikiMei.Replace("'", "''") + "'")
        End With
        DB.Execute(Sql.ToString())
        For Each Obj As M_KYOKASYOKEN In Me
            Dim Supporter As New SqlSupporter
            Supporter.Add("SyoshikiMei", strSyoshikiMei)
            Supporter.Add("ID", Obj.Id)
            Supporter.Add("SubjectId", Obj.SubjectId)
            Supporter.Add("SubjectNm", Obj.SubjectNm)
            Supporter.Add("Visible", Obj.Visible)
            Supporter.Add("KyokaBetu", Obj.KyokaBetu)
            DB.Execute(Supporter.InsertSql("M_KYOKASYOKEN"))
        Next
    End Sub
    Public Shared Sub DeleteData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Dim sql As New SqlSupporter()
        DB.Execute(sql.DeleteSql("M_KYOKASYOKEN", "SyoshikiMei", strSyoshikiMei))
    End Sub

    ''' <summary>
    ''' First item with the given SubjectId, or Nothing when none matches.
    ''' </summary>
    Public Function FindData(ByVal intSubjectId As Integer) As M_KYOKASYOKEN

        For Each obj As M_KYOKASYOKEN In Me
            If obj.SubjectId = intSubjectId Then
                Return obj
            End If
        Next
        Return Nothing
    End Function
End Class
