''' <summary>
''' Holds all M_AUTHENTICATION rows, sorted by Nendo, and finds the latest year whose OkFlag is 1.
''' LoadData clears the list, fetches the rows through SelectData and converts each one into an
''' M_AUTHENTICATION. GetAuthenticatedNendo depends on that ascending order when it scans backward,
''' and it returns -1 if LoadData was not called or no row has OkFlag 1.
''' </summary>
Public Class LIST_M_AUTHENTICATION
    Inherits LIST_BASE

    Public Sub LoadData(DB As ComLib.DB.clsDB)

        Me.Clear()

        Using table = Me.SelectData(DB)

            For Each row As DataRow In table.Rows

                Dim data = New M_AUTHENTICATION
                ' CInt on ToString means a DBNull Nendo or OkFlag becomes an empty string, which
                ' CInt cannot convert, so LoadData throws.
                data.Nendo = CInt(row("Nendo").ToString())
                data.Code = row("Code").ToString()
                data.OkFlag = CInt(row("OkFlag").ToString())

                Me.Add(data)

            Next

        End Using

    End Sub

    Private Function SelectData(DB As ComLib.DB.clsDB) As DataTable

        Dim sql As New System.Text.StringBuilder()
        With sql
            .AppendLine(" SELECT")
            .AppendLine("   Nendo")
            .AppendLine("  ,Code")
            .AppendLine("  ,OkFlag")
            .AppendLine(" FROM")
            .AppendLine("   M_AUTHENTICATION")
            .AppendLine(" ORDER BY")
            .AppendLine("   Nendo")
        End With

        Dim table As DataTable = Nothing

        Try
            table = DB.Fill(sql.ToString())

        Catch ex As Exception
            Throw
        End Try

        Return table

    End Function

    ''' <summary>
    ''' 認証が通った年度を取得
    ''' </summary>
    ''' <returns>年度。認証が通っていない場合は-1</returns>
    ''' <remarks></remarks>
    Public Function GetAuthenticatedNendo() As Integer

        Dim nendo As Integer = -1

        ' The scan runs from the last element down. Because rows are sorted by Nendo, the first
        ' OkFlag = 1 found is the highest such Nendo. For example, rows (1, 0), (2, 1), (3, 0)
        ' return 2.
        Dim i As Integer = Me.Count - 1
        While (0 <= i)
            Dim authenticationData = DirectCast(Me(i), M_AUTHENTICATION)
            If authenticationData.OkFlag = 1 Then
                Return authenticationData.Nendo
            End If
            i -= 1
        End While

        Return nendo

    End Function

End Class
