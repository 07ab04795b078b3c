Imports System.Reflection
Imports ComControl
Imports ComLib.DB
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess
Imports PRJ_LOGON
Imports Xunit

''' <summary>010 PRJ_LOGON: start-up, first administrator, login, launch password, version check</summary>
Public Class LogonTests

    <Fact>
    Public Sub StartUp_CreatesTheDatabaseAndItsYears()
        ' TestDB supplies a throwaway folder; P_DBPass is pointed at a file inside it before
        ' OpenDatabase runs. The next assertions expect that call to have created the database
        ' file, the P_BackupPass folder and the folder of P_LogPass.
        Using t As New TestDB
            ComShare.GL.Path.P_DBPass = IO.Path.Combine(t.Folder, "Data", "YorokuData.db")
            Assert.True(mdlLogin.OpenDatabase())
            Assert.True(IO.File.Exists(ComShare.GL.Path.P_DBPass))
            Assert.True(IO.Directory.Exists(ComShare.GL.Path.P_BackupPass))
            Assert.True(IO.Directory.Exists(IO.Path.GetDirectoryName(ComShare.GL.Path.P_LogPass)))

            ' LoadGlobals is called twice on purpose. The count check that follows only passes if
            ' a second load leaves exactly one M_KANRI entry per year rather than adding the years
            ' again.
            mdlLogin.LoadGlobals()
            mdlLogin.LoadGlobals()
            ' G_M_KANRI is expected newest first. Index 0 holds G_M_SYSTEM.Nendo, and the last
            ' index holds Nendo - G_MaxGakunen + 1, so G_MaxGakunen consecutive years run down
            ' from the system year.
            Assert.Equal(G_MaxGakunen, G_M_KANRI.Count)
            Assert.Equal(G_M_SYSTEM.Nendo, G_M_KANRI(0).Nendo)
            Assert.Equal(G_M_SYSTEM.Nendo - G_MaxGakunen + 1, G_M_KANRI(G_M_KANRI.Count - 1).Nendo)
            ' A database that has only just been created holds no users.
            Assert.Equal(0, G_D_PASSWORD.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Login1_RegistersTheFirstAdministrator()
        Using t As New TestDB
            mdlLogin.LoadGlobals()
            Dim msgs As New List(Of String)
            Using frm As New F_Login1
                ' The two steps run in order. The first mismatches the confirmation and raises one
                ' message box. Drive holds the second step back until that box is closed; the
                ' second step then fixes the confirmation and presses register again.
                Dim result As DialogResult = Drive(frm, msgs, Nothing,
                    Sub()
                        SetText(frm, "edtAdminName", "管理 一郎")
                        SetText(frm, "edtAdminPassword", "abcd")
                        SetText(frm, "edtConfAdminPassword", "abce")
                        Press(frm, "btnRegist")
                    End Sub,
                    Sub()
                        SetText(frm, "edtConfAdminPassword", "abcd")
                        Press(frm, "btnRegist")
                    End Sub)
                Assert.Equal(DialogResult.OK, result)
            End Using
            ' Exactly one recorded message means the second, matching press raised none.
            Assert.Equal({"パスワードが間違っています。"}, msgs)

            Dim db As clsDB = t.Open()
            Try
                ' The stored row is read straight from the database. The password column holds the
                ' typed text as it was entered, and bytUserkbn is "1" for this first user.
                Using dt As DataTable = db.Fill("SELECT IntId, strUser, strPassWord, bytUserkbn FROM D_PASSWORD")
                    Assert.Equal(1, dt.Rows.Count)
                    Assert.Equal("管理 一郎", dt.Rows(0)("strUser").ToString)
                    Assert.Equal("abcd", dt.Rows(0)("strPassWord").ToString)
                    Assert.Equal("1", dt.Rows(0)("bytUserkbn").ToString)
                    ' The M_MACHINE row for this machine name must point at the new user's IntId.
                    ' The later login tests rely on that link to find a remembered user when only
                    ' a password is typed.
                    Using m As DataTable = db.Fill("SELECT UserId FROM M_MACHINE WHERE MachineId = @p0", Environment.MachineName)
                        Assert.Equal(dt.Rows(0)("IntId").ToString, m.Rows(0)("UserId").ToString)
                    End Using
                End Using
            Finally
                db.DisConnect()
            End Try
            ' The in-memory user list is expected to have been reloaded as well as the table.
            Assert.Equal(1, G_D_PASSWORD.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Login2_RefusesAWrongPasswordAndTakesTheRightOne()
        Using t As New TestDB
            mdlLogin.LoadGlobals()
            ' Login2_RoutesByRole shows that at the default step a login also gets a message about
            ' moving to the unfinished screen. Setting クラス編成 keeps the wrong-password text as the
            ' only message here.
            G_M_SYSTEM.WizardStep = PRJ_Wizard.WizardStep.クラス編成
            ' AddUser records this user for the machine, so the form only needs a password.
            AddUser(t, "山田", User.管理者)
            Dim msgs As New List(Of String)
            Using frm As New F_Login2
                Dim result As DialogResult = Drive(frm, msgs, Nothing,
                    Sub()
                        SetText(frm, "edtPassword", "abce")
                        Press(frm, "btnLogin")
                    End Sub,
                    Sub()
                        SetText(frm, "edtPassword", "abcd")
                        Press(frm, "btnLogin")
                    End Sub)
                Assert.Equal(DialogResult.OK, result)
            End Using
            ' Only the first, wrong attempt produced a message.
            Assert.Equal({"パスワードが違います。"}, msgs)
            ' A successful login fills G_LOGINUSER with the stored name and kubun.
            Assert.Equal("山田", G_LOGINUSER.UserName)
            Assert.Equal(User.管理者, CType(G_LOGINUSER.UserKubun, User))
        End Using
    End Sub

    ''' <summary>
    ''' Until the wizard is done only an administrator gets in (and is sent on to it); a system
    ''' administrator with a class chooses the role.
    ''' </summary>
    <Fact>
    Public Sub Login2_RoutesByRole()
        Using t As New TestDB
            mdlLogin.LoadGlobals()
            Dim msgs As New List(Of String)

            ' With the wizard still at its default step, a 教諭 is refused: the form ends with
            ' Cancel, and its message begins with the not-finished text followed by 管理者.
            AddUser(t, "教諭", User.教諭)
            Assert.Equal(DialogResult.Cancel, LoginAs(msgs, Nothing))
            Assert.StartsWith("初期設定が完了していません。" & vbCrLf & "管理者", msgs.Single)

            msgs.Clear()
            ' AddUser records the newer id for this machine, so this LoginAs signs in as the new
            ' 管理者 user, not the 教諭 added before it.
            AddUser(t, "管理", User.管理者)
            Assert.Equal(DialogResult.OK, LoginAs(msgs, Nothing))
            Assert.EndsWith("設定途中の画面に移動します。", msgs.Single)
            Assert.Equal(User.管理者, CType(G_LOGINUSER.UserKubun, User))

            msgs.Clear()
            G_M_SYSTEM.WizardStep = PRJ_Wizard.WizardStep.クラス編成
            ' The id is kept because the class row below is keyed on it.
            Dim id As Integer = AddUser(t, "システム", User.システム管理者)
            Dim db As clsDB = t.Open()
            Try
                ' The class row is written for the id that AddUser returned and for the current
                ' G_M_SYSTEM.Nendo, with bytNen 1 and strKumi '1'. It has to come after AddUser,
                ' since the id does not exist before then.
                db.Execute("INSERT INTO D_PASSWORD2 (IntId, intNendo, bytNen, strKumi) VALUES (@p0, @p1, 1, '1')", id, G_M_SYSTEM.Nendo)
            Finally
                db.DisConnect()
            End Try
            Dim dialog As Type = Nothing
            ' The callback records which dialog appeared and picks btnTannin in it. After that
            ' choice the session kubun is 教諭, even though the stored role is システム管理者.
            Assert.Equal(DialogResult.OK, LoginAs(msgs, Sub(dlg)
                                                            dialog = dlg.GetType
                                                            Press(dlg, "btnTannin")
                                                        End Sub))
            Assert.Equal(GetType(F_SelectKubun), dialog)
            ' No message boxes appear on this path; only the selection dialog does.
            Assert.Empty(msgs)
            Assert.Equal(User.教諭, CType(G_LOGINUSER.UserKubun, User))
        End Using
    End Sub

    <Fact>
    Public Sub Kido_AcceptsTheLaunchPasswordOnly()
        Using t As New TestDB
            mdlLogin.LoadGlobals()
            ' The launch password is set only in memory on G_M_SYSTEM. F_Kido is then expected to
            ' accept exactly this text and nothing else.
            G_M_SYSTEM.KidoPassword = "start123"
            Dim msgs As New List(Of String)
            Using frm As New F_Kido
                Dim result As DialogResult = Drive(frm, msgs, Nothing,
                    Sub()
                        SetText(frm, "edtPassword", "wrong")
                        Press(frm, "btnKido")
                    End Sub,
                    Sub()
                        SetText(frm, "edtPassword", "start123")
                        Press(frm, "btnKido")
                    End Sub)
                Assert.Equal(DialogResult.OK, result)
            End Using
            Assert.Equal({"パスワードが違います。"}, msgs)
        End Using
    End Sub

    ''' <summary>
    ''' The notice comes once 15 April of the year after the newest M_KANRI year has passed (as
    ''' written it also waits from 1 to 14 April of any later year).
    ''' </summary>
    <Fact>
    Public Sub Login2_ShowsTheExpiryNoticeOnlyAfterTheDeadline()
        Using t As New TestDB
            mdlLogin.LoadGlobals()
            G_M_SYSTEM.WizardStep = PRJ_Wizard.WizardStep.クラス編成
            AddUser(t, "山田", User.管理者)
            Dim today As Date = Date.Today
            ' The year of the latest 15 April that is not after today.
            Dim lastDeadline As Integer = If(today >= New Date(today.Year, 4, 15), today.Year, today.Year - 1)

            ' With the newest M_KANRI year equal to the year of the latest passed deadline, no
            ' notice may appear. For example, if today is in June, lastDeadline is this year, and
            ' a newest year of this year has a deadline still to come.
            G_M_KANRI(0).Nendo = lastDeadline
            Assert.DoesNotContain(ExpiryNotice(), Function(m) m.StartsWith("利用期間が過ぎています。"))

            ' One year older, that year's deadline is exactly lastDeadline, so it has passed. The
            ' exception is today being in month 4 before day 15: then lastDeadline is last year,
            ' and the test expects no notice, as the summary describes.
            G_M_KANRI(0).Nendo = lastDeadline - 1
            Dim early As Boolean = today.Month = 4 AndAlso today.Day < 15
            ' The expected text carries the deadline as lastDeadline followed by /04/15.
            Assert.Equal(Not early, ExpiryNotice().Any(Function(m) m.StartsWith("利用期間が過ぎています。（" & lastDeadline & "/04/15まで）")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckVersionNo_ComparesWithThePublishedVersion()
        Using t As New TestDB
            Dim file As String = IO.Path.Combine(t.Folder, "version.txt")
            ' A file URI makes CheckVersionNo read a local text file rather than a network
            ' service, so each case below is set up just by rewriting or deleting that file.
            G_UpdateUrl = New Uri(file).AbsoluteUri
            G_Version = "1.2.0"
            Dim ver As String = String.Empty

            ' "1.10.0" against "1.2.0" only counts as newer if the parts are compared as numbers
            ' (10 > 2); compared as plain text it would rank lower. The assertion after it also
            ' expects the trailing line feed to be gone from ver.
            IO.File.WriteAllText(file, "1.10.0" & vbLf)
            Assert.Equal(mdlLogin.バージョン確認.取得成功_最新あり, mdlLogin.CheckVersionNo(ver))
            Assert.Equal("1.10.0", ver)

            IO.File.WriteAllText(file, "1.2.0")
            Assert.Equal(mdlLogin.バージョン確認.取得成功_最新なし, mdlLogin.CheckVersionNo(ver))

            ' A missing file has to come back as 取得失敗 rather than throw.
            IO.File.Delete(file)
            Assert.Equal(mdlLogin.バージョン確認.取得失敗, mdlLogin.CheckVersionNo(ver))
        End Using
    End Sub

    ''' <summary>
    ''' データ管理で復元すると、メニューは読み直してログインに戻る: 先生は復元したものだけ。
    ''' </summary>
    <Fact>
    Public Sub Menu_AfterARestore_ReadsTheRestoredDataAndGoesBackToTheLogin()
        Using t As New TestDB
            mdlLogin.LoadGlobals()
            AddUser(t, "管理", User.管理者)
            G_LOGINUSER = G_D_PASSWORD(0)
            ' The backup copy is taken while only the 管理 user exists. M_EXPORT is then created in
            ' the copy alone, through its own connection.
            Dim backup As String = IO.Path.Combine(t.Folder, "Data.db")
            IO.File.Copy(t.DBPath, backup)
            Dim db As New clsDB
            db.Connect(backup)
            ComShare.Backup.CreateTableM_EXPORT(db)
            db.DisConnect(True)
            ' 追加 is added only to the live database after the copy. The final assertion, that only
            ' 管理 is left, therefore shows that the menu reloaded its users from the restored file.
            AddUser(t, "追加", User.教諭)

            ' データ管理 → 復元 → 復元の画面でバックアップを復元する(各画面は一度だけ扱う)
            Dim handled As New HashSet(Of Form)
            Using frm As New F_Menu
                Drive(frm, New List(Of String), Sub(dlg)
                                                    ' tDialogs ticks every 50 ms while a dialog stays
                                                    ' open, so without this set the same dialog would be
                                                    ' acted on repeatedly.
                                                    If Not handled.Add(dlg) Then Return
                                                    If TypeOf dlg Is PRJ_DataKanri.F_Restore Then
                                                        ' BeginInvoke lets the timer tick return first and
                                                        ' runs the restore on the dialog's own message loop.
                                                        ' OK is set only when RestoreFile reports success;
                                                        ' otherwise the dialog stays open.
                                                        dlg.BeginInvoke(New Action(Sub() If CType(dlg, PRJ_DataKanri.F_Restore).RestoreFile(backup) Then dlg.DialogResult = DialogResult.OK))
                                                    ElseIf TypeOf dlg Is PRJ_DataKanri.F_DataKanri Then
                                                        ' Pressing btnRecover on the data-management screen
                                                        ' opens F_Restore, and a later tick picks that up.
                                                        dlg.BeginInvoke(New Action(Sub() Press(dlg, "btnRecover")))
                                                    End If
                                                End Sub, Sub() Press(frm, "btnDataKanri"))
                ' The menu closes itself after the restore and marks the session as logged out.
                Assert.True(frm.P_LOGOUT)
            End Using
            Assert.Equal({"管理"}, G_D_PASSWORD.Cast(Of D_PASSWORD)().Select(Function(u) u.UserName).ToArray())
        End Using
    End Sub

