Imports System.Windows.Forms
Imports ComLib.DB
Imports ComShare.GL
Imports PRJ_DBAccess
Imports PRJ_Wizard
Imports Xunit

''' <summary>初期設定ウイザード(013)とクラスの設定(009): 児童の取り込み、再開と中断、先生とクラスの登録</summary>
Public Class WizardTests

    ''' <summary>管理者一人(学級担任+管理者)、年度の管理情報、指定したクラスを入れ、画面が読む大域変数を設定する</summary>
    Private Shared Function Prepare(t As TestDB, ParamArray classes As String()) As Integer
        Dim db As clsDB = t.Open()
        Try
            ' Screens read these globals, so they are set before any form is created; the M_SYSTEM
            ' loaded from the new database supplies the year that every later row is keyed on.
            clsGlobal.G_MaxGakunen = 6
            clsGlobal.G_M_SYSTEM = New M_SYSTEM(db)
            Dim admin As New D_PASSWORD With {.UserName = "管理 花子", .Password = "pass", .DBUserKubun = 3}
            ' The administrator is saved under the current year before the list is loaded, so
            ' index 0 is valid because this is the only password row at that point.
            admin.Update(db, clsGlobal.G_M_SYSTEM.Nendo)
            clsGlobal.G_D_PASSWORD = New LIST_D_PASSWORD
            clsGlobal.G_D_PASSWORD.LoadData(db, clsGlobal.G_M_SYSTEM.Nendo)
            clsGlobal.G_LOGINUSER = clsGlobal.G_D_PASSWORD(0)
            Dim kanri As New LIST_M_KANRI
            ' NextNendo runs on a throwaway list to write the year's management row; a new list is
            ' then loaded so G_M_KANRI holds what was stored.
            kanri.NextNendo(db, clsGlobal.G_M_SYSTEM.Nendo)
            clsGlobal.G_M_KANRI = New LIST_M_KANRI
            clsGlobal.G_M_KANRI.LoadData(db)
            For Each c As String In classes   ' "学年-組"
                ' "2-1" gives bytNen 2 and strKumi "1", with teacher IntId 1; CInt throws if the
                ' part before the hyphen is not numeric.
                db.Execute("INSERT INTO D_PASSWORD2 (IntId, intNendo, bytNen, strKumi) VALUES (1, @p0, @p1, @p2)",
                           clsGlobal.G_M_SYSTEM.Nendo, CInt(c.Split("-"c)(0)), c.Split("-"c)(1))
            Next
        Finally
            db.DisConnect()
        End Try
        ' The year is returned so tests can build their expected rows.
        Return clsGlobal.G_M_SYSTEM.Nendo
    End Function

    ''' <summary>
    ''' action の間、開いた画面を handle に渡すタイマー(モーダルのループの中で動く)。
    ''' handle が扱った画面の型名を順に返す。タイマーは自分の中で開いたモーダルの中では動かないので、
    ''' モーダルを開くボタンは handle から BeginInvoke で押す。
    ''' </summary>
    Private Shared Function Drive(action As Action, handle As Func(Of Form, Boolean)) As List(Of String)
        ' seen keeps handled type names in order; done stops a form already handled from being
        ' offered again on later ticks.
        Dim seen As New List(Of String)
        Dim done As New HashSet(Of Form)
        ' A WinForms timer ticks through the message queue, so handle only runs while action pumps
        ' messages, for example inside a modal dialog or message box that it opens.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' OpenForms is copied first because handle can open or close
                                   ' forms, which would change the collection during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' Hidden forms, such as an owner form that is never shown,
                                       ' are skipped.
                                       If Not f.Visible OrElse done.Contains(f) Then Continue For
                                       ' handle が開いたモーダルの中でもタイマーは動くので、先に済みにしておく
                                       done.Add(f)
                                       ' The index is kept so that the right entry is removed even
                                       ' if a nested tick adds names while handle runs.
                                       Dim i As Integer = seen.Count
                                       seen.Add(f.GetType().Name)
                                       ' On False, the form is unmarked and its name dropped, so
                                       ' it is offered again next tick; for example, a shown main
                                       ' form that CloseMessage rejects never appears in seen.
                                       If Not handle(f) Then
                                           done.Remove(f)
                                           seen.RemoveAt(i)
                                       End If
                                   Next
                               End Sub
            ' The timer starts before action so that ticks begin as soon as action's modal loop
            ' pumps; disposing it at End Using stops it.
            t.Start()
            action()
        End Using
        Return seen
    End Function

    ''' <summary>メッセージの箱を OK/はい で閉じる</summary>
    Private Shared Function CloseMessage(f As Form) As Boolean
        If TypeOf f Is ComControl.ComYorokuMessage Then
            ' ComYorokuMessageB is tested inside the first check, so it is a kind of
            ' ComYorokuMessage and answers Yes while the rest answer OK; setting DialogResult on a
            ' modal form closes it.
            f.DialogResult = If(TypeOf f Is ComControl.ComYorokuMessageB, DialogResult.Yes, DialogResult.OK)
            Return True
        End If
        ' False tells Drive to offer this form again later.
        Return False
    End Function

    ''' <summary>画面のボタンをマウスで押したことにする</summary>
    Private Shared Sub Press(f As Form, button As String)
        ' OnMouseClick is protected, so it is called by reflection to raise MouseClick for
        ' handlers hooked there, which PerformClick would not reach. Find(...)(0) throws if no
        ' control has that name.
        Dim onMouseClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        onMouseClick.Invoke(f.Controls.Find(button, True)(0), {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Private Shared Function Fill(t As TestDB, sql As String, ParamArray values As Object()) As DataTable
        Dim db As clsDB = t.Open()
        Try
            Return db.Fill(sql, values)
        Finally
            db.DisConnect()
        End Try
    End Function

#Region "様式の取り込み"

    <Fact>
    Public Sub Step1_ALayoutPickedFromAFolderBecomesTheLayoutInUse()
        Using t As New TestDB
            Prepare(t)
            Path.P_DefaultSyoshiki = String.Empty
            ' The XML folder is created inside the test folder rather than left at a shared
            ' location.
            Path.P_XmlPass = IO.Path.Combine(t.Folder, "Xml")
            IO.Directory.CreateDirectory(Path.P_XmlPass)
            ' The package is expected under Syoshiki\Default beside the test binaries.
            Dim package As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Syoshiki", "Default")
            Using frm As New F_Step1
                frm.Show()
                ' フォルダの選択(Mono の FolderBrowserDialog の画面)でパッケージを選んで OK
                Drive(Sub() Press(frm, "btnSelect"),
                    Function(f)
                        ' Message boxes are closed; any other form, including frm itself, is
                        ' refused until the folder dialog window appears.
                        If f.GetType().Name <> "DialogForm" Then Return CloseMessage(f)
                        ' The window does not expose its FolderBrowserDialog, so the private
                        ' "owner" field is read to set SelectedPath; OK then closes the window and
                        ' btnSelect's handler continues with that path.
                        Dim dlg As FolderBrowserDialog = CType(f.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), FolderBrowserDialog)
                        dlg.SelectedPath = package
                        f.DialogResult = DialogResult.OK
                        Return True
                    End Function)
            End Using

            ' Both the stored row and the in-memory global are checked, so the step has to update
            ' both.
            Assert.Equal("小学校指導要録", Fill(t, "SELECT SyoshikiMei FROM M_SYSTEM").Rows(0)(0))
            Assert.Equal("小学校指導要録", clsGlobal.G_M_SYSTEM.SyoshikiMei)
        End Using
    End Sub

#End Region

#Region "専用シートからの取り込み"

    ''' <summary>専用シート: 1 行目が項目名、2 行目から 1 行に 1 人(列は ExcelData の並び)</summary>
    Private Shared Function MakeWorkbook(folder As String, ParamArray rows As Dictionary(Of Integer, Object)()) As String
        Dim path As String = IO.Path.Combine(folder, "児童.xls")
        Using xls As New AdvanceSoftware.ExcelCreator.Xls.XlsCreator
            xls.OpenBook(path, String.Empty)
            For c As Integer = 0 To ExcelData.EXCEL_COL_MEMO
                ' The header row gets _MESSAGE(c) for columns 0 to EXCEL_COL_MEMO; ExlR1C1ToA1
                ' takes a 1-based row and column, hence c + 1.
                xls.Cell(ComShare.clsUtil.ExlR1C1ToA1(1, c + 1)).Value = ExcelData._MESSAGE(c)
            Next
            For r As Integer = 0 To rows.Length - 1
                For Each cell In rows(r)
                    ' rows(r) goes to sheet row r + 2 after the header, so rows(0) with key 0
                    ' lands in A2.
                    xls.Cell(ComShare.clsUtil.ExlR1C1ToA1(r + 2, cell.Key + 1)).Value = cell.Value
                Next
            Next
            xls.CloseBook(True)
        End Using
        Return path
    End Function

    <Fact>
    Public Sub WorkbookImport_ImportsTheGoodRowsAndListsTheBadOne()
        Using t As New TestDB
            ' Grades 1 and 2 each have class "1" set up, which the good rows rely on.
            Dim nendo As Integer = Prepare(t, "1-1", "2-1")
            ' The second row entered a year earlier and has class columns for two years; the third
            ' row gives a text entry year instead of a number.
            Dim book As String = MakeWorkbook(t.Folder,
                New Dictionary(Of Integer, Object) From {{ExcelData.EXCEL_COL_NAME, "山田 一郎"}, {ExcelData.EXCEL_COL_NYUNEN, nendo},
                    {ExcelData.EXCEL_COL_KUMI_1, "1"}, {ExcelData.EXCEL_COL_SYUSEKI_1, 1}, {ExcelData.EXCEL_COL_SEX, "男"},
                    {ExcelData.EXCEL_COL_CHIKU, "北町"}},
                New Dictionary(Of Integer, Object) From {{ExcelData.EXCEL_COL_NAME, "佐藤 花子"}, {ExcelData.EXCEL_COL_NYUNEN, nendo - 1},
                    {ExcelData.EXCEL_COL_KUMI_1, "2"}, {ExcelData.EXCEL_COL_SYUSEKI_1, 3},
                    {ExcelData.EXCEL_COL_KUMI_2, "1"}, {ExcelData.EXCEL_COL_SYUSEKI_2, 2}},
                New Dictionary(Of Integer, Object) From {{ExcelData.EXCEL_COL_NAME, "鈴木 次郎"}, {ExcelData.EXCEL_COL_NYUNEN, "来年"},
                    {ExcelData.EXCEL_COL_KUMI_1, "1"}})

            Dim imported As Boolean
            Dim errors As PRJ_Wizard.LIST_JD_IMP_ERR = Nothing
            Using frm As New F_JidoImport With {.READ_TYPE = F_JidoImport.Enum読み込み種別.ウイザード}
                frm.Show()
                ' ImportFile runs inside Drive so that the message boxes it shows are closed; its
                ' result is captured by the lambda.
                Drive(Sub() imported = frm.ImportFile(book), AddressOf CloseMessage)
                ' The error list is read before the form is disposed.
                errors = frm.L_ERROR
            End Using

            Assert.True(imported)
            ' Assert.Single fails unless exactly the bad row is listed.
            Assert.Equal("鈴木 次郎", Assert.Single(errors.Cast(Of ImpErrorData)()).Name)
            Dim sido As DataTable = Fill(t, "SELECT A.strName, B.intNendo, B.bytNen, B.strKumi, B.intSyuseki FROM D_JIDO A JOIN D_SIDO B ON A.lngIdJido = B.lngIdJido ORDER BY A.strName, B.bytNen")
            ' The expected rows show how grade and year pair up: the pupil who entered at nendo -
            ' 1 has grade 1 (class 2, number 3) in that year and grade 2 (class 1, number 2) in
            ' nendo. Each row's ItemArray is joined with "|" and ordered by name, then grade.
            Assert.Equal({"佐藤 花子|" & (nendo - 1) & "|1|2|3", "佐藤 花子|" & nendo & "|2|1|2", "山田 一郎|" & nendo & "|1|1|1"},
                         sido.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
            ' The area value from the first row is stored in D_CHIKU.
            Assert.Equal("北町", Fill(t, "SELECT strChiku FROM D_CHIKU").Rows(0)(0))
        End Using
    End Sub

#End Region

#Region "外部アプリのデータベースからの取り込み"

    ''' <summary>
    ''' 外部アプリのデータベース(ConnectHima のパスワードで暗号化)に、LIST_JD_BASE が読む表と児童を作る。
    ''' pupils は "学年-組-名前-性別コード-連絡先"。
    ''' </summary>
    Private Shared Function MakeHimaDb(folder As String, ParamArray pupils As String()) As String
        Dim path As String = IO.Path.Combine(folder, "Hima.db")
        ' The file is created and given a password on a plain connection first, so that
        ' ConnectHima can open it encrypted.
        Using cn As New SQLite.SQLiteConnection("Data Source=" & path & ";Version=3;")
            cn.Open()
            cn.ChangePassword("HIMA_DB_PASSWORD_PLACEHOLDER")
        End Using
        Dim db As New clsDB
        db.ConnectHima(path)
        Try
            ' Only the tables and columns that the reader is said to use are created, all through
            ' the encrypted connection.
            db.Execute("CREATE TABLE M_CLASS (ClassId TEXT, ClassKbn INTEGER, TeacherId TEXT, Nen INTEGER, Kumi TEXT)")
            db.Execute("CREATE TABLE M_SENSEI (TeacherId TEXT, NiniHanei INTEGER)")
            db.Execute("CREATE TABLE D_JIDO_CLASS (ClassIdJido TEXT, JidoId TEXT, MeiboNo INTEGER, SyusekiNo INTEGER)")
            db.Execute("CREATE TABLE D_JIDO (JidoId TEXT, Name TEXT, FName TEXT, Sex TEXT, Seinen INTEGER, Seituki INTEGER, Seihi INTEGER, " &
                       "TenFlg INTEGER, Tennen INTEGER, Tentuki INTEGER, Tenhi INTEGER, Hogo TEXT, Kankei TEXT, Yubin TEXT, Adre TEXT, Tel TEXT, Fax TEXT, " &
                       "Telkin1 TEXT, Telkin2 TEXT, Renraku TEXT, Family1 TEXT, FKankei1 TEXT, Family2 TEXT, FKankei2 TEXT, Family3 TEXT, FKankei3 TEXT, " &
                       "Family4 TEXT, FKankei4 TEXT, Family5 TEXT, FKankei5 TEXT, FMemo TEXT)")
            ' The single teacher T1 is the teacher of every class created below.
            db.Execute("INSERT INTO M_SENSEI VALUES ('T1', 0)")
            For i As Integer = 0 To pupils.Length - 1
                Dim p() As String = pupils(i).Split("-"c)
                ' The class id joins grade and class, so "3-2" gives "C32"; a class row is added
                ' only once per distinct id.
                Dim classId As String = "C" & p(0) & p(1)
                If db.Fill("SELECT * FROM M_CLASS WHERE ClassId = @p0", classId).Rows.Count = 0 Then
                    db.Execute("INSERT INTO M_CLASS VALUES (@p0, 0, 'T1', @p1, @p2)", classId, CInt(p(0)), p(1))
                End If
                ' Pupil i gets id "J" & i, and @p2 is used twice, so roll number and seat number
                ' are both i + 1.
                db.Execute("INSERT INTO D_JIDO_CLASS VALUES (@p0, @p1, @p2, @p2)", classId, "J" & i, i + 1)
                ' The fourth part goes into Sex and the fifth into Renraku; an empty fifth part
                ' stores an empty string. Splitting on "-" means names cannot contain a hyphen.
                db.Execute("INSERT INTO D_JIDO (JidoId, Name, FName, Sex, Seinen, Seituki, Seihi, TenFlg, Renraku) VALUES (@p0, @p1, '', @p2, 2018, 5, 1, 0, @p3)",
                           "J" & i, p(2), p(3), p(4))
            Next
        Finally
            db.DisConnect()
        End Try
        Return path
    End Function

    <Fact>
    Public Sub ExternalImport_WritesThePupilsIntoTheirClasses()
        Using t As New TestDB
            Dim nendo As Integer = Prepare(t, "1-1", "2-1")
            ' The assertions expect sex codes 1 and 2 to come out as 男 and 女, and the contacts in
            ' input order.
            Dim hima As String = MakeHimaDb(t.Folder, "1-1-山田 一郎-1-父携帯", "2-1-佐藤 花子-2-祖母宅")

            Dim imported As Boolean
            ' The owner form is never shown and serves only as a parent.
            Using owner As New Form
                Drive(Sub() imported = F_Step4.LoadHimawariJido(owner, F_Step4.Enum読み込み種別.ウイザード, hima), AddressOf CloseMessage)
            End Using

            Assert.True(imported)
            ' Only the current year's rows are read, ordered by grade.
            Dim sido As DataTable = Fill(t, "SELECT A.strName, A.strSex, B.bytNen, B.strKumi, B.intSyuseki FROM D_JIDO A JOIN D_SIDO B ON A.lngIdJido = B.lngIdJido WHERE B.intNendo = @p0 ORDER BY B.bytNen", nendo)
            Assert.Equal({"山田 一郎|男|1|1|1", "佐藤 花子|女|2|1|2"}, sido.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
            Assert.Equal({"父携帯", "祖母宅"}, Fill(t, "SELECT strRenraku FROM D_RENRAKU ORDER BY intOrderby").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ExternalImport_AClassNotSetUp_IsListedThroughNotExistClassAndSkipped()
        Using t As New TestDB
            Prepare(t, "1-1")
            ' Grade 3 class 2 is not set up by Prepare, so its pupil must be reported rather than
            ' stored.
            Dim hima As String = MakeHimaDb(t.Folder, "1-1-山田 一郎-1-", "3-2-高橋 三郎-1-")

            Dim listed As New List(Of String)
            Using owner As New Form
                Dim seen As List(Of String) = Drive(Sub() F_Step4.LoadHimawariJido(owner, F_Step4.Enum読み込み種別.ウイザード, hima),
                    Function(f)
                        ' The list items are copied before Close, which ends the form instead of
                        ' setting DialogResult.
                        If TypeOf f Is F_NotExistClass Then
                            listed.AddRange(CType(f.Controls.Find("lstClass", True)(0), ListBox).Items.Cast(Of String)())
                            f.Close()
                            Return True
                        End If
                        Return CloseMessage(f)
                    End Function)
                ' This fails if the missing-class form never appeared.
                Assert.Contains("F_NotExistClass", seen)
            End Using

            ' The class is listed with the grade as a full-width digit, a full-width space, and
            ' the class number half-width.
            Assert.Equal("３年　2組", Assert.Single(listed))
            ' Only the pupil in the existing class is stored.
            Assert.Equal("山田 一郎", Assert.Single(Fill(t, "SELECT strName FROM D_JIDO").Rows.Cast(Of DataRow)())(0))
        End Using
    End Sub

#End Region

#Region "再開と中断"

    <Fact>
    Public Sub Dispatch_ResumesAtTheSavedStep_AndStopSavesTheStepAndTakesABackup()
        Using t As New TestDB
            Prepare(t)
            Dim db As clsDB = t.Open()
            Try
                ' With step 6 saved, Dispatch starts at 7.
                clsGlobal.G_M_SYSTEM.WizardStep = 6
                clsGlobal.G_M_SYSTEM.Update(db)
            Finally
                db.DisConnect()
            End Try
            ' With the backup flag set and the backup folder present, stopping is expected to
            ' write one FullBackup file.
            clsGlobal.G_M_KANRI(0).Backup = 1
            IO.Directory.CreateDirectory(Path.P_BackupPass)

            ' 再開したステップ 7 から 1 つ戻り、ステップ 6 で中断する
            Dim result As Boolean = True
            Dim seen As List(Of String) = Drive(Sub() result = Dispatch(clsGlobal.G_M_SYSTEM.WizardStep + 1),
                Function(f)
                    ' Step 7's Prev is pressed directly; Step 6's Stop opens a modal message, so
                    ' it is posted with BeginInvoke, letting the tick return first so the timer
                    ' can reach that message.
                    If TypeOf f Is F_Step7 Then Press(f, "btnPrev") : Return True
                    If TypeOf f Is F_Step6 Then f.BeginInvoke(New Action(Sub() Press(f, "btnStop"))) : Return True
                    Return CloseMessage(f)
                End Function)

            ' Dispatch returns False when the wizard is stopped.
            Assert.False(result)
            Assert.Equal({"F_Step7", "F_Step6", "ComYorokuMessageD"}, seen.ToArray())
            db = t.Open()
            Try
                ' A fresh M_SYSTEM reads the stored value rather than the global: stopping on step
                ' 6 saved 5.
                Assert.Equal(5, New M_SYSTEM(db).WizardStep)
            Finally
                db.DisConnect()
            End Try
            Assert.Single(IO.Directory.GetFiles(Path.P_BackupPass, "FullBackup*.db"))
        End Using
    End Sub

#End Region

#Region "先生とクラスの登録"

    <Fact>
    Public Sub Step2_RefusesATeacherWhoseNameIsAlreadyRegistered()
        Using t As New TestDB
            Prepare(t)
            Dim messages As New List(Of String)
            Using frm As New F_Step2
                frm.Show()
                ' DoEvents lets the form finish its load handling before the fields are set.
                Application.DoEvents()
                ' 区分を選んでから名前とパスワードを入れると、登録ボタンが押せるようになる
                CType(frm.Controls.Find("cmbUserKubun", True)(0), ComControl.ComYorokuCombobox).SelectedIndex = 1
                ' The name matches the administrator written by Prepare.
                CType(frm.Controls.Find("edtName", True)(0), ComControl.ComYorokuEdit).TextValue = "管理 花子"
                CType(frm.Controls.Find("edtPassword", True)(0), ComControl.ComYorokuEdit).TextValue = "abcd"
                Drive(Sub() Press(frm, "btnRegist"),
                    Function(f)
                        ' Each message's text is kept before the box is closed.
                        If TypeOf f Is ComControl.ComYorokuMessage Then messages.Add(CType(f.Controls.Find("lblMessage", True)(0), Label).Text)
                        Return CloseMessage(f)
                    End Function)
            End Using

            ' Exactly one message must appear, and it must contain the duplicate-name text.
            Assert.Contains("先生氏名が重複しています。", Assert.Single(messages))
            ' The administrator is still the only password row.
            Assert.Equal(1, Fill(t, "SELECT * FROM D_PASSWORD").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ClassDialog_SavesTheClassesOfTheGradeItOpensOnToPassword2()
        Using t As New TestDB
            Dim nendo As Integer = Prepare(t)
            ' Gakunen decides which grade the saved classes belong to.
            Using frm As New PRJ_KihonSettei.F_Class With {.Gakunen = 2, .StepNo = 3}
                Drive(Sub() frm.ShowDialog(),
                    Function(f)
                        If Not TypeOf f Is PRJ_KihonSettei.F_Class Then Return CloseMessage(f)
                        Dim spr As ClassSpread = CType(f.Controls.Find("sprList", True)(0), ClassSpread)
                        Dim row As Integer = spr.AddRow()
                        ' Column 2 takes the class and column 3 the teacher id, here that of the
                        ' logged-in administrator.
                        spr.ActiveSheet.Cells(row, 2).Value = "1"
                        spr.ActiveSheet.Cells(row, 3).Value = clsGlobal.G_LOGINUSER.Id.ToString()
                        Press(f, "btnSave")
                        Return True
                    End Function)
                ' OK shows that saving closed the dialog.
                Assert.Equal(DialogResult.OK, frm.DialogResult)
            End Using

            Dim rows As DataTable = Fill(t, "SELECT intNendo, bytNen, strKumi, IntId FROM D_PASSWORD2")
            ' The stored grade 2 comes from Gakunen, since the sheet row only gives class and
            ' teacher.
            Assert.Equal(nendo & "|2|1|" & clsGlobal.G_LOGINUSER.Id, String.Join("|", Assert.Single(rows.Rows.Cast(Of DataRow)()).ItemArray))
        End Using
    End Sub

#End Region

End Class
