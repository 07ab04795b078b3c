' Holds one record's Id, Visible flag, KantenId, KantenNm and KantenDef; integers default to -1
' and strings to empty.
Option Explicit On

Public Class M_TOKUBETUKATUDO

    Public Property Id As Integer = -1
    Public Property Visible As Integer = -1
    Public Property KantenId As Integer = -1
    Public Property KantenNm As String = String.Empty
    Public Property KantenDef As String = String.Empty

End Class
