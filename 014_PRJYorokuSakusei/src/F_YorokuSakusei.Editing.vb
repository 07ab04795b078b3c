' Edits a printed layout spread over three entity pages. On load it reads the layout XML, loads
' master data from a template database or the main database, and links the pages to one shared
' value manager and the undo/redo buttons. Afterwards UI events such as page switch, zoom, grid,
' drawing mode and cell property controls go into Panel1, which applies them to the page it shows.
' `_LoadFlag` stops handlers from writing back while controls are filled from code. `_Modified`
' records edits made in master dialogs, which the undo histories do not track. An empty `書式名`
' marks a layout that has never been saved. Saving clears all three undo histories, and closing
' reads those histories plus `_Modified` to decide whether to prompt.
Option Compare Text

Imports ComLib.ApplicationException
Imports ComLib.ApplicationLog
Imports ComLib.DB
Imports ComShare.MS
Imports ComShare.GL
Imports ComShare.CM
Imports ComLib.ExcelOperator
Imports ComLib.XmlOperator
Imports ComPrint
Imports PRJ_YorokuSakusei.YorokuGlobal
Imports PRJ_YorokuSakusei.YorokuCommon
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports PRJ_DBAccess.M_UPDATE
Imports System.Runtime.InteropServices
Imports System.IO
Imports GrapeCity.Win.Input.Interop

