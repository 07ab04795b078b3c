Imports System.Windows.Forms
Imports ComLib.DB
Imports ComShare.GL
Imports PRJ_DBAccess
Imports PRJ_DataKanri
Imports Xunit

''' <summary>データ管理(006): 外部アプリ用 CSV の書き出し、手動バックアップ、復元、児童の一括削除</summary>
Public Class DataKanriTests

    ''' <summary>年度の管理情報と画面が読む大域変数を設定し、児童 ("学年-組-出席番号-名前-ふりがな-電話") を入れる。児童の Id を返す</summary>
    Private Shared Function Prepare(t As TestDB, ParamArray pupils As String()) As List(Of Integer)
        ' Ids follow the order of the pupils argument, so tests pick a pupil by position, e.g.
        ' ids(1) is the second string.
        Dim ids As New List(Of Integer)
        Dim db As clsDB = t.Open()
        Try
            clsGlobal.G_MaxGakunen = 6
            clsGlobal.G_M_SYSTEM = New M_SYSTEM(db)
            Dim kanri As New LIST_M_KANRI
            kanri.NextNendo(db, clsGlobal.G_M_SYSTEM.Nendo)
            ' The global G_M_KANRI is loaded only after NextNendo has run on this connection, so
            ' it reads what NextNendo wrote.
            clsGlobal.G_M_KANRI = New LIST_M_KANRI
            clsGlobal.G_M_KANRI.LoadData(db)
            For Each p As String In pupils
                ' Six hyphen-separated fields are needed, so no field may contain a hyphen;
                ' "1-1-1-山田 一郎-やまだ いちろう-" still gives six, with Tel empty, because Split keeps the
                ' trailing empty field.
                Dim f() As String = p.Split("-"c)
                Dim jido As New D_JIDO With {.Nendo = clsGlobal.G_M_SYSTEM.Nendo, .Gakunen = CInt(f(0)), .Kumi = f(1), .Syuseki = CInt(f(2)),
                                             .Name = f(3), .FName = f(4), .Tel = f(5), .Sex = "男"}
                jido.Update(db, False)
                ' Id is read after Update, which fills it in for the new record.
                ids.Add(jido.Id)
            Next
        Finally
            db.DisConnect()
        End Try
        Return ids
    End Function

    ''' <summary>action の間、開いた画面を handle に渡すタイマー(モーダルのループの中で動く)</summary>
    Private Shared Sub Drive(action As Action, handle As Func(Of Form, Boolean))
        ' A form stays in done while it is open, so it is handled once; when handle returns False
        ' it is removed, so a later tick offers it again.
        Dim done As New HashSet(Of Form)
        ' A Windows Forms timer ticks through the message loop, so it keeps firing while action
        ' waits inside a modal dialog's own loop; disposing it after action returns stops it.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' The open forms are copied to a list first because handle can
                                   ' close forms while they are being walked.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not f.Visible OrElse done.Contains(f) Then Continue For
                                       done.Add(f)
                                       If Not handle(f) Then done.Remove(f)
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
    End Sub

    ''' <summary>メッセージの箱を OK/はい で閉じる</summary>
    Private Shared Function CloseMessage(f As Form) As Boolean
        If TypeOf f Is ComControl.ComYorokuMessage Then
            ' ComYorokuMessageB passes the outer check; it gets Yes, every other message gets OK,
            ' and setting DialogResult closes the modal box.
            f.DialogResult = If(TypeOf f Is ComControl.ComYorokuMessageB, DialogResult.Yes, DialogResult.OK)
            Return True
        End If
        Return False
    End Function

    Private Shared Function Fill(t As TestDB, sql As String, ParamArray values As Object()) As DataTable
        ' Each query opens and closes its own connection; the returned DataTable keeps its rows in
        ' memory for the caller.
        Dim db As clsDB = t.Open()
        Try
            Return db.Fill(sql, values)
        Finally
            db.DisConnect()
        End Try
    End Function

    Private Shared Function Names(t As TestDB) As String()
        ' There is no DelFlag filter here: the restore test expects a pupil saved with DelFlag 1
        ' to vanish, so its row must be gone from D_JIDO.
        Return Fill(t, "SELECT strName FROM D_JIDO ORDER BY lngIdJido").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray()
    End Function

    ''' <summary>
    ''' 渡辺 三郎 has the same grade, class and number (1-1-2) as 山田 二郎, and 山田 一郎 and 山田 二郎 share the
    ''' phone 01201.
    ''' </summary>
    <Fact>
    Public Sub CsvExport_WritesOneLinePerPupilAndListsADuplicateNumberInsteadOfWritingIt()
        Using t As New TestDB
            Dim ids As List(Of Integer) = Prepare(t, "1-1-1-山田 一郎-やまだ いちろう-01201", "1-1-2-山田 二郎-やまだ じろう-01201",
                                                  "1-1-2-渡辺 三郎-わたなべ さぶろう-01202")
            Dim csvPath As String = IO.Path.Combine(t.Folder, "児童.csv")
            Dim listed As New List(Of String)
            Dim answer As DialogResult = DialogResult.Cancel
            ' Forms other than the error list go to CloseMessage; the error list's entries are
            ' copied into listed, and it closes with answer as it stands when the list appears,
            ' since the lambda captures the variable.
            Dim errorList As Func(Of Form, Boolean) =
                Function(f)
                    If Not TypeOf f Is F_ErrorList Then Return CloseMessage(f)
                    listed.AddRange(CType(f.Controls.Find("lstJido", True)(0), ListBox).Items.Cast(Of String)())
                    f.DialogResult = answer
                    Return True
                End Function

            Using frm As New F_DataKanri
                Dim written As Boolean = True
                ' キャンセルは書き出しをやめる
                Drive(Sub() written = frm.ExportJido(csvPath), errorList)
                Assert.False(written)
                Assert.False(IO.File.Exists(csvPath))

                answer = DialogResult.OK
                listed.Clear()
                Drive(Sub() written = frm.ExportJido(csvPath), errorList)
                Assert.True(written)
            End Using

            Assert.Contains(listed, Function(s) s.Contains("渡辺 三郎") AndAlso s.Contains("重複"))
            Dim bytes() As Byte = IO.File.ReadAllBytes(csvPath)
            ' These are the UTF-8 byte order mark EF BB BF; the bytes are widened to UShort to
            ' match the literal array's element type.
            Assert.Equal({&HEFUS, &HBBUS, &HBFUS}, bytes.Take(3).Select(Function(b) CUShort(b)).ToArray())
            Dim lines() As String = IO.File.ReadAllText(csvPath, Text.Encoding.UTF8).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            ' A plain comma split followed by a quote trim, which works only because no value in
            ' this test contains a comma.
            Dim cells = Function(line As String) line.Split(","c).Select(Function(c) c.Trim(""""c)).ToArray()
            ' There are 34 columns, so 児童ID is index 33.
            Assert.Equal({"今年度", "年", "組", "出席番号", "名前", "ふりがな", "性別", "生年月日　年", "生年月日　月", "生年月日　日",
                          "転出日　年", "転出日　月", "転出日　日", "保護者", "関係", "郵便番号", "住所", "電話番号", "ファックス番号",
                          "緊急連絡先", "緊急連絡先2", "連絡先名", "家族1", "関係1", "家族2", "関係2", "家族3", "関係3", "家族4", "関係4",
                          "家族5", "関係5", "家族メモ", "児童ID"}, cells(lines(0)))
            ' Header plus two pupils: 渡辺 三郎 is listed as a duplicate but gets no line.
            Assert.Equal(3, lines.Length)
            ' Index 7 is empty because no birth date is set; index 22 is 家族1, which holds the
            ' given name alone, so 山田 二郎 appears as 二郎.
            Dim first() As String = cells(lines(1))
            Assert.Equal({clsGlobal.G_M_SYSTEM.Nendo.ToString, "1", "1", "1", "山田 一郎", "やまだ いちろう", "男", ""}, first.Take(8).ToArray())
            ' 同じ電話番号の児童が家族として入り、Id が最後の列
            Assert.Equal("二郎", first(22))
            Assert.Equal(ids(0).ToString, first(33))
            ' The second line is 山田 二郎, so of the two pupils numbered 2 it is the later 渡辺 三郎 that
            ' is left out.
            Assert.Equal({"2", "山田 二郎", ids(1).ToString}, {cells(lines(2))(3), cells(lines(2))(4), cells(lines(2))(33)})
        End Using
    End Sub

    <Fact>
    Public Sub ManualBackup_WritesTheDatedCopyWithTheExportMarker()
        Using t As New TestDB
            Prepare(t, "1-1-1-山田 一郎-やまだ いちろう-")
            Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(t.Folder, "手動")).FullName
            Using frm As New F_DataKanri
                Drive(Sub() frm.ManualBackup(folder), AddressOf CloseMessage)
            End Using

            ' The copy is named with the current day as yyyyMMdd followed by Data.db.
            Dim copy As String = IO.Path.Combine(folder, Now.ToString("yyyyMMdd") & "Data.db")
            Assert.True(IO.File.Exists(copy))
            Dim db As New clsDB
            db.Connect(copy)
            Try
                ' The copy holds exactly one row in M_EXPORT_YOROKU.
                Assert.Equal(1, db.Fill("SELECT WriteDate FROM M_EXPORT_YOROKU").Rows.Count)
                Assert.Equal("山田 一郎", db.Fill("SELECT strName FROM D_JIDO").Rows(0)(0))
            Finally
                db.DisConnect()
            End Try
            ' 使用中のデータベースには印を付けない
            Dim live As clsDB = t.Open()
            Try
                Assert.False(live.IsExist("M_EXPORT_YOROKU"))
            Finally
                live.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Restore_BringsBackADeletedPupil_AndRefusesAFileThatIsNoBackup()
        Using t As New TestDB
            Dim ids As List(Of Integer) = Prepare(t, "1-1-1-山田 一郎-やまだ いちろう-", "2-1-1-佐藤 花子-さとう はなこ-")
            Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(t.Folder, "手動")).FullName
            Dim plainCopy As String = IO.Path.Combine(t.Folder, "copy.db")
            ' This raw copy is made before any backup, so it has no M_EXPORT_YOROKU marker and
            ' serves as the file to refuse.
            IO.File.Copy(t.DBPath, plainCopy)
            Dim db As clsDB = t.Open()
            Try
                ' strSyoken is cleared before the backup so the restore can be checked for
                ' bringing NULL back.
                db.Execute("UPDATE D_SIDO SET strSyoken = NULL WHERE lngIdJido = @p0", ids(0))
            Finally
                db.DisConnect()
            End Try
            Using frm As New F_DataKanri
                ' The backup is taken before 佐藤 花子 is deleted, so it still holds both pupils.
                Drive(Sub() frm.ManualBackup(folder), AddressOf CloseMessage)
            End Using
            db = t.Open()
            Try
                ' Only Id and DelFlag are set; saving DelFlag 1 removes the pupil, as Names then
                ' shows.
                Dim jido As New D_JIDO With {.Id = ids(1), .DelFlag = 1}
                jido.Update(db, False)
            Finally
                db.DisConnect()
            End Try
            Assert.Equal({"山田 一郎"}, Names(t))

            Dim restored As Boolean
            Using frm As New F_Restore
                ' 復元の印のないファイルは断る
                Drive(Sub() restored = frm.RestoreFile(plainCopy), AddressOf CloseMessage)
                Assert.False(restored)
                Drive(Sub() restored = frm.RestoreFile(IO.Path.Combine(folder, Now.ToString("yyyyMMdd") & "Data.db")), AddressOf CloseMessage)
                Assert.True(restored)
            End Using

            Assert.Equal({"山田 一郎", "佐藤 花子"}, Names(t))
            Dim list As New LIST_D_JIDO
            db = t.Open()
            Try
                ' Grade 2 class 1 holds only 佐藤 花子, whose restored record must keep its old Id.
                list.LoadData(db, clsGlobal.G_M_SYSTEM.Nendo, 2, "1")
                ' 空欄(NULL)は空文字にならずに戻る
                Assert.Equal(1L, db.Fill("SELECT COUNT(*) FROM D_SIDO WHERE strSyoken IS NULL").Rows(0)(0))
            Finally
                db.DisConnect()
            End Try
            Assert.Equal(ids(1), Assert.Single(list.Cast(Of D_JIDO)()).Id)
        End Using
    End Sub

    <Fact>
    Public Sub BulkDelete_RemovesTheCheckedPupilsWithTheirRecords()
        Using t As New TestDB
            Dim ids As List(Of Integer) = Prepare(t, "1-1-1-山田 一郎-やまだ いちろう-", "1-1-2-山田 二郎-やまだ じろう-", "2-1-1-佐藤 花子-さとう はなこ-")
            Using frm As New F_DeleteJido
                ' The form is shown modelessly; the loop pumps messages for up to 10 seconds until
                ' the list has been filled.
                frm.Show()
                Dim lst As CheckedListBox = CType(frm.Controls.Find("lstJido", True)(0), CheckedListBox)
                Dim limit As Date = Now.AddSeconds(10)
                Do While lst.Items.Count = 0 AndAlso Now < limit
                    Application.DoEvents()
                Loop
                Assert.Equal(3, lst.CheckedItems.Count)
                ' 2 年の児童は残す
                lst.SetItemChecked(lst.Items.Cast(Of String)().ToList().FindIndex(Function(s) s.Contains("佐藤 花子")), False)

                ' Control.OnMouseClick is protected, so it is called by reflection to raise
                ' MouseClick as a left click at (5, 5).
                Dim onMouseClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Drive(Sub() onMouseClick.Invoke(frm.Controls.Find("btnDelete", True)(0), {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)}), AddressOf CloseMessage)
                Assert.Equal(1, lst.Items.Count)
            End Using

            Assert.Equal({"佐藤 花子"}, Names(t))
            ' Single fails unless 佐藤 花子 is the only pupil with D_SIDO rows left.
            Assert.Equal(ids(2), CInt(Fill(t, "SELECT DISTINCT lngIdJido FROM D_SIDO").Rows.Cast(Of DataRow)().Single()(0)))
        End Using
    End Sub

End Class
