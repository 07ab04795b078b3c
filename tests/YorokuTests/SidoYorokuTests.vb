Imports System.Reflection
Imports ComControl
Imports ComShare.GL
Imports PRJ_DBAccess
Imports PRJ_SidoYoroku
Imports Xunit

''' <summary>指導要録(012): 項目ごとの編集画面の保存と全員に貼り付け、Excel 出力、入力できる年の範囲、様式1の印刷の既定値</summary>
Public Class SidoYorokuTests

    ''' <summary>
    ''' 今年度(n)の 3 年 1 組に 3 人(3 番の 小川 五月 は今年度 3 年で転入)。管理情報は 6 年度分、
    ''' ログインは管理者。様式の設定は標準(S_)。
    ''' </summary>
    Private Shared Function School(t As TestDB) As Integer
        Dim db As ComLib.DB.clsDB = t.Open()
        Try
            ' G_M_SYSTEM is rebuilt from the test database, so n is whatever year that database
            ' holds.
            clsGlobal.G_M_SYSTEM = New M_SYSTEM(db)
            Dim n As Integer = clsGlobal.G_M_SYSTEM.Nendo
            For k As Integer = 0 To 5
                ' Six M_KANRI rows, ids 1 to 6, cover n down to n - 5. For example, with n = 2026
                ' they run from 2026 down to 2021.
                db.Execute("INSERT INTO M_KANRI (IntId, intNendo) VALUES (@p0, @p1)", k + 1, n - k)
            Next
            clsGlobal.G_M_KANRI = New LIST_M_KANRI
            clsGlobal.G_M_KANRI.LoadData(db)
            ' The login user exists only in memory, with id 1 and kubun 1; no D_PASSWORD row is
            ' written for it.
            clsGlobal.G_LOGINUSER = New D_PASSWORD With {.Id = 1, .UserName = "管理者", .UserKubun = 1, .DBUserKubun = 1}

            Dim list As New LIST_D_JIDO
            list.Add(New D_JIDO With {.Nendo = n, .Gakunen = 3, .Kumi = "1", .Syuseki = 1, .Name = "青木 一郎", .Sex = "男"})
            list.Add(New D_JIDO With {.Nendo = n, .Gakunen = 3, .Kumi = "1", .Syuseki = 2, .Name = "井上 二葉", .Sex = "女"})
            list.Add(New D_JIDO With {.Nendo = n, .Gakunen = 3, .Kumi = "1", .Syuseki = 3, .Name = "小川 五月", .Sex = "女",
                                      .TennyuFlag = 1, .TennyuNen = n, .TennyuTuki = 5, .TennyuHi = 1, .TennyuGakunen = 3})
            list.Update(db, False)
            M_UPDATE.DatabaseUpdate(db)
            PRJ_YorokuSakusei.mdlInterface.LoadSyoshiki(db, String.Empty, New PRJ_YorokuSakusei.EntityPage)
            ' The year is returned so that every test can key its queries and forms on it.
            Return n
        Finally
            db.DisConnect()
        End Try
    End Function

    Private Shared Function Query(t As TestDB, sql As String, ParamArray values() As Object) As DataTable
        Dim db As ComLib.DB.clsDB = t.Open()
        Try
            Return db.Fill(sql, values)
        Finally
            db.DisConnect()
        End Try
    End Function

    ''' <summary>指導要録の画面から項目を選んだ時と同じ値で開く(モードレス。OnShown まで進める)</summary>
    Private Shared Function Edit(mode As F_EditSido.Enum種類, n As Integer) As F_EditSido
        ' Grade 3, class "1" matches the class that School creates.
        Dim frm As New F_EditSido With {.P_MODE = mode, .P_NENDO = n, .P_GAKUNEN = 3, .P_KUMI = "1"}
        ShowAndWait(frm)
        Return frm
    End Function

    ''' <summary>
    ''' The form is modeless, so messages are pumped by hand until Shown fires. The assertion fails
    ''' after 20 seconds rather than letting the test hang.
    ''' </summary>
    Private Shared Sub ShowAndWait(frm As Form)
        Dim shown As Boolean = False
        AddHandler frm.Shown, Sub() shown = True
        frm.Show()
        Dim limit As Date = Now.AddSeconds(20)
        While Not shown AndAlso Now < limit
            Application.DoEvents()
        End While
        Assert.True(shown)
    End Sub

    Private Shared Function Find(Of T As Control)(f As Control, name As String) As T
        ' DirectCast throws if the control found is not of type T.
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>ボタンをマウスで押したことにする</summary>
    Private Shared Sub Press(button As Control)
        ' OnMouseClick is taken from Control and invoked by reflection. Invoking it this way still
        ' reaches any override on the button's own class, so the button reacts as to a left click
        ' at point (5, 5).
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(button, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>モーダルで開いた画面を一度ずつ handler で操作するタイマー</summary>
    Private Shared Function WhenShown(handler As Action(Of Form)) As Timer
        ' The timer keeps firing while a form stays open, so done makes sure the handler sees each
        ' form only once.
        Dim done As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' Every visible modal form is passed to the handler, whatever
                                   ' its type, so handlers must tell the windows apart themselves.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                       If done.Add(f) Then handler(f)
                                   Next
                               End Sub
        timer.Start()
        ' The caller disposes the returned timer, usually with Using, which stops further
        ' handling.
        Return timer
    End Function

    <Theory>
    <InlineData(F_EditSido.Enum種類.学習のようす, "Hyoka1_0", "strHyoka1_0", "A")>
    <InlineData(F_EditSido.Enum種類.行動の記録, "Koudou1", "strKoudou1", "○")>
    <InlineData(F_EditSido.Enum種類.出欠の記録, "Jnichi", "intJnichi", "200")>
    Public Sub EditSido_EditedAndSaved_ReadsBackFromDSido(mode As F_EditSido.Enum種類, prop As String, column As String, value As String)
        Using t As New TestDB
            Dim n As Integer = School(t)
            Using frm As F_EditSido = Edit(mode, n)
                Dim spr As SidoYorokuSpread = Find(Of SidoYorokuSpread)(frm, "sprList")
                ' The frozen rows sit above the pupils, so FrozenRowCount is the index of the
                ' first pupil row.
                Dim row As Integer = spr.ActiveSheet.FrozenRowCount
                Assert.Equal("青木 一郎", spr.GetStringValue(row, "Name"))
                spr.Cell(row, prop).Value = value
                Press(Find(Of Control)(frm, "btnSave"))
                ' Saving is expected to hide the form.
                Assert.False(frm.Visible)
            End Using

            ' The column name is spliced into the SQL text, while the year goes in as a parameter.
            ' The join on lngIdJido picks the pupil's row for that year.
            Dim dt As DataTable = Query(t, "SELECT s." & column & " FROM D_SIDO s JOIN D_JIDO j ON j.lngIdJido = s.lngIdJido WHERE j.strName = '青木 一郎' AND s.intNendo = @p0", n)
            ' ToString lets the integer column in the 出欠の記録 case compare with the string "200".
            Assert.Equal(value, dt.Rows(0)(0).ToString)
            ' Reopening the form checks that it reads the saved value back from D_SIDO, not just
            ' from the first form's memory.
            Using frm As F_EditSido = Edit(mode, n)
                Dim spr As SidoYorokuSpread = Find(Of SidoYorokuSpread)(frm, "sprList")
                Assert.Equal(value, spr.GetStringValue(spr.ActiveSheet.FrozenRowCount, prop))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub EditSido_PasteToAll_FillsTheColumnForEveryPupil()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Using frm As F_EditSido = Edit(F_EditSido.Enum種類.総合所見, n)
                Dim spr As SidoYorokuSpread = Find(Of SidoYorokuSpread)(frm, "sprList")
                ' The paste-to-all menu item takes its text from the clipboard.
                Clipboard.SetText("学級全体で協力した。")
                ' The context menu is held in a private field of ComSpread, so it is reached by
                ' reflection.
                Dim menu As ContextMenuStrip = DirectCast(GetType(ComSpread.ComSpread).GetField("_ContextMenu", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(spr), ContextMenuStrip)
                ' The confirmation shown by the menu item is answered Yes, and the timer is
                ' disposed once the click returns.
                Using timer As Timer = WhenShown(Sub(f) f.DialogResult = DialogResult.Yes)
                    menu.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "全員に貼り付け").PerformClick()
                End Using
                Press(Find(Of Control)(frm, "btnSave"))
            End Using

            Dim dt As DataTable = Query(t, "SELECT strSyoken FROM D_SIDO WHERE intNendo = @p0 AND bytNen = 3", n)
            ' All three pupils of grade 3 get a D_SIDO row for the year, each holding the pasted
            ' text.
            Assert.Equal(3, dt.Rows.Count)
            Assert.All(dt.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("学級全体で協力した。", r(0).ToString))
        End Using
    End Sub

    ''' <summary>学習の記録の Excel出力: 保存先を選ぶと雛形の見出し(2・3 行目)の下、4 行目から児童の値</summary>
    <Fact>
    Public Sub EditSidoExcel_StudyRecord_PupilsValuesUnderTheHeadings()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim path As String = IO.Path.Combine(t.Folder, "学習の記録.xls")
            Using frm As F_EditSido = Edit(F_EditSido.Enum種類.学習のようす, n)
                Dim spr As SidoYorokuSpread = Find(Of SidoYorokuSpread)(frm, "sprList")
                spr.Cell(spr.ActiveSheet.FrozenRowCount, "Hyoka1_0").Value = "A"
                ' 保存先の画面(Mono の SaveFileDialog)には名前を入れて保存を、終わりのメッセージには OK を押す
                Using timer As Timer = WhenShown(Sub(f)
                                                     ' Only the save dialog has a ComboBox showing the
                                                     ' default file name. Any other modal form, such as
                                                     ' the closing message, is simply answered OK.
                                                     Dim name As ComboBox = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.Text = "学習の記録.xls")
                                                     If name Is Nothing Then f.DialogResult = DialogResult.OK : Return
                                                     ' The full path replaces the bare file name, so the
                                                     ' file lands in the test folder.
                                                     name.Text = path
                                                     f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                                 End Sub)
                    Press(Find(Of Control)(frm, "btnExcel"))
                End Using
            End Using

            Using fs As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
                Dim sheet = NPOI.SS.UserModel.WorkbookFactory.Create(fs).GetSheetAt(0)
                ' NPOI rows are zero-based, so row 1 is the second sheet row, holding the
                ' headings. Columns 0, 4 and 5 are checked.
                Assert.Equal({"年度", "児童氏名", "国語"}, {0, 4, 5}.Select(Function(c) sheet.GetRow(1).GetCell(c).ToString()).ToArray())
                ' Row 3 is the fourth sheet row, the first pupil, with the value set in the
                ' spread.
                Assert.Equal({"青木 一郎", "A"}, {4, 5}.Select(Function(c) sheet.GetRow(3).GetCell(c).ToString()).ToArray())
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' 今年度 3 年で転入した児童(2024 年度入学の学年)の年の範囲。転入の年は今年度を含み、
    ''' 生年は入学の 7 年前から 6 年前、入学前の在籍は生年から入学の年まで、卒業は今年度から 6 年生の 3 月まで。
    ''' </summary>
    <Fact>
    Public Sub NendoMinMax_ForAPupilWhoTransferredIn()
        ' With n = 2026 and g = 3, the expected pairs follow from an entry year of 2026 - 3 + 1 =
        ' 2024. Birth years are 2024 - 7 and 2024 - 6, the latest graduation year is 2024 + 6 =
        ' 2030, and the pre-entry range runs from 2017 to 2024.
        Dim n As Integer = 2026
        Dim g As Integer = 3
        Assert.Equal({2017, 2018}, {ComShare.clsUtil.GetSeinenNendoMin(n, g), ComShare.clsUtil.GetSeinenNendoMax(n, g)})
        Assert.Equal({2024, 2030}, {ComShare.clsUtil.GetNyugakuNendoMin(n, g), ComShare.clsUtil.GetNyugakuNendoMax(n, g)})
        Assert.Equal({2024, 2030}, {ComShare.clsUtil.GetTennyuNendoMin(n, g), ComShare.clsUtil.GetTennyuNendoMax(n, g)})
        Assert.Equal({2024, 2030}, {ComShare.clsUtil.GetTensyutuNendoMin(n, g), ComShare.clsUtil.GetTensyutuNendoMax(n, g)})
        Assert.Equal({2024, 2030}, {ComShare.clsUtil.GetUkeireNendoMin(n, g), ComShare.clsUtil.GetUkeireNendoMax(n, g)})
        Assert.Equal({2017, 2024}, {ComShare.clsUtil.GetZaigakuNendoMin(n, g), ComShare.clsUtil.GetZaigakuNendoMax(n, g)})
        Assert.Equal({2026, 2030}, {ComShare.clsUtil.GetSotugyoNendoMin(n, g), ComShare.clsUtil.GetSotugyoNendoMax(n, g)})
    End Sub

    <Fact>
    Public Sub Print1_ChosenOptions_AreSavedToAndReadFromPrintDefault()
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim db As ComLib.DB.clsDB = t.Open()
            Try
                ' The seeded defaults for F_Print1 are S03 '1', S07 '1', S08 '0', S09 '1' and S10
                ' '2', with S05 left unset. The form is expected to open with those choices
                ' applied.
                db.Execute("INSERT INTO M_PRINT_DEFAULT (IntId, strTitle, S03, S07, S08, S09, S10) VALUES (1, 'F_Print1', '1', '1', '0', '1', '2')")
            Finally
                db.DisConnect()
            End Try
            Dim L_JIDO As New LIST_D_JIDO
            ComShare.clsUtil.GetJidoInfo(n, 3, "1", L_JIDO, Nothing)
            Dim page As New PRJ_YorokuSakusei.EntityPage
            ' The value manager and page are set up as the 指導要録 screen would hand them over, built
            ' around the first pupil of the class.
            Dim vm As New PRJ_YorokuSakusei.YorokuValueManager With {.Mode = PRJ_YorokuSakusei.YorokuValueManager.Enumモード.指導要録,
                                                                     .S_LINKITEM = PRJ_YorokuSakusei.YorokuGlobal.S_LINKITEM, .D_JIDO = L_JIDO(0)}
            page(0).ValueManager = vm

            ' F_Print1 reads the stored defaults when it is shown, before the assertions below.
            Using frm As New F_Print1 With {.L_JIDO = L_JIDO, .P_ENTITYPAGE = page}
                ShowAndWait(frm)
                Assert.True(Find(Of ComYorokuCheckBox)(frm, "chkGakunen3").Checked)
                Assert.False(Find(Of ComYorokuCheckBox)(frm, "chkGakunen1").Checked)
                Assert.False(Find(Of ComYorokuCheckBox)(frm, "chkKomoku1").Checked)
                Assert.True(Find(Of ComYorokuCheckBox)(frm, "rdbJido2").Checked)

                Find(Of ComYorokuCheckBox)(frm, "chkGakunen5").Checked = True
                Find(Of ComYorokuCheckBox)(frm, "chkKomoku1").Checked = True
                Find(Of ComYorokuCheckBox)(frm, "rdbJido1").Checked = True
                ' 印刷ボタンはプレビューを閉じた後にこの保存を呼ぶ(プレビューにはプリンタが要る)
                GetType(F_Print1).GetMethod("ExecuteSave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, Nothing)
            End Using

            Dim dt As DataTable = Query(t, "SELECT S03, S05, S07, S08, S10 FROM M_PRINT_DEFAULT WHERE IntId = 1 AND strTitle = 'F_Print1'")
            ' The save must update the existing row, not add a second one.
            Assert.Equal(1, dt.Rows.Count)
            ' Compared with the seeded row, S05, S08 and S10 are now expected to be '1', which
            ' lines up with the three controls changed above; S03 and S07 stay '1'.
            Assert.Equal({"1", "1", "1", "1", "1"}, dt.Rows(0).ItemArray.Select(Function(v) v.ToString).ToArray())
        End Using
    End Sub

    ''' <summary>Mono のプレビュー(ToolBar)の印刷ボタンがプリンタの選択を出し、プレビューでない印刷を始める(印刷そのものは止める)</summary>
    <Fact>
    Public Sub Print1_PreviewPrintButton_AsksForThePrinterAndPrints()
        ' 様式1の印刷はプレビューの前にプリンタの用紙を読むので、プリンタのない所では開けない
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Return
        Using t As New TestDB
            Dim n As Integer = School(t)
            Dim L_JIDO As New LIST_D_JIDO
            ComShare.clsUtil.GetJidoInfo(n, 3, "1", L_JIDO, Nothing)
            Dim page As New PRJ_YorokuSakusei.EntityPage
            page(0).ValueManager = New PRJ_YorokuSakusei.YorokuValueManager With {.Mode = PRJ_YorokuSakusei.YorokuValueManager.Enumモード.指導要録,
                                                                                   .S_LINKITEM = PRJ_YorokuSakusei.YorokuGlobal.S_LINKITEM, .D_JIDO = L_JIDO(0)}
            Dim seen As New List(Of String)
            Using frm As New F_Print1 With {.L_JIDO = L_JIDO, .P_ENTITYPAGE = page}
                ShowAndWait(frm)
                ' The PrintDocument is reached through a non-public property, so the test can
                ' watch when each print run begins.
                Dim doc = DirectCast(GetType(F_Print1).GetProperty("PrintDocument1", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm), Drawing.Printing.PrintDocument)
                ' Each run records whether it is a preview or a real print, then is cancelled so
                ' that nothing reaches the printer.
                AddHandler doc.BeginPrint, Sub(s, e)
                                               seen.Add(If(doc.PrintController.IsPreview, "preview", "print"))
                                               e.Cancel = True
                                           End Sub
                Using timer As Timer = WhenShown(Sub(f)
                                                     If TypeOf f Is PrintPreviewDialog Then
                                                         Dim tb As ToolBar = f.Controls.OfType(Of ToolBar)().Single()
                                                         f.BeginInvoke(New MethodInvoker(Sub()
                                                                                             ' Refreshing the preview makes it render, which
                                                                                             ' records "preview". The first toolbar button is
                                                                                             ' then clicked through the protected OnButtonClick,
                                                                                             ' which is expected to open the printer dialog
                                                                                             ' before the real print starts.
                                                                                             DirectCast(f, PrintPreviewDialog).PrintPreviewControl.Refresh()
                                                                                             GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
                                                                                             f.Close()
                                                                                         End Sub))
                                                     Else
                                                         ' Any other modal form here is the printer dialog.
                                                         ' Its title is recorded, and OK lets the real print
                                                         ' begin, which records "print".
                                                         seen.Add(f.Text)
                                                         f.DialogResult = DialogResult.OK
                                                     End If
                                                 End Sub)
                    Press(Find(Of Control)(frm, "btnPrint"))
                End Using
            End Using
            ' The order shows that the preview rendered first, the printer dialog came next, and
            ' only then did the non-preview print start.
            Assert.Equal({"preview", "Print", "print"}, seen.ToArray())
        End Using
    End Sub

End Class