#Region "helpers"

    ''' <summary>Adds a teacher with password "abcd" and makes this machine remember them.</summary>
    Private Function AddUser(t As TestDB, name As String, kubun As User) As Integer
        Dim db As clsDB = t.Open()
        Try
            ' UserKubun and DBUserKubun are given the same value, so every user added here starts
            ' with their session role equal to the stored one.
            Dim u As New D_PASSWORD With {.UserName = name, .Password = "abcd", .UserKubun = kubun, .DBUserKubun = kubun}
            ' Update is expected to assign u.Id, which the next two steps and the return value
            ' depend on.
            u.Update(db, G_M_SYSTEM.Nendo)
            M_MACHINE.SaveData(db, u.Id)
            ' G_D_PASSWORD is reloaded so that forms opened afterwards see the new user.
            G_D_PASSWORD.LoadData(db, G_M_SYSTEM.Nendo)
            Return u.Id
        Finally
            db.DisConnect()
        End Try
    End Function

    ''' <summary>Logs in as the remembered teacher with "abcd".</summary>
    Private Function LoginAs(msgs As List(Of String), onDialog As Action(Of Form)) As DialogResult
        Using frm As New F_Login2
            Return Drive(frm, msgs, onDialog, Sub()
                                                  SetText(frm, "edtPassword", "abcd")
                                                  Press(frm, "btnLogin")
                                              End Sub)
        End Using
    End Function

    Private Function ExpiryNotice() As List(Of String)
        Dim msgs As New List(Of String)
        Using frm As New F_Login2
            frm.P_MESSAGE = True
            ' Raised as the window system does when the window becomes active (Xvfb has no window
            ' manager to activate it).
            Drive(frm, msgs, Nothing, Sub() GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {EventArgs.Empty}))
        End Using
        ' Every message box text shown while the form was open is returned, not only the expiry
        ' notice, so callers filter by its opening words.
        Return msgs
    End Function

    Private Shared Sub SetText(frm As Form, name As String, value As String)
        ' Find(...)(0) throws if no control has that name. The value goes through TextValue, which
        ' is the property of ComYorokuEdit that the tests set.
        CType(frm.Controls.Find(name, True)(0), ComYorokuEdit).TextValue = value
    End Sub

    ''' <summary>A left click on a ComYorokuButton, the way a mouse gives it.</summary>
    Private Shared Sub Press(frm As Form, name As String)
        Dim btn As Control = frm.Controls.Find(name, True)(0)
        ' The protected OnMouseClick found on ComYorokuButton is invoked by reflection with a left
        ' button and one click, so anything that reacts to a mouse click runs as it would for a
        ' real one.
        GetType(ComYorokuButton).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(btn, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    ''' <summary>
    ''' Shows frm modally and runs the steps one by one once it is shown; a second timer closes each
    ''' message box (recording its text) and hands any other dialog to onDialog. The form is
    ''' cancelled when the steps leave it open.
    ''' </summary>
    Private Shared Function Drive(frm As Form, msgs As List(Of String), onDialog As Action(Of Form), ParamArray steps() As Action) As DialogResult
        Dim shown As Boolean = False
        ' A step can open a modal box, whose nested message loop keeps tSteps ticking. busy stops
        ' a step from starting while another is still inside its call.
        Dim busy As Boolean = False
        Dim index As Integer = 0
        Dim idle As Integer = 0
        AddHandler frm.Shown, Sub() shown = True
        Using tSteps As New Timer With {.Interval = 100}, tDialogs As New Timer With {.Interval = 50}
            AddHandler tSteps.Tick,
                Sub()
                    ' Steps also wait while any dialog is open, so each step's message boxes are
                    ' dealt with before the next step runs.
                    If Not shown OrElse busy OrElse OpenDialogs(frm).Any() Then Return
                    If index < steps.Length Then
                        index += 1
                        busy = True
                        steps(index - 1)()
                        busy = False
                    Else
                        ' Once every step has run, the form may stay open for a while. On the
                        ' fourth idle tick (idle > 3, about 400 ms at a 100 ms interval) it is
                        ' closed, so ShowDialog returns Cancel unless a step already set a result.
                        idle += 1
                        If idle > 3 Then frm.Close()
                    End If
                End Sub
            AddHandler tDialogs.Tick,
                Sub()
                    ' OpenDialogs returns a snapshot list, so closing dialogs inside this loop
                    ' does not change the collection being walked.
                    For Each dlg As Form In OpenDialogs(frm)
                        If TypeOf dlg Is ComYorokuMessage Then
                            ' The text is read before DialogResult is set, because setting it ends
                            ' the modal box.
                            msgs.Add(dlg.Controls.Find("lblMessage", True)(0).Text)
                            dlg.DialogResult = DialogResult.OK
                        ElseIf onDialog IsNot Nothing Then
                            onDialog(dlg)
                        Else
                            ' Any other dialog is closed when no handler is given, so an
                            ' unexpected window cannot stall ShowDialog.
                            dlg.Close()
                        End If
                    Next
                End Sub
            tSteps.Start()
            tDialogs.Start()
            ' Both timers run on this thread inside ShowDialog's message loop. They are disposed
            ' by the Using block once it returns.
            Return frm.ShowDialog()
        End Using
    End Function

    Private Shared Function OpenDialogs(frm As Form) As List(Of Form)
        ' frm itself, hidden forms, modeless forms and ComBlackForm instances are left out, so
        ' none of them holds back a step or reaches the dialog handling.
        Return Application.OpenForms.Cast(Of Form)() _
            .Where(Function(f) f IsNot frm AndAlso f.Visible AndAlso f.Modal AndAlso Not TypeOf f Is ComBlackForm).ToList()
    End Function

#End Region

End Class
