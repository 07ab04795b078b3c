' Maps this computer's name to a user id in M_MACHINE. The constructor looks up the row for
' Environment.MachineName and sets UserId, leaving it at -1 when no row matches. SaveData deletes
' any row for this machine before inserting the new pair, so a save never adds a second row for
' it.
Imports ComLib
Imports System.Text
Imports ComLib.Entity
Public Class M_MACHINE
	Public Property UserId As Integer = -1
	Public Sub New(ByVal DB As DB.clsDB)
		Dim sql As New StringBuilder
		sql.AppendLine(" SELECT")
		sql.AppendLine("   UserId")
		sql.AppendLine(" FROM")
		sql.AppendLine("   M_MACHINE")
		sql.AppendLine(" WHERE")
		' Doubling single quotes keeps a machine name that contains an apostrophe inside the SQL
		' string literal.
		sql.AppendLine("   MachineId ='" & System.Environment.MachineName.Replace("'", "''") & "'")

     Using dt As DataTable = DB.Fill(sql.ToString)
       If dt.Rows.Count > 0 Then
         ' The text is converted to Integer implicitly, so a value that is not numeric throws.
         UserId = dt.Rows(0).Item("UserId").ToString
       End If
     End Using
   End Sub
   Public Shared Sub SaveData(ByVal DB As DB.clsDB, ByVal intUserId As Integer)
     Dim MachineId As String = System.Environment.MachineName
     Dim sql As New StringBuilder
     sql.AppendLine(" DELETE FROM M_MACHINE")
     sql.AppendLine(" WHERE")
     sql.AppendLine("   MachineId ='" & MachineId.Replace("'", "''") & "'")
     DB.Execute(sql.ToString)
     Dim s As New SqlSupporter
     s.Add("MachineId", MachineId)
     s.Add("UserId", intUserId)
     DB.Execute(s.InsertSql("M_MACHINE"))
   End Sub
 End Class
