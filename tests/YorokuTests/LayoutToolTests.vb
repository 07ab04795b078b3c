Imports ComLib.DB
Imports PRJ_DBAccess
Imports PRJ_YorokuSakusei
Imports Xunit

''' <summary>014 PRJ_YorokuSakusei: the layout tool (entities, XML, undo/redo, layouts, dialogs)</summary>
Public Class LayoutToolTests

    ''' <summary>TestDB plus the layout folder P_XmlPass, and the master lists loaded (defaults)</summary>
    Private Shared Function NewLayoutDB() As TestDB
        ' P_XmlPass is a shared global, so every test that uses this helper points it at its own
        ' folder.
        Dim t As New TestDB
        ComShare.GL.Path.P_XmlPass = IO.Path.Combine(t.Folder, "Xml")
        IO.Directory.CreateDirectory(ComShare.GL.Path.P_XmlPass)
        Dim db As clsDB = t.Open()
        Try
            ' Loading with an empty layout name and a page that is then discarded fills the
            ' YorokuGlobal master lists that the later tests edit and save.
            mdlInterface.LoadSyoshiki(db, String.Empty, New EntityPage)
        Finally
            db.DisConnect()
        End Try
        Return t
    End Function

    ''' <summary>
    ''' The entity is built for ents but not added; callers add it with AddNew.
    ''' </summary>
    Private Shared Function NewEntity(ents As Entities, type As Entity.Enum図形種別, x1 As Single, y1 As Single, x2 As Single, y2 As Single) As Entity
        Dim e As New Entity(ents) With {.Type = type, .P1 = New PointF(x1, y1), .P2 = New PointF(x2, y2)}
        Return e
    End Function

    ''' <summary>A 3×3 table at (20,20)-(110,50), its cell (1,2) linked to the pupil's name</summary>
    Private Shared Function AddTable(ents As Entities) As Entity
        ' The table is 90 wide and 30 high. With three rows and three columns, each column is 30
        ' wide and each row is 10 high.
        Dim tbl As Entity = NewEntity(ents, Entity.Enum図形種別.表, 20, 20, 110, 50)
        tbl.InitalizeCells(3, 3, 5)
        tbl.Cells(1, 2).LinkId = "A000000001"
        tbl.Cells(1, 0).Text = "氏名"
        ents.AddNew(tbl)
        Return tbl
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as an integer. The tests also use it to read a
    ''' Visible value, not only COUNT(*).
    ''' </summary>
    Private Shared Function Count(db As clsDB, sql As String, ParamArray values() As Object) As Integer
        Using dt As DataTable = db.Fill(sql, values)
            Return CInt(dt.Rows(0)(0))
        End Using
    End Function

    ''' <summary>
    ''' A timer that answers the message boxes (Yes / OK) and hands any other new dialog to onDialog
    ''' once; it runs inside the modal loops.
    ''' </summary>
    Private Shared Function Answer(Optional onDialog As Action(Of Form) = Nothing) As Timer
        ' Forms already answered are remembered, so the dialog is not closed or handed on again on
        ' later ticks.
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If Not f.Visible OrElse seen.Contains(f) Then Continue For
                    ' ComYorokuMessageB is tested before ComYorokuMessage, so it is answered Yes
                    ' instead of falling into the OK branch.
                    If TypeOf f Is ComControl.ComYorokuMessageB Then
                        seen.Add(f) : f.DialogResult = DialogResult.Yes
                    ElseIf TypeOf f Is ComControl.ComYorokuMessage Then
                        seen.Add(f) : f.DialogResult = DialogResult.OK
                    ElseIf onDialog IsNot Nothing AndAlso f.Modal Then
                        seen.Add(f) : onDialog(f)
                    End If
                Next
            End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub SaveXmlThenLoad_KeepsPositionsSizesAndLinks()
        ' A unique temporary file name; the Finally block deletes it even when an assertion fails.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xml")
        Try
            Dim page As New EntityPage
            page(0).AddNew(NewEntity(page(0), Entity.Enum図形種別.四角, 10, 15, 60, 40))
            ' Only the first column is widened; the other two keep their 30.
            AddTable(page(0)).ColWidth(0) = 40
            Dim xml As New YorokuXml
            page.SaveXML(xml)
            xml.SaveXML(path)

            Dim loaded As New EntityPage
            Assert.True(YorokuXml.LoadXML(path, loaded))
            Assert.Equal(2, loaded(0).Count)
            Dim box As Entity = loaded(0)(0), tbl As Entity = loaded(0)(1)
            Assert.Equal(Entity.Enum図形種別.四角, box.Type)
            Assert.Equal(New PointF(10, 15), box.P1)
            Assert.Equal(New PointF(60, 40), box.P2)
            Assert.True(box.HaveP1 AndAlso box.HaveP2)
            Assert.Equal(Entity.Enum図形種別.表, tbl.Type)
            Assert.Equal(New PointF(20, 20), tbl.P1)
            Assert.Equal(New PointF(110, 50), tbl.P2)
            ' The widths come back exactly as set, 40, 30 and 30, without being rescaled to the
            ' table's width.
            Assert.Equal({40.0F, 30.0F, 30.0F}, tbl.ColWidth.ToArray)
            Assert.Equal(3, tbl.Cells.RowCount)
            Assert.Equal("A000000001", tbl.Cells(1, 2).LinkId)
            Assert.Equal("氏名", tbl.Cells(1, 0).Text)
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub MoveThenUndoAndRedo_RestoresThePositions()
        Dim ents As New Entities
        ents.AddNew(NewEntity(ents, Entity.Enum図形種別.四角, 10, 10, 50, 30))
        Dim s As New SelectionList
        s.Add(New SelectedItem(ents(0)))
        s.移動種別 = Entity.Enum移動種別.移動
        s.Offset = New PointF(20, 15)
        ' Complete applies the offset to the selection as one undoable move: P1 goes from (10,10)
        ' to (30,25) and P2 from (50,30) to (70,45).
        s.Complete(ents.GridSize)
        Assert.Equal(New PointF(30, 25), ents(0).P1)

        ents.UndoRedoManager.Undo()
        Assert.Equal(New PointF(10, 10), ents(0).P1)
        Assert.Equal(New PointF(50, 30), ents(0).P2)
        ents.UndoRedoManager.Redo()
        Assert.Equal(New PointF(30, 25), ents(0).P1)
        Assert.Equal(New PointF(70, 45), ents(0).P2)

        ' 二つの図形を貼り付けると、一度の元に戻すで二つとも消える
        ents.AddNew(NewEntity(ents, Entity.Enum図形種別.四角, 100, 10, 140, 30))
        ' Copying both shapes adds two entities, giving four; the single Undo that follows removes
        ' both, so the paste is one undo step.
        ents.Copy(New List(Of Entity) From {ents(0), ents(1)}, Entities.Enumコピー種類.キーボード, New PointF(0, 0))
        Assert.Equal(4, ents.Count)
        ents.UndoRedoManager.Undo()
        Assert.Equal(2, ents.Count)
    End Sub

    <Fact>
    Public Sub InsertRow_ShiftsTheCellsAndGrowsTheTable_OrRefusesPastThePage()
        Dim ents As New Entities
        AddTable(ents)
        Dim s As New SelectionList
        s.Add(New SelectedItem(ents(0)) With {.選択種別 = SelectedCells.Enum選択種別.行, .Row1 = 1, .Row2 = 1, .Col1 = 0, .Col2 = 0})

        ' One row is inserted at row 1. The old row 1 moves to row 2 with its text and link, and
        ' the bottom edge grows by one 10-high row, from 50 to 60.
        Assert.True(ents.AddRow(s, 1))
        Dim tbl As Entity = ents(0)
        Assert.Equal(4, tbl.Cells.RowCount)
        Assert.Equal("氏名", tbl.Cells(2, 0).Text)
        Assert.Equal("A000000001", tbl.Cells(2, 2).LinkId)
        Assert.Equal(String.Empty, tbl.Cells(1, 0).Text)
        Assert.Equal(New PointF(110, 60), tbl.P2)

        ' 30 more rows of 10 mm cannot fit on the 297 mm page: nothing changes
        s(0).Row2 = 30
        Assert.False(ents.AddRow(s, 1))
        ' On refusal, the very same entity stays in place, not a copy.
        Assert.Same(tbl, ents(0))
        Assert.Equal(4, tbl.Cells.RowCount)
    End Sub

    <Fact>
    Public Sub SaveSyoshiki_WritesTheXmlAndMasterRowsThatReadBack()
        Using t As TestDB = NewLayoutDB()
            YorokuGlobal.M_KODOKIROKU(0).KantenNm = "生活習慣"
            ' Index 9 of this list is the entry with ID 10, as FindData(10) shows after the save.
            YorokuGlobal.M_GAKUSYU_HYOTEI(9).Visible = 0
            YorokuCommon.SaveSyoshiki("様式A", New EntityPage)

            Assert.True(IO.File.Exists(IO.Path.Combine(ComShare.GL.Path.P_XmlPass, "様式A.xml")))
            Dim db As clsDB = t.Open()
            Try
                Dim kodo As New LIST_M_KODOIROKU
                kodo.LoadData(db, "様式A")
                Assert.Equal(10, kodo.Count)
                Assert.Equal("生活習慣", kodo(0).KantenNm)
                ' Only the name was edited; KantenDef keeps its default value through the save.
                Assert.Equal("基本的な生活習慣", kodo(0).KantenDef)
                Dim hyotei As New LIST_M_GAKUSYU_HYOTEI
                hyotei.LoadData(db, "様式A")
                Assert.Equal(0, hyotei.FindData(10).Visible)
                Assert.Equal(4, Count(db, "SELECT COUNT(*) FROM M_TOKUBETUKATUDO WHERE SyoshikiMei = @p0", "様式A"))
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SyoshikiTorikomi_ImportsTheDefaultPackage()
        Using t As TestDB = NewLayoutDB()
            Dim name As String = String.Empty
            ' The default package is expected next to the test binaries, under Syoshiki\Default.
            Dim package As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Syoshiki", "Default")
            ' The imported layout's name comes back through the ByRef argument.
            Assert.True(mdlInterface.SyoshikiTorikomi(package, name))
            Assert.Equal("小学校指導要録", name)

            Dim db As clsDB = t.Open()
            Try
                Assert.Equal(12, Count(db, "SELECT COUNT(*) FROM M_GAKUSYU_HYOTEI WHERE SyoshikiMei = @p0", name))
                Dim page As New EntityPage
                Assert.True(mdlInterface.LoadSyoshiki(db, name, page))
                Assert.All(page, Sub(p) Assert.NotEmpty(p))
                Dim links As New List(Of String)
                page(0).FindLinkItem(links)
                Assert.Contains("A000000001", links)
                ' Every link id on the first page must exist in S_LINKITEM.
                Assert.All(links, Sub(id) Assert.NotNull(YorokuGlobal.S_LINKITEM.FindData(id)))
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SaveAs_WritesTheXmlAndMasterRowsUnderTheNewName()
        Using t As TestDB = NewLayoutDB()
            Dim page As New EntityPage
            AddTable(page(1))
            ' The Shown handler types the name and queues the OK click with BeginInvoke, so the
            ' click runs inside ShowDialog; Answer confirms any message the save raises.
            Using frm As New F_SyoshikiSave With {.処理タイプ = F_SyoshikiSave.EnumLoadSave.保存, .P_EntityPage = page}
                AddHandler frm.Shown, Sub()
                                          frm.txtSyoshikiMei.Text = "新しい様式"
                                          frm.BeginInvoke(New Action(AddressOf frm.btnOK.PerformClick))
                                      End Sub
                Using Answer()
                    Assert.Equal(DialogResult.OK, frm.ShowDialog())
                End Using
                Assert.Equal("新しい様式", frm.書式名)
            End Using

            Dim loaded As New EntityPage
            Assert.True(YorokuXml.LoadXML(IO.Path.Combine(ComShare.GL.Path.P_XmlPass, "新しい様式.xml"), loaded))
            ' Only page 1 holds an entity, the table added above, and it survives under the new
            ' name.
            Assert.Single(loaded(1))
            Dim db As clsDB = t.Open()
            Try
                Assert.Equal(12, Count(db, "SELECT COUNT(*) FROM M_GAKUSYU_HYOTEI WHERE SyoshikiMei = @p0", "新しい様式"))
                Assert.Equal(36, Count(db, "SELECT COUNT(*) FROM M_GAKUSYU_HYOKA WHERE SyoshikiMei = @p0", "新しい様式"))
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GakusyuYosu_HidingASubjectSavesItAndDropsItFromTheLinkTree()
        Using t As TestDB = NewLayoutDB()
            YorokuCommon.SaveSyoshiki("様式B", New EntityPage)
            Using frm As New F_YorokuSakusei With {.書式名 = "様式B"}
                frm.Show()
                ' Reads the child node texts under "各教科の学習の記録" again on each call, so it reflects
                ' the tree's current state.
                Dim subjects = Function() frm.tvwLink.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "各教科の学習の記録").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList()
                Assert.Contains("外国語", subjects())

                Using Answer(Sub(dlg)
                                 Dim sheet = CType(dlg, F_GakusyuYosu).sprHyotei.ActiveSheet
                                 sheet.Cells(2 + 9, 1).Value = False     ' 外国語 (ID 10): 表示 off
                                 CType(dlg, F_GakusyuYosu).btnOK.PerformClick()
                             End Sub)
                    ' btnGakusyu opens F_GakusyuYosu modally; the Answer callback edits the sheet
                    ' and presses OK inside that modal loop, and the click returns after the
                    ' dialog closes.
                    frm.btnGakusyu.PerformClick()
                    Assert.DoesNotContain("外国語", subjects())
                    ' The layout is saved while Answer is still active, so any confirmation
                    ' message is answered.
                    frm.btnSave1.PerformClick()
                End Using
                frm.Close()
            End Using

            Dim db As clsDB = t.Open()
            Try
                ' The hidden subject's Visible is saved as 0, while ID 1, which was not touched,
                ' keeps 1.
                Assert.Equal(0, Count(db, "SELECT Visible FROM M_GAKUSYU_HYOTEI WHERE SyoshikiMei = @p0 AND ID = 10", "様式B"))
                Assert.Equal(1, Count(db, "SELECT Visible FROM M_GAKUSYU_HYOTEI WHERE SyoshikiMei = @p0 AND ID = 1", "様式B"))
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Haihu_WritesAPackageThatSyoshikiTorikomiImportsBack()
        Using t As TestDB = NewLayoutDB()
            Dim page As New EntityPage
            AddTable(page(2))
            ' The edited name is checked again after the package has been re-imported and loaded.
            YorokuGlobal.M_TOKUBETUKATUDO(2).KantenNm = "部活動"
            YorokuCommon.SaveSyoshiki("配布様式", page)

            Dim target As String = IO.Path.Combine(t.Folder, "out")
            IO.Directory.CreateDirectory(target)
            ' The package is written into target, in a subfolder named after the layout, which is
            ' the path the import reads.
            Using frm As New F_SyoshikiHaihu With {.書式名 = "配布様式"}
                AddHandler frm.Shown, Sub()
                                          frm.txtFolder.Text = target
                                          frm.BeginInvoke(New Action(AddressOf frm.btnHaihu.PerformClick))
                                      End Sub
                Using Answer()
                    Assert.Equal(DialogResult.OK, frm.ShowDialog())
                End Using
            End Using

            ' The layout is deleted first, so the import has to rebuild it from the package alone.
            mdlCommon.DeleteSyoshiki("配布様式")
            Dim name As String = String.Empty
            Assert.True(mdlInterface.SyoshikiTorikomi(IO.Path.Combine(target, "配布様式"), name))
            Assert.Equal("配布様式", name)
            Dim db As clsDB = t.Open()
            Try
                Dim loaded As New EntityPage
                Assert.True(mdlInterface.LoadSyoshiki(db, name, loaded))
                ' The table on page 2 comes back first on that page and keeps its cell link.
                Assert.Equal("A000000001", loaded(2)(0).Cells(1, 2).LinkId)
                Assert.Equal("部活動", YorokuGlobal.M_TOKUBETUKATUDO(2).KantenNm)
            Finally
                db.DisConnect()
            End Try
        End Using
    End Sub

End Class
