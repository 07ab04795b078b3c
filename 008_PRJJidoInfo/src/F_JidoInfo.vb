' Shows the pupils of one chosen year, grade and class in an editable spread grid, and saves grid
' edits in a single database transaction before any action that reloads, prints, exports or leaves
' the list. The current year, grade and class live in the form's fields. The combo boxes, the
' search dialog and every reload through clsUtil.GetJidoInfo read those fields, and each reload
' ends in sprList.SetData. The area, contact and destination lists are loaded once when the form
' is shown, then passed with the pupil list to F_JidoKihon for adding or detailed editing. Users
' whose UserKubun is 2 get a single fixed year and no search controls.
Imports ComControl.ComYorokuMessageC
Imports ComLib
Imports ComLib.PRJ
Imports ComShare
Imports ComShare.clsUtil
Imports PRJ_DBAccess

Partial Public Class F_JidoInfo

#Region "メンバー変数"

    ''' <summary>
    ''' Pupil list for the current selection. It is refilled by GetJidoInfo and replaced outright by
    ''' a search result. After F_JidoKihon closes, the count and grid are redrawn from it without a
    ''' reload.
    ''' </summary>
    Private _L_D_JIDO As New LIST_D_JIDO
    Private _L_D_CHIKU As New LIST_D_CHIKU
    Private _L_D_RENRAKU As New LIST_D_RENRAKU
    Private _L_D_SINGAKU As New LIST_D_SINGAKU
    ''' <summary>
    ''' The current selection. These fields stay 0 or empty until SetComboBox runs. _Gakunen becomes
    ''' -1 and _Kumi becomes empty when their combo has no selected item.
    ''' </summary>
    Private _Nendo As Integer = 0
    Private _Gakunen As Integer = 0
    Private _Kumi As String = String.Empty

    ''' <summary>
    ''' Id given to a pupil record that has not been stored yet, so F_JidoKihon receives it as a new
    ''' record.
    ''' </summary>
    Private Const _NEWID As Integer = -1

#End Region

#Region "初期処理"

    ''' <summary>
    ''' Year, teacher name and user kind are copied from the globals before MyBase.OnLoad runs, so
    ''' they are already set during the base load handling.
    ''' </summary>
    Protected Overloads Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Me.年度 = GL.clsGlobal.G_M_SYSTEM.Nendo             '年度
        Me.先生名 = GL.clsGlobal.G_LOGINUSER.UserName       '先生名
        Me.ユーザ区分 = GL.clsGlobal.G_LOGINUSER.DBUserKubun

        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' Order matters here: the combos fill the selection fields, saved search conditions may
    ''' override them, pupils are loaded, then the master lists, and the columns are defined before
    ''' SetData.
    ''' </summary>
    Protected Overloads Overrides Sub OnShown(e As EventArgs)
        Call MyBase.OnShown(e)

        SetComboBox()

        ' For UserKubun 2 the search controls and year combo are hidden, and the grade and class
        ' combos shift left: grade takes the year combo's left edge and class sits 10 px to its
        ' right.
        If GL.clsGlobal.G_LOGINUSER.UserKubun = 2 Then
            btnJidoSearch.Visible = False
            btnJidoSearchOff.Visible = False
            lblKekka.Visible = False
            cmbNendo.Visible = False
            cmbGakunen.Left = cmbNendo.Left
            cmbClass.Left = cmbNendo.Left + cmbGakunen.Width + 10
            picBar.Visible = False

            Dim w As Integer = lblNinzu.Left
            Dim h As Integer = lblNinzu.Top
            lblNinzu.Left = cmbClass.Left + cmbClass.Width + 10
            ' Centres the count label on the class combo, plus 6 px. For example, Top 10, Height
            ' 20 and label height 12 give 30/2 - 6 + 6 = 15. lblMei then moves by the same offsets
            ' so it keeps its place relative to lblNinzu.
            lblNinzu.Top = CInt((cmbClass.Top + cmbClass.Height) / 2 - lblNinzu.Height / 2 + 6)
            lblMei.Left += lblNinzu.Left - w
            lblMei.Top += lblNinzu.Top - h
            lblNinzu.Visible = False
            lblMei.Visible = False
        Else
            btnJidoSearch.Visible = True
            btnJidoSearchOff.Visible = True
            lblKekka.Visible = True

            ' While a detailed search is active, the year, grade and class stored in S08–S10 are
            ' reselected and copied into the fields, so the load below uses them.
            If GL.clsGlobal.G_SHOSAIKENSAKU = True Then
                cmbNendo.SelectedValue = CInt(GL.clsGlobal.G_KENSAKUJOKEN.S08)
                cmbGakunen.SelectedValue = CInt(GL.clsGlobal.G_KENSAKUJOKEN.S09)
                cmbClass.SelectedValue = GL.clsGlobal.G_KENSAKUJOKEN.S10

                _Nendo = CInt(cmbNendo.SelectedValue)
                _Gakunen = CInt(cmbGakunen.SelectedValue)
                _Kumi = CStr(cmbClass.SelectedValue)
            End If
        End If

        clsUtil.GetJidoInfo(_Nendo, _Gakunen, _Kumi, _L_D_JIDO, Nothing)

        ' One connection serves all three master lists. The Finally block disconnects even when a
        ' load throws, and the exception still reaches the caller.
        Dim db As New ComLib.DB.clsDB
        db.Connect()
        Try
            'データロード
            _L_D_CHIKU.LoadData(db)             '地区
            _L_D_RENRAKU.LoadData(db)           '連絡先
            _L_D_SINGAKU.LoadData(db)           '進学先
        Catch ex As Exception
            Throw
        Finally
            db.DisConnect(True)
        End Try

        ' The count is right-aligned to two characters: 5 becomes " 5", and 123 stays "123".
        lblNinzu.Text = _L_D_JIDO.Count.ToString.PadLeft(2)

        SetSpread()
        sprList.SetData(_Nendo, _L_D_JIDO)
    End Sub

