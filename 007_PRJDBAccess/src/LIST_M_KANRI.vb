''' <summary>
''' Loads the M_KANRI table into an in-memory list of M_KANRI items and adds new entries to both the
''' table and the list. SelectData orders rows by intNendo descending, so index 0 holds the largest
''' Nendo and the last index the smallest. NextNendo copies settings from Item(0) and inserts at
''' index 0, while GetStartNendo counts back from the end, so both depend on that order.
''' UpdateTokatuKanten is shared and writes to the table without touching any loaded list.
''' </summary>
Public Class LIST_M_KANRI
    Inherits LIST_BASE
    Default Public Shadows Property Item(ByVal intIndex As Object) As M_KANRI
        Get
            Return DirectCast(MyBase.Item(intIndex), M_KANRI)
        End Get
        Set(ByVal value As M_KANRI)
            MyBase.Item(intIndex) = value
        End Set
    End Property
    ''' <summary>
    ''' Clears first, so a second call replaces rather than appends; each column is read as text and
    ''' assigned to its M_KANRI property, keeping the query's descending intNendo order.
    ''' </summary>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB)
        Clear()
        Using DT = SelectData(DB)
            For Each DR As DataRow In DT.Rows
                Dim D As New M_KANRI()
                D.Id = DR("IntId").ToString()
                D.Nendo = DR("intNendo").ToString()                 '①
                D.School = DR("strSchool").ToString()               '②
                D.SchoolAdrs = DR("strSchoolAdrs").ToString()       '③
                D.Kocyo1 = DR("strKocyo1").ToString()               '④
                D.Span1 = DR("strSpan1").ToString()                 '⑤
                D.Kocyo2 = DR("strKocyo2").ToString()               '⑥
                D.Span2 = DR("strSpan2").ToString()                 '⑦
                D.Tensyutsu = DR("bytTensyutsu").ToString()         '⑧
                D.Sotsugyo = DR("bytSotsugyo").ToString()           '⑨
                D.Backup = DR("blnBackup").ToString()               '⑩
                D.StepNo = DR("intStepNo").ToString()
                D.Tokatsu = DR("strTokatsu").ToString()
                D.Yobi1 = DR("strYobi1").ToString()
                D.Yobi2 = DR("strYobi2").ToString()
                D.Yobi3 = DR("strYobi3").ToString()
                Add(D)
            Next
        End Using
    End Sub
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB) As DataTable
        Dim Sql As New System.Text.StringBuilder
        With Sql
            .AppendLine(" SELECT")
            .AppendLine("   IntId")                     'ID
            .AppendLine("  ,intNendo")                  '①
            .AppendLine("  ,strSchool")                 '②
            .AppendLine("  ,strSchoolAdrs")             '③
            .AppendLine("  ,strKocyo1")                 '④
            .AppendLine("  ,strSpan1")                  '⑤
            .AppendLine("  ,strKocyo2")                 '⑥
            .AppendLine("  ,strSpan2")                  '⑦
            .AppendLine("  ,bytTensyutsu")              '⑧
            .AppendLine("  ,bytSotsugyo")               '⑨
            .AppendLine("  ,blnBackup")                 '⑩
            .AppendLine("  ,intStepNo")
            .AppendLine("  ,strTokatsu")
            .AppendLine("  ,strYobi1")
            .AppendLine("  ,strYobi2")
            .AppendLine("  ,strYobi3")
            .AppendLine(" FROM")
            .AppendLine("   M_KANRI")
            .AppendLine(" ORDER BY")
            .AppendLine("   intNendo DESC")
        End With
        Dim ret As DataTable = Nothing
        Try
            ret = DB.Fill(Sql.ToString())

        Catch ex As Exception
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Builds an update through SqlSupporter that sets only strTokatsu on M_KANRI; a list already
    ''' loaded keeps its old Tokatsu values until LoadData runs again.
    ''' </summary>
    Public Shared Sub UpdateTokatuKanten(ByVal DB As ComLib.DB.clsDB, ByVal strKanten As String)
        Dim sql As New PRJ_DBAccess.SqlSupporter()
        sql.Add("strTokatsu", strKanten)
        DB.Execute(sql.UpdateSql("M_KANRI"))
    End Sub
    ''' <summary>
    ''' Linear scan returning the first item whose Nendo equals the argument, or Nothing when none
    ''' does.
    ''' </summary>
    Public Function FindData(ByVal intNendo As Integer) As M_KANRI
        For Each obj As M_KANRI In Me
            If obj.Nendo = intNendo Then
                Return obj
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' With the list in descending Nendo order, index Count minus G_MaxGakunen is the
    ''' G_MaxGakunen-th entry counted from the smallest: for Nendo values 10, 9, 8, 7, 6 and
    ''' G_MaxGakunen 3 it reads index 2 and returns 8. The index is only in range when Count is at
    ''' least G_MaxGakunen.
    ''' </summary>
    Public Function GetStartNendo() As Integer
        Return Me.Item(Count - ComShare.GL.clsGlobal.G_MaxGakunen).Nendo
    End Function
    Public Sub NextNendo(ByVal DB As ComLib.DB.clsDB, ByVal intNendo As Integer)
        ' An empty list gets G_MaxGakunen entries counting down from intNendo with Ids from 1: for
        ' intNendo 10 and G_MaxGakunen 3 it writes Nendo 10, 9, 8 with Ids 1, 2, 3, each saved and
        ' then appended so the list stays descending.
        If Me.Count = 0 Then
            Dim intKanriId As Integer = 1
            For i = intNendo To intNendo - ComShare.GL.clsGlobal.G_MaxGakunen + 1 Step -1
                Dim D As New M_KANRI()
                D.Id = intKanriId
                D.Nendo = i
                D.Backup = 1
                D.Tensyutsu = 0
                D.Sotsugyo = 1
                D.Yobi1 = "10"      '帳票備考文字　2019/02/21
                D.StepNo = 4        'Ver13.01.00
                D.Update(DB)
                Add(D)
                intKanriId += 1
            Next
        Else
            ' Otherwise the new Id is the largest loaded Id plus one, so gaps in the Ids are left
            ' as they are rather than reused.
            Dim intId = 0
            For Each obj As PRJ_DBAccess.M_KANRI In Me
                If obj.Id > intId Then
                    intId = obj.Id
                End If
            Next
            intId += 1

            Dim D As New M_KANRI()
            D.Id = intId
            D.Nendo = intNendo
            ' Item(0) is the entry with the largest Nendo, so the new entry takes over the newest
            ' loaded settings; StepNo is not among the copied fields.
            D.School = Me.Item(0).School
            D.SchoolAdrs = Me.Item(0).SchoolAdrs
            D.Kocyo1 = Me.Item(0).Kocyo1
            D.Span1 = Me.Item(0).Span1
            D.Kocyo2 = Me.Item(0).Kocyo2
            D.Span2 = Me.Item(0).Span2
            D.Tensyutsu = Me.Item(0).Tensyutsu
            D.Sotsugyo = Me.Item(0).Sotsugyo
            D.Backup = Me.Item(0).Backup
            D.Tokatsu = Me.Item(0).Tokatsu
            D.Yobi1 = Me.Item(0).Yobi1      '帳票備考文字　2019/02/21
            D.Yobi2 = Me.Item(0).Yobi2
            D.Yobi3 = Me.Item(0).Yobi3

            D.Update(DB)
            ' Inserting at index 0 rather than appending keeps the descending Nendo order
            ' GetStartNendo relies on, provided intNendo is larger than the current newest Nendo.
            Me.Insert(0, D)
        End If
    End Sub

End Class
