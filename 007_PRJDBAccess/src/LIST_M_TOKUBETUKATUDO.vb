''' <summary>
''' Reads and saves the M_TOKUBETUKATUDO rows belonging to one SyoshikiMei as a list of
''' M_TOKUBETUKATUDO items. LoadData takes the stored rows for that SyoshikiMei joined with
''' S_TOKUBETUKATUDO for the default name, and uses S_TOKUBETUKATUDO by itself when nothing is
''' stored for it. SaveData overwrites the stored rows for the SyoshikiMei with the list, and the
''' shared DeleteData removes them directly.
''' </summary>
Public Class LIST_M_TOKUBETUKATUDO
    Inherits LIST_BASE
    Default Public Shadows Property Item(ByVal intIndex As Integer) As M_TOKUBETUKATUDO
        Get
            Return DirectCast(MyBase.Item(intIndex), M_TOKUBETUKATUDO)
        End Get
        Set(ByVal value As M_TOKUBETUKATUDO)
            MyBase.Item(intIndex) = value
        End Set
    End Property
    ''' <summary>
    ''' Clears first, then adds one item per row; KantenDef is the S_TOKUBETUKATUDO name in either
    ''' query, so it can be compared with KantenNm to see whether a name was changed.
    ''' </summary>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Clear()
        Using DT = SelectData(DB, strSyoshikiMei)
            For Each DR As DataRow In DT.Rows
                Dim D As New M_TOKUBETUKATUDO()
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
            .AppendLine("   M_TOKUBETUKATUDO A")
            .AppendLine(" INNER JOIN")
            .AppendLine("   S_TOKUBETUKATUDO B")
            .AppendLine(" ON ")
            .AppendLine("   A.ID = B.ID")
            .AppendLine(" AND")
            ' Matching on ID and KantenId together excludes stored rows that have no counterpart
            ' in S_TOKUBETUKATUDO.
            .AppendLine("   A.KantenId = B.KantenId")
            .AppendLine(" WHERE")
            ' Each single quote is doubled so the SyoshikiMei stays one SQL literal, e.g. O'X
            ' becomes 'O''X'.
            .AppendLine("   A.SyoshikiMei = '" + strSyoshikiMei.Replace("'", "''") + "'")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.ID")
            .AppendLine("  ,A.KantenId")
        End With
        Dim ret As DataTable = Nothing
        Try
            ret = DB.Fill(Sql.ToString())
            ' Nothing stored yet for this SyoshikiMei: the list is seeded from S_TOKUBETUKATUDO,
            ' where KantenNm and KantenDef are the same column and Visible is taken from that
            ' table.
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
                    .AppendLine("   S_TOKUBETUKATUDO A")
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
    ''' The DELETE runs before the inserts so the table ends with exactly the list's items for this
    ''' SyoshikiMei; a duplicated item yields a duplicated row, and KantenDef is not saved.
    ''' </summary>
    Public Sub SaveData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Dim Sql As New System.Text.StringBuilder()
        With Sql
            .AppendLine(" DELETE FROM M_TOKUBETUKATUDO")
            .AppendLine(" WHERE")
            .AppendLine("   SyoshikiMei = '" + strSyoshikiMei.Replace("'", "''") + "'")
        End With
        DB.Execute(Sql.ToString())
        For Each Obj As M_TOKUBETUKATUDO In Me
            Dim Supporter As New SqlSupporter
            Supporter.Add("SyoshikiMei", strSyoshikiMei)
            Supporter.Add("ID", Obj.Id)
            Supporter.Add("KantenId", Obj.KantenId)
            Supporter.Add("KantenNm", Obj.KantenNm)
            Supporter.Add("Visible", Obj.Visible)
            DB.Execute(Supporter.InsertSql("M_TOKUBETUKATUDO"))
        Next
    End Sub
    Public Shared Sub DeleteData(ByVal DB As ComLib.DB.clsDB, ByVal strSyoshikiMei As String)
        Dim sql As New SqlSupporter()
        DB.Execute(sql.DeleteSql("M_TOKUBETUKATUDO", "SyoshikiMei", strSyoshikiMei))
    End Sub

    ''' <summary>
    ''' Returns the first item with the given KantenId, or Nothing if absent.
    ''' </summary>
    Public Function FindData(ByVal intKantenId As Integer) As M_TOKUBETUKATUDO

        For Each obj As M_TOKUBETUKATUDO In Me
            If obj.KantenId = intKantenId Then
                Return obj
            End If
        Next
        Return Nothing
    End Function
End Class
