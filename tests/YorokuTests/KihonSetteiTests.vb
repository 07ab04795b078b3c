Imports System.Windows.Forms
Imports ComLib.DB
Imports ComShare.GL
Imports PRJ_ClassHensei
Imports PRJ_DBAccess
Imports Xunit

''' <summary>基本設定(009)と新年度のクラス編成(005): 児童の表示設定、新しい年度のクラス編成、中断からの再開</summary>
Public Class KihonSetteiTests

    ''' <summary>
    ''' 年度 intNendo から最高学年分の管理情報、管理者一人、児童 ("学年-組-出席番号-名前-転出") を入れ、
    ''' 画面が読む大域変数を設定する
    ''' </summary>
    Private Shared Sub Prepare(t As TestDB, intNendo As Integer, ParamArray pupils As String())
        ' The connection is closed in Finally even when an insert throws, and the globals are
        ' reloaded only after that, so the screens see every row written here.
        Dim db As clsDB = t.Open()
        Try
            ' Set before any rows are written; the first test later expects the M_KANRI table to
            ' hold exactly this many rows.
            clsGlobal.G_MaxGakunen = 6
            db.Execute("UPDATE M_SYSTEM SET Nendo = @p0, WizardStep = 8", intNendo)
            Dim admin As New D_PASSWORD With {.UserName = "管理 花子", .Password = "pass", .DBUserKubun = 3}
            admin.Update(db, intNendo)
            For Each p As String In pupils
                ' For example, "1-1-2-転出-1" splits into Gakunen 1, Kumi "1", Syuseki 2, name 転出
                ' and TensyutuFlag 1. A name containing "-" would shift the later fields, and CInt
                ' throws on a non-numeric field.
                Dim f() As String = p.Split("-"c)
                Dim jido As New D_JIDO With {.Nendo = intNendo, .Gakunen = CInt(f(0)), .Kumi = f(1), .Syuseki = CInt(f(2)),
                                             .Name = f(3), .FName = f(3), .Sex = "男", .TensyutuFlag = CInt(f(4))}
                jido.Update(db, False)
            Next
        Finally
            db.DisConnect()
        End Try
        ' The globals are loaded from the database written above; anything set on clsGlobal before
        ' this point, other than G_MaxGakunen, is replaced.
        PRJ_LOGON.mdlLogin.LoadGlobals()
        clsGlobal.G_LOGINUSER = clsGlobal.G_D_PASSWORD(0)
        ' CreateDirectory does nothing when the folder already exists, so calling Prepare twice in
        ' one test is harmless.
        IO.Directory.CreateDirectory(Path.P_BackupPass)
    End Sub

    ''' <summary>action の間、開いた画面を handle に渡すタイマー。handle が扱った画面の型名を順に返す</summary>
    Private Shared Function Drive(action As Action, handle As Func(Of Form, Boolean)) As List(Of String)
        ' The type names of handled forms, in the order the timer first handled them; the tests
        ' compare this list exactly.
        Dim seen As New List(Of String)
        ' Stops a form that is still open on later ticks from being handed to the handler a second
        ' time.
        Dim done As New HashSet(Of Form)
        ' A Windows Forms timer ticks on the UI thread, and ShowDialog pumps messages while it
        ' blocks, so the ticks reach the dialogs that action opens. Leaving the Using disposes the
        ' timer once action returns.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   ' The handler can open or close forms, so the loop walks a
                                   ' snapshot of OpenForms rather than the live collection.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' ComBlackForm windows are skipped entirely, so they never
                                       ' reach the handler and never appear in the returned names.
                                       If Not f.Visible OrElse done.Contains(f) OrElse TypeOf f Is ComControl.ComBlackForm Then Continue For
                                       done.Add(f)
                                       seen.Add(f.GetType().Name)
                                       ' A form the handler declines is forgotten again, so it
                                       ' does not show up in the result and is offered again on
                                       ' the next tick.
                                       If Not handle(f) Then
                                           done.Remove(f)
                                           seen.RemoveAt(seen.Count - 1)
                                       End If
                                   Next
                               End Sub
            t.Start()
            ' Runs synchronously; when action opens a modal dialog, this call returns only after
            ' that dialog has closed.
            action()
        End Using
        Return seen
    End Function

    ''' <summary>メッセージの箱を OK/はい で閉じる</summary>
    Private Shared Function CloseMessage(f As Form) As Boolean
        ' Setting DialogResult on a form shown modally closes it. ComYorokuMessageB forms are
        ' answered Yes and every other ComYorokuMessage form OK.
        If TypeOf f Is ComControl.ComYorokuMessage Then
            f.DialogResult = If(TypeOf f Is ComControl.ComYorokuMessageB, DialogResult.Yes, DialogResult.OK)
            Return True
        End If
        ' False makes Drive retry the form on a later tick instead of recording it.
        Return False
    End Function

    ''' <summary>画面のボタンをマウスで押したことにする(モーダルを開くボタンは BeginInvoke から)</summary>
    Private Shared Sub Press(f As Form, button As String)
        ' OnMouseClick is protected on Control, so it is reached through reflection. This raises
        ' the control's MouseClick handlers rather than calling PerformClick.
        Dim onMouseClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' Find searches nested containers; a missing button name makes the (0) index throw. When a
        ' press opens a modal form, callers run it through BeginInvoke so the timer tick can
        ' return first.
        onMouseClick.Invoke(f.Controls.Find(button, True)(0), {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>
    ''' Each query opens its own connection and closes it before the table is returned.
    ''' </summary>
    Private Shared Function Fill(t As TestDB, sql As String, ParamArray values As Object()) As DataTable
        Dim db As clsDB = t.Open()
        Try
            Return db.Fill(sql, values)
        Finally
            db.DisConnect()
        End Try
    End Function

    <Fact>
    Public Sub JidoHyoji_SavesTheChoiceToEveryYear_AndTheListsLeaveTransferredPupilsOut()
        Using t As New TestDB
            ' Three months are subtracted first, so in January to March this is the previous
            ' calendar year; from April on it is the current year.
            Dim nendo As Integer = Date.Today.AddMonths(-3).Year
            Prepare(t, nendo, "1-1-1-残る-0", "1-1-2-転出-1")
            Dim list As New LIST_D_JIDO
            ' Before the setting is changed, the transferred pupil is still counted, so the list
            ' holds both pupils.
            ComShare.clsUtil.GetJidoInfo(nendo, 1, "1", list, Nothing)
            Assert.Equal(2, list.Count)

            ' 基本設定から児童の表示設定を開き、転出した児童を「表示しない」にして保存する
            Using frm As New PRJ_KihonSettei.F_KihonSettei
                Dim seen As List(Of String) = Drive(Sub() frm.ShowDialog(),
                    Function(f)
                        If TypeOf f Is PRJ_KihonSettei.F_KihonSettei Then
                            ' BeginInvoke lets the tick return before F_JidoHyoji opens modally.
                            ' f.Close runs only after that dialog has closed, which ends the outer
                            ' ShowDialog.
                            f.BeginInvoke(New Action(Sub()
                                                         Press(f, "btnJidoHyoji")
                                                         f.Close()
                                                     End Sub))
                            Return True
                        End If
                        If TypeOf f Is PRJ_KihonSettei.F_JidoHyoji Then
                            CType(f.Controls.Find("chkTensyutsuOff", True)(0), ComControl.ComYorokuCheckBox).Checked = True
                            Press(f, "btnSave")
                            Return True
                        End If
                        Return CloseMessage(f)
                    End Function)
                ' A message box closed by CloseMessage would also be recorded, so this exact list
                ' also shows that no message box appeared.
                Assert.Equal({"F_KihonSettei", "F_JidoHyoji"}, seen.ToArray())
            End Using

            Dim rows As DataTable = Fill(t, "SELECT bytTensyutsu FROM M_KANRI")
            Assert.Equal(clsGlobal.G_MaxGakunen, rows.Rows.Count)
            ' Every M_KANRI row, not just the current one, must carry the saved choice.
            Assert.All(rows.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("1", r(0).ToString))
            ' The same list is passed again, and the single-item check expects it to hold only the
            ' new result, without the transferred pupil.
            ComShare.clsUtil.GetJidoInfo(nendo, 1, "1", list, Nothing)
            Assert.Equal("残る", Assert.Single(list.Cast(Of D_JIDO)).Name)
        End Using
    End Sub

    ''' <summary>
    ''' 今日の年度が来ていれば次の年度を始められ、クラス編成で昨年度の児童(転出・卒業を除く)が
    ''' 今年度の組に入る。次の年度はまだ始められない。
    ''' </summary>
    <Fact>
    Public Sub ClassHensei_MovesLastYearsPupilsIntoTheNewYearsClasses()
        Using t As New TestDB
            Dim nendo As Integer = Date.Today.AddMonths(-3).Year
            ' The database starts one year behind the current one: two ordinary grade-1 pupils,
            ' one transferred pupil and one grade-6 pupil.
            Prepare(t, nendo - 1, "1-1-1-一郎-0", "1-1-2-二郎-0", "1-2-1-転出-1", "6-1-1-卒業-0")

            Dim begun As Boolean = False
            Dim messages As New List(Of String)
            Using menu As New Form
                menu.Show()
                ' The first call is expected to start the new year, move G_M_SYSTEM.Nendo to nendo
                ' and leave the set-up unfinished.
                Drive(Sub() begun = BeginNewYear(menu), AddressOf CloseMessage)
                Assert.True(begun)
                Assert.Equal(nendo, clsGlobal.G_M_SYSTEM.Nendo)
                Assert.True(IsSettingUp())
                ' The second call in the same year must refuse and show exactly one message, whose
                ' text is collected before it is closed.
                Drive(Sub() begun = BeginNewYear(menu),
                      Function(f)
                          If TypeOf f Is ComControl.ComYorokuMessage Then messages.Add(f.Controls.Find("lblMessage", True)(0).Text)
                          Return CloseMessage(f)
                      End Function)
            End Using
            Assert.False(begun)
            Assert.StartsWith("クラス編成機能は年度更新時に使用します。", Assert.Single(messages))

            ' 先生・クラス・新 1 年生のステップを終え(今年度の 2 年は 1 組と 2 組)、クラス編成から続ける
            Dim db As clsDB = t.Open()
            Try
                ' Two D_PASSWORD2 rows give the new year's grade 2 the classes "1" and "2", so the
                ' class screen can place a pupil in class 2.
                For Each kumi As String In {"1", "2"}
                    db.Execute("INSERT INTO D_PASSWORD2 (IntId, intNendo, bytNen, strKumi) VALUES (1, @p0, 2, @p1)", nendo, kumi)
                Next
                ' The step is saved to the database through Update, so NextStepNo and Dispatch
                ' resume at the class screen.
                clsGlobal.G_M_KANRI(0).StepNo = 3
                clsGlobal.G_M_KANRI(0).Update(db)
            Finally
                db.DisConnect()
            End Try

            Dim confirmed As Integer = -1
            Dim result As Boolean = False
            Dim seen As List(Of String) = Drive(Sub() result = Dispatch(NextStepNo()),
                Function(f)
                    If TypeOf f Is F_ClassHensei Then
                        ' 二郎を 2 組の 1 番にして、確認してから完了する
                        Dim spr As ComSpread.ComSpread = CType(f.Controls.Find("sprList", True)(0), ComSpread.ComSpread)
                        ' Only 一郎 and 二郎 are listed below the frozen rows; the transferred pupil
                        ' and the grade-6 pupil are left out.
                        Assert.Equal(2, spr.ActiveSheet.RowCount - spr.ActiveSheet.FrozenRowCount)
                        Assert.Equal("1", spr.ActiveSheet.Cells(3, 6).Value)
                        spr.ActiveSheet.Cells(3, 6).Value = "2"
                        spr.ActiveSheet.Cells(3, 7).Value = 1
                        ' btnConfirm opens F_ConfirmClass modally, so btnNext runs only after that
                        ' dialog has been closed by the handler below.
                        f.BeginInvoke(New Action(Sub()
                                                     Press(f, "btnConfirm")
                                                     Press(f, "btnNext")
                                                 End Sub))
                        Return True
                    End If
                    If TypeOf f Is F_ConfirmClass Then
                        Dim spr As ComSpread.ComSpread = CType(f.Controls.Find("sprList", True)(0), ComSpread.ComSpread)
                        confirmed = spr.ActiveSheet.RowCount - spr.ActiveSheet.FrozenRowCount
                        Press(f, "btnClose")
                        Return True
                    End If
                    Return CloseMessage(f)
                End Function)

            Assert.True(result)
            Assert.Equal({"F_ClassHensei", "F_ConfirmClass"}, seen.ToArray())
            Assert.Equal(2, confirmed)
            Dim rows As DataTable = Fill(t, "SELECT B.strName, A.bytNen, A.strKumi, A.intSyuseki FROM D_SIDO A INNER JOIN D_JIDO B ON A.lngIdJido = B.lngIdJido WHERE A.intNendo = @p0 ORDER BY B.strName", nendo)
            ' Rows are ordered by name: 一郎 keeps class 1, number 1 in grade 2, and 二郎 has the
            ' class and number set in the sheet.
            Assert.Equal({"一郎|2|1|1", "二郎|2|2|1"}, rows.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
            ' Finishing the class screen saves step 4, and IsSettingUp then reports the set-up as
            ' finished.
            Assert.Equal("4", Fill(t, "SELECT intStepNo FROM M_KANRI WHERE intNendo = @p0", nendo).Rows(0)(0).ToString)
            Assert.False(IsSettingUp())

            ' 今年度の 2 年 2 組の一覧に出る
            Dim list As New LIST_D_JIDO
            ComShare.clsUtil.GetJidoInfo(nendo, 2, "2", list, Nothing)
            Assert.Equal("二郎", Assert.Single(list.Cast(Of D_JIDO)).Name)
        End Using
    End Sub

    ''' <summary>
    ''' 先生の登録まで済んだ新年度の設定はクラスの設定(StepNo 12)から続き、次へで 2 を残し、
    ''' 新 1 年生の登録で中断すると 2 のまま(次はそこから)。
    ''' </summary>
    <Fact>
    Public Sub NewYear_AStoppedSetUpResumesAtItsStep()
        Using t As New TestDB
            Dim nendo As Integer = Date.Today.AddMonths(-3).Year
            ' No pupils are needed, because the test stops before any pupil step runs.
            Prepare(t, nendo - 1)
            Dim db As clsDB = t.Open()
            Try
                ' The new year's M_KANRI rows are created first and then given step 1, and
                ' M_SYSTEM is moved to the new year.
                clsGlobal.G_M_KANRI.NextNendo(db, nendo)
                clsGlobal.G_M_KANRI(0).StepNo = 1
                clsGlobal.G_M_KANRI(0).Update(db)
                db.Execute("UPDATE M_SYSTEM SET Nendo = @p0", nendo)
            Finally
                db.DisConnect()
            End Try
            ' The globals are reloaded so that IsSettingUp and NextStepNo read the rows just
            ' written.
            PRJ_LOGON.mdlLogin.LoadGlobals()
            Assert.True(IsSettingUp())

            Dim steps As New List(Of Integer)
            Dim result As Boolean = True
            Dim seen As List(Of String) = Drive(Sub() result = Dispatch(NextStepNo()),
                Function(f)
                    If TypeOf f Is ComControl.ComYorokuFormW Then
                        steps.Add(CType(f, ComControl.ComYorokuFormW).StepNo)
                        ' Only F_Step3 goes forward; the next wizard form presses Stop, which
                        ' raises the ComYorokuMessageD closed by CloseMessage.
                        Dim button As String = If(TypeOf f Is PRJ_Wizard.F_Step3, "btnNext", "btnStop")
                        f.BeginInvoke(New Action(Sub() Press(f, button)))
                        Return True
                    End If
                    Return CloseMessage(f)
                End Function)

            Assert.False(result)
            Assert.Equal({"F_Step3", "F_Step4", "ComYorokuMessageD"}, seen.ToArray())
            ' The wizard forms report their own StepNo values, 12 and 13, which differ from the 1
            ' and 2 saved in M_KANRI.
            Assert.Equal({12, 13}, steps.ToArray())
            Assert.Equal("2", Fill(t, "SELECT intStepNo FROM M_KANRI WHERE intNendo = @p0", nendo).Rows(0)(0).ToString)
            PRJ_LOGON.mdlLogin.LoadGlobals()
            ' After the stop and a reload, the wizard points at step 13 again, the form that was
            ' stopped.
            Assert.Equal(13, NextStepNo())
        End Using
    End Sub

End Class
