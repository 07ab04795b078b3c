Imports System.Text
Imports ComLib.DB

''' <summary>
''' Class list for one year and grade, stored in D_PASSWORD2.
''' </summary>
Public Class LIST_D_KUMI
    Inherits LIST_BASE

    '**************************************************************
    '概要：データを読み込む
    '**************************************************************
    Public Sub LoadData(ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer)

        ' Clears first, so a reload replaces the list.
        Clear()
        Dim DAT As D_KUMI
        Using DT As DataTable = SelectData(DB, intNendo, intGakunen)
            For Each DR As DataRow In DT.Rows
                DAT = New D_KUMI

                ' A DBNull IntId turns into an empty string through ToString, and CInt then
                ' throws, which stops the load partway through with the list only partly filled.
                DAT.Id = CInt(DR.Item("IntId").ToString)
                DAT.Kumi = DR.Item("strKumi").ToString

                ' Entries are appended in the query's strKumi order, so the list keeps that order.
                Me.Add(DAT)
            Next
        End Using
    End Sub

    '**************************************************************
    '概要：データを取得する
    '**************************************************************
    Private Function SelectData(ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer) As DataTable
        Dim SQL As New StringBuilder

        With SQL
            .AppendLine(" SELECT")
            .AppendLine("   IntId")
            .AppendLine("  ,strKumi")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            ' Both filters are built by joining the integer parameters into the SQL text as
            ' numeric literals, so intGakunen is compared against the bytNen column.
            .AppendLine("   intNendo =" & intNendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & intGakunen.ToString)
            .AppendLine(" ORDER BY")
            ' Sorts as text, so "10" comes before "2".
            .AppendLine("   strKumi")
        End With
        Dim DT As DataTable = Nothing
        Try
            DT = DB.Fill(SQL.ToString)
        Catch ex As Exception
            ' Rethrowing keeps the original stack trace. A failed query reaches the caller instead
            ' of returning Nothing.
            Throw
        End Try
        Return DT
    End Function

    ''' <summary>
    ''' Appends an empty D_KUMI and returns it for the caller to fill in. It reaches the table only
    ''' when Update rewrites the whole list.
    ''' </summary>
    Public Overrides Function AddNew() As Object
        Dim DAT As New D_KUMI
        Me.Add(DAT)
        Return DAT
    End Function

    '**************************************************************
    '概要：更新処理
    '**************************************************************
    Public Sub Update(ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer)
        ' Replace-all save: every row for this year and grade is deleted, then each entry without
        ' DelFlag = 1 is written again. Entries marked for deletion are removed simply by not
        ' being rewritten.
        DB.Execute((New SqlSupporter).DeleteSql("D_PASSWORD2", "intNendo", intNendo, "bytNen", intGakunen))

        For Each DAT As D_KUMI In Me
            If DAT.DelFlag <> 1 Then
                ' Each entry writes its own row using the year and grade passed to Update, not
                ' values stored on the entry.
                DAT.Update(DB, intNendo, intGakunen)
            End If
        Next

    End Sub

    '**************************************************************
    '概要：他学年の組が存在するかチェックする
    '**************************************************************
    Public Shared Function Exist(ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer,
                            ByVal IntId As Integer) As Boolean

        Dim SQL As New StringBuilder

        With SQL
            .AppendLine(" SELECT IntId")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " + intNendo.ToString())
            .AppendLine(" AND")
            ' Looks for the same IntId under a different grade in the same year. With intGakunen =
            ' 2 and IntId = 7, a row with bytNen 3 and IntId 7 gives True, while rows with bytNen
            ' 2 or 0 are ignored.
            .AppendLine("   bytNen <> " + intGakunen.ToString())
            .AppendLine(" AND")
            .AppendLine("   bytNen <> 0 ") '0年生の対応
            .AppendLine(" AND")
            .AppendLine("   IntId = " + IntId.ToString())
        End With
        Using DT As DataTable = DB.Fill(SQL.ToString())
            ' Returning from inside Using still disposes the table.
            If DT.Rows.Count > 0 Then Return True
        End Using

        Return False

    End Function

End Class
