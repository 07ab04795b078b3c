''' <summary>
''' Loads the M_CLASS rows whose ClassKbn is 0 for one Nen value, ordered by Kumi, and adds each one
''' to this list as an M_CLASS with ClassId, TeacherId and Kumi. LoadData gets the table from
''' SelectData and disposes it after copying the rows.
''' </summary>
Public Class LIST_M_CLASS
    Inherits LIST_BASE

    Public Sub LoadData(DB As ComLib.DB.clsDB, intGakunen As Integer)

        ' The list is not cleared first, so calling LoadData twice appends a second set of
        ' classes.
        Using table As DataTable = Me.SelectData(DB, intGakunen)

            For Each row As DataRow In table.Rows

                Dim data As New M_CLASS()
                data.ClassId = row("ClassId").ToString()
                data.TeacherId = row("TeacherId").ToString()
                data.Kumi = row("Kumi").ToString()

                Me.Add(data)

            Next

        End Using

    End Sub

    Private Function SelectData(DB As ComLib.DB.clsDB, intGakunen As Integer) As DataTable

        Dim sql As New System.Text.StringBuilder
        With sql
            .AppendLine(" SELECT")
            .AppendLine("      ClassId")
            .AppendLine("     ,TeacherId")
            .AppendLine("     ,Kumi")
            .AppendLine(" FROM")
            .AppendLine("   M_CLASS")
            .AppendLine(" WHERE")
            ' Only ClassKbn 0 rows are returned, and intGakunen is written into the statement as a
            ' numeric literal.
            .AppendLine("   ClassKbn = 0")
            .AppendLine(" AND")
            .AppendLine("   Nen = " + intGakunen.ToString())
            .AppendLine(" ORDER BY")
            .AppendLine("   Kumi")
        End With

        Try
            Return DB.Fill(sql.ToString())
        Catch ex As Exception
            Throw
        End Try

    End Function


End Class
