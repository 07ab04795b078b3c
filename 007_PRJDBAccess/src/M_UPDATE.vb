' Brings an existing database up to date, tracked by the UPDATENO value in M_UPDATE.
' DatabaseUpdate opens a transaction and creates M_UPDATE seeded with 0 if it is absent. It then
' reads the number and, while it is below 1, calls 教科別所見テーブル作成 and then 教科別所見対応. The last
' statement of 教科別所見対応 sets UPDATENO to 1, so a later run finds 1 and does nothing. A failure in
' any step calls RollBack and rethrows the exception to the caller.
Option Explicit On

Public Class M_UPDATE

    Public Shared Sub DatabaseUpdate(DB As ComLib.DB.clsDB)

        DB.BeginTransaction()
        Try
            ' A new M_UPDATE starts at 0, so the Case Is < 1 branch below runs on a freshly
            ' created table.
            If (DB.IsExist("M_UPDATE") = False) Then
                Dim sql As New System.Text.StringBuilder
                sql.AppendLine("CREATE TABLE M_UPDATE (")
                sql.AppendLine("    UPDATENO INTEGER")
                sql.AppendLine(")")
                DB.Execute(sql.ToString)

                Dim supporter As New SqlSupporter
                supporter.Add("UPDATENO", 0)
                DB.Execute(supporter.InsertSql("M_UPDATE"))
            End If

            Using dt As DataTable = DB.Fill("SELECT UPDATENO FROM M_UPDATE")
                ' Each Case selects the updates still to apply: with UPDATENO 0 both calls run,
                ' and with 1 or more Case Else does nothing.
                Select Case CType(dt.Rows(0)("UPDATENO").ToString, Integer)
                    Case Is < 1
                        ' The tables are created first; the link items inserted next name
                        ' M_KYOKASYOKEN.SubjectNm.
                        Call 教科別所見テーブル作成(DB)
                        Call 教科別所見対応(DB)
                    Case Else
                End Select
            End Using

            DB.Commit()
        Catch ex As Exception
            DB.RollBack()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Creates S_KYOKASYOKEN and M_KYOKASYOKEN and fills S_KYOKASYOKEN with one row per subject;
    ''' M_KYOKASYOKEN is left empty here.
    ''' </summary>
    Public Shared Sub 教科別所見テーブル作成(DB As ComLib.DB.clsDB)

        ' Only S_KYOKASYOKEN is tested, so when it exists neither table is created and the method
        ' returns at once.
        If (DB.IsExist("S_KYOKASYOKEN")) Then Exit Sub

        Dim sql As New System.Text.StringBuilder
        sql.AppendLine("CREATE TABLE S_KYOKASYOKEN (")
        sql.AppendLine("    ID           INTEGER")
        sql.AppendLine("   ,Visible      INTEGER")
        sql.AppendLine("   ,SubjectId    INTEGER")
        sql.AppendLine("   ,SubjectNm    TEXT")
        sql.AppendLine(")")
        DB.Execute(sql.ToString)

        sql.Clear()
        sql.AppendLine("CREATE TABLE M_KYOKASYOKEN (")
        sql.AppendLine("    SyoshikiMei  TEXT")
        sql.AppendLine("   ,ID           INTEGER")
        sql.AppendLine("   ,Visible      INTEGER")
        sql.AppendLine("   ,SubjectId    INTEGER")
        sql.AppendLine("   ,SubjectNm    TEXT")
        sql.AppendLine("   ,KyokaBetu    INTEGER")
        sql.AppendLine(")")
        DB.Execute(sql.ToString)

        ' 教科別所見対応 holds the same names in the same order, so SubjectId i+1 here matches the
        ' SubjectId and the strKyokaSyoken column number used there.
        Dim subjects() As String = New String() {"生活", "国語", "算数", "音楽", "図画工作",
                                                 "体育", "特別活動", "自立活動",
                                                 "予備1", "予備2", "予備3"}
        For i As Integer = 0 To subjects.Length - 1 Step 1
            Dim supporter As New SqlSupporter
            supporter.Add("ID", i + 1)
            supporter.Add("SubjectId", i + 1)
            supporter.Add("SubjectNm", subjects(i))
            ' Names starting with 予備 are inserted hidden. For example, index 8 (予備1) gets ID 9,
            ' SubjectId 9 and Visible 0, while index 0 (生活) gets ID 1 and Visible 1.
            If (subjects(i).StartsWith("予備")) Then
                supporter.Add("Visible", 0)
            Else
                supporter.Add("Visible", 1)
            End If

            DB.Execute(supporter.InsertSql("S_KYOKASYOKEN"))
        Next

    End Sub

    ''' <summary>
    ''' Replaces the top-level link items with a new tree, built in memory first and inserted in
    ''' list order. It then adds the per-subject text columns to D_SIDO and records update 1 as
    ''' done.
    ''' </summary>
    Private Shared Sub 教科別所見対応(DB As ComLib.DB.clsDB)

        Dim sql As New System.Text.StringBuilder

        Dim subjects As String() = New String() {"生活", "国語", "算数", "音楽", "図画工作",
                                                 "体育", "特別活動", "自立活動",
                                                 "予備1", "予備2", "予備3"}

        ' Collects every item so that SortNo follows insertion order; each parent is added to the
        ' list before its children.
        Dim linklist As New List(Of S_LINKITEM)

        Dim item As S_LINKITEM

        '通知表：所見
        item = New S_LINKITEM
        item.Id = "X001000000"
        item.ParentId = "X000000000"
        item.DisplayName = "教科別所見（１枠）"
        item.DataType = 0
        item.SubjectId = 0
        item.KantenId = 0
        item.Gakunen = 0
        item.Sample = ""
        item.Wareki = 0
        item.Format = ""
        item.LinkItem = ""
        linklist.Add(item)

        ' Six grade items under X001000000 get IDs X000000001 to X000000006, all bound to the
        ' single D_SIDO.strKyokaSyoken column.
        For gakunen As Integer = 1 To 6 Step 1
            item = New S_LINKITEM
            item.Id = "X00000000" & gakunen.ToString
            item.ParentId = "X001000000"
            item.DisplayName = "{G}年 特別支援教科別所見"
            item.DataType = 5
            item.SubjectId = 0
            item.KantenId = 0
            item.Gakunen = gakunen
            ' The sample starts with the grade in full-width digits, e.g. 3 becomes 【３年】, followed
            ' by a fixed run of filler characters.
            item.Sample = "【" & StrConv(gakunen.ToString, VbStrConv.Wide) &
                "年】 教科別所見　○○○○○○○○○１○○○○○○○○○２○○○○○○○○○３○○○○○○○○○４○○○○○○○○○５○○○○○○○○○６○○○○○○○○○７○○○○○○○○○８○○○○○○○○○９○○○○○○○○○０"
            item.Wareki = 0
            item.Format = ""
            item.LinkItem = "D_SIDO.strKyokaSyoken"
            linklist.Add(item)
        Next

        '通知表：教科ごと
        item = New S_LINKITEM
        item.Id = "X002000000"
        item.ParentId = "X000000000"
        item.DisplayName = "教科別所見（教科ごと）"
        item.DataType = 0
        item.SubjectId = 0
        item.KantenId = 0
        item.Gakunen = 0
        item.Sample = ""
        item.Wareki = 0
        item.Format = ""
        item.LinkItem = ""
        linklist.Add(item)

        item = New S_LINKITEM
        item.Id = "X002002000"
        item.ParentId = "X002000000"
        item.DisplayName = "教科名"
        item.DataType = 0
        item.SubjectId = 0
        item.KantenId = 0
        item.Gakunen = 0
        item.Sample = ""
        item.Wareki = 0
        item.Format = ""
        item.LinkItem = ""
        linklist.Add(item)

        For i As Integer = 0 To subjects.Length - 1 Step 1
            item = New S_LINKITEM
            ' The subject number is padded to two digits: i = 0 gives X002002001 and i = 10 gives
            ' X002002011, each bound to M_KYOKASYOKEN.SubjectNm with SubjectId i+1.
            item.Id = "X0020020" & (i + 1).ToString.PadLeft(2, "0"c)
            item.ParentId = "X002002000"
            item.DisplayName = "{S} 教科名"
            item.DataType = 5
            item.SubjectId = i + 1
            item.KantenId = 0
            item.Gakunen = 0
            item.Sample = ""
            item.Wareki = 0
            item.Format = ""
            item.LinkItem = "M_KYOKASYOKEN.SubjectNm"
            linklist.Add(item)
        Next

        item = New S_LINKITEM
        item.Id = "X002003000"
        item.ParentId = "X002000000"
        item.DisplayName = "評価"
        item.DataType = 0
        item.SubjectId = 0
        item.KantenId = 0
        item.Gakunen = 0
        item.Sample = ""
        item.Wareki = 0
        item.Format = ""
        item.LinkItem = ""
        linklist.Add(item)

        For i As Integer = 0 To subjects.Length - 1 Step 1
            item = New S_LINKITEM
            ' One group per subject, ending in 0, e.g. subject 1 gives X002003010. These groups
            ' carry no LinkItem and act as parents for the grade rows below.
            item.Id = "X002003" & (i + 1).ToString.PadLeft(2, "0"c) & "0"
            item.ParentId = "X002003000"
            item.DisplayName = "{S}"
            item.DataType = 5
            item.SubjectId = i + 1
            item.KantenId = 0
            item.Gakunen = 0
            item.Sample = ""
            item.Wareki = 0
            item.Format = ""
            item.LinkItem = ""
            linklist.Add(item)
        Next

        For i As Integer = 0 To subjects.Length - 1 Step 1
            For gakunen As Integer = 1 To 6 Step 1
                item = New S_LINKITEM
                ' The last digit replaces the group's trailing 0 with the grade. For example,
                ' subject 2, grade 4 gives X002003024 under X002003020, bound to
                ' D_SIDO.strKyokaSyoken2, one of the columns added at the end.
                item.Id = "X002003" & (i + 1).ToString.PadLeft(2, "0"c) & gakunen.ToString
                item.ParentId = "X002003" & (i + 1).ToString.PadLeft(2, "0"c) & "0"
                item.DisplayName = "{G}年 {S} 評価"
                item.DataType = 5
                item.SubjectId = i + 1
                item.KantenId = 0
                item.Gakunen = gakunen
                item.Sample = "【" & StrConv(gakunen.ToString, VbStrConv.Wide) &
                    "年】" & subjects(i) & " 教科別所見　○○○○○○○○○１○○○○○○○○○２○○○○○○○○○３○○○○○○○○○４○○○○○○○○○５○○○○○○○○○６○○○○○○○○○７○○○○○○○○○８○○○○○○○○○９○○○○○○○○○０"
                item.Wareki = 0
                item.Format = ""
                item.LinkItem = "D_SIDO.strKyokaSyoken" & (i + 1).ToString
                linklist.Add(item)
            Next
        Next

        item = New S_LINKITEM
        item.Id = "X003000000"
        item.ParentId = "X000000000"
        item.DisplayName = "行動の記録（特別支援）"
        item.DataType = 0
        item.SubjectId = 0
        item.KantenId = 0
        item.Gakunen = 0
        item.Sample = ""
        item.Wareki = 0
        item.Format = ""
        item.LinkItem = ""
        linklist.Add(item)

        For gakunen As Integer = 1 To 6 Step 1
            item = New S_LINKITEM
            ' Grade IDs continue the X00000000 sequence after the six earlier grade items by
            ' adding 6, e.g. grade 1 gives X000000007.
            item.Id = "X00000000" & (gakunen + 6).ToString
            item.ParentId = "X003000000"
            item.DisplayName = "{G}年　行動の記録（特別支援）"
            item.DataType = 0
            item.SubjectId = 0
            item.KantenId = 0
            item.Gakunen = gakunen
            item.Sample = "【" & StrConv(gakunen.ToString, VbStrConv.Wide) &
                "年】 特別支援 行動の記録　○○○○○○○○○１○○○○○○○○○２○○○○○○○○○３○○○○○○○○○４○○○○○○○○○５○○○○○○○○○６○○○○○○○○○７○○○○○○○○○８○○○○○○○○○９○○○○○○○○○０"
            item.Wareki = 0
            item.Format = ""
            item.LinkItem = "D_SIDO.strKoudouSyoken"
            linklist.Add(item)
        Next

        item = New S_LINKITEM
        item.Id = "X000000013"
        item.ParentId = "X000000000"
        item.DisplayName = "入力時の障害の状態"
        item.DataType = 11
        item.SubjectId = 0
        item.KantenId = 0
        item.Gakunen = 0
        item.Sample = "入学時の障害の状態　○○○○○○○○○１○○○○○○○○○２○○○○○○○○○３○○○○○○○○○４"
        item.Wareki = 0
        item.Format = ""
        item.LinkItem = "D_JIDO.strNyuJyotai"
        linklist.Add(item)

        ' Only rows whose ParentId is X000000000 are removed before the inserts; rows at deeper
        ' levels are left as they are.
        DB.Execute("DELETE FROM S_LINKITEM WHERE ParentId='X000000000'")

        ' SortNo runs from 1051 upward in list order, so the 106 items built above take 1051
        ' through 1156.
        Dim sort As Integer = 1051
        For Each it As S_LINKITEM In linklist
            Dim supp As New SqlSupporter
            supp.Add("ID", it.Id)
            supp.Add("ParentId", it.ParentId)
            supp.Add("SortNo", sort)
            supp.Add("DisplayName", it.DisplayName)
            supp.Add("DataType", it.DataType)
            supp.Add("SubjectId", it.SubjectId)
            supp.Add("KantenId", it.KantenId)
            supp.Add("Gakunen", it.Gakunen)
            supp.Add("Sample", it.Sample)
            supp.Add("Wareki", it.Wareki)
            supp.Add("Format", it.Format)
            supp.Add("LinkItem", it.LinkItem)
            DB.Execute(supp.InsertSql("S_LINKITEM"))
            sort += 1
        Next

        sql.Clear()
        For i As Integer = 0 To subjects.Length - 1 Step 1
            ' Adds strKyokaSyoken1 to strKyokaSyoken11, one TEXT column per subject, which the
            ' per-subject grade items bind to.
            DB.Execute("ALTER TABLE D_SIDO ADD strKyokaSyoken" & (i + 1).ToString & " TEXT")
        Next
        ' UPDATENO is set last and inside the caller's transaction, so it is written only after
        ' every earlier statement has succeeded.
        DB.Execute("UPDATE M_UPDATE SET UPDATENO = 1")

    End Sub

End Class