Partial Public Class F_YorokuSakusei
    Inherits ComControl.ComYorokuForm

    ''' <summary>
    ''' `_LoadFlag` stays True for the whole load. Handlers such as the grid and scale ones return
    ''' early, so setting combo indexes and text from code does not write into Panel1's page before
    ''' the page is assigned.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)
        _LoadFlag = True

        '書式読込
        If Not String.IsNullOrEmpty(書式名) Then
            ' A layout name takes precedence over a template. When both are empty no XML is read,
            ' and the pages keep what they already hold.
            YorokuXml.LoadXML(IO.Path.Combine(P_XmlPass, 書式名 & ".xml"), Me._EntityPage)
        ElseIf Not String.IsNullOrEmpty(テンプレート) Then
            ' Template definitions sit in a per-template folder under `DEF`. For example, template
            ' `A` resolves to `P_XmlPass\DEF\A\A.xml`.
            YorokuXml.LoadXML(IO.Path.Combine(P_XmlPass, "DEF\" & テンプレート & "\" & テンプレート & ".xml"), Me._EntityPage)
        End If

        lblSyoshiki.Text = 書式名 'タイトル表示

        'Panel設定
        With Panel1
            .UserHScroll = HScrollBar1
            .UserVScroll = VScrollBar1
        End With
        ' On a WinForms scroll bar the user can reach at most Maximum − LargeChange + 1. Here that
        ' is 210 − 211 + 1 = 0, and 297 − 298 + 1 = 0 vertically, so both bars start with no
        ' scroll room at value 0.
        With HScrollBar1
            .Minimum = 0
            .Maximum = 210
            .LargeChange = 211
            .Value = 0
        End With
        With VScrollBar1
            .Minimum = 0
            .Maximum = 297
            .LargeChange = 298
            .Value = 0
        End With

        ' For the grid combo, index 2 is the entry that the grid handler maps to a grid size of 5.
        ComboBox2.SelectedIndex = 2 '線幅
        ComboBox3.SelectedIndex = 2 '罫線
        Me.cmbGrid.SelectedIndex = 2 'グリッド


        'Undo Redo記憶
        AddHandler Me._EntityPage(0).UndoRedoManager.UndoRedoChanged, AddressOf UndoRedoBufferChanged
        AddHandler Me._EntityPage(1).UndoRedoManager.UndoRedoChanged, AddressOf UndoRedoBufferChanged
        AddHandler Me._EntityPage(2).UndoRedoManager.UndoRedoChanged, AddressOf UndoRedoBufferChanged

        'ValueManager設定
        Me._EntityPage(0).ValueManager = Me._ValueManager
        Me._EntityPage(1).ValueManager = Me._ValueManager
        Me._EntityPage(2).ValueManager = Me._ValueManager

        'テンプレート作成時
        If Not String.IsNullOrEmpty(テンプレート) Then
            Dim Db_Template As New clsDB
            ' The template keeps its own database file next to its XML. If the `M_KYOKASYOKEN`
            ' table is missing, it is created inside a transaction. On failure the transaction is
            ' rolled back and the exception is rethrown, so the form load fails.
            Db_Template.Connect(IO.Path.Combine(P_XmlPass, "DEF\" & テンプレート & "\" & "YorokuHaihu.db"))
            If Db_Template.IsExist("M_KYOKASYOKEN") = False Then
                Db_Template.BeginTransaction()
                Try
                    PRJ_DBAccess.M_UPDATE.教科別所見テーブル作成(Db_Template)
                    Db_Template.Commit()
                Catch ex As Exception
                    Db_Template.RollBack()
                    Throw
                End Try
            End If

            'マスタデータ取得
            M_GAKUSYU_HYOTEI.LoadData(Db_Template, テンプレート)
            M_GAKUSYU_HYOKA.LoadData(Db_Template, テンプレート)
            M_GAIKOKUGO.LoadData(Db_Template, テンプレート)
            M_TOKUBETUKATUDO.LoadData(Db_Template, テンプレート)
            M_KODOKIROKU.LoadData(Db_Template, テンプレート)
            M_KYOKASYOKEN.LoadData(Db_Template, テンプレート)
            Db_Template.DisConnect(True)
        End If

        ' The main database is always opened. It supplies the masters only when no template is
        ' used, but the link items are always read from it.
        Dim db As New clsDB
        db.Connect()
        If String.IsNullOrEmpty(テンプレート) Then
            'マスタデータ取得
            M_GAKUSYU_HYOTEI.LoadData(db, 書式名)
            M_GAKUSYU_HYOKA.LoadData(db, 書式名)
            M_GAIKOKUGO.LoadData(db, 書式名)
            M_TOKUBETUKATUDO.LoadData(db, 書式名)
            M_KODOKIROKU.LoadData(db, 書式名)
            M_KYOKASYOKEN.LoadData(db, 書式名)
        End If

        S_LINKITEM.LoadData(db)
        db.DisConnect(True)

        '値マネージャ設定
        _ValueManager.M_GAKUSYUU_HYOKA = M_GAKUSYU_HYOKA
        _ValueManager.M_GAKUSYUU_HYOTEI = M_GAKUSYU_HYOTEI
        _ValueManager.S_LINKITEM = S_LINKITEM

        Me.Panel1.Entities = _EntityPage(0)

        'プロパティ変更用パネル
        pnlCellBase.Visible = False
        boxLineStyle.Preview = Panel1
        pnlLineBase.Visible = False
        boxKeisen.Preview = Panel1
        pnlKeisenBase.Visible = False
        pnlHyoSize.Visible = False

        '拡大率
        Me.cmbScale.Items.Clear()
        cmbScale.Items.Add("ページ幅")
        cmbScale.Items.Add("300")
        cmbScale.Items.Add("250")
        cmbScale.Items.Add("200")
        cmbScale.Items.Add("150")
        cmbScale.Items.Add("100")
        cmbScale.Items.Add("75")
        cmbScale.Items.Add("50")

        ' This runs while `_LoadFlag` is still set, so showing the page's current scale does not
        ' apply it a second time.
        Me.cmbScale.Text = Me.Panel1.Entities.ScaleString

        'タイトル
        If String.IsNullOrEmpty(書式名) Then
            ' An empty layout name means a new layout. The save handler restores the overwrite
            ' caption after the first successful save-as.
            btnSave1.Text = "新規保存"
        End If

        'フォント一覧
        Dim InstalledFontCollection = New Drawing.Text.InstalledFontCollection
        Me.ComboBox5.Items.Clear()
        For Each Font As Drawing.FontFamily In InstalledFontCollection.Families
            If Font.IsStyleAvailable(FontStyle.Regular) Then
                Me.ComboBox5.Items.Add(Font.Name)
            End If
        Next

        '戻る・進む使用不可
        btnUndo.Enabled = False
        btnRedo.Enabled = False

        '成績要録リンクツリー作成
        MakeLinkTree()

        ' The flag is cleared only at the very end, so no handler acts on the half-built state.
        _LoadFlag = False
    End Sub

    Private Sub rdbPage_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
         rdbPage1.CheckedChanged, rdbPage2.CheckedChanged, rdbPage3.CheckedChanged
        ' A radio switch raises `CheckedChanged` on both the button being unchecked and the one
        ' being checked. Both runs pick the checked button, so they give the same result.
        If _LoadFlag Then Return

        'ページ選択処理
        If rdbPage1.Checked Then
            Me.Panel1.Entities = Me._EntityPage(0)
        ElseIf rdbPage2.Checked Then
            Me.Panel1.Entities = Me._EntityPage(1)
        Else
            Me.Panel1.Entities = Me._EntityPage(2)
        End If
        Me.cmbScale.Text = Me.Panel1.Entities.ScaleString

        'グリッドサイズ
        Dim gridSize = Me.Panel1.Entities.GridSize
        If gridSize = 5 Then
            Me.cmbGrid.SelectedIndex = 2
        ElseIf gridSize = 1 Then
            Me.cmbGrid.SelectedIndex = 1
        Else
            Me.cmbGrid.SelectedIndex = 0
        End If

        'Undo Redo設定
        Me.btnUndo.Enabled = Me.Panel1.Entities.UndoRedoManager.CanUndo()
        Me.btnRedo.Enabled = Me.Panel1.Entities.UndoRedoManager.CanRedo()
    End Sub

    '保存
    Private Sub btnSave1_Click(sender As Object, e As System.EventArgs) Handles _
           btnSave1.Click, btnSave2.Click
        '上書き保存の場合
        If Not String.IsNullOrEmpty(書式名) AndAlso sender Is btnSave1 Then
            '上書き保存の確認
            If ComShare.MS.clsMsg.ShowMessage(Me, メッセージID.M011, "上書き保存") = DialogResult.No Then Return
            ' Overwriting happens only for `btnSave1` with an existing name, after a Yes to the
            ' confirmation. A backup is taken before the layout is written over. `btnSave2`, or a
            ' layout with no name, always goes through the save-as dialog.
            YorokuCommon.BackupSyoshiki(書式名)
            YorokuCommon.SaveSyoshiki(書式名, _EntityPage)
            ComShare.MS.clsMsg.ShowMessage(Me, メッセージID.M007, "保存")
        Else

            Using frm As New F_SyoshikiSave
                With frm
                    .処理タイプ = F_SyoshikiSave.EnumLoadSave.保存
                    .P_EntityPage = Me._EntityPage
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        ' The caption changes only the first time a new layout receives a name.
                        If String.IsNullOrEmpty(書式名) Then btnSave1.Text = "上書き保存"
                        書式名 = .書式名
                    Else
                        ' Cancelling the dialog returns before the histories are cleared, so the
                        ' layout still counts as unsaved.
                        Return
                    End If
                End With
                lblSyoshiki.Text = 書式名
            End Using

        End If
        ' Clearing every page's history and `_Modified` after a save is what lets the close and
        ' distribute handlers treat the layout as saved.
        Me._EntityPage(0).UndoRedoManager.Clear()
        Me._EntityPage(1).UndoRedoManager.Clear()
        Me._EntityPage(2).UndoRedoManager.Clear()
        _Modified = False
        btnUndo.Enabled = False
        btnRedo.Enabled = False
    End Sub

    Private Sub btnClose_Click(sender As Object, e As System.EventArgs) Handles _
           btnClose.Click, btnReturn.Click
        '帳票未保存
        Dim Modified As Boolean
        ' The layout counts as unsaved when any page has something to undo, or when a master
        ' dialog reported a change.
        If Me._EntityPage(0).UndoRedoManager.CanUndo OrElse
            Me._EntityPage(1).UndoRedoManager.CanUndo OrElse
            Me._EntityPage(2).UndoRedoManager.CanUndo OrElse
            _Modified Then
            Modified = True
        End If


        '帳票未保存
        If Modified Then
            '帳票名
            Dim Syoshikimei As String = 書式名
            If String.IsNullOrEmpty(Syoshikimei) Then Syoshikimei = "新規書式"

            ' A Cancel answer keeps the form open. No closes without saving. Yes saves: over an
            ' existing name directly, with no backup or confirmation, otherwise through the
            ' save-as dialog.
            Dim ret = ComShare.MS.clsMsg.ShowMessage(Me, メッセージID.M013, Syoshikimei)
            If ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf ret = Windows.Forms.DialogResult.Yes Then
                '保存

                If Not String.IsNullOrEmpty(書式名) Then
                    '上書き保存
                    YorokuCommon.SaveSyoshiki(書式名, _EntityPage)
                Else
                    '新規保存
                    Using frm As New F_SyoshikiSave
                        With frm
                            .処理タイプ = F_SyoshikiSave.EnumLoadSave.保存
                            .P_EntityPage = Me._EntityPage
                            ' Only Cancel aborts the close. Any other result from the dialog goes
                            ' on to close the form.
                            If .ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                                Exit Sub
                            End If
                            書式名 = .書式名
                        End With
                    End Using
                End If
            End If
        End If


        'Retryの場合
        If sender Is btnReturn Then
            ' Both buttons close the form. `btnReturn` reports Retry and `btnClose` reports OK, so
            ' the caller can tell which one was used.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub


#Region " 設定プロパティ"

    ''' <summary>
    ''' Edits in the master dialogs do not enter the undo history, so the dialog's Modified flag is
    ''' carried into `_Modified` for the unsaved check. Afterwards the link tree is rebuilt, the
    ''' link list is emptied and the page is redrawn against the changed masters. The four handlers
    ''' below follow the same steps.
    ''' </summary>
    Private Sub btnGakusyu_Click(sender As System.Object, e As System.EventArgs) Handles btnGakusyu.Click
        Using frm As New F_GakusyuYosu
            frm.ShowDialog(Me)
            If frm.Modified Then
                _Modified = True
            End If
        End Using

        '成績要録リンクツリー作成
        MakeLinkTree()

        Me.lstLink.Items.Clear()

        '再描画
        Panel1.Redraw()
    End Sub

    Private Sub btnTokubetuKatudo_Click(sender As System.Object, e As System.EventArgs) Handles btnTokubetuKatudo.Click
        Using frm As New F_TokubetuKatudo
            frm.ShowDialog(Me)
            If frm.Modified Then
                _Modified = True
            End If
        End Using

        '成績要録リンクツリー作成
        MakeLinkTree()

        Me.lstLink.Items.Clear()

        '再描画
        Panel1.Redraw()
    End Sub

    Private Sub btnKodoKiroku_Click(sender As System.Object, e As System.EventArgs) Handles btnKodoKiroku.Click
        Using frm As New F_KodoKiroku
            frm.ShowDialog(Me)
            If frm.Modified Then
                _Modified = True
            End If
        End Using

        '成績要録リンクツリー作成
        MakeLinkTree()

        Me.lstLink.Items.Clear()

        '再描画
        Panel1.Redraw()
    End Sub

    Private Sub btnGaikokugo_Click(sender As System.Object, e As System.EventArgs) Handles btnGaikokugo.Click
        Using frm As New F_Gaikokugo
            frm.ShowDialog(Me)
            If frm.Modified Then
                _Modified = True
            End If
        End Using
        '成績要録リンクツリー作成
        MakeLinkTree()

        Me.lstLink.Items.Clear()

        '再描画
        Panel1.Redraw()
    End Sub

    Private Sub btnKyokaSyoken_Click(sender As System.Object, e As System.EventArgs) Handles btnKyokaSyoken.Click
        Using frm As New F_KyokaSyoken
            frm.ShowDialog(Me)
            If frm.Modified Then
                _Modified = True
            End If
        End Using
        '成績要録リンクツリー作成
        MakeLinkTree()

        Me.lstLink.Items.Clear()

        '再描画
        Panel1.Redraw()
    End Sub

#End Region

    Private Sub btnUnlink_Click(sender As Object, e As System.EventArgs) Handles btnUnlink.Click
        ' With `_LoadFlag` clear, emptying the text box raises `TextChanged`, which writes an
        ' empty string to the now-unlinked cell.
        Panel1.Unlink()
        txtCellText.Enabled = True
        txtCellText.Text = String.Empty
        txtCellText.Focus()
    End Sub


    Private Sub btnUndo_Click(sender As Object, e As EventArgs) Handles btnUndo.Click, btnRedo.Click
        ' One handler serves both buttons. Undo or redo applies only to the page shown, and the
        ' buttons are then refreshed from that page's history.
        If sender Is btnUndo Then
            Panel1.Undo()
        Else
            Panel1.Redo()
        End If

        'Undo Redo設定
        Me.btnUndo.Enabled = Me.Panel1.Entities.UndoRedoManager.CanUndo()
        Me.btnRedo.Enabled = Me.Panel1.Entities.UndoRedoManager.CanRedo()
    End Sub

    Private Sub btnHaihu_Click(sender As System.Object, e As System.EventArgs) Handles btnHaihu.Click
        ' Distribution needs a saved layout name and no undo history on any page. Pending changes
        ' are judged here by the undo histories alone.
        If String.IsNullOrEmpty(書式名) OrElse
            Me._EntityPage(0).UndoRedoManager.CanUndo OrElse
             Me._EntityPage(1).UndoRedoManager.CanUndo OrElse
             Me._EntityPage(2).UndoRedoManager.CanUndo Then
            ComShare.MS.clsMsg.ShowMessage(Me, メッセージID.M015)
        Else
            Using frm As New F_SyoshikiHaihu
                frm.書式名 = Me.書式名
                frm.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        Using f As New F_Print()
            ' The print dialog receives all three pages.
            f.P_ENTITYPAGE = Me._EntityPage
            f.ShowDialog(Me)
        End Using

        '再描画
        Panel1.Redraw()
    End Sub

    Private Sub rdbDrawLine_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbDrawLine.CheckedChanged
        ' Each drawing-mode radio clears the layout and cell-edit radios and sets Panel1's mode.
        ' Only table drawing shows the table-size panel.
        If rdbDrawLine.Checked = False Then Exit Sub

        rdbLayout.Checked = False
        rdbCellEdit.Checked = False
        pnlHyoSize.Visible = False
        Me.Panel1.モード = YorokuPreviewPanel.Enumモード.線作図
    End Sub

    Private Sub rdbDrawRectangle_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbDrawRectangle.CheckedChanged
        If rdbDrawRectangle.Checked = False Then Exit Sub

        rdbLayout.Checked = False
        rdbCellEdit.Checked = False
        pnlHyoSize.Visible = False
        Me.Panel1.モード = YorokuPreviewPanel.Enumモード.枠作図
    End Sub

    Private Sub rdbDrawLabel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbDrawLabel.CheckedChanged
        If rdbDrawLabel.Checked = False Then Exit Sub

        rdbLayout.Checked = False
        rdbCellEdit.Checked = False
        pnlHyoSize.Visible = False
        Me.Panel1.モード = YorokuPreviewPanel.Enumモード.ラベル作図
    End Sub

    Private Sub rdbDrawTable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbDrawTable.CheckedChanged
        If rdbDrawTable.Checked = False Then Exit Sub

        rdbLayout.Checked = False
        rdbCellEdit.Checked = False
        pnlHyoSize.Visible = True
        Me.Panel1.モード = YorokuPreviewPanel.Enumモード.表作図
    End Sub

    Private Sub cmbScale_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbScale.SelectedIndexChanged
        '拡大率変更
        If _LoadFlag Then Exit Sub


        ' The page-width entry switches the zoom type. Any other text is read as a percent, so
        ' "150" becomes a DrawScale of 1.5.
        If Me.cmbScale.Text = "ページ幅" Then
            Me.Panel1.Entities.ZoomType = Entities.Enumスケール種類.ページ幅
        Else
            Dim scalePercent As Integer = 0
            If Integer.TryParse(Me.cmbScale.Text, scalePercent) = False Then
                ' If the text is not an integer, it is replaced with page 1's DrawScale while the
                ' flag is set, so this handler is not re-entered.
                _LoadFlag = True
                Me.cmbScale.Text = _EntityPage(0).DrawScale.ToString()
                _LoadFlag = False
                Exit Sub
            End If
            Me.Panel1.Entities.DrawScale = scalePercent / 100
        End If

        Me.Panel1.Focus()
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbGrid.SelectedIndexChanged
        'グリッドサイズ
        If _LoadFlag Then Exit Sub


        ' Index 0 → 0.5, index 1 → 1, any other index → 5. This is the inverse of the mapping used
        ' when switching pages.
        If Me.cmbGrid.SelectedIndex = 0 Then
            Me.Panel1.Entities.GridSize = 0.5
        ElseIf Me.cmbGrid.SelectedIndex = 1 Then
            Me.Panel1.Entities.GridSize = 1
        Else
            Me.Panel1.Entities.GridSize = 5
        End If

        Me.Panel1.Focus()
    End Sub

    ''' <summary>
    ''' This handler runs for clicks on the horizontal radios as well, so those clicks also reapply
    ''' the current vertical alignment. Setting Checked from code raises no Click, so loading a cell
    ''' does not reach this handler.
    ''' </summary>
    Private Sub rdbVAlignment_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        rdbVAlignment1.Click, rdbVAlignment2.Click, rdbVAlignment3.Click, rdbVAlignment4.Click, _
        rdbHAlignment1.Click, rdbHAlignment2.Click, rdbHAlignment3.Click, rdbHAlignment4.Click
        If _LoadFlag Then Exit Sub

        '垂直文字位置
        If rdbVAlignment1.Checked Then
            Me.Panel1.SetSelectedCellVAlignment(EntityCell.Enum垂直文字位置.上)
        ElseIf rdbVAlignment2.Checked Then
            Me.Panel1.SetSelectedCellVAlignment(EntityCell.Enum垂直文字位置.中央)
        ElseIf rdbVAlignment3.Checked Then
            Me.Panel1.SetSelectedCellVAlignment(EntityCell.Enum垂直文字位置.下)
        Else
            Me.Panel1.SetSelectedCellVAlignment(EntityCell.Enum垂直文字位置.均等割付)
        End If

        'インデント
        If rdbVAlignment4.Checked AndAlso chkVertical.Checked Then
            Label3.Visible = True
            numVIndent.Visible = True
        Else
            Label3.Visible = False
            numVIndent.Visible = False
        End If

    End Sub

    Private Sub rdHVAlignment_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        rdbHAlignment1.Click, rdbHAlignment2.Click, rdbHAlignment3.Click, rdbHAlignment4.Click
        If _LoadFlag Then Exit Sub

        '水平文字位置
        If rdbHAlignment1.Checked Then
            Me.Panel1.SetSelectedCellHAlignment(EntityCell.Enum水平文字位置.左)
        ElseIf rdbHAlignment2.Checked Then
            Me.Panel1.SetSelectedCellHAlignment(EntityCell.Enum水平文字位置.中央)
        ElseIf rdbHAlignment3.Checked Then
            Me.Panel1.SetSelectedCellHAlignment(EntityCell.Enum水平文字位置.右)
        Else
            Me.Panel1.SetSelectedCellHAlignment(EntityCell.Enum水平文字位置.均等割付)
        End If

        'インデント
        If rdbHAlignment4.Checked AndAlso chkVertical.Checked = False Then
            Label9.Visible = True
            numHIndent.Visible = True
        Else
            Label9.Visible = False
            numHIndent.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' When 765 loads a different indent under _LoadFlag, that value is not written back to the
    ''' selection.
    ''' </summary>
    Private Sub numIndex_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numHIndent.ValueChanged, numVIndent.ValueChanged
        If _LoadFlag Then Exit Sub

        ' The sender decides which indent is applied, because both spinners share this handler.
        If sender Is Me.numVIndent Then
            Me.Panel1.SetSelectedCellVIndent(CInt(numVIndent.Value))
        Else
            Me.Panel1.SetSelectedCellHIndent(CInt(numHIndent.Value))
        End If
    End Sub

    ''' <summary>
    ''' `SelectionChangeCommitted` fires only when the user picks a font, not when the selected-cell
    ''' handler sets Text. For that reason this handler needs no `_LoadFlag` check.
    ''' </summary>
    Private Sub ComboBox5_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles ComboBox5.SelectionChangeCommitted
        'フォント変更
        Me.Panel1.SetSelectedCellFontName(ComboBox5.Text)
    End Sub


    ''' <summary>
    ''' Closing the form validates every child control under Mono, also while no cell is selected
    ''' (the cell panel is hidden then); there is nothing to apply in that case.
    ''' </summary>
    Private Sub numFontSize_Validating() Handles numFontSize.Validating
        If _LoadFlag OrElse Not pnlCellBase.Visible Then Exit Sub

        'フォントサイズ
        Me.Panel1.SetSelectedCellFontSize(CSng(numFontSize.Value))
    End Sub

    Private Sub numBairitu_Validating() Handles numBairitu.Validating
        If _LoadFlag OrElse Not pnlCellBase.Visible Then Exit Sub

        '文字倍率
        Me.Panel1.SetSelectedCellFontScale(CSng(numBairitu.Value))
    End Sub

    Private Sub chkFontStyle_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        chkFontStyle1.CheckedChanged, chkFontStyle2.CheckedChanged, chkFontStyle3.CheckedChanged
        If _LoadFlag Then Exit Sub

        '書体
        Me.Panel1.SetSelectedCellFontStyle(chkFontStyle1.Checked, chkFontStyle2.Checked, chkFontStyle3.Checked)
    End Sub

    Private Sub chkVertical_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkVertical.CheckedChanged
        '縦書き
        If Not _LoadFlag Then Me.Panel1.SetSelectedCellVertical(chkVertical.Checked)
        'インデント
        If rdbVAlignment4.Checked AndAlso chkVertical.Checked Then
            Label3.Visible = True
            numVIndent.Visible = True
        Else
            Label3.Visible = False
            numVIndent.Visible = False
        End If

        If rdbHAlignment4.Checked AndAlso chkVertical.Checked = False Then
            Label9.Visible = True
            numHIndent.Visible = True
        Else
            Label9.Visible = False
            numHIndent.Visible = False
        End If
    End Sub

    Private Sub chkNyugaku_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNyugaku.CheckedChanged
        If _LoadFlag Then Exit Sub

        '入学年度
        Me.Panel1.SetSelectedCellNyuugaku(chkNyugaku.Checked)
    End Sub

    Private Sub chkHennyugaku_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHennyugaku.CheckedChanged
        If _LoadFlag Then Exit Sub

        '編入学年度
        Me.Panel1.SetSelectedCellHennyuugaku(chkHennyugaku.Checked)
    End Sub

    Private Sub txtCellText_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCellText.TextChanged
        If _LoadFlag Then Exit Sub

        'テキスト変更
        Me.Panel1.SetSelectedCellText(txtCellText.Text)
    End Sub

    Private Sub txtCellText_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtCellText.LostFocus
    End Sub

    ''' <summary>
    ''' Both checking and unchecking call the combine operation. The flag check keeps the value set
    ''' from code in the area handler from triggering it.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles chkCombine.CheckedChanged
        If _LoadFlag Then Exit Sub

        '選択セルの結合
        Me.Panel1.SelectedCellCombine()
    End Sub

    Private Sub chkTeisei_ChekcedChanged(sender As System.Object, e As System.EventArgs) Handles _
        chkTeisei.CheckedChanged
        ' There is no `_LoadFlag` check here, so the display boxes follow this box even when it is
        ' set from code. Unchecking it only disables them and leaves their values as they are.
        Me.chkDisplay1.Enabled = Me.chkTeisei.Checked
        Me.chkDisplay2.Enabled = Me.chkTeisei.Checked
    End Sub

    Private Sub chkDisplay_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        chkDisplay1.CheckedChanged, chkDisplay2.CheckedChanged
        If _LoadFlag Then Exit Sub

        ' The sender decides which display flag goes to the selected entity.
        If sender Is chkDisplay1 Then
            Panel1.SetSelectedEntityDisplayNyugaku(chkDisplay1.Checked)
        Else
            Panel1.SetSelectedEntityDisplayHenNyugaku(chkDisplay2.Checked)
        End If
    End Sub

    Private Sub Preview_SelectedEntityChanged(s As SelectionList) Handles Panel1.SelectedEntityChanged
        ' The cell panel is hidden on every entity selection change. It comes back only when a
        ' cell is selected.
        pnlCellBase.Visible = False

        If s Is Nothing Then
            pnlLineBase.Visible = False
            pnlKeisenBase.Visible = False
            Exit Sub
        End If

        Dim entityType As Entity.Enum図形種別
        entityType = s.GetEntityType

        Select Case entityType
            Case Entity.Enum図形種別.複数種類
                pnlLineBase.Visible = False
                pnlKeisenBase.Visible = False

            Case Entity.Enum図形種別.線
                ' The flags are filled under `_LoadFlag` so the display handlers do not write them
                ' back. Only the first selected line is read.
                _LoadFlag = True

                If s(0).Entity.DisplayNyugaku OrElse s(0).Entity.DisplayHenNyugaku Then
                    Me.chkTeisei.Checked = True
                    Me.chkDisplay1.Enabled = True
                    Me.chkDisplay2.Enabled = True
                Else
                    Me.chkTeisei.Checked = False
                    Me.chkDisplay1.Enabled = False
                    Me.chkDisplay2.Enabled = False
                End If

                Me.chkDisplay1.Checked = s(0).Entity.DisplayNyugaku
                Me.chkDisplay2.Checked = s(0).Entity.DisplayHenNyugaku

                'プロパティ変更用パネル
                boxLineStyle.Selections = s

                _LoadFlag = False

                pnlLineBase.Visible = True
                pnlKeisenBase.Visible = False

            ' Rectangles show the ruled-line panel bound to the selection. Tables and labels show
            ' neither the line panel nor the ruled-line panel.
            Case Entity.Enum図形種別.四角
                pnlLineBase.Visible = False

                boxKeisen.Selections = s
                pnlKeisenBase.Visible = True

            Case Entity.Enum図形種別.表
                pnlLineBase.Visible = False
                pnlKeisenBase.Visible = False

            Case Entity.Enum図形種別.ラベル
                pnlLineBase.Visible = False
                pnlKeisenBase.Visible = False
        End Select

    End Sub

    Private Sub Preview_SelectedCellChanged(c As EntityCell) Handles Panel1.SelectedCellChanged
        If c Is Nothing = False Then
            'セル選択時

            'プロパティ変更用パネル
            pnlCellBase.Visible = True

            ' Every property control is filled under `_LoadFlag`, so none of their change handlers
            ' writes back to the cell.
            _LoadFlag = True

            Me.txtCellText.Text = c.Text
            Me.ComboBox5.Text = c.FontName
            Me.numFontSize.Value = c.FontSize
            Me.numBairitu.Value = c.FontScale
            Me.chkVertical.Checked = c.Vertical
            Me.chkFontStyle1.Checked = c.Bold
            Me.chkFontStyle2.Checked = c.Italic
            Me.chkFontStyle3.Checked = c.UnderLine

            'リンクアイテムにより入学年度を表示するかしないかの制御をする
            If String.IsNullOrEmpty(c.LinkId) = False Then
                txtCellText.Enabled = False
                btnUnlink.Visible = True

                Dim linkItem As PRJ_DBAccess.S_LINKITEM = YorokuGlobal.S_LINKITEM.FindData(c.LinkId)

                If linkItem.NyugakuHennyugaku = True Then
                    chkNyugaku.Visible = True
                    chkHennyugaku.Visible = True
                    Me.chkNyugaku.Checked = c.NyugakuDisplay
                    Me.chkHennyugaku.Checked = c.HennyugakuDisplay
                Else
                    chkNyugaku.Visible = False
                    chkHennyugaku.Visible = False
                End If
            Else
                txtCellText.Enabled = True
                btnUnlink.Visible = False
                chkNyugaku.Visible = False
                chkHennyugaku.Visible = False
            End If

            Select Case c.VAlignment
                Case EntityCell.Enum垂直文字位置.上
                    Me.rdbVAlignment1.Checked = True
                Case EntityCell.Enum垂直文字位置.中央
                    Me.rdbVAlignment2.Checked = True
                Case EntityCell.Enum垂直文字位置.下
                    Me.rdbVAlignment3.Checked = True
                Case EntityCell.Enum垂直文字位置.均等割付
                    Me.rdbVAlignment4.Checked = True
            End Select

            Select Case c.HAlignment
                Case EntityCell.Enum水平文字位置.左
                    Me.rdbHAlignment1.Checked = True
                Case EntityCell.Enum水平文字位置.中央
                    Me.rdbHAlignment2.Checked = True
                Case EntityCell.Enum水平文字位置.右
                    Me.rdbHAlignment3.Checked = True
                Case EntityCell.Enum水平文字位置.均等割付
                    Me.rdbHAlignment4.Checked = True
            End Select

            ' The indents are passed as strings and converted back into the spinners' decimal
            ' Value.
            Me.numHIndent.Value = CStr(c.HIndent)
            Me.numVIndent.Value = CStr(c.VIndent)

            ' Visibility is first set by alignment, then the axis the text does not use is hidden.
            ' For example, vertical alignment `均等割付`, horizontal `左` and Vertical True show only
            ' the vertical indent.
            If c.VAlignment = EntityCell.Enum垂直文字位置.均等割付 Then
                Label3.Visible = True
                numVIndent.Visible = True
            Else
                Label3.Visible = False
                numVIndent.Visible = False
            End If
            If c.HAlignment = EntityCell.Enum水平文字位置.均等割付 Then
                Label9.Visible = True
                numHIndent.Visible = True
            Else
                Label9.Visible = False
                numHIndent.Visible = False
            End If
            If c.Vertical Then
                Label9.Visible = False
                numHIndent.Visible = False
            Else
                Label3.Visible = False
                numVIndent.Visible = False
            End If

            ' Cells of labels cannot be combined, so the combine panel is shown only for other
            ' entity types.
            If c.MyEntity.Type = Entity.Enum図形種別.ラベル Then
                pnlCombine.Visible = False
            Else
                pnlCombine.Visible = True
            End If


            _LoadFlag = False

            txtCellText.Focus()
        Else
            pnlCellBase.Visible = False
        End If
    End Sub

    Private Sub Panel1_NextLinkItem() Handles Panel1.NextLinkItem
        ' The next link is selected unless the last one already is. With an empty list the index
        ' is -1 and the count minus one is also -1, so nothing changes. With items but no
        ' selection, the index goes from -1 to 0.
        If lstLink.SelectedIndex <> lstLink.Items.Count - 1 Then
            lstLink.SelectedIndex = lstLink.SelectedIndex + 1
        End If
    End Sub

    Private Sub Preview_SelectedAreaChanged(s As SelectionList) Handles Panel1.SelectedAreaChanged
        ' The combine box is set under `_LoadFlag`, so reflecting the area's combined state does
        ' not run the combine operation.
        _LoadFlag = True

        '結合
        chkCombine.Checked = s.HaveCombinedCell
        '罫線
        boxKeisen.Selections = s
        pnlKeisenBase.Visible = True

        _LoadFlag = False

    End Sub

End Class
