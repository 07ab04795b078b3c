Imports ComLib.DB
''' <summary>
''' 地区(D_CHIKU)
''' </summary>
Public Class D_CHIKU

    ''' <summary>
    ''' -1 is the value when no order has been set.
    ''' </summary>
    Public Property Orderby As Integer = -1
    Public Property Chiku As String = String.Empty
    Public Property Yobi1 As String = String.Empty
    Public Property Yobi2 As String = String.Empty
    Public Property Yobi3 As String = String.Empty

    '-----------------------------------------------------------------
    '　機能：DBへの登録処理
    '-----------------------------------------------------------------
    Public Sub Update(ByVal DB As clsDB)
        ' A district with a Nothing or empty name is skipped, so no blank row is inserted.
        If String.IsNullOrEmpty(Me.Chiku) Then Exit Sub
        ' The values fill @p0 to @p4 in the order they are passed, so this order must match the
        ' column list.
        DB.Execute("INSERT INTO D_CHIKU (intOrderby, strChiku, strYobi1, strYobi2, strYobi3) VALUES (@p0, @p1, @p2, @p3, @p4)",
                   Me.Orderby, Me.Chiku, Me.Yobi1, Me.Yobi2, Me.Yobi3)
    End Sub

End Class
