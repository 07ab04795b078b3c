' Keeps the ordered list of contact kinds stored in D_RENRAKU. LoadData clears the collection and
' fills it from SelectData in intOrderby order. SetDefaultData appends nine standard kinds and
' saves them at once. Update makes the table mirror the collection: it deletes every row first,
' then has each D_RENRAKU write itself.
Imports ComLib.DB
Imports System.Text

Public Class LIST_D_RENRAKU
    Inherits LIST_BASE

    Public Sub LoadData(ByVal DB As clsDB)

        Me.Clear()

        Using dt As DataTable = SelectData(DB)

            For Each dr As DataRow In dt.Rows
                Dim Data As New D_RENRAKU
                Data.Orderby = CInt(dr("intOrderby").ToString)
                Data.Renraku = dr("strRenraku").ToString
                Data.Yobi1 = dr("strYobi1").ToString
                Data.Yobi2 = dr("strYobi2").ToString
                Data.Yobi3 = dr("strYobi3").ToString
                Me.Add(Data)
            Next

        End Using

    End Sub

    Private Function SelectData(ByVal DB As clsDB) As DataTable

        Dim sb As New StringBuilder
        With sb
            .AppendLine(" SELECT")
            .AppendLine("   intOrderby")
            .AppendLine("  ,strRenraku")
            .AppendLine("  ,strYobi1")
            .AppendLine("  ,strYobi2")
            .AppendLine("  ,strYobi3")
            .AppendLine(" FROM")
            .AppendLine("   D_RENRAKU")
            .AppendLine(" ORDER BY")
            .AppendLine("   intOrderby")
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

    Public Overrides Function AddNew() As Object

        Dim Data As D_RENRAKU = New D_RENRAKU
        Me.Add(Data)

        Return Data

    End Function

    ''' <summary>
    ''' デフォルトデータの設定
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <remarks></remarks>
    Public Sub SetDefaultData(ByVal DB As clsDB)

        ' Numbering starts at 1, so the nine defaults get Orderby 1 to 9 in array order: 父携帯 is 1
        ' and その他 is 9.
        Dim intOrder As Integer = 1

        Dim strRenrakuList() As String = {"父携帯", "父職場", "母携帯", "母職場", "祖父", "祖母", _
                                          "叔父", "叔母", "その他"}

        ' The collection is not cleared here, so any items already loaded stay ahead of the
        ' defaults and are saved with them.
        For Each strRenraku As String In strRenrakuList
            Dim Data As New D_RENRAKU
            Data.Renraku = strRenraku
            Data.Orderby = intOrder
            Me.Add(Data)
            intOrder += 1
        Next

        ' Because Update deletes every row before writing, the table ends with exactly the
        ' collection's items.
        Update(DB)

    End Sub


    Public Sub Update(ByVal DB As clsDB)

        ' Items removed from the collection disappear from the table, since every row is deleted
        ' before the current items are written back.
        DB.Execute("DELETE FROM D_RENRAKU")

        For Each Data As D_RENRAKU In Me
            Data.Update(DB)
        Next

    End Sub

    ''' <summary>
    ''' Returns the first item whose Renraku equals the given text, or Nothing when none does.
    ''' </summary>
    Public Function FindData(ByVal strName As String) As D_RENRAKU

        For Each Data As D_RENRAKU In Me
            If Data.Renraku = strName Then
                Return Data
            End If
        Next

        Return Nothing

    End Function

End Class
