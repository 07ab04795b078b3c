' A plain data holder whose numbers default to -1 and whose text defaults to empty.
Imports ComLib
Imports ComLib.Entity
Public Class M_KODOKIROKU
	Public Property Id As Integer = -1
	Public Property Visible As Integer = -1
	Public Property KantenId As Integer = -1
   Public Property KantenNm As String = String.Empty
   Public Property KantenDef As String = String.Empty
 End Class
