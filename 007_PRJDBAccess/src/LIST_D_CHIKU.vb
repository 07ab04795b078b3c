''' <summary>
''' Keeps D_CHIKU items that mirror the D_CHIKU table. LoadData empties the list and refills it from
''' SelectData's rows in intOrderby order. AddNew appends a blank item, and FindData returns the
''' first item with a given Chiku. Update writes the list back by deleting every table row and then
''' calling each item's own Update in list order, so the table ends up holding only what the list
''' holds.
''' </summary>
Public Class LIST_D_CHIKU
    Inherits LIST_BASE

    ''' <summary>
    ''' データロード
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <remarks></remarks>
    Public Overloads Sub LoadData(ByVal DB As ComLib.DB.clsDB)

        ' Cleared first so that calling LoadData again replaces the contents instead of appending
        ' a second copy.
        Me.Clear()
        Using db_sdt As DataTable = SelectData(DB)
            Dim m As D_CHIKU
            For Each datarow As DataRow In db_sdt.Rows
                m = New D_CHIKU
                ' A null intOrderby becomes an empty string here, which CInt rejects with an
                ' exception.
                m.Orderby = CInt(datarow("intOrderby").ToString())
                m.Chiku = datarow("strChiku").ToString()
                m.Yobi1 = datarow("strYobi1").ToString()
                m.Yobi2 = datarow("strYobi2").ToString()
                m.Yobi3 = datarow("strYobi3").ToString()

                Me.Add(m)
            Next datarow
        End Using

    End Sub

    ''' <summary>
    ''' SQL実行
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB) As DataTable

        Dim db_sdt As DataTable = Nothing
        Dim db_str As New System.Text.StringBuilder

        With db_str

            .AppendLine(" SELECT")
            .AppendLine("   intOrderby")
            .AppendLine("  ,strChiku")
            .AppendLine("  ,strYobi1")
            .AppendLine("  ,strYobi2")
            .AppendLine("  ,strYobi3")
            .AppendLine(" FROM")
            .AppendLine("   D_CHIKU")
            ' This ordering gives the loaded list its sequence, which in turn decides which item
            ' FindData meets first.
            .AppendLine(" ORDER BY")
            .AppendLine("   intOrderby")


        End With

        Try
            db_sdt = DB.Fill(db_str.ToString())
        Catch ex As Exception
            Throw
        End Try

        Return (db_sdt)

    End Function

    ''' <summary>
    ''' オブジェクト追加処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function AddNew() As Object
        Dim addData As New D_CHIKU
        Me.Add(addData)
        Return (addData)
    End Function

    ''' <summary>
    ''' リスト内データを全件更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Update(ByVal DB As ComLib.DB.clsDB)

        ' Every row is removed before any item is written, so rows whose items were taken out of
        ' the list are not kept.
        DB.Execute("DELETE FROM D_CHIKU")
        For Each D As D_CHIKU In Me
            D.Update(DB)
        Next D

    End Sub

    ''' <summary>
    ''' 地区名が引数と一致するオブジェクトを抽出
    ''' </summary>
    ''' <param name="strName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal strName As String) As D_CHIKU

        ' Linear scan; with duplicate Chiku values only the earliest item in list order is
        ' returned, and Nothing when none matches.
        For Each D As D_CHIKU In Me
            If D.Chiku = strName Then
                Return (D)
            End If
        Next D
        Return (Nothing)
    End Function

End Class
