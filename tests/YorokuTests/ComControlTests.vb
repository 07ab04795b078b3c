Imports System.Windows.Forms
Imports ComControl
Imports ComShare
Imports ComLib.DB
Imports PRJ_DBAccess
Imports Xunit

''' <summary>001 ComControl と 002 ComShare: バックアップ、画面とデータの受け渡し、Excel 出力、メッセージ</summary>
Public Class ComControlTests

    ''' <summary>
    ''' Backup.Execute runs against a test database whose first M_KANRI row has Yobi1 set to "3".
    ''' The folder already holds five older FullBackupOld files, and afterwards the test expects
    ''' exactly three FullBackup*.db files: the two newest old ones and the fresh copy.
    ''' </summary>
    <Fact>
    Public Sub Backup_CopiesTheDatabaseAndKeepsTheGenerationCount()
        Using t As New TestDB
            ' The global management list is swapped for one reloaded from the test database, so
            ' Backup reads the changed Yobi1. The previous list is put back once Backup has run.
            Dim saved As LIST_M_KANRI = GL.clsGlobal.G_M_KANRI
            Dim db As clsDB = t.Open()
            Try
                Dim kanri As New LIST_M_KANRI
                ' kanri(0) is read right after NextNendo, so that call must leave at least one row
                ' in the list, or the indexer throws.
                kanri.NextNendo(db, 2026)
                kanri(0).Yobi1 = "3"
                kanri(0).Update(db)
                GL.clsGlobal.G_M_KANRI = New LIST_M_KANRI
                GL.clsGlobal.G_M_KANRI.LoadData(db)
            Finally
                db.DisConnect()
            End Try
            IO.Directory.CreateDirectory(GL.Path.P_BackupPass)
            ' Mono on Linux takes CreationTime from the older of the change and write times, so both are set.
            For i As Integer = 1 To 5
                Dim old As String = IO.Path.Combine(GL.Path.P_BackupPass, "FullBackupOld" & i & ".db")
                IO.File.WriteAllText(old, "old")
                ' Each file is dated Now plus i minus 10 days, so file 1 is nine days old and file
                ' 5 is five days old. Old4 and Old5 are therefore the two newest, and the
                ' assertions expect only those to survive.
                IO.File.SetCreationTime(old, Now.AddDays(i - 10))
                IO.File.SetLastWriteTime(old, Now.AddDays(i - 10))
            Next

            Using owner As New Form
                Backup.Execute(owner)
            End Using
            GL.clsGlobal.G_M_KANRI = saved

            ' The pattern FullBackup*.db also matches the FullBackupOld files, so the count of
            ' three includes the two old files that are kept.
            Dim names As List(Of String) = IO.Directory.GetFiles(GL.Path.P_BackupPass, "FullBackup*.db").Select(Function(f) IO.Path.GetFileName(f)).ToList()
            Assert.Equal(3, names.Count)
            Assert.Contains("FullBackupOld4.db", names)
            Assert.Contains("FullBackupOld5.db", names)
            Dim copy As New clsDB
            ' Single picks the one name without the Old prefix, which is the new copy, and throws
            ' if Backup wrote none or more than one.
            copy.Connect(IO.Path.Combine(GL.Path.P_BackupPass, names.Single(Function(n) Not n.StartsWith("FullBackupOld"))))
            Try
                Assert.True(copy.IsExist("M_EXPORT_YOROKU"))
                ' The copy must hold the export table and as many M_KANRI rows as G_MaxGakunen.
                ' This checks that it carries the data and is not just a file with that name.
                Assert.Equal(GL.clsGlobal.G_MaxGakunen, copy.Fill("SELECT * FROM M_KANRI").Rows.Count)
            Finally
                copy.DisConnect()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The intact test database is not broken, and dropping D_RENRAKU alone is enough to make
    ''' IsBroken return True.
    ''' </summary>
    <Fact>
    Public Sub IsBroken_OnlyWhenABackedUpTableIsMissing()
        Using t As New TestDB
            Dim db As clsDB = t.Open()
            Try
                Assert.False(Backup.IsBroken(db))
                db.Execute("DROP TABLE D_RENRAKU")
                Assert.True(Backup.IsBroken(db))
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The property names match the DataProperty values of PupilForm's edits. Syuseki starts at -1,
    ''' which the form test expects to show as empty text.
    ''' </summary>
    Public Class Pupil
        Public Property Name As String = "山田 太郎"
        Public Property Syuseki As Integer = -1
    End Class

    ''' <summary>指導要録の画面のように、データ名を持つ入力欄を置いた画面</summary>
    Private Class PupilForm
        Inherits ComYorokuFormJ
        Public ReadOnly NameEdit As New ComYorokuEdit With {.DataProperty = "Name"}
        Public ReadOnly SyusekiEdit As New ComYorokuEdit With {.DataProperty = "Syuseki"}
        Public Sub New()
            ' SyusekiEdit sits inside a Panel while NameEdit is directly on the form, so the test
            ' covers edits at both depths.
            Dim box As New Panel
            box.Controls.Add(SyusekiEdit)
            Controls.Add(box)
            Controls.Add(NameEdit)
        End Sub
    End Class

    <Fact>
    Public Sub FormJ_SetDataEditSaveData_WritesTheEditsBack()
        Using form As New PupilForm
            form.SetData(New Pupil)
            Assert.Equal("山田 太郎", form.NameEdit.TextValue)
            Assert.Equal("", form.SyusekiEdit.TextValue)
            Assert.False(form.IsModified())

            ' Text is typed into each edit's inner control named _TextBox. Controls(key) gives
            ' Nothing for an unknown key, so if that inner box is renamed, this line fails with a
            ' null reference.
            form.NameEdit.Controls("_TextBox").Text = "山田 花子"
            form.SyusekiEdit.Controls("_TextBox").Text = "12"
            Assert.True(form.IsModified())

            ' The target starts with different values, so the asserts prove SaveData wrote both
            ' fields, with the text "12" coming back as the Integer 12.
            Dim saved As New Pupil With {.Name = "", .Syuseki = 0}
            form.SaveData(saved)
            Assert.Equal("山田 花子", saved.Name)
            Assert.Equal(12, saved.Syuseki)
        End Using
    End Sub

    <Fact>
    Public Sub Combobox_ValueNotInTheListAndValidation_AreNoChange()
        Using form As New Form
            Dim box As New ComYorokuCombobox
            box.Items.Add(New ComYorokuStringItem("男", "", ""))
            box.Items.Add(New ComYorokuStringItem("女", "", ""))
            form.Controls.Add(box)
            Dim changes As Integer = 0
            ' Counting starts before either SetValue call, so the zero asserted below means
            ' neither SetValue nor validation raised SelectedIndexChanged.
            AddHandler box.SelectedIndexChanged, Sub() changes += 1

            ' A pupil with no sex shown after one with a sex is no edit.
            box.SetValue("男")
            box.SetValue("")
            Assert.False(box.IsModified)
            ' Validating every control, as Mono does when a form closes, reports no choice.
            form.ValidateChildren()
            Assert.Equal(0, changes)
        End Using
    End Sub

    ''' <summary>
    ''' The workbook is written while the login user has Id 7 and is read back with NPOI. The
    ''' previous user is restored in Finally even when writing fails.
    ''' </summary>
    <Fact>
    Public Sub ComExcel_WritesCellsAndBordersThatReadBack()
        Using t As New TestDB
            Dim user As D_PASSWORD = GL.clsGlobal.G_LOGINUSER
            GL.clsGlobal.G_LOGINUSER = New D_PASSWORD With {.Id = 7}
            Dim target As String = IO.Path.Combine(t.Folder, "meibo.xlsx")
            Try
                Using xls As New ComExcel
                    xls.OpenBook(target, "")
                    xls.Cell("A1").Value = "氏名"
                    ' The text "42" is read back as the number 42.0, so the cell stores it as a
                    ' numeric value.
                    xls("B2") = "42"
                    ' A thin grid box over A1:B2 is checked at two of its edges: the top of A1 and
                    ' the right of B2.
                    xls.Cell("A1:B2").Attr.Box(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.BoxType.Grid, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    xls.CloseBook(True)
                End Using
            Finally
                GL.clsGlobal.G_LOGINUSER = user
            End Try

            ' No file named after the login user's Id may remain in the target folder once the
            ' book is closed.
            Assert.False(IO.File.Exists(IO.Path.Combine(t.Folder, "7.xls")))
            Using fs As IO.FileStream = IO.File.OpenRead(target)
                Dim sheet As NPOI.SS.UserModel.ISheet = NPOI.SS.UserModel.WorkbookFactory.Create(fs).GetSheetAt(0)
                Assert.Equal("氏名", sheet.GetRow(0).GetCell(0).StringCellValue)
                Assert.Equal(42.0, sheet.GetRow(1).GetCell(1).NumericCellValue)
                Assert.Equal(NPOI.SS.UserModel.BorderStyle.Thin, sheet.GetRow(0).GetCell(0).CellStyle.BorderTop)
                Assert.Equal(NPOI.SS.UserModel.BorderStyle.Thin, sheet.GetRow(1).GetCell(1).CellStyle.BorderRight)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Each case gives the message box kind, the name of the button to press and the DialogResult
    ''' that press must return. The "clsMsg" case falls to Case Else.
    ''' </summary>
    <Theory>
    <InlineData("A", "btnOK", DialogResult.OK)>
    <InlineData("B", "btnNo", DialogResult.No)>
    <InlineData("C", "btnCancel", DialogResult.Cancel)>
    <InlineData("clsMsg", "btnYes", DialogResult.Yes)>
    Public Sub MessageBox_ReturnsTheButtonPressed(box As String, button As String, expected As DialogResult)
        Using owner As New Form With {.ShowInTaskbar = False}
            ' The owner is shown first so the modal box has a visible parent. The Forms timer
            ' ticks on the UI thread inside the box's modal message loop, which is where
            ' PressWhenShown finds the button and presses it.
            owner.Show()
            Using clicker As New Timer With {.Interval = 100}
                AddHandler clicker.Tick, Sub() PressWhenShown(clicker, button)
                clicker.Start()
                Dim result As DialogResult
                Select Case box
                    Case "A" : result = ComYorokuMessageA.ShowMessage(owner, "確認", ComYorokuMessage.M005, "児童")
                    Case "B" : result = ComYorokuMessageB.ShowMessage(owner, "確認", ComYorokuMessage.M042, "保存")
                    Case "C" : result = ComYorokuMessageC.ShowMessage(owner, "確認", ComYorokuMessage.M009)
                    Case Else : result = ComShare.MS.clsMsg.ShowMessage(owner, ComShare.MS.メッセージID.M011, "保存")
                End Select
                Assert.Equal(expected, result)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Button_AClickHandlerThatFails_LeavesTheButtonWorking()
        ' The click handler throws on its first call and succeeds on the second. This checks that
        ' a failing handler neither leaves the wait cursor on the owner nor blocks later clicks.
        Using owner As New Form With {.ShowInTaskbar = False}, btn As New ComYorokuButton
            owner.Controls.Add(btn)
            Dim clicks As Integer = 0
            AddHandler btn.Click, Sub()
                                      clicks += 1
                                      If clicks = 1 Then Throw New InvalidOperationException("保存できませんでした")
                                  End Sub
            ' OnMouseClick is protected, so it is called through reflection, which wraps the
            ' handler's exception in a TargetInvocationException.
            Dim onMouseClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
            Assert.Throws(Of Reflection.TargetInvocationException)(Sub() onMouseClick.Invoke(btn, {press}))
            ' 失敗のあとも砂時計は消え、次のクリックは受け付ける
            Assert.Equal(Cursors.Default, owner.Cursor)
            onMouseClick.Invoke(btn, {press})
            Assert.Equal(2, clicks)
        End Using
    End Sub

    ''' <summary>出ている箱のボタンをマウスで押したことにする。ボタンが無ければ箱を閉じてテストを止めない。</summary>
    Private Shared Sub PressWhenShown(clicker As Timer, button As String)
        ' Until a visible message box is open, the sub returns and the timer keeps ticking.
        Dim msg As Form = Application.OpenForms.OfType(Of ComYorokuMessage)().FirstOrDefault(Function(f) f.Visible)
        If msg Is Nothing Then Return
        ' The timer is stopped before pressing so that a later tick cannot press a second time.
        clicker.Stop()
        Dim found() As Control = msg.Controls.Find(button, True)
        ' Setting DialogResult closes the modal box. No case expects Abort, so a missing button
        ' fails the assertion instead of hanging the test.
        If found.Length = 0 Then msg.DialogResult = DialogResult.Abort : Return
        Dim onMouseClick As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        onMouseClick.Invoke(found(0), {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

End Class
