' A plain data holder whose defaults are -1 or empty. Converting it to text gives SubjectNm.
Imports ComLib
Imports ComLib.Entity
Public Class M_KYOKASYOKEN
	Public Property Id As Integer = -1
	Public Property Visible As Integer = -1
	Public Property SubjectId As Integer = -1
   Public Property SubjectNm As String = String.Empty
	Public Property SubjectNmDef As String = String.Empty
	Public Property KyokaBetu As Integer = -1

   Public Overrides Function ToString() As String
		Return SubjectNm
	End Function
End Class
