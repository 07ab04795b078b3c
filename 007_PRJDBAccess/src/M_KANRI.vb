' Holds one M_KANRI row, keyed by the year value Nendo, and writes it back with Update. Update
' inserts the row or updates it, depending on whether a row for that year already exists. The
' writable properties hold the values. The read-only properties prefixed str, int, byt and bln
' return the same values under the names of the table's columns. Update is the only method that
' touches the database.
Imports ComLib
Imports System.Text
Imports ComLib.Entity
Public Class M_KANRI
	''' <summary>
	''' Defaults to -1 and is written as intId only when a new row is inserted. Updates never change
	''' it.
	''' </summary>
	Public Property Id As Integer = -1
	''' <summary>
	''' The key for Update's lookup and for its WHERE clause. If it is never set, Update works on
	''' the row for -1.
	''' </summary>
	Public Property Nendo As Integer = -1
	Public Property School As String = String.Empty
	Public Property SchoolAdrs As String = String.Empty
	Public Property Kocyo1 As String = String.Empty
	Public Property Span1 As String = String.Empty
	Public Property Kocyo2 As String = String.Empty
	Public Property Span2 As String = String.Empty
	Public Property Tensyutsu As Integer = 0
	Public Property Sotsugyo As Integer = 0
	Public Property Backup As Integer = 0
	Public Property StepNo As Integer = -1
	Public Property Tokatsu As String = String.Empty
	Public Property Yobi1 As String = String.Empty
	Public Property Yobi2 As String = String.Empty
	Public Property Yobi3 As String = String.Empty

	Public ReadOnly Property IntId As Integer
		Get
			Return Id
		End Get
	End Property
	Public ReadOnly Property intNendo As Integer
		Get
			Return Nendo
		End Get
	End Property
	Public ReadOnly Property strSchool As String
		Get
			Return School
		End Get
	End Property
	Public ReadOnly Property strSchoolAdrs As String
		Get
			Return SchoolAdrs
		End Get
	End Property
	Public ReadOnly Property strKocyo1 As String
		Get
			Return Kocyo1
		End Get
	End Property
	Public ReadOnly Property strSpan1 As String
		Get
			Return Span1
		End Get
	End Property
	Public ReadOnly Property strKocyo2 As String
		Get
			Return Kocyo2
		End Get
	End Property
	Public ReadOnly Property strSpan2 As String
		Get
			Return Span2
		End Get
	End Property
	Public ReadOnly Property bytTensyutsu As Integer
		Get
			Return Tensyutsu
		End Get
	End Property
	Public ReadOnly Property bytSotsugyo As Integer
		Get
			Return Sotsugyo
		End Get
	End Property
	Public ReadOnly Property blnBackup As Integer
		Get
			Return Backup
		End Get
	End Property
	Public ReadOnly Property strTokatsu As String
		Get
			Return Tokatsu
		End Get
	End Property
	Public ReadOnly Property strYobi1 As String
		Get
			Return Yobi1
		End Get
	End Property
	Public ReadOnly Property strYobi2 As String
		Get
			Return Yobi2
		End Get
	End Property
	Public ReadOnly Property strYobi3 As String
		Get
			Return Yobi3
		End Get
	End Property

	''' <summary>
	''' Example: with Nendo = 2 and no matching row, the method runs an INSERT of 16 columns. If a
	''' row exists, it runs an UPDATE of 14 columns for intNendo = 2.
	''' </summary>
	Public Sub Update(ByVal DB As DB.clsDB)
		Dim sql As New StringBuilder
		sql.AppendLine(" SELECT")
		sql.AppendLine("   IntId")
		sql.AppendLine(" FROM")
		sql.AppendLine("   M_KANRI")
		sql.AppendLine(" WHERE")
		' Nendo is an Integer, so only its digits and any minus sign go into the SQL text.
		sql.AppendLine("   intNendo = " & Nendo.ToString)

		' Only the row count is used to choose insert or update. The selected IntId value is never
		' read.
		Using dt As DataTable = DB.Fill(sql.ToString)
			If dt.Rows.Count = 0 Then
				'データが無い場合はインサート
				Dim s As New SqlSupporter
				With s
					.Add("intId", Me.Id)
					.Add("intNendo", Me.Nendo)
					.Add("strSchool", Me.School)
					.Add("strSchoolAdrs", Me.SchoolAdrs)
					.Add("strKocyo1", Me.Kocyo1)
					.Add("strSpan1", Me.Span1)
					.Add("strKocyo2", Me.Kocyo2)
					.Add("strSpan2", Me.Span2)
					.Add("bytTensyutsu", Me.Tensyutsu)
					.Add("bytSotsugyo", Me.Sotsugyo)
					.Add("blnBackup", Me.Backup)
					.Add("intStepNo", Me.StepNo)
					.Add("strTokatsu", Me.Tokatsu)
					.Add("strYobi1", Me.Yobi1)
					.Add("strYobi2", Me.Yobi2)
					.Add("strYobi3", Me.Yobi3)
				End With
				DB.Execute(s.InsertSql("M_KANRI"))
			Else
				'データが有る場合はアップデート
				Dim s As New SqlSupporter
				' intId and intNendo are left out here, so the existing row keeps its id and its
				' year.
				With s
					.Add("strSchool", Me.School)
					.Add("strSchoolAdrs", Me.SchoolAdrs)
					.Add("strKocyo1", Me.Kocyo1)
					.Add("strSpan1", Me.Span1)
					.Add("strKocyo2", Me.Kocyo2)
					.Add("strSpan2", Me.Span2)
					.Add("bytTensyutsu", Me.Tensyutsu)
					.Add("bytSotsugyo", Me.Sotsugyo)
					.Add("blnBackup", Me.Backup)
					.Add("intStepNo", Me.StepNo)
					.Add("strTokatsu", Me.Tokatsu)
					.Add("strYobi1", Me.Yobi1)
					.Add("strYobi2", Me.Yobi2)
					.Add("strYobi3", Me.Yobi3)
				End With
				DB.Execute(s.UpdateSql("M_KANRI", "intNendo", Me.Nendo))
			End If
		End Using
	End Sub
End Class
