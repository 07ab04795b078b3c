''' <summary>
''' Keeps one student's yearly grade and class record in D_SIDO in step with this object. Update
''' first confirms that the student exists in D_JIDO and exits if not. It then looks up D_SIDO by
''' student Id, year and grade. Depending on whether a row exists and on DelFlag, it inserts,
''' updates, deletes or does nothing.
''' </summary>
Public Class D_RIREKI

    '-------------------------------------------------
    '　タイトル：索引
    '　概　　要：
    '　備　　考: 
    '　改　　訂：
    '-------------------------------------------------
    Public Property Id As Integer = -1
    ''' <summary>
    ''' Id, Nendo and Gakunen together form the key of the D_SIDO row; Kumi and Syuseki are the
    ''' values written under that key.
    ''' </summary>
    Public Property Nendo As Integer = -1
    Public Property Gakunen As Integer = -1
    Public Property Kumi As String = String.Empty
    Public Property Syuseki As Integer = -1
    ''' <summary>
    ''' DelFlag 1 deletes an existing row and suppresses the insert of a missing one.
    ''' </summary>
    Public Property DelFlag As Integer = -1

    '-------------------------------------------------
    '　タイトル：テーブル更新
    '　概　　要：
    '　備　　考:
    '　改　　訂：
    '-------------------------------------------------
    Public Sub Update(ByVal DB As ComLib.DB.clsDB)

        Dim SQL As New Text.StringBuilder

        With SQL
            .AppendLine(" SELECT lngIdJido")
            .AppendLine(" FROM")
            .AppendLine("   D_JIDO")
            .AppendLine(" WHERE")
            .AppendLine("   lngIdJido = " & Me.Id.ToString)
        End With

        ' Exiting inside Using still disposes the table.
        Using dt As DataTable = DB.Fill(SQL.ToString)
            If dt.Rows.Count = 0 Then  'JIDOマスタに生徒がいないのに、SIDOレコードだけあるのはおかしいから除外
                Exit Sub
            End If
        End Using

        With SQL
            ' Clear is needed because the builder still holds the D_JIDO query, and appending to
            ' it would produce invalid SQL.
            .Clear()
            .AppendLine(" SELECT")
            .AppendLine("   lngIdJido")
            .AppendLine("  ,intNendo")
            .AppendLine("  ,bytNen")
            .AppendLine("  ,strKumi")
            .AppendLine("  ,intSyuseki")
            .AppendLine(" FROM")
            .AppendLine("   D_SIDO")
            .AppendLine(" WHERE")
            .AppendLine("   lngIdJido = " & Me.Id.ToString)
            .AppendLine(" AND")
            .AppendLine("   intNendo = " & Me.Nendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & Me.Gakunen.ToString)
        End With

        Using dt As DataTable = DB.Fill(SQL.ToString)

            If dt.Rows.Count = 0 Then 'SIDOレコードがなければinsert

                Dim ss As New SqlSupporter()

                ss.Add("lngIdJido", Me.Id)
                ss.Add("intNendo", Me.Nendo)
                ss.Add("bytNen", Me.Gakunen)
                ss.Add("strKumi", Me.Kumi)
                ss.Add("intSyuseki", Me.Syuseki)

                ' With DelFlag 1 and no existing row nothing is written, so deleting a missing
                ' record does nothing.
                If Me.DelFlag <> 1 Then DB.Execute(ss.InsertSql("D_SIDO"))

            Else 'SIDOレコードがあればupdate

                If Me.DelFlag <> 1 Then

                    Dim ss As New SqlSupporter()

                    ' Only Kumi and Syuseki change; the three key columns identify the row and
                    ' stay as they are.
                    ss.Add("strKumi", Me.Kumi)
                    ss.Add("intSyuseki", Me.Syuseki)

                    DB.Execute(ss.UpdateSql("D_SIDO", _
                                             "lngIdJido", Me.Id, "intNendo", Me.Nendo, "bytNen", Me.Gakunen))

                Else

                    Dim ss As New SqlSupporter()

                    ' The delete uses the same three-column key as the lookup, so only this
                    ' student's record for this year and grade is removed.
                    DB.Execute(ss.DeleteSql("D_SIDO", _
                                             "lngIdJido", Me.Id, "intNendo", Me.Nendo, "bytNen", Me.Gakunen))
                End If

            End If

        End Using

    End Sub

End Class
