Imports System.Reflection
Imports ComControl
Imports ComShare.GL
Imports PRJ_DBAccess
Imports PRJ_JidoInfo
Imports Xunit

''' <summary>児童情報(008): 一覧と詳細画面の編集・追加・削除、詳細検索、基本情報の表、Excel 出力</summary>
Public Class JidoInfoTests

    ''' <summary>
    ''' 今年度(n)の 3 年 1 組に 山田 太郎(1 番、1・2 年は 2 組 7 番)と 佐藤 花子(2 番)、3 年 2 組に 高橋 次郎、
    ''' 1 年 1 組に 山田 花(太郎と同じ電話番号)。管理情報は 6 年度分、ログインは管理者。
    ''' </summary>
    Private Shared Function School(t As TestDB) As Integer
        Dim db As ComLib.DB.clsDB = t.Open()
        Try
            clsGlobal.G_M_SYSTEM = New M_SYSTEM(db)
            Dim n As Integer = clsGlobal.G_M_SYSTEM.Nendo
            ' Six M_KANRI rows: k = 0 gives Id 1 for year n, and k = 5 gives Id 6 for year n − 5.
            For k As Integer = 0 To 5
                db.Execute("INSERT INTO M_KANRI (IntId, intNendo) VALUES (@p0, @p1)", k + 1, n - k)
            Next
            clsGlobal.G_M_KANRI = New LIST_M_KANRI
            clsGlobal.G_M_KANRI.LoadData(db)
            ' The logged-in user has Id 1, which is the IntId under which the search test later
            ' finds its saved 詳細検索 conditions.
            clsGlobal.G_LOGINUSER = New D_PASSWORD With {.Id = 1, .UserName = "管理者", .UserKubun = 1, .DBUserKubun = 1}
            clsGlobal.G_KENSAKUJOKEN = New M_PRINT_DEFAULT
            clsGlobal.G_KENSAKUJOKEN.LoadData(db, 1, "詳細検索")
            ' Detailed search starts off; the search test checks that searching turns it on and
            ' search-off turns it back off.
            clsGlobal.G_SHOSAIKENSAKU = False

            Dim list As New LIST_D_JIDO
            list.Add(New D_JIDO With {.Nendo = n, .Gakunen = 3, .Kumi = "1", .Syuseki = 1, .Name = "山田 太郎", .FName = "やまだ たろう", .Sex = "男", .Tel = "011-111-1111"})
            list.Add(New D_JIDO With {.Nendo = n, .Gakunen = 3, .Kumi = "1", .Syuseki = 2, .Name = "佐藤 花子", .FName = "さとう はなこ", .Sex = "女"})
            list.Add(New D_JIDO With {.Nendo = n, .Gakunen = 3, .Kumi = "2", .Syuseki = 1, .Name = "高橋 次郎", .FName = "たかはし じろう", .Sex = "男"})
            list.Add(New D_JIDO With {.Nendo = n, .Gakunen = 1, .Kumi = "1", .Syuseki = 1, .Name = "山田 花", .FName = "やまだ はな", .Sex = "女", .Tel = "011-111-1111"})
            ' One Update saves all four pupils, after which list(0).Id is set for the next
            ' statement.
            list.Update(db, False)
            ' Only 山田 太郎's rows for earlier years change, to class 2 number 7; the SetJidoKihon
            ' test reads them back as his grade 1 and 2 history.
            db.Execute("UPDATE D_SIDO SET strKumi = '2', intSyuseki = 7 WHERE lngIdJido = @p0 AND intNendo < @p1", list(0).Id, n)
            Return n
        Finally
            db.DisConnect()
        End Try
    End Function

    Private Shared Function Pupils(n As Integer, gakunen As Integer, kumi As String) As LIST_D_JIDO
        Dim list As New LIST_D_JIDO
        ' GetJidoInfo fills the list passed to it; the tests call it with a grade and class, or
        ' with -1 and vbTab for every pupil.
        ComShare.clsUtil.GetJidoInfo(n, gakunen, kumi, list, Nothing)
        Return list
    End Function

    Private Shared Function Query(t As TestDB, sql As String, ParamArray values() As Object) As DataTable
        Dim db As ComLib.DB.clsDB = t.Open()
        Try
            Return db.Fill(sql, values)
        Finally
            db.DisConnect()
        End Try
    End Function

    ''' <summary>詳細画面を一覧から開いた時と同じ値で開く(モードレス。OnShown まで進める)</summary>
    Private Shared Function Kihon(list As LIST_D_JIDO, jido As D_JIDO) As F_JidoKihon
        ' The pupil list and the current pupil are set before showing; the other three lists are
        ' passed empty.
        Dim frm As New F_JidoKihon With {.L_D_JIDO = list, .P_D_JIDO = jido,
                                         .L_D_CHIKU = New LIST_D_CHIKU, .L_D_RENRAKU = New LIST_D_RENRAKU, .L_D_SINGAKU = New LIST_D_SINGAKU}
        ShowAndWait(frm)
        Return frm
    End Function

    Private Shared Sub ShowAndWait(frm As Form)
        Dim shown As Boolean = False
        ' The handler is attached before Show so the Shown event cannot be missed.
        AddHandler frm.Shown, Sub() shown = True
        frm.Show()
        ' Messages are pumped for up to 20 seconds; if Shown never fires, the assertion fails.
        Dim limit As Date = Now.AddSeconds(20)
        While Not shown AndAlso Now < limit
            Application.DoEvents()
        End While
        Assert.True(shown)
    End Sub

    Private Shared Function Find(Of T As Control)(f As Control, name As String) As T
        ' Searches all descendants and takes the first match; no match throws on the index, and a
        ' wrong type throws on the cast.
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>ボタンをマウスで押したことにする</summary>
    Private Shared Sub Press(button As Control)
        ' OnMouseClick is protected, so reflection raises MouseClick with a left click at (5, 5).
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(button, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>モーダルで開いた画面を一度ずつ handler で操作するタイマー</summary>
    Private Shared Function WhenShown(handler As Action(Of Form)) As Timer
        ' Unlike Drive, only visible modal forms are offered, each exactly once with no retry;
        ' HashSet.Add returns False for a form already seen.
        Dim done As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                       If done.Add(f) Then handler(f)
                                   Next
                               End Sub
        ' The caller starts the timer before opening the form under test and disposes it with
        ' Using, which stops it.
        timer.Start()
        Return timer
    End Function

    Private Shared Function Listed(frm As F_JidoInfo) As String()
        Dim sheet = Find(Of ComSpread.ComSpread)(frm, "sprList").ActiveSheet
        ' Rows after the frozen heading rows are pupil rows whose Tag holds the D_JIDO; e.g. 1
        ' frozen row and RowCount 5 give rows 1 to 4 and four names.
        Return Enumerable.Range(sheet.FrozenRowCount, sheet.RowCount - sheet.FrozenRowCount) _
                         .Select(Function(r) DirectCast(sheet.Rows(r).Tag, D_JIDO).Name).ToArray()
    End Function

    <Fact>
    Public Sub JidoKihon_EditedAndSaved_ReadsBackFromDJido()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim list As LIST_D_JIDO = Pupils(n, 3, "1")
            Dim taro As D_JIDO = list(0)
            Using frm As F_JidoKihon = Kihon(list, taro)
                Find(Of ComYorokuEdit)(frm, "edtName").TextValue = "山田 太一"
                Find(Of ComYorokuEdit)(frm, "edtMemo").TextValue = "図書係"
                Press(Find(Of Control)(frm, "btnSave"))
                Assert.False(frm.Visible)
            End Using

            ' The query runs on a new connection, so the values come from D_JIDO rather than from
            ' the objects in memory.
            Dim dt As DataTable = Query(t, "SELECT strName, strMemo FROM D_JIDO WHERE lngIdJido = @p0", taro.Id)
            Assert.Equal("山田 太一", dt.Rows(0)("strName"))
            Assert.Equal("図書係", dt.Rows(0)("strMemo"))
        End Using
    End Sub

    <Fact>
    Public Sub JidoKihon_NewPupilThroughNyuNen_GetsTheChosenClassInDSido()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim list As LIST_D_JIDO = Pupils(n, 3, "1")
            ' 一覧の「新規追加」と同じ: Id -1、表示中の年度・学年・組
            Dim jido As New D_JIDO With {.Id = -1, .Nendo = n, .Gakunen = 3, .Kumi = "1", .NyugakuNen = n - 2}
            Using answer As Timer = WhenShown(Sub(f)
                                                  If TypeOf f Is F_NyuNen Then
                                                      ' The class chosen here, 2, differs from the pupil's
                                                      ' Kumi of 1, so the D_SIDO check below shows which
                                                      ' one was saved.
                                                      Find(Of ComYorokuCombobox)(f, "cmbClass").SelectedValue = "2"
                                                      Press(Find(Of Control)(f, "btnOK"))
                                                  End If
                                              End Sub),
                  frm As F_JidoKihon = Kihon(list, jido)
                Find(Of ComYorokuEdit)(frm, "edtName").TextValue = "新入 三郎"
                Press(Find(Of Control)(frm, "btnSave"))
            End Using

            ' After saving, the same object is in the list and has been given a real Id, which the
            ' query below uses.
            Assert.Contains(jido, list.Cast(Of D_JIDO)())
            Dim dt As DataTable = Query(t, "SELECT bytNen, strKumi FROM D_SIDO WHERE lngIdJido = @p0 AND intNendo = @p1", jido.Id, n)
            ' The row for year n has grade 3 from the pupil and class 2 from the dialog.
            Assert.Equal(3, CInt(dt.Rows(0)("bytNen")))
            Assert.Equal("2", dt.Rows(0)("strKumi"))
        End Using
    End Sub

    <Fact>
    Public Sub JidoKihon_Delete_SetsDelFlagAndDropsThePupil_ThenShowsTheNext()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim list As LIST_D_JIDO = Pupils(n, 3, "1")
            Dim taro As D_JIDO = list(0)
            Dim hanako As D_JIDO = list(1)
            Using answer As Timer = WhenShown(Sub(f)
                                                  ' Yes answers the Yes/No box, and OK closes any
                                                  ' single-button message.
                                                  If TypeOf f Is ComYorokuMessageB Then Press(Find(Of Control)(f, "btnYes"))
                                                  If TypeOf f Is ComYorokuMessageA Then Press(Find(Of Control)(f, "btnOK"))
                                              End Sub),
                  frm As F_JidoKihon = Kihon(list, taro)
                Press(Find(Of Control)(frm, "btnDelete"))

                Assert.Equal(1, taro.DelFlag)
                Assert.DoesNotContain(taro, list.Cast(Of D_JIDO)())
                ' The form moves on to the next pupil in the list, 佐藤 花子.
                Assert.Same(hanako, frm.P_D_JIDO)
            End Using
            ' Neither D_JIDO nor D_SIDO keeps a row for the deleted Id.
            Assert.Equal(0L, CLng(Query(t, "SELECT COUNT(*) FROM D_JIDO WHERE lngIdJido = @p0", taro.Id).Rows(0)(0)))
            Assert.Equal(0L, CLng(Query(t, "SELECT COUNT(*) FROM D_SIDO WHERE lngIdJido = @p0", taro.Id).Rows(0)(0)))
        End Using
    End Sub

    <Fact>
    Public Sub JidoInfo_DetailedSearch_NarrowsTheList_AndSearchOffRestoresIt()
        Using t As New TestDB
            School(t)
            Using answer As Timer = WhenShown(Sub(f)
                                                  If TypeOf f Is F_JidoSearch Then
                                                      Find(Of ComYorokuEdit)(f, "edtName").TextValue = "山田"
                                                      Press(Find(Of Control)(f, "btnSearch"))
                                                  End If
                                              End Sub),
                  frm As New F_JidoInfo
                ShowAndWait(frm)
                ' All four pupils, of every grade, are listed at first.
                Assert.Equal(4, Listed(frm).Length)

                Press(Find(Of Control)(frm, "btnJidoSearch"))
                ' Only the two 山田 pupils remain, the grade 1 pupil before the grade 3 one.
                Assert.Equal({"山田 花", "山田 太郎"}, Listed(frm))
                ' The global G_SHOSAIKENSAKU tracks whether detailed search is on; search-off
                ' clears it and brings back all four pupils.
                Assert.True(clsGlobal.G_SHOSAIKENSAKU)

                Press(Find(Of Control)(frm, "btnJidoSearchOff"))
                Assert.Equal(4, Listed(frm).Length)
                Assert.False(clsGlobal.G_SHOSAIKENSAKU)
            End Using
            ' 条件はログインユーザーの「詳細検索」に残る
            Dim saved As DataTable = Query(t, "SELECT S01 FROM M_PRINT_DEFAULT WHERE IntId = 1 AND strTitle = '詳細検索'")
            ' S01 holds the name condition entered in F_JidoSearch.
            Assert.Equal("山田", saved.Rows(0)("S01"))
        End Using
    End Sub

    <Fact>
    Public Sub SetJidoKihon_OneRowPerChosenPupil_WithClassHistoryAndSiblings()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim list As LIST_D_JIDO = Pupils(n, -1, vbTab)
            Dim taro As D_JIDO = list.Cast(Of D_JIDO)().Single(Function(j) j.Name = "山田 太郎")
            Dim hana As D_JIDO = list.Cast(Of D_JIDO)().Single(Function(j) j.Name = "山田 花")

            ' CreateJidoKihon builds the module's m_dtJidoKihon table, which SetJidoKihon then
            ' fills, so it is called first.
            mdlJido.CreateJidoKihon()
            ' Only the Ids given get rows, in the given order, even though the list holds all four
            ' pupils.
            mdlJido.SetJidoKihon(list, New List(Of Integer) From {taro.Id, hana.Id})
            Dim dt As DataTable = mdlJido.m_dtJidoKihon

            Assert.Equal({"山田 太郎", "山田 花"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("strName"))).ToArray())
            Dim row As DataRow = dt.Rows(0)
            ' 1・2 年は前の年度の組と番、3 年は今の年度
            Assert.Equal({(n - 2).ToString, "2", "7"}, {row("intNen1"), row("strKumi1"), row("intSyuseki1")})
            Assert.Equal({n.ToString, "1", "1"}, {row("intNen3"), row("strKumi3"), row("intSyuseki3")})
            ' There is no grade 4 yet, so that column is DBNull.
            Assert.True(IsDBNull(row("intNen4")))
            ' 山田 花 shares 太郎's phone number in School and appears in his siblings column.
            Assert.Contains("山田 花", CStr(row("strKyodai")))
        End Using
    End Sub

    <Fact>
    Public Sub JidoKihonExcel_WholeClass_WritesOneSheetPerPupilThatReadsBack()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim more As New LIST_D_JIDO
            ' Ten more pupils, numbered 3 to 12, make twelve in class 3-1, so one sheet per pupil
            ' is checked over many sheets.
            For k As Integer = 3 To 12
                more.Add(New D_JIDO With {.Nendo = n, .Gakunen = 3, .Kumi = "1", .Syuseki = k, .Name = "児童 " & k, .FName = "じどう", .Sex = "男"})
            Next
            Dim db As ComLib.DB.clsDB = t.Open()
            more.Update(db, False)
            db.DisConnect()
            Dim list As LIST_D_JIDO = Pupils(n, 3, "1")
            Dim path As String = IO.Path.Combine(t.Folder, "基本情報.xls")
            ' 出力範囲は「検索条件すべて」、保存先は Mono の保存画面に書いて OK
            Using answer As Timer = WhenShown(Sub(f)
                                                  If TypeOf f Is F_Print Then
                                                      Find(Of ComYorokuCheckBox)(f, "chkAll").Checked = True
                                                      Press(Find(Of Control)(f, "btnOK"))
                                                  ElseIf TypeOf f Is ComYorokuMessageA Then
                                                      Press(Find(Of Control)(f, "btnOK"))
                                                  Else
                                                      ' Any other modal form is taken as the save dialog:
                                                      ' its single DropDown combo box gets the path and
                                                      ' its AcceptButton is clicked; Single throws if
                                                      ' there is not exactly one such combo box.
                                                      f.Controls.OfType(Of ComboBox)().Single(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                                      DirectCast(f.AcceptButton, Button).PerformClick()
                                                  End If
                                              End Sub),
                  frm As F_JidoKihon = Kihon(list, list(0))
                Press(Find(Of Control)(frm, "btnExcel"))
            End Using

            Using fs As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
                ' NPOI reads the written file back independently of the code that wrote it.
                Dim book = NPOI.SS.UserModel.WorkbookFactory.Create(fs)
                Dim pupils = list.Cast(Of D_JIDO)()
                ' Sheet names are the Id as eight digits followed by the name, in list order; e.g.
                ' Id 5 and 山田 太郎 give 00000005山田 太郎.
                Assert.Equal(pupils.Select(Function(j) j.Id.ToString("D8") & j.Name).ToArray(),
                             Enumerable.Range(0, book.NumberOfSheets).Select(Function(i) book.GetSheetName(i)).ToArray())
                ' Each sheet has the pupil's name at zero-based row 4, cell 7.
                Assert.Equal(pupils.Select(Function(j) j.Name).ToArray(),
                             Enumerable.Range(0, book.NumberOfSheets).Select(Function(i) book.GetSheetAt(i).GetRow(4).GetCell(7).ToString()).ToArray())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub JidoInfoExcel_WritesOneRowPerPupilUnderTheTemplateHeadings()
        Using t As New TestDB
            School(t)
            ' 保存先には clsUtil.ExcelMakeDialog が雛形を写す。その先の書き出し(btnExcel_Click)と同じ手順
            Dim path As String = IO.Path.Combine(t.Folder, "児童情報一覧.xls")
            ' The template is copied from the Excel folder beside the test binaries.
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel", "児童情報一覧.xls"), path)
            Using frm As New F_JidoInfo
                ShowAndWait(frm)
                Dim xls As New ComExcel
                xls.OpenBook(path, path)
                ' The names land in NPOI's zero-based rows 3 to 6, column 4, under the template
                ' heading in row 1.
                Find(Of ComSpread.ComSpread)(frm, "sprList").CopyToExcel(xls, 4, 1)
                ' CloseBook(True) leaves the data in the file, as the read below shows.
                xls.CloseBook(True)
            End Using

            Using fs As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
                Dim sheet = NPOI.SS.UserModel.WorkbookFactory.Create(fs).GetSheetAt(0)
                Assert.Equal("児童氏名", sheet.GetRow(1).GetCell(4).StringCellValue)
                ' LastRowNum 6 means nothing is written below the four pupil rows.
                Assert.Equal(6, sheet.LastRowNum)
                ' This is the same order as the screen list: grade 1 first, then grade 3 class 1
                ' by number, then class 2.
                Assert.Equal({"山田 花", "山田 太郎", "佐藤 花子", "高橋 次郎"},
                             Enumerable.Range(3, 4).Select(Function(r) sheet.GetRow(r).GetCell(4).ToString()).ToArray())
            End Using
        End Using
    End Sub

End Class
