' Collects the per-year class records for one id from D_SIDO, where lngIdJido holds the id.
' LoadData clears the list, reads that id's rows ordered by intNendo, and gives every item the
' same id. Sort_Nendo reorders the items in memory, FindData looks one up by year, and Update has
' each D_RIREKI save itself.
Imports ComLib.DB
Imports System.Text

Public Class LIST_D_RIREKI
    Inherits LIST_BASE

    Public Sub LoadData(ByVal DB As clsDB, ByVal intId As Integer)

        Me.Clear()

        Using dt As DataTable = SelectData(DB, intId)

            For Each dr As DataRow In dt.Rows
                Dim Data As New D_RIREKI
                ' Id is taken from the argument rather than the row; the WHERE clause makes the
                ' two equal.
                Data.Id = intId
                Data.Nendo = CInt(dr("intNendo").ToString)
                Data.Gakunen = CInt(dr("bytNen").ToString)
                Data.Kumi = dr("strKumi").ToString
                ' An empty or DBNull intSyuseki makes CInt throw, which stops the load partway.
                Data.Syuseki = CInt(dr("intSyuseki").ToString)
                Me.Add(Data)
            Next

        End Using

    End Sub

    Private Function SelectData(ByVal DB As clsDB, ByVal intId As Integer) As DataTable

        Dim sb As New StringBuilder
        With sb
            .AppendLine(" SELECT")
            .AppendLine("   lngIdJido")
            .AppendLine("  ,intNendo")
            .AppendLine("  ,bytNen")
            .AppendLine("  ,strKumi")
            .AppendLine("  ,intSyuseki")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            .AppendLine("   lngIdJido = " & intId.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   intNendo")
        End With

        Dim dt As DataTable = Nothing

        Try
            dt = DB.Fill(sb.ToString)
        Catch ex As Exception
            Throw
        Finally
        End Try

        Return dt

    End Function


    Public Sub Update(ByVal DB As clsDB)

        For Each Data As D_RIREKI In Me
            Data.Update(DB)
        Next

    End Sub

    ''' <summary>
    ''' Exchange sort by ascending Nendo. For each position, every later item with a smaller year is
    ''' swapped into it. For years 3, 1, 2: position 0 swaps with 1, giving 1, 3, 2; position 1 then
    ''' swaps with 2, giving 1, 2, 3.
    ''' </summary>
    Public Sub Sort_Nendo()

        For intCnt1 As Integer = 0 To Me.Count - 1
            For intCnt2 As Integer = intCnt1 + 1 To Me.Count - 1
                ' Both items are read again on every inner step, so after a swap the next
                ' comparison uses the item now at intCnt1.
                Dim Data1 As D_RIREKI = Me(intCnt1)
                Dim Data2 As D_RIREKI = Me(intCnt2)
                If Data1.Nendo > Data2.Nendo Then
                    Me(intCnt1) = Data2
                    Me(intCnt2) = Data1
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns the first item with this year in the current list order, or Nothing when no item has
    ''' it.
    ''' </summary>
    Public Function FindData(ByVal intNendo As Integer) As D_RIREKI

        For Each Data As D_RIREKI In Me
            If Data.Nendo = intNendo Then
                Return Data
            End If
        Next

        Return Nothing

    End Function

End Class
