''' <summary>
''' Holds one notice row and writes it into D_RENRAKU. The read-only properties prefixed str and int
''' return the plain properties unchanged under the table's column names. Update only inserts: it
''' writes nothing when the text is blank or DelFlag is 1, and it never updates or deletes an
''' existing row.
''' </summary>
Public Class D_RENRAKU

    ''' <summary>
    ''' Written as is to intOrderby, so an unset order is stored as -1.
    ''' </summary>
    Public Property Orderby As Integer = -1
    Public Property Renraku As String = String.Empty
    Public Property Yobi1 As String = String.Empty
    Public Property Yobi2 As String = String.Empty
    Public Property Yobi3 As String = String.Empty
    ''' <summary>
    ''' DelFlag 1 stops Update from writing the row.
    ''' </summary>
    Public Property DelFlag As Integer = -1

    '---------------------------------------------------------------------
    '　機能：表示順
    '　引数：
    '　備考：
    '---------------------------------------------------------------------
    Public ReadOnly Property intOrderby() As Integer
        Get
            Return Me.Orderby
        End Get
    End Property

    '---------------------------------------------------------------------
    '　機能：連絡事項
    '　引数：
    '　備考：
    '---------------------------------------------------------------------
    Public ReadOnly Property strRenraku() As String
        Get
            Return Me.Renraku
        End Get
    End Property

    '---------------------------------------------------------------------
    '　機能：予備１
    '　引数：
    '　備考：
    '---------------------------------------------------------------------
    Public ReadOnly Property strYobi1() As String
        Get
            Return Me.Yobi1
        End Get
    End Property

    '---------------------------------------------------------------------
    '　機能：予備２
    '　引数：
    '　備考：
    '---------------------------------------------------------------------
    Public ReadOnly Property strYobi2() As String
        Get
            Return Me.Yobi2
        End Get
    End Property

    '---------------------------------------------------------------------
    '　機能：予備３
    '　引数：
    '　備考：
    '---------------------------------------------------------------------
    Public ReadOnly Property strYobi3() As String
        Get
            Return Me.Yobi3
        End Get
    End Property

    '-----------------------------------------------------------------
    '　機能：DBへの更新処理
    '　引数：DB        - クラスDB
    '　備考：
    '-----------------------------------------------------------------
    Public Sub Update(ByVal DB As ComLib.DB.clsDB)

        ' Renraku that is Nothing or "" is skipped, so blank notices are never stored.
        If String.IsNullOrEmpty(Me.Renraku) = True Then
            Exit Sub
        End If

        ' Because Update only inserts, a flagged entry is simply left unwritten.
        If Me.DelFlag = 1 Then
            Exit Sub
        End If

        ' Nothing checks for an existing row, so calling Update twice on the same object inserts
        ' two rows.
        Dim ss As New SqlSupporter()

        ss.Add("intOrderby", Me.Orderby)
        ss.Add("strRenraku", Me.Renraku)
        ss.Add("strYobi1", Me.Yobi1)
        ss.Add("strYobi2", Me.Yobi2)
        ss.Add("strYobi3", Me.Yobi3)

        DB.Execute(ss.InsertSql("D_RENRAKU"))

    End Sub

End Class
