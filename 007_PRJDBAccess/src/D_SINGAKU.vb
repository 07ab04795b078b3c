Imports ComLib.DB
''' <summary>
''' 進学先(D_SINGAKU)
''' </summary>
Public Class D_SINGAKU

    ''' <summary>
    ''' -1 is the value when no order has been set.
    ''' </summary>
    Public Property Orderby As Integer = -1
    Public Property Singaku As String = String.Empty
    Public Property SingakuAdrs As String = String.Empty
    Public Property Yobi1 As String = String.Empty
    Public Property Yobi2 As String = String.Empty
    Public Property Yobi3 As String = String.Empty

    '-----------------------------------------------------------------
    '　機能：DBへの登録処理
    '-----------------------------------------------------------------
    Public Sub Update(ByVal DB As clsDB)
        ' A school with a Nothing or empty name is skipped, so no blank row is inserted.
        If String.IsNullOrEmpty(Me.Singaku) Then Exit Sub
        ' The six values fill @p0 to @p5 in the order they are passed.
        DB.Execute("INSERT INTO D_SINGAKU (intOrderby, strSingaku, strSingakuAdrs, strYobi1, strYobi2, strYobi3) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                   Me.Orderby, Me.Singaku, Me.SingakuAdrs, Me.Yobi1, Me.Yobi2, Me.Yobi3)
    End Sub

    '-----------------------------------------------------------------
    '　機能：表示順の最大値(無ければ 0)
    '-----------------------------------------------------------------
    Public Shared Function GetMaxId(ByVal DB As clsDB) As Integer
        ' Because of IFNULL, an empty table still gives one row with 0, so Rows(0) exists and CInt
        ' does not fail; with orders 1, 3 and 7 the result is 7.
        Using dt As DataTable = DB.Fill("SELECT IFNULL(MAX(intOrderby), 0) AS MaxId FROM D_SINGAKU")
            Return CInt(dt.Rows(0)("MaxId"))
        End Using
    End Function

End Class
