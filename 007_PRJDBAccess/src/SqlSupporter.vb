Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text


''' <summary>
''' Collects column-name/value pairs in the order they are added and renders them as the text of an
''' INSERT, an UPDATE SET list or an AND-joined condition. DeleteSql and the WHERE clause of
''' UpdateSql take their conditions from alternating name/value arguments instead of the list.
''' Values are inlined as literals, with single quotes doubled inside strings. Callers typically Add
''' pairs, optionally trim them with RemoveCol, generate a statement, then Clear before reuse.
''' </summary>
Public Class SqlSupporter
   Public Class SupporterItem
      Public Property ColumnName As String = String.Empty
      Public Property Value As Object

      Public Sub New(ByVal prmName As String, ByVal prmValue As Object)
         Me.ColumnName = prmName
         Me.Value = prmValue
      End Sub
   End Class

   ''' <summary>
   ''' Insertion order fixes the column order in every generated statement; duplicate names are
   ''' kept, not merged.
   ''' </summary>
   Private _ColumnInfo As New List(Of SupporterItem)

   Public Sub Add(ByVal prmName As String, ByVal prmValue As Object)
      _ColumnInfo.Add(New SupporterItem(prmName, prmValue))
   End Sub

   Public Sub Clear()
      _ColumnInfo.Clear()
   End Sub

   ''' <summary>
   ''' Keeps only the columns whose names appear in lstCol, matched case-sensitively. The loop runs
   ''' backwards so that RemoveAt does not shift entries not yet visited.
   ''' </summary>
   Public Sub RemoveCol(ByVal lstCol As List(Of String))
      For ii As Integer = _ColumnInfo.Count - 1 To 0 Step -1
         If lstCol.Contains(_ColumnInfo(ii).ColumnName) = False Then
            _ColumnInfo.RemoveAt(ii)
         End If
      Next
   End Sub

   ''' <summary>
   ''' Walks the same list twice so names and values line up by position, e.g. Add("ID",1) and
   ''' Add("NAME","O'Neil") give INSERT INTO T (ID,NAME) VALUES (1,'O''Neil').
   ''' </summary>
   Public Function InsertSql(ByVal strTable As String) As String
      Dim strSQL As New StringBuilder
      With strSQL
         .Append("INSERT INTO " & strTable & " (")
         For ii As Integer = 0 To _ColumnInfo.Count - 1
            If ii <> 0 Then
               .Append(",")
            End If
            .Append(_ColumnInfo(ii).ColumnName)
         Next
         .Append(") VALUES (")
         For ii As Integer = 0 To _ColumnInfo.Count - 1
            If ii <> 0 Then
               .Append(",")
            End If

            .Append(ToLiteral(_ColumnInfo(ii).Value))
         Next
         .Append(")")
      End With

      Return strSQL.ToString
   End Function

   ''' <summary>A column value as an SQL literal: NULL, a quoted date or string, or the value's text.</summary>
   Private Shared Function ToLiteral(ByVal value As Object) As String
      ' Nothing and DBNull become NULL. Dates use an invariant ISO-style pattern with
      ' milliseconds, so the text does not depend on the current culture. Any other non-string
      ' value is inlined as its ToString text.
      If value Is Nothing OrElse TypeOf value Is DBNull Then
         Return "NULL"
      ElseIf TypeOf value Is Date Then
         Return "'" & CDate(value).ToString("yyyy-MM-dd'T'HH:mm:ss.fff", CultureInfo.InvariantCulture) & "'"
      ElseIf TypeOf value Is String Then
         Return "'" & value.ToString.Replace("'", "''") & "'"
      End If
      Return value.ToString
   End Function

   ''' <summary>
   ''' strWhere alternates column name and value, read in steps of two: ("ID",5,"KIND","A") gives
   ''' WHERE ID = 5 AND KIND = 'A'. With no arguments, no WHERE clause is added.
   ''' </summary>
   Public Function UpdateSql(ByVal strTable As String, ByVal ParamArray strWhere() As Object) As String
      Dim strSQL As New StringBuilder
      With strSQL
         .Append(" UPDATE " & strTable)
         .Append(" SET ")
         For ii As Integer = 0 To _ColumnInfo.Count - 1
            If ii <> 0 Then
               .Append(",")
            End If
            .Append(_ColumnInfo(ii).ColumnName)
            .Append(" = ")
            .Append(ToLiteral(_ColumnInfo(ii).Value))
         Next
         If strWhere IsNot Nothing AndAlso strWhere.Length > 0 Then
            With .Append(" WHERE ")
               For ii As Integer = 0 To strWhere.Length - 1 Step 2
                  If ii <> 0 Then
                     .Append(" AND ")
                  End If
                  .Append(strWhere(ii).ToString)
                  .Append(" = ")
                  ' Only strings are quoted here; dates and other values go in as their plain
                  ' ToString text rather than through ToLiteral.
                  If TypeOf (strWhere(ii + 1)) Is String Then
                     .Append("'" & strWhere(ii + 1).ToString.Replace("'", "''") & "'")
                  Else
                     .Append(strWhere(ii + 1).ToString)
                  End If
               Next
            End With
         End If

      End With

      Return strSQL.ToString
   End Function

   ''' <summary>
   ''' Conditions use the same name/value pairing as UpdateSql, and omitting them leaves the DELETE
   ''' without a WHERE clause.
   ''' </summary>
   Public Function DeleteSql(ByVal strTable As String, ByVal ParamArray strWhere() As Object) As String
      Dim strSQL As New StringBuilder
      With strSQL
         .Append(" DELETE FROM " & strTable)
         If strWhere IsNot Nothing AndAlso strWhere.Length > 0 Then
            With .Append(" WHERE ")
               For ii As Integer = 0 To strWhere.Length - 1 Step 2
                  If ii <> 0 Then
                     .Append(" AND ")
                  End If
                  .Append(strWhere(ii).ToString)
                  .Append(" = ")
                  If TypeOf (strWhere(ii + 1)) Is String Then
                     .Append("'" & strWhere(ii + 1).ToString.Replace("'", "''") & "'")
                  Else
                     .Append(strWhere(ii + 1).ToString)
                  End If
               Next
            End With
         End If
      End With

      Return strSQL.ToString
   End Function

   ''' <summary>
   ''' Builds a condition from the collected pairs, joined with AND and without the WHERE keyword,
   ''' so callers can append it themselves.
   ''' </summary>
   Public Function Where() As String
      Dim strSQL As New StringBuilder
      With strSQL
         For ii As Integer = 0 To _ColumnInfo.Count - 1
            If ii <> 0 Then
               .Append(" AND ")
            End If
            .Append(_ColumnInfo(ii).ColumnName)
            .Append(" = ")
            If TypeOf (_ColumnInfo(ii).Value) Is String Then
               .Append("'" & _ColumnInfo(ii).Value.ToString.Replace("'", "''") & "'")
            Else
               .Append(_ColumnInfo(ii).Value.ToString)
            End If
         Next
      End With
      Return strSQL.ToString
   End Function

   ''' <summary>
   ''' True once at least one pair has been added.
   ''' </summary>
   Public Function HaveColumn() As Boolean
      If _ColumnInfo.Count > 0 Then
         Return True
      Else
         Return False
      End If
   End Function
End Class
