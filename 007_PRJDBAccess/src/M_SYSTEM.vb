' Mirrors the single row of the M_SYSTEM table. The constructor loads it through the given clsDB,
' and Update writes the current property values back.
Option Explicit On

Public Class M_SYSTEM

    Public Property Nendo As Integer = 0
    Public Property KidoPassword As String = String.Empty
    Public Property WizardStep As Integer = -1
    Public Property SyoshikiMei As String = String.Empty

    Public Sub New(DB As ComLib.DB.clsDB)

        Dim sql As New System.Text.StringBuilder
        sql.AppendLine("SELECT * FROM M_SYSTEM")
        Using dt As DataTable = DB.Fill(sql.ToString)
            ' Fields are copied only when the table holds exactly one row. With zero or several
            ' rows every property keeps its default, e.g. WizardStep stays -1. A non-numeric Nendo
            ' or WizardStep makes CType throw.
            If (dt.Rows.Count = 1) Then
                Nendo = CType(dt.Rows(0)("Nendo").ToString, Integer)
                KidoPassword = dt.Rows(0)("KidoPassword").ToString
                WizardStep = CType(dt.Rows(0)("WizardStep").ToString, Integer)
                SyoshikiMei = dt.Rows(0)("SyoshikiMei").ToString
            End If
        End Using
    End Sub

    Public Sub Update(DB As ComLib.DB.clsDB)

        Dim sql As New System.Text.StringBuilder
        ' Deleting every row before the single insert keeps the table at one row, which the
        ' constructor needs in order to load anything.
        sql.Append("DELETE FROM M_SYSTEM")
        DB.Execute(sql.ToString)

        Dim supporter As New SqlSupporter

        supporter.Add("Nendo", Nendo)
        supporter.Add("KidoPassword", KidoPassword)
        supporter.Add("WizardStep", WizardStep)
        supporter.Add("SyoshikiMei", SyoshikiMei)

        DB.Execute(supporter.InsertSql("M_SYSTEM"))
    End Sub

End Class
