Imports ComLib.DB
Imports ComSpread
Imports FarPoint.Win.Spread
Imports PRJ_DBAccess
Imports Xunit

''' <summary>グリッド(003): ComSpread と印刷ダイアログ</summary>
Public Class ComSpreadTests

    ''' <summary>児童一覧と同じ作りのシート: 行チェック、番、氏名、性別、生年月日、評価</summary>
    Private Shared Function NewSpread(host As Form) As ComSpread.ComSpread
        ' The sheet is built with one unnamed column first, then number, name, sex, the three
        ' birth-date parts and Yobi1. In these tests, column index 1 is the row check box, and
        ' pupils appear from row index 2: the first at 2, the second at 3.
        Dim sex As String() = {"男", "女"}
        Dim spr As New ComSpread.ComSpread With {.EXCEL貼付け = True, .Size = New Size(700, 300)}
        spr.DefineColumn(New ComColumnType(""), True)
        spr.DefineColumn(New ComColumnType("番", "Syuseki", 36, 1, 99, CellHorizontalAlignment.Center), False)
        spr.DefineColumn(New ComColumnType("児童氏名", "Name", 138, CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 40), False)
        spr.DefineColumn(New ComColumnType("性別", "Sex", 50, sex, sex, False, CellHorizontalAlignment.Center, ImeMode.Disable), False)
        spr.DefineColumn(New ComColumnType("年", "SeiNen", 50, 1900, 2099, CellHorizontalAlignment.Center, True), False)
        spr.DefineColumn(New ComColumnType("月", "SeiTuki", 36, 1, 12, CellHorizontalAlignment.Center, True), False)
        spr.DefineColumn(New ComColumnType("日", "SeiHi", 36, 1, 31, CellHorizontalAlignment.Center, True), False)
        ' This Yobi1 column is the one the evaluation test cycles through A, B, C and blank.
        spr.DefineColumn(New ComColumnType("Yobi1", 40, 1, 1), False)
        spr.Initialize()
        host.Controls.Add(spr)
        ' The host is shown before the spread is returned, so every test works on a visible form.
        host.Show()
        Return spr
    End Function

    Private Shared Function Pupil(no As Integer, name As String, y As Integer, m As Integer, d As Integer) As D_JIDO
        ' Every pupil is put in year 2026, grade 2, class "1", the same keys that LoadData is
        ' called with, so pupils written to the database come back in that load.
        Return New D_JIDO With {.Nendo = 2026, .Gakunen = 2, .Kumi = "1", .Syuseki = no, .Name = name, .Sex = "男", .SeiNen = y, .SeiTuki = m, .SeiHi = d}
    End Function

    Private Shared Function ListOf(ParamArray pupils As D_JIDO()) As LIST_D_JIDO
        Dim l As New LIST_D_JIDO
        l.AddRange(pupils)
        Return l
    End Function

    ''' <summary>開いたメッセージを閉じるタイマー(モーダルのループの中で動く)</summary>
    Private Shared Function CloseMessages() As Timer
        ' A Windows Forms timer ticks on the UI thread, including inside a modal dialog's message
        ' loop, so it can close the boxes the checks show while the check call is still waiting.
        ' ToList copies OpenForms because closing a form changes that collection during the loop.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.OfType(Of ComControl.ComYorokuMessageA)().ToList()
                                   f.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub SetDataEditSaveData_WritesBackToTheDatabase()
        Using t As New TestDB, host As New Form
            Dim db As clsDB = t.Open()
            Try
                ListOf(Pupil(1, "山田 太郎", 2018, 4, 10), Pupil(2, "佐藤 花子", 2018, 5, 11)).Update(db, False)
                Dim list As New LIST_D_JIDO
                list.LoadData(db, 2026, 2, "1")
                Dim spr = NewSpread(host)
                ' 空の一覧(アクティブセルが -1)を読み、画面を閉じるときの検証を通ってから読み直す
                spr.SetData(New LIST_D_JIDO)
                Assert.True(host.ValidateChildren())
                spr.SetData(list)
                ' Row 3 holds the second loaded pupil.
                Assert.Equal("佐藤 花子", spr.GetStringValue(3, "Name"))

                spr.SetActiveCell(3, "Name")
                ' The edit goes through the spread's editing control after SetActiveCell, as
                ' typing would. SaveData then marks only the changed property on the changed row
                ' and clears the spread's modified state.
                spr.EditingControl.Text = "佐藤 春子"
                Assert.True(spr.IsModified())
                spr.SaveData(list)

                Assert.Empty(list(0).Modified)
                Assert.True(list(1).Modified.Contains("Name"))
                Assert.Equal("佐藤 春子", list(1).Name)
                Assert.False(spr.IsModified())

                ' Writing with Update and reloading shows that the edited name reached the
                ' database and that the untouched row kept its name.
                list.Update(db, True)
                list.LoadData(db, 2026, 2, "1")
                Assert.Equal("佐藤 春子", list(1).Name)
                Assert.Equal("山田 太郎", list(0).Name)
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeleteData_FlagsTheCheckedRowsObject()
        Using host As New Form
            Dim list = ListOf(Pupil(1, "山田", 2018, 4, 10), Pupil(2, "佐藤", 2018, 5, 11))
            Dim spr = NewSpread(host)
            spr.SetData(list)
            ' This ticks the check box of row 2, which is the first pupil.
            spr.ActiveSheet.Cells(2, 1).Value = True

            spr.DeleteData()

            ' The deleted pupil stays in the list with DelFlag 1, while the other keeps -1. Only
            ' the grid loses the row, so 佐藤 moves up to row 2, the row count drops to 3 and the
            ' spread reports a change.
            Assert.Equal(1, list(0).DelFlag)
            Assert.Equal(-1, list(1).DelFlag)
            Assert.Equal(3, spr.ActiveSheet.RowCount)
            Assert.Equal("佐藤", spr.GetStringValue(2, "Name"))
            Assert.True(spr.IsModified())
        End Using
    End Sub

    <Fact>
    Public Sub Checks_FindTheBadRowAndMoveToIt()
        Using host As New Form
            Dim spr = NewSpread(host)
            ' Rows 2 to 4 hold a pupil born on 30 February, one with no name, and a third who
            ' shares number 1 with the first: one fault for each check.
            spr.SetData(ListOf(Pupil(1, "山田", 2018, 2, 30), Pupil(2, "", 2018, 5, 11), Pupil(1, "鈴木", 2018, 6, 1)))
            Using CloseMessages()
                ' CheckNotInput returns True for a filled cell. For the empty name in row 3, it
                ' returns False and moves the active cell there, one column to the right of what
                ' FindByPropery gives.
                Assert.True(spr.CheckNotInput(host, 2, "Name", "児童情報", "児童氏名"))
                Assert.False(spr.CheckNotInput(host, 3, "Name", "児童情報", "児童氏名"))
                Assert.Equal(3, spr.ActiveSheet.ActiveRowIndex)
                Assert.Equal(spr.FindByPropery("Name") + 1, spr.ActiveSheet.ActiveColumnIndex)

                ' Rows 2 and 4 both have number 1, so the check fails and lands on row 4, the
                ' later of the pair.
                Assert.False(spr.CheckDuplicate(host, "Syuseki", "児童情報", "出席番号"))
                Assert.Equal(4, spr.ActiveSheet.ActiveRowIndex)

                ' Row 3 (2018-5-11) passes. Row 2's 2018-2-30 is no real date, so the check fails
                ' and moves to the day column.
                Assert.True(spr.CheckDateValue(host, 3, "SeiNen", "SeiTuki", "SeiHi", "児童情報", "生年月日"))
                Assert.False(spr.CheckDateValue(host, 2, "SeiNen", "SeiTuki", "SeiHi", "児童情報", "生年月日"))
                Assert.Equal(2, spr.ActiveSheet.ActiveRowIndex)
                Assert.Equal(spr.FindByPropery("SeiHi") + 1, spr.ActiveSheet.ActiveColumnIndex)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub HyokaCell_ClickCyclesABCAndBlank_AndTheKeysOfTheHintEnterTheirMarks()
        Using host As New Form
            Dim spr = NewSpread(host)
            spr.SetData(ListOf(Pupil(1, "山田", 2018, 4, 10)))
            spr.SetActiveCell(2, "Yobi1")
            Dim onClick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim seen As New List(Of String)
            For i = 1 To 4
                onClick.Invoke(spr.EditingControl, {EventArgs.Empty})
                seen.Add(spr.GetStringValue(2, "Yobi1"))
            Next
            Assert.Equal({"A", "B", "C", ""}, seen)
            ' 学習の記録's hint 「A = 3 / B = 2 / C = 1」: 3, 2, 1 enter A, B, C; a key outside it is refused.
            Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            seen.Clear()
            ' Trace: 3 gives A, 2 gives B, 1 gives C, and B enters B. Then 4 and D are refused, so
            ' the cell keeps the B before them. The cell is made active again before each key.
            For Each key As Char In "321B4D"
                spr.SetActiveCell(2, "Yobi1")
                onKeyPress.Invoke(spr.EditingControl, {New KeyPressEventArgs(key)})
                seen.Add(spr.GetStringValue(2, "Yobi1"))
            Next
            Assert.Equal({"A", "B", "C", "B", "B", "B"}, seen)
        End Using
    End Sub

    <Fact>
    Public Sub ExcelPaste_TwoTabSeparatedRowsLandInTheCells()
        Using host As New Form
            Dim spr = NewSpread(host)
            spr.SetData(ListOf(Pupil(1, "山田", 2018, 4, 10), Pupil(2, "佐藤", 2018, 5, 11)))
            spr.SetActiveCell(2, "Name")
            ' Two lines of two tab-separated values, pasted at row 2's name cell, are expected to
            ' fill Name and the next column, Sex, for rows 2 and 3.
            Clipboard.SetText("田中" & vbTab & "女" & vbCrLf & "高橋" & vbTab & "男" & vbCrLf)

            ' The menu item is found by its text on the editing control's context menu, and First
            ' throws if no item has that text.
            Dim item = spr.EditingControl.ContextMenuStrip.Items.Cast(Of ToolStripItem)().First(Function(m) m.Text = "Excelから貼り付け")
            item.PerformClick()

            Assert.Equal("田中", spr.GetStringValue(2, "Name"))
            Assert.Equal("女", spr.GetStringValue(2, "Sex"))
            Assert.Equal("高橋", spr.GetStringValue(3, "Name"))
            Assert.Equal("男", spr.GetStringValue(3, "Sex"))
            ' The birth year column lies outside the pasted width, so it keeps its loaded 2018.
            Assert.Equal("2018", spr.GetStringValue(2, "SeiNen"))
        End Using
    End Sub

    <Fact>
    Public Sub PrintDialog_FitToOnePage_StepsTheZoomDownToOnePage()
        Using t As New TestDB, host As New Form
            Dim saved = ComShare.GL.clsGlobal.G_LOGINUSER
            ComShare.GL.clsGlobal.G_LOGINUSER = New D_PASSWORD With {.Id = 1}
            Try
                Dim db As clsDB = t.Open()
                Try
                    Dim pd As New M_PRINT_DEFAULT
                    pd.LoadData(db, 1, "児童情報一覧")
                    pd.S01 = "A4" : pd.S02 = "2"
                    pd.Update(db)
                Finally
                    db.DisConnect()
                End Try

                Dim spr = NewSpread(host)
                Dim list As New LIST_D_JIDO
                For i = 1 To 80
                    list.Add(Pupil(i, "児童 " & i, 2018, 4, 10))
                Next
                spr.SetData(list)
                Dim sprPrint As New ComPrintSpread
                sprPrint.Initialize(spr, 2, True)
                ' The preview is closed as soon as it is shown (Mono's preview needs a printer).
                AddHandler sprPrint.PrintPreviewShowing,
                    Sub(s, e)
                        e.PreviewDialog.Document = Nothing
                        ' Close is queued with BeginInvoke, so it runs after the Shown handler has
                        ' returned rather than inside it.
                        AddHandler e.PreviewDialog.Shown, Sub(f, a) DirectCast(f, Form).BeginInvoke(New MethodInvoker(AddressOf DirectCast(f, Form).Close))
                    End Sub

                Using frm As New ComSpreadPrintDialog
                    frm.Title = "児童情報一覧"
                    frm.FormName = "児童情報一覧"
                    frm.FpSpread = sprPrint
                    frm.Show(host)
                    Assert.True(frm.IsOnePage)
                    ' ShowDialog stops at its printer check without a printer; what it runs after OK:
                    For Each name In {"PrintSpread", "ProcExecute"}
                        ' The private methods are looked up by name, and a rename makes GetMethod
                        ' return Nothing, so the call fails with a null reference.
                        GetType(ComSpreadPrintDialog).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
                    Next
                End Using

                Assert.Equal(1, sprPrint.GetPrintPageCount(0))
                Dim zoom = sprPrint.ActiveSheet.PrintInfo.ZoomFactor
                Assert.InRange(zoom, 0.01F, 0.99F)
                db = t.Open()
                Try
                    Dim back As New M_PRINT_DEFAULT
                    back.LoadData(db, 1, "児童情報一覧")
                    Assert.Equal("2", back.S02)
                    ' S03 holds the zoom times 100, rounded to a whole number; for example, a zoom
                    ' of 0.456 is stored as "46".
                    Assert.Equal(CInt(Math.Round(zoom * 100)).ToString(), back.S03)
                Finally
                    db.DisConnect()
                End Try
            Finally
                ComShare.GL.clsGlobal.G_LOGINUSER = saved
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' 横向きのグリッド印刷: Mono のプレビュー(ToolBar)の印刷ボタンがプリンタの選択を出し、横向きの 1 ページ
    ''' (全列)をプレビューでなく印刷し始める(印刷そのものは止める)
    ''' </summary>
    <Fact>
    Public Sub PrintDialog_Landscape_PreviewPrintButtonAsksForThePrinterAndPrintsAllColumnsOnOnePage()
        Using t As New TestDB, host As New Form
            Dim saved = ComShare.GL.clsGlobal.G_LOGINUSER
            ComShare.GL.clsGlobal.G_LOGINUSER = New D_PASSWORD With {.Id = 1}
            Try
                Dim spr = NewSpread(host)
                spr.SetData(ListOf(Pupil(1, "山田 太郎", 2018, 4, 10), Pupil(2, "佐藤 花子", 2018, 5, 11)))
                Dim sprPrint As New ComPrintSpread
                sprPrint.Initialize(spr, 2, True)
                Dim seen As New List(Of String)
                AddHandler sprPrint.PrintPreviewShowing,
                    Sub(s, e)
                        Dim doc = e.PreviewDialog.Document
                        AddHandler doc.BeginPrint, Sub(d, p)
                                                       ' IsPreview tells the two print starts apart: the
                                                       ' preview's rendering controller gives True, and the
                                                       ' job started from the toolbar gives False.
                                                       seen.Add(If(doc.PrintController.IsPreview, "preview", "print"))
                                                       p.Cancel = True
                                                   End Sub
                        AddHandler e.PreviewDialog.Shown,
                            Sub(f, a) e.PreviewDialog.BeginInvoke(New MethodInvoker(
                                Sub()
                                    e.PreviewControl.Refresh()
                                    ' Exactly one ToolBar must be on the preview window, and its
                                    ' first button is clicked through the protected OnButtonClick.
                                    Dim tb = e.PreviewDialog.Controls.OfType(Of ToolBar)().Single()
                                    GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tb, {New ToolBarButtonClickEventArgs(tb.Buttons(0))})
                                    e.PreviewDialog.Close()
                                End Sub))
                    End Sub
                ' プリンタの選択を OK で閉じるタイマー
                Using timer As New Timer With {.Interval = 50}
                    AddHandler timer.Tick, Sub()
                                               ' Only visible forms whose class is declared inside
                                               ' CommonDialog are taken, which here is the printer
                                               ' dialog. Each title is recorded, and the dialog is
                                               ' accepted with OK.
                                               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().DeclaringType Is GetType(CommonDialog)).ToList()
                                                   seen.Add(f.Text)
                                                   f.DialogResult = DialogResult.OK
                                               Next
                                           End Sub
                    timer.Start()
                    Using frm As New ComSpreadPrintDialog With {.Title = "出欠の記録", .FormName = "出欠の記録", .PAPER_FIX = True}
                        frm.FpSpread = sprPrint
                        frm.Show(host)
                        GetType(ComSpreadPrintDialog).GetMethod("PrintSpread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
                    End Using
                End Using

                Assert.Equal({"preview", "Print", "print"}, seen.ToArray())
                Assert.Equal(PrintOrientation.Landscape, sprPrint.ActiveSheet.PrintInfo.Orientation)
                Assert.Equal(1, sprPrint.GetPrintPageCount(0))
            Finally
                ComShare.GL.clsGlobal.G_LOGINUSER = saved
            End Try
        End Using
    End Sub

    ''' <summary>観点名の縦書きの見出しが Mono でも描かれる(1 字ずつ縦に並び、セルの高さで折り返す)</summary>
    <Fact>
    Public Sub VerticalTextCell_DrawsItsTextTopDown()
        ' Appearance is built through its non-public constructor with back color, fore color, font
        ' and the horizontal and vertical alignments.
        Dim app = DirectCast(Activator.CreateInstance(GetType(Appearance), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing,
                                                      {Color.White, Color.Black, New Font("メイリオ", 9), CellHorizontalAlignment.Center, CellVerticalAlignment.Center}, Nothing), Appearance)
        Using bmp As New Bitmap(40, 120), g = Graphics.FromImage(bmp)
            Dim cell As New ComVerticalTextCell
            cell.PaintCell(g, New Rectangle(0, 0, 40, 120), app, "主体的に学習に取り組む態度", False, False, 1)
            ' Ink is every pixel darker than half brightness, which, for black painted on white,
            ' is the drawn text.
            Dim ink = (From y In Enumerable.Range(0, 120) From x In Enumerable.Range(0, 40) Where bmp.GetPixel(x, y).GetBrightness() < 0.5 Select New Point(x, y)).ToList()
            Assert.NotEmpty(ink)
            ' 縦長に、セルいっぱいの高さまで
            Assert.InRange(ink.Max(Function(p) p.Y) - ink.Min(Function(p) p.Y), 80, 120)
            ' The ink must be between 10 and 39 of the 40 pixels wide, so real glyphs were drawn
            ' and they stay inside the cell.
            Assert.InRange(ink.Max(Function(p) p.X) - ink.Min(Function(p) p.X), 10, 39)
        End Using
    End Sub

End Class
