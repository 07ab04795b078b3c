' Reads the year value Nendo from M_NENJI.
Imports ComLib
Imports ComLib.Entity
Imports System.Text
Public Class M_NENJI
	Public Shared Function GetNendo(ByVal DB As DB.clsDB) As Integer
		Dim sql As New StringBuilder
		sql.AppendLine(" SELECT")
		sql.AppendLine("   Nendo")
		sql.AppendLine(" FROM")
		sql.AppendLine("   M_NENJI")
		Dim intNendo As Integer = 0
		Using dt As DataTable = DB.Fill(sql.ToString)
			' Only the first row is read. An empty table makes Rows(0) throw, and the text is
			' converted to Integer implicitly.
			intNendo = dt.Rows(0).Item("Nendo").ToString
		End Using
		Return intNendo
	End Function
End Class
