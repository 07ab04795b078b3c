' Holds an Id, Kumi and DelFlag, and inserts Id and Kumi, with the caller's intNendo and
' intGakunen, as one new D_PASSWORD2 row through clsDB.
Imports ComLib.DB
Public Class D_KUMI

    Public Property Id As Integer = -1
    Public Property Kumi As String = String.Empty
    Public Property DelFlag As Integer = -1


    Public Sub Update( _
                ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer)


        Dim SQL As New SqlSupporter

        SQL.Add("IntId", Me.Id)
        SQL.Add("intNendo", intNendo)
        SQL.Add("bytNen", intGakunen)
        SQL.Add("strKumi", Me.Kumi)

        ' Each call issues an INSERT, not an UPDATE.
        DB.Execute(SQL.InsertSql("D_PASSWORD2"))

    End Sub

End Class