#End Region

#Region "イベント処理"


    '新規追加ボタンクリック処理
    Private Sub btnAddNew_Click(sender As Object, e As EventArgs) Handles btnAddNew.Click
        ' Pending grid edits are saved first. If the input check fails, the add is abandoned, so
        ' the dialog never works on unsaved grid values.
        If sprList.IsModified Then
            If Not SaveProc() Then
                Exit Sub
            End If
        End If

        Dim cc As Integer
        Dim cr As Integer

        '新規作成クラスを作成
        Dim newjido As New D_JIDO
        newjido.Id = _NEWID
        newjido.Nendo = _Nendo
        newjido.Gakunen = _Gakunen
        ' Tab characters are stripped from the class value. The entry year is year − grade + 1;
        ' for example, year 2020 and grade 3 give 2018.
        newjido.Kumi = _Kumi.Replace(vbTab, "")
        newjido.NyugakuNen = _Nendo - _Gakunen + 1

        Using frm As New F_JidoKihon
            '編集用のクラスをセット
            frm.L_D_JIDO = _L_D_JIDO
            frm.P_D_JIDO = newjido
            frm.L_D_CHIKU = _L_D_CHIKU
            frm.L_D_RENRAKU = _L_D_RENRAKU
            frm.L_D_SINGAKU = _L_D_SINGAKU
            ' On Cancel the list is left as it was, and nothing is redrawn.
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End Using

        '児童数再表示
        If Not (GL.clsGlobal.G_LOGINUSER.UserKubun = 2) Then
            ' The class combo is rebuilt for the current year and grade, then reselected to _Kumi,
            ' so its items match the list after the dialog.
            ComControl.ComUtility.SetKumiCombo(cmbClass, _Nendo, _Gakunen, True, True)
            cmbClass.SelectedValue = _Kumi
        End If
        lblNinzu.Text = _L_D_JIDO.Count.ToString.PadLeft(2)

        'スプレッドにデータを表示
        cr = sprList_Sheet1.ActiveRowIndex
        cc = sprList_Sheet1.ActiveColumnIndex
        sprList.SetData(_Nendo, _L_D_JIDO)
        ' Keeps the cursor inside the grid after the row count shrinks. For example, active row 9
        ' with only 9 rows left (last index 8) moves to row 8.
        If cr > sprList_Sheet1.RowCount - 1 Then
            cr = sprList_Sheet1.RowCount - 1
        End If
        sprList_Sheet1.SetActiveCell(cr, cc)
        sprList.Focus()

    End Sub

    ''' <summary>
    ''' Returns SaveProc's result. Only a successful save clears the detailed search, so the next
    ''' showing loads the plain selection.
    ''' </summary>
    Protected Overrides Function OnSave() As Boolean

        OnSave = SaveProc()
        If OnSave = False Then
            Exit Function
        End If

        '詳細検索をクリアする
        F_JidoSearch.Clear()
        GL.clsGlobal.G_SHOSAIKENSAKU = False

    End Function

    ''' <summary>
    ''' After the dialog's OK, the class and grade combos are refilled for the returned year and
    ''' grade, and the three selections are set. The fields are read back from the combos, and the
    ''' list is replaced by the dialog's result instead of being reloaded.
    ''' </summary>
    Private Sub btnJidoSearch_Click(sender As Object, e As EventArgs) Handles btnJidoSearch.Click
        If sprList.IsModified Then
            If Not SaveProc() Then
                Exit Sub
            End If
        End If

        Using frm As New F_JidoSearch

            frm.P_NENDO = _Nendo
            frm.P_GAKUNEN = _Gakunen
            frm.P_KUMI = _Kumi

            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ComControl.ComUtility.SetKumiCombo(cmbClass, frm.P_NENDO, frm.P_GAKUNEN, True, True)
            ComControl.ComUtility.SetGakunenCombo(cmbGakunen, frm.P_NENDO, True, True)

            ' If these assignments change a selection, the SelectedIndexChanged handlers below run
            ' (save and reload). The frm.L_D_JIDO assignment that follows is what finally gets
            ' displayed.
            cmbNendo.SelectedValue = frm.P_NENDO
            cmbGakunen.SelectedValue = frm.P_GAKUNEN
            cmbClass.SelectedValue = frm.P_KUMI

            _Nendo = CInt(cmbNendo.SelectedValue)
            _Gakunen = CInt(cmbGakunen.SelectedValue)
            _Kumi = CStr(cmbClass.SelectedValue)

            _L_D_JIDO = frm.L_D_JIDO

            lblNinzu.Text = _L_D_JIDO.Count.ToString.PadLeft(2)

            sprList.SetData(_Nendo, _L_D_JIDO)
        End Using

    End Sub

    ''' <summary>
    ''' Drops the search conditions and reloads the plain year, grade and class selection.
    ''' </summary>
    Private Sub btnJidoSearchOff_Click(sender As Object, e As EventArgs) Handles btnJidoSearchOff.Click
        If sprList.IsModified Then
            If Not SaveProc() Then
                Exit Sub
            End If

        End If

        '詳細検索をクリアする
        F_JidoSearch.Clear()
        GL.clsGlobal.G_SHOSAIKENSAKU = False

        clsUtil.GetJidoInfo(_Nendo, _Gakunen, _Kumi, _L_D_JIDO, Nothing)

        lblNinzu.Text = _L_D_JIDO.Count.ToString.PadLeft(2)

        sprList.SetData(_Nendo, _L_D_JIDO)
    End Sub

    ''' <summary>
    ''' Returning True lets the form close. Unchanged data closes at once. For changed data: Cancel
    ''' keeps the form open, No discards the edits, and any other answer saves, closing only if the
    ''' save succeeds.
    ''' </summary>
    Protected Overrides Function OnCancel() As Boolean
        If Not sprList.IsModified Then
            '詳細検索をクリアする
            F_JidoSearch.Clear()
            GL.clsGlobal.G_SHOSAIKENSAKU = False
            Return True
        End If

        Dim ret As DialogResult = ShowMessage(Me, "児童情報", "編集内容を保存しますか？" & vbCrLf & "保存しない場合、編集内容が失われます。")
        If ret = Windows.Forms.DialogResult.Cancel Then
            Return False
        ElseIf ret = Windows.Forms.DialogResult.No Then
            '詳細検索をクリアする
            F_JidoSearch.Clear()
            GL.clsGlobal.G_SHOSAIKENSAKU = False
            Return True
        End If

        If Not SaveProc() Then
            Return False
        End If

        '詳細検索をクリアする
        F_JidoSearch.Clear()
        GL.clsGlobal.G_SHOSAIKENSAKU = False
        Return True

    End Function

    ''' <summary>
    ''' Prints from sprPrint, which is initialised from the on-screen grid's layout and data. An
    ''' empty list shows a message and returns focus to the print button instead of opening the
    ''' dialog.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If sprList.IsModified Then
            If Not SaveProc() Then
                Exit Sub
            End If
        End If

        If _L_D_JIDO.Count = 0 Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}がいません。", "対象の児童")
            btnPrint.Focus()
            Exit Sub
        End If

        Using frm As New ComSpread.ComSpreadPrintDialog
            frm.Title = "児童情報一覧"
            frm.FormName = "児童情報一覧"
            frm.PAPER_FIX = True

            sprPrint.Initialize(sprList, 2, True)

            frm.FpSpread = sprPrint
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim r As Integer
        Dim c As Integer

        If sprList.IsModified Then
            If Not SaveProc() Then
                Exit Sub
            End If
        End If

        If _L_D_JIDO.Count = 0 Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}がいません。", "対象の児童")
            btnPrint.Focus()
            Exit Sub
        End If

        'クラスデータ作成
        m_PrintKbn = Enum印刷区分.Excel出力  '印刷区分
        m_PrintSyurui = Enum印刷種類.児童一覧
        CreateJidoList()                  '児童一覧表示用DT作成
        SetJidoList(_L_D_JIDO)         '児童一覧表示用DTのセット

        Dim strFileName As String = String.Empty
        Dim strSheetName As String = String.Empty
        Dim ExcelCol As Integer = 0
        Dim ExcelRow As Integer = 0
        Dim ExcelEndCol As Integer = 17
        Dim ExcelEndRow As Integer = 0

        strSheetName = "児童情報一覧.xls"
        strFileName = "児童情報一覧"

        ExcelRow = 3
        ExcelCol = 1
        ExcelEndCol = 17

        '保存ダイアログ
        Dim savePath As String = ExcelMakeDialog(Me, strSheetName, strFileName, "ExcelL出力", True)

        ' An empty path means the save dialog produced no file, so nothing is written.
        If String.IsNullOrEmpty(savePath) = False Then
            Dim xls As New ComControl.ComExcel

            With xls
                ' ExcelMakeDialog が保存先に写した雛形を開く
                .OpenBook(savePath, savePath)

                '見出し出力
                Dim sz As Size = sprList.CopyToExcel(xls, 4, 1)

                ' Bottom borders are thin on every fifth row counted from row 4 and on the last
                ' row, and hair-thin otherwise. For example, row 8 gives (8−4+1) Mod 5 = 0, so
                ' thin; rows 4 to 7 are hair.
                For r = 4 To sz.Height
                    If ((r - 4 + 1) Mod 5 = 0) OrElse r = sz.Height Then
                        .Cell(ExlR1C1ToA1(r, 1, r, sz.Width)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        .Cell(ExlR1C1ToA1(r, 1, r, sz.Width)).Attr.LineBottom(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                Next
                ' Column 1 gets a thin left edge from row 3. Right edges are thin after column 4
                ' and after the last column, and hair elsewhere, drawn from row 2 down to ExcelRow
                ' plus the row count (30 rows end at row 33).
                For c = 1 To sz.Width
                    If (c = 1) Then
                        .Cell(ExlR1C1ToA1(ExcelRow, c, ExcelRow + m_dtJidoList.Rows.Count, c)).Attr.LineLeft(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                    If (c = 4 OrElse c = sz.Width) Then
                        .Cell(ExlR1C1ToA1(2, c, ExcelRow + m_dtJidoList.Rows.Count, c)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Thin, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    Else
                        .Cell(ExlR1C1ToA1(2, c, ExcelRow + m_dtJidoList.Rows.Count, c)).Attr.LineRight(AdvanceSoftware.ExcelCreator.BorderStyle.Hair, AdvanceSoftware.ExcelCreator.xlColor.Black)
                    End If
                Next
                '印刷日印字
                .Cell(ExlR1C1ToA1(1, 11)).Value = "出力日：" & Now.ToString("yyyy/MM/dd")
                .Cell(ExlR1C1ToA1(1, 11)).Attr.HorizontalAlignment = CType(23, AdvanceSoftware.ExcelCreator.HorizontalAlignment)
                ' The completion message is shown only after CloseBook returns without throwing.
                .CloseBook(True)

                ComControl.ComYorokuMessageA.ShowMessage(Me, "Excel出力", "{0}しました。", "Excel出力が完了")

            End With
        End If
    End Sub

    ''' <summary>
    ''' The two checkboxes exclude each other. Checking one unchecks the other and moves the cursor
    ''' one step in that direction. Unchecking only returns focus to the grid.
    ''' </summary>
    Private Sub chkRight_CheckedChanged(sender As Object, e As EventArgs) Handles chkRight.CheckedChanged, chkUnder.CheckedChanged
        If sender Is chkRight Then
            If chkRight.Checked Then
                chkUnder.Checked = False
                sprList.MoveToNextColumn()
            End If
        Else
            If chkUnder.Checked Then
                chkRight.Checked = False
                sprList.MoveToNextRow()
            End If
        End If

        sprList.Focus()

    End Sub

    Private Sub sprList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellClick
        ' Clicks on frozen header rows are ignored. Only column index 12 opens the detail dialog.
        If Not (e.Row >= sprList_Sheet1.FrozenRowCount) Then Exit Sub

        Select Case e.Column
            Case 12
                'ボタンクリック

                If sprList.IsModified Then
                    If Not SaveProc() Then
                        Exit Sub
                    End If
                End If

                Dim cc As Integer
                Dim cr As Integer

                '更新用にLISTをセット
                Using frm As New F_JidoKihon
                    '更新、削除用クラスをセット
                    frm.L_D_JIDO = _L_D_JIDO
                    ' The row's Tag is cast to D_JIDO and used as the record to update or delete.
                    ' The dialog's result is not checked, so the count and grid are always
                    ' redrawn.
                    frm.P_D_JIDO = DirectCast(sprList_Sheet1.Rows(e.Row).Tag, D_JIDO)
                    frm.L_D_CHIKU = _L_D_CHIKU
                    frm.L_D_RENRAKU = _L_D_RENRAKU
                    frm.L_D_SINGAKU = _L_D_SINGAKU
                    frm.ShowDialog(Me)
                End Using

                '児童数再表示
                lblNinzu.Text = _L_D_JIDO.Count.ToString.PadLeft(2)

                'スプレッドにデータを再表示
                cr = sprList_Sheet1.ActiveRowIndex
                cc = sprList_Sheet1.ActiveColumnIndex
                sprList.SetData(_Nendo, _L_D_JIDO)
                If cr > sprList_Sheet1.RowCount - 1 Then
                    cr = sprList_Sheet1.RowCount - 1
                End If
                sprList_Sheet1.SetActiveCell(cr, cc)
                sprList.Focus()

        End Select

    End Sub


    Private Sub cmbNendo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNendo.SelectedIndexChanged
        ' SaveProc runs even when the grid is unchanged. If it fails, the combo is set back to the
        ' stored year. A year change then rebuilds grade, then class, then reloads.
        If Not SaveProc() Then
            cmbNendo.SelectedValue = _Nendo
            Exit Sub
        End If

        _Nendo = CInt(cmbNendo.SelectedItem.Value)
        SetGakunenCombo()
        SetKumiCombo()
        NendoGakunenKumiChanged()
    End Sub

    Private Sub cmbGakunen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGakunen.SelectedIndexChanged
        ' A failed save restores the stored grade. Otherwise class is rebuilt for the new grade
        ' before the reload.
        If Not SaveProc() Then
            cmbGakunen.SelectedValue = _Gakunen
            Exit Sub
        End If

        _Gakunen = CInt(cmbGakunen.SelectedItem.Value)
        SetKumiCombo()
        NendoGakunenKumiChanged()

    End Sub

    Private Sub cmbKumi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClass.SelectedIndexChanged
        ' A failed save restores the stored class. Otherwise only the pupil list is reloaded.
        If Not SaveProc() Then
            cmbClass.SelectedValue = _Kumi
            Exit Sub
        End If

        _Kumi = CStr(cmbClass.SelectedItem.Value)

        NendoGakunenKumiChanged()

    End Sub

#End Region

#Region "画面制御"

    ''' <summary>
    ''' コンボボックスのセット
    ''' </summary>
    Private Sub SetComboBox()
        ' UserKubun 2 gets a year combo holding only the system year, and the grade and class
        ' combos select their first item. Other users get the full year list, and _Nendo is read
        ' back from it.
        If GL.clsGlobal.G_LOGINUSER.UserKubun = 2 Then
            cmbNendo.Items.Add(New ComControl.ComYorokuIntegerItem(GL.clsGlobal.G_M_SYSTEM.Nendo, "", "年度"))
            cmbNendo.SelectedIndex = 0
            cmbGakunen.SelectedIndex = 0
            cmbClass.SelectedIndex = 0
            _Nendo = GL.clsGlobal.G_M_SYSTEM.Nendo
        Else
            ComControl.ComUtility.SetNendoCombo(cmbNendo, True)
            _Nendo = CInt(cmbNendo.SelectedValue)
        End If

        ' Grade depends on year and class on both, so the two are rebuilt in this order.
        SetGakunenCombo()
        SetKumiCombo()

    End Sub

    ''' <summary>
    ''' 学年コンボボックスのセット
    ''' </summary>
    Protected Overridable Sub SetGakunenCombo()
        ComControl.ComUtility.SetGakunenCombo(cmbGakunen, _Nendo, True, True)
        ' No grade item selected is stored as -1 and passed on to the class combo and GetJidoInfo.
        If cmbGakunen.SelectedIndex = -1 Then
            _Gakunen = -1
        Else
            _Gakunen = CInt(cmbGakunen.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' 組コンボボックスのセット
    ''' </summary>
    Protected Overridable Sub SetKumiCombo()
        ComControl.ComUtility.SetKumiCombo(cmbClass, _Nendo, _Gakunen, True, True)
        If cmbClass.SelectedIndex = -1 Then
            _Kumi = String.Empty
        Else
            _Kumi = CStr(cmbClass.SelectedValue)
        End If
    End Sub

    Private Sub NendoGakunenKumiChanged()
        ' The shared reload path for every selection change: fetch, show the count, redraw the
        ' grid.
        clsUtil.GetJidoInfo(_Nendo, _Gakunen, _Kumi, _L_D_JIDO, Nothing)
        lblNinzu.Text = _L_D_JIDO.Count.ToString.PadLeft(2)
        sprList.SetData(_Nendo, _L_D_JIDO)
    End Sub

    ''' <summary>
    ''' スプレッドの設定
    ''' </summary>
    Private Sub SetSpread()
        Dim sex As String() = {"男", "女"}

        ' Each column is bound by field name, with input ranges: year from system year − 5 to
        ' system year, grade 1–6, number 1–99, birth year 1900–2099, month 1–12, day 1–31. Whether
        ' the whole date is valid is checked in CheckInput.
        sprList.DefineColumn(New ComSpread.ComColumnType("年度", "Nendo", 50, GL.clsGlobal.G_M_SYSTEM.Nendo - 5, GL.clsGlobal.G_M_SYSTEM.Nendo), False)   '年度
        sprList.DefineColumn(New ComSpread.ComColumnType("年", "Gakunen", 36, 1, 6, FarPoint.Win.Spread.CellHorizontalAlignment.Center), False)  '学年
        ' UserKubun 2 types the class as free text of up to 20 characters. Others pick from the
        ' list "1" to "9".
        If GL.clsGlobal.G_LOGINUSER.UserKubun = 2 Then
            sprList.DefineColumn(New ComSpread.ComColumnType("組", "Kumi", 80, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.NoControl, False, 20), False)  '組
        Else
            Dim lst As New List(Of String)
            For i As Integer = 1 To 9
                lst.Add(i.ToString)
            Next
            sprList.DefineColumn(New ComSpread.ComColumnType("組", "Kumi", 80, lst.ToArray(), lst.ToArray(), True, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.NoControl, True), False)  '組
        End If

        sprList.DefineColumn(New ComSpread.ComColumnType("番", "Syuseki", 36, 1, 99, FarPoint.Win.Spread.CellHorizontalAlignment.Center), False)    '出席番号
        sprList.DefineColumn(New ComSpread.ComColumnType("児童氏名", "Name", 138, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 40), False) '名前
        sprList.DefineColumn(New ComSpread.ComColumnType("ふりがな", "FName", 138, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 48), False) 'カナ名
        sprList.DefineColumn(New ComSpread.ComColumnType("性別", "Sex", 50, sex, sex, False, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable), False)    '性別
        sprList.DefineColumn(New ComSpread.ComColumnType("年", "SeiNen", 50, 1900, 2099, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False) '生年月日（年）
        sprList.DefineColumn(New ComSpread.ComColumnType("月", "SeiTuki", 36, 1, 12, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False) '生年月日（月）
        sprList.DefineColumn(New ComSpread.ComColumnType("日", "SeiHi", 36, 1, 31, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False) '生年月日（日）
        sprList.DefineColumn(New ComSpread.ComColumnType("住所", "Address1", 312, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, True), False) '住所１
        sprList.DefineColumn(New ComSpread.ComColumnType("詳細編集", "", "btn_gn_edit_nml", 60), False)

        ' Links the name column to the reading column FName.
        sprList.ColumnType("Name").Hurigana = "FName"

        ' The first four columns stay frozen while scrolling. This is set before Initialize.
        sprList.ActiveSheet.FrozenColumnCount = 4
        sprList.Initialize()

        ' Print widths are set after Initialize. Address1 gets a print width of 0.
        sprList.ColumnType("Name").PrintWidth = 140
        sprList.ColumnType("FName").PrintWidth = 140
        sprList.ColumnType("Address1").PrintWidth = 0

        ' Builds a two-row header: "生年月日" spans the three birth-date columns, with 年, 月 and 日
        ' beneath.
        sprList.SetHeader(0, "SeiNen", "生年月日", 1, 3)
        sprList.SetHeader(1, "SeiNen", "年", 1, 1)
        sprList.SetHeader(1, "SeiTuki", "月", 1, 1)
        sprList.SetHeader(1, "SeiHi", "日", 1, 1)

    End Sub

    '画面のデータを保存する
    Private Function SaveProc() As Boolean
        ' Nothing is written unless every row passes the check. The grid values are then copied
        ' into _L_D_JIDO and stored with one Update in a transaction. Any error rolls back and is
        ' rethrown, so True means checked and committed.
        If Not CheckInput() Then
            Return False
        End If

        sprList.SaveData(_L_D_JIDO, "")

        Dim db As New ComLib.DB.clsDB
        db.Connect()
        Try
            db.BeginTransaction()
            _L_D_JIDO.Update(db, True)
            db.Commit()
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

        Return True

    End Function

#End Region

#Region "入力チェック"

    Private Function CheckInput() As Boolean
        Dim r As Integer
        Dim c As Integer

        'スプレッドの入力チェック
        For r = sprList_Sheet1.FrozenRowCount To sprList_Sheet1.RowCount - 1
            If sprList.CheckNotInput(Me, r, "Name", "児童情報", "児童氏名") = False Then
                Return False
            End If
        Next

        With sprList
            For r = sprList_Sheet1.FrozenRowCount To sprList_Sheet1.RowCount - 1
                ' The date is checked only when all three parts are filled, so a partly entered
                ' date passes. An invalid date moves the cursor to that row's day cell.
                If .HaveValue(r, "SeiNen") AndAlso .HaveValue(r, "SeiTuki") AndAlso .HaveValue(r, "SeiHi") Then
                    If Not IsDateCheck(.GetStringValue(r, "SeiNen"), .GetStringValue(r, "SeiTuki"), .GetStringValue(r, "SeiHi")) Then
                        ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}が間違っています。", "生年月日")
                        .SetActiveCell(r, "SeiHi")
                        sprList.Focus()
                        Return False
                    End If
                End If
            Next
        End With

        Return True

    End Function

#End Region

End Class
