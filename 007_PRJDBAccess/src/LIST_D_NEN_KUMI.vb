' Loads the distinct bytNen/strKumi pairs from D_PASSWORD2 for one intNendo, sorted by grade then
' class, and lets callers look a pair up. LoadData must run first, since FindData searches only
' the loaded list.
Option Strict On
Option Explicit On
Option Compare Binary

Imports ComLib.DB


Public Class LIST_D_NEN_KUMI
  Inherits LIST_BASE

  ''' <summary>
  ''' Clears first, so each call replaces the previous year's pairs.
  ''' </summary>
  Public Sub LoadData(ByVal DB As clsDB, ByVal intNendo As Integer)
    Clear()
    Using dt As DataTable = SelectData(DB, intNendo)
      Dim obj As D_NEN_KUMI
      For Each dr As DataRow In dt.Rows
        obj = New D_NEN_KUMI()
        obj.Gakunen = CInt(dr.Item("bytNen").ToString())
        obj.Kumi = dr.Item("strKumi").ToString()
        Add(obj)
      Next
    End Using
  End Sub

  Private Function SelectData(ByVal DB As clsDB, ByVal intNendo As Integer) As DataTable
    Dim sbSQL As New System.Text.StringBuilder()
    With sbSQL
      .AppendLine(" SELECT DISTINCT bytNen, strKumi")
      .AppendLine(" FROM")
      .AppendLine("   D_PASSWORD2")
      .AppendLine(" WHERE")
      .AppendLine("   intNendo = " + intNendo.ToString())
      .AppendLine(" ORDER BY")
      .AppendLine("   bytNen")
      .AppendLine("  ,strKumi")
    End With
    Dim dt As DataTable = Nothing
    Try
      dt = DB.Fill(sbSQL.ToString)
    Catch ex As Exception
      Throw
    End Try
    Return dt
  End Function

  ''' <summary>
  ''' Linear search returning the first object whose Gakunen and Kumi both match, or Nothing; under
  ''' Option Compare Binary, Kumi must match exactly, including case.
  ''' </summary>
  Public Function FindData(ByVal intGakunen As Integer, ByVal strKumi As String) As D_NEN_KUMI
    For Each objData As D_NEN_KUMI In Me
      If (objData.Gakunen = intGakunen _
        AndAlso objData.Kumi = strKumi) Then
        Return objData
      End If
    Next
    Return Nothing
  End Function

End Class
