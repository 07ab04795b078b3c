' Reads user account rows from D_PASSWORD and looks up teaching assignments in D_PASSWORD2. Each
' shared function builds one SELECT with a StringBuilder, runs it through DB.Fill and reduces the
' rows to a plain list or a Boolean, so none of them needs an instance. An instance is a LIST_BASE
' collection of D_PASSWORD items. LoadData clears it and refills it from SelectData, AddNew
' appends blank items, FindData searches by Id, and Update passes the DB and year to each item's
' own Update.
Imports ComLib.DB
Imports System.Text

Public Class LIST_D_PASSWORD
    Inherits LIST_BASE

    ''' <summary>
    ''' 指定された年度で担当している学年をリスト化
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <param name="intId"></param>
    ''' <returns></returns>
    Public Shared Function GetSenseiGakunen(ByVal DB As clsDB, ByVal intId As Integer, ByVal intNendo As Integer) As List(Of Integer)

        Dim ret As New List(Of Integer)

        Dim sb As New StringBuilder
        With sb
            .AppendLine(" SELECT DISTINCT bytNen")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            .AppendLine("   IntId = " & intId.ToString)
            .AppendLine(" AND")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   bytNen")
        End With

        Using dt As DataTable = DB.Fill(sb.ToString)
            For Each dr As DataRow In dt.Rows
                ' The column is read as text, and List(Of Integer).Add converts that text back to
                ' Integer. Text that is not a whole number makes the conversion throw.
                ret.Add(dr("bytNen").ToString)
            Next
        End Using

        Return ret

    End Function

    ''' <summary>
    ''' 指定された年度、学年で担当しているクラスをリスト化
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <param name="intId"></param>
    ''' <param name="intNendo"></param>
    ''' <param name="intGakunen"></param>
    ''' <returns></returns>
    Public Shared Function GetSenseiKumi(ByVal DB As clsDB, ByVal intId As Integer, ByVal intNendo As Integer, ByVal intGakunen As Integer) As List(Of String)

        Dim ret As New List(Of String)

        Dim sb As New StringBuilder
        With sb
            .AppendLine(" SELECT DISTINCT strKumi")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            .AppendLine("   IntId = " & intId.ToString)
            .AppendLine(" AND")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & intGakunen.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   strKumi")
        End With

        Using dt As DataTable = DB.Fill(sb.ToString)
            For Each dr As DataRow In dt.Rows
                ret.Add(dr("strKumi").ToString)
            Next
        End Using

        Return ret

    End Function

    ''' <summary>
    ''' 指定された年度、学年のクラスをリスト化
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <param name="intNendo"></param>
    ''' <param name="intGakunen"></param>
    ''' <returns></returns>
    Public Shared Function GetKumi(ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer) As List(Of String)

        Dim ret As New List(Of String)

        Dim sb As New StringBuilder
        With sb
            .AppendLine(" SELECT DISTINCT strKumi")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD2")
            .AppendLine(" WHERE")
            .AppendLine("   intNendo = " & intNendo.ToString)
            .AppendLine(" AND")
            .AppendLine("   bytNen = " & intGakunen.ToString)
            .AppendLine(" ORDER BY")
            .AppendLine("   strKumi")
        End With

        Using dt As DataTable = DB.Fill(sb.ToString)
            For Each dr As DataRow In dt.Rows
                ' The Contains check skips class text already in the list, so each name appears
                ' once, in the order the query returned it.
                If ret.Contains(dr("strKumi").ToString) = False Then
                    ret.Add(dr("strKumi").ToString)
                End If
            Next
        End Using

        Return ret

    End Function

    ''' <summary>
    ''' Returns True as soon as one D_PASSWORD row has this exact user name, and False when the
    ''' table has none.
    ''' </summary>
    Public Shared Function IsExist(ByVal DB As clsDB, ByVal strName As String) As Boolean

        Dim sb As New StringBuilder
        With sb
            .AppendLine(" SELECT strUser")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD")
            .AppendLine(" WHERE")
            ' Each single quote in the name is doubled so the value stays inside the SQL string
            ' literal; the name a'b becomes strUser = 'a''b'.
            .AppendLine("   strUser = '" & strName.Replace("'", "''") & "'")
        End With

        Using dt As DataTable = DB.Fill(sb.ToString)
            If dt.Rows.Count > 0 Then
                Return True
            End If
        End Using

        Return False

    End Function

    Public Sub LoadData(ByVal DB As clsDB, ByVal intNendo As Integer)

        ' Clearing first makes a second call replace the items instead of adding to them.
        Me.Clear()

        Using dt As DataTable = SelectData(DB, intNendo)

            For Each dr As DataRow In dt.Rows
                Dim Data As New D_PASSWORD
                Data.Id = dr("IntId").ToString
                Data.UserName = dr("strUser").ToString
                Data.Password = dr("strPassWord").ToString
                ' DBNull reads as empty text, and CInt of empty text throws. The load then stops
                ' partway, keeping the items already added.
                Data.UserKubun = CInt(dr("bytUserkbn").ToString)
                ' Keeps a second copy of the kubun exactly as it was read from the table.
                Data.DBUserKubun = Data.UserKubun
                Data.LoginDate = dr("dtLogin").ToString
                Data.Zaiseki = CInt(dr("blnZaiseki").ToString)
                Data.JidoFlag = CInt(dr("blnChkUser").ToString)
                Data.SyoshikiMei = dr("strSyoshikiMei").ToString
                Data.Yobi1 = dr("strYobi1").ToString
                Data.Yobi2 = dr("strYobi2").ToString
                Data.Yobi3 = dr("strYobi3").ToString
                Me.Add(Data)
            Next

        End Using

    End Sub

    ''' <summary>
    ''' Every row of D_PASSWORD is read, ordered by IntId.
    ''' </summary>
    Private Function SelectData(ByVal DB As clsDB, ByVal intNendo As Integer) As DataTable

        Dim sb As New StringBuilder
        With sb
            .AppendLine(" SELECT")
            .AppendLine("   A.IntId")
            .AppendLine("  ,A.strUser")
            .AppendLine("  ,A.strPassWord")
            .AppendLine("  ,A.dtLogin")
            .AppendLine("  ,A.blnZaiseki")
            .AppendLine("  ,A.blnChkUser")
            .AppendLine("  ,A.strSyoshikiMei")
            .AppendLine("  ,A.strYobi1")
            .AppendLine("  ,A.strYobi2")
            .AppendLine("  ,A.strYobi3")
            .AppendLine("  ,A.bytUserkbn")
            .AppendLine(" FROM")
            .AppendLine("   D_PASSWORD A")
            .AppendLine(" ORDER BY")
            .AppendLine("   A.IntId")
        End With

        Dim dt As DataTable = Nothing

        Try
            dt = DB.Fill(sb.ToString)
        Catch ex As Exception
            Throw
        Finally
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' The new blank item is added to the collection before it is returned, typed as Object as the
    ''' LIST_BASE override requires.
    ''' </summary>
    Public Overrides Function AddNew() As Object

        Dim Data As D_PASSWORD = New D_PASSWORD
        Me.Add(Data)

        Return Data

    End Function

    ''' <summary>
    ''' Each item writes itself in list order with the same DB and year; an exception from one item
    ''' stops the items after it.
    ''' </summary>
    Public Sub Update(ByVal DB As clsDB, ByVal intNendo As Integer)
        For Each Data As D_PASSWORD In Me
            Data.Update(DB, intNendo)
        Next
    End Sub

    ''' <summary>
    ''' Linear scan that returns the first item with this Id, or Nothing when no item has it.
    ''' </summary>
    Public Function FindData(ByVal intId As Integer) As D_PASSWORD

        For Each Data As D_PASSWORD In Me
            If Data.Id = intId Then
                Return Data
            End If
        Next

        Return Nothing

    End Function

End Class
