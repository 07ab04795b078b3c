' Lets the user edit the class rows (組 and homeroom teacher) of every grade for the current school
' year, one grade tab at a time, on a single spread. When shown, it loads one list per grade from
' the database, builds the spread columns and binds the requested grade. Switching tabs validates
' the spread, copies it back into that grade's list, records a per-grade modified flag and binds
' the next grade. Those flags, together with the spread's own modified state, decide whether
' Cancel asks to save. Saving copies the visible grade back and writes every grade's list in one
' transaction.
Imports ComControl
Imports ComSpread
Imports PRJ_DBAccess
Imports ComShare.GL
Imports PRJ_Wizard
Imports FarPoint.Win.Spread.CellType

Public Class F_Class
    Inherits ComYorokuSubForm

    ''' <summary>
    ''' School year taken from G_M_SYSTEM when the form is shown; every load and update uses it.
    ''' </summary>
    Private _Nendo As Integer = 0
    ''' <summary>
    ''' Grade number starting at 1, so the matching list is _L_D_KUMI(_Gakunen - 1): grade 3 uses
    ''' element 2.
    ''' </summary>
    Private _Gakunen As Integer = 1
    ''' <summary>
    ''' One list per grade 1..G_MaxGakunen in grade order, filled by GetData; it is Nothing until
    ''' OnShown runs.
    ''' </summary>
    Private _L_D_KUMI As List(Of LIST_D_KUMI) = Nothing
    ''' <summary>
    ''' Seven slots (indices 0–6); a grade's slot is set when its tab is left with spread edits, and
    ''' btnCancel reads indices 0 to 5.
    ''' </summary>
    Private _Modified() As Boolean = New Boolean(6) {False, False, False, False, False, False, False}

    ''' <summary>開いたときに表示する学年（ウイザードの学年ボタンから指定）</summary>
    Public Property Gakunen As Integer
        Get
            Return _Gakunen
        End Get
        Set(value As Integer)
            _Gakunen = value
        End Set
    End Property

    ''' <summary>呼び出し元のステップ番号（ウイザードの F_Step3 から 3 または 12、メニューからは 0）</summary>
    Public Property StepNo As Integer = 0

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        Me.cmbCheck.Items.Add(New CheckBoxItem("ckbox_s_on"))
        Me.cmbCheck.Items.Add(New CheckBoxItem("ckbox_s_off"))
        ' Index 1 is the unchecked state, because cmbCheck_SelectedIndexChanged maps index 1 to
        ' SetCheck(False).
        Me.cmbCheck.SelectedIndex = 1

        _Nendo = G_M_SYSTEM.Nendo

        'タブボタン初期化
        For i As Integer = G_MaxGakunen + 1 To 6
            ' Hides tabs numbered above G_MaxGakunen: with G_MaxGakunen = 3, btnTab4 to btnTab6
            ' are hidden.
            Dim tbLast As ComYorokuButton = Me.Controls.Find("btnTab" & i.ToString(), True)(0)
            tbLast.Visible = False      '学年数の最大以降をInvisible
        Next

        '指定された学年のタブを選択状態にする
        SetTab(CType(Me.Controls.Find("btnTab" & _Gakunen.ToString(), True)(0), ComYorokuButton))

        '初期データ取得
        GetData()

        'スプレッドの設定
        SetSpread()

        ' This order is required: GetData fills the lists and SetSpread defines the columns before
        ' SetData binds. GetUserKbn comes last because it reads the bound cells.
        sprList.SetData(CType(_L_D_KUMI(_Gakunen - 1), LIST_BASE))
        GetUserKbn()
        ' Row 1 is the first row GetUserKbn reads, and column 2 sits before the teacher column (3)
        ' and user-class column (4), so focus lands on 組.
        If _L_D_KUMI(_Gakunen - 1).Count > 0 Then
            sprList_Sheet1.SetActiveCell(1, 2)
            sprList.Focus()
        End If

        ' Delete stays off until a row is checked; see sprList_CheckedChanged.
        btnDelete.Enabled = False
        Me.ArrangeButton(Me.btnSave, Me.btnCancel)
    End Sub

    ''' <summary>学年タブの処理</summary>
    Private Sub tabLst_Click(sender As System.Object, e As System.EventArgs) Handles btnTab1.Click, btnTab2.Click, btnTab3.Click, btnTab4.Click, btnTab5.Click, btnTab6.Click
        ' On invalid input the user stays on the current grade and nothing is copied.
        If Not sprList.CheckData(Me) Then
            Exit Sub
        End If

        If sprList.IsModified() Then
            ' Keeps this grade's edit state so btnCancel still sees it after another grade is
            ' bound to the spread.
            _Modified(_Gakunen - 1) = True
        End If
        ' Must run before SetTab changes _Gakunen; otherwise the rows would be written into the
        ' newly chosen grade's list.
        sprList.SaveData(CType(_L_D_KUMI(_Gakunen - 1), LIST_BASE), "")

        '学年タブの処理
        SetTab(sender)

        Me.cmbCheck.SelectedIndex = 1

        sprList.SetData(CType(_L_D_KUMI(_Gakunen - 1), LIST_BASE))
        ' SetData refilled the cells, so the user-class column and locked teacher cells are
        ' rebuilt.
        GetUserKbn()

        '先頭行をアクティブにする
        If _L_D_KUMI(_Gakunen - 1).Count > 0 Then
            sprList_Sheet1.SetActiveCell(1, 2)
            sprList.Focus()
        End If

        btnDelete.Enabled = False
    End Sub

    ''' <summary>選択した学年のタブを表示中にし、その学年を _Gakunen に持つ</summary>
    Private Sub SetTab(ByVal sender As Object)
        ' Counts buttons in array order, so btnTab3 yields 3. If sender matches no button,
        ' _Gakunen keeps its value.
        Dim iGakunen As Integer = 1
        For Each button As ComYorokuButton In New ComYorokuButton() {btnTab1, btnTab2, btnTab3, btnTab4, btnTab5, btnTab6}
            If sender Is button Then
                ' Tag is the image-name prefix; the selected tab shows its active image for
                ' normal, hover and pushed alike.
                button.NormalImageName = button.Tag + "_active"
                button.HoverImageName = button.Tag + "_active"
                button.PushedImageName = button.Tag + "_active"
                _Gakunen = iGakunen
            Else
                button.NormalImageName = button.Tag + "_nml"
                button.HoverImageName = button.Tag + "_hover"
                button.PushedImageName = button.Tag + "_active"
            End If
            iGakunen = iGakunen + 1
        Next
    End Sub

    ''' <summary>追加ボタンの処理</summary>
    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Dim newRow As Integer

        ' AddRow returns the new row's index, and focus moves to that row's 組 cell.
        newRow = sprList.AddRow()

        sprList_Sheet1.SetActiveCell(newRow, 2)
        sprList.Focus()
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Dim lstChecked As List(Of Object) = sprList.GetCheckedData()

        ' Answering No leaves all rows untouched; {0} is filled with クラス.
        If ComYorokuMessageB.ShowMessage(Me, "クラス名の設定", "選択されている{0}を削除します。" & vbCrLf & "よろしいですか？", "クラス") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' No database call here; this form writes to the database only in SaveProc.
        sprList.DeleteData()
        ComYorokuMessageA.ShowMessage(Me, "クラス名の設定", "{0}しました。", "削除")
    End Sub

    Private Sub cmbCheck_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCheck.SelectedIndexChanged
        ' Index 1 clears every check and any other index checks all; Delete is then enabled only
        ' if something is checked.
        If cmbCheck.SelectedIndex = 1 Then
            sprList.SetCheck(False)
        Else
            sprList.SetCheck(True)
        End If

        If sprList.GetCheckedCount > 0 Then
            Me.btnDelete.Enabled = True
        Else
            Me.btnDelete.Enabled = False
        End If
    End Sub

    Private Sub sprList_CheckedChanged() Handles sprList.CheckedChanged
        ' Applies the same Delete-enabling rule when a single check box changes.
        If sprList.GetCheckedCount > 0 Then
            Me.btnDelete.Enabled = True
        Else
            Me.btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>保存ボタンの処理</summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' If validation fails, the dialog stays open; exceptions from SaveProc are not caught
        ' here.
        If SaveProc() = False Then
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Dim retDialog As DialogResult
        ' Combines the live spread's state with the stored flags of grades 1–6.
        If sprList.IsModified() OrElse _
           _Modified(0) OrElse _
           _Modified(1) OrElse _
           _Modified(2) OrElse _
           _Modified(3) OrElse _
           _Modified(4) OrElse _
           _Modified(5) Then

            retDialog = ComYorokuMessageC.ShowMessage(Me, "クラスの登録情報一覧", "編集内容を保存しますか？" & vbCrLf & "保存しない場合、編集内容が失われます。")
            ' Cancel keeps the form open and No discards. Yes goes through btnSave_Click, which
            ' closes only if validation succeeds.
            If retDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            ElseIf retDialog = Windows.Forms.DialogResult.No Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

            If retDialog = Windows.Forms.DialogResult.Yes Then
                btnSave_Click(btnSave, System.EventArgs.Empty)
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub GetData()
        ' Replaces any earlier lists, so indices always match grades 1..G_MaxGakunen.
        _L_D_KUMI = New List(Of LIST_D_KUMI)()

        Dim iDbCon As New ComLib.DB.clsDB()
        Try
            iDbCon.Connect()

            Dim lstKumi As LIST_D_KUMI
            For iGakunen As Integer = 1 To G_MaxGakunen
                lstKumi = New LIST_D_KUMI()
                lstKumi.LoadData(iDbCon, _Nendo, iGakunen)
                _L_D_KUMI.Add(lstKumi)
            Next

        Catch ex As Exception
            ' Rethrows to the caller; the Finally block still disconnects first.
            Throw
        Finally
            iDbCon.DisConnect(True)
        End Try
    End Sub

    Private Function SaveProc() As Boolean
        ' Only the visible grade is validated here; the other grades were validated when their
        ' tabs were left.
        If sprList.CheckData(Me) = False Then
            Return False
        End If

        '一覧情報をメモリ展開
        sprList.SaveData(CType(_L_D_KUMI(_Gakunen - 1), LIST_BASE), "")

        '一覧情報を保存
        Dim iDbCon As New ComLib.DB.clsDB()
        iDbCon.Connect()

        Try
            Dim lstKumi As LIST_D_KUMI
            ' All grades are updated in one transaction, so a failure in any grade rolls back all
            ' of them.
            iDbCon.BeginTransaction()

            For iGakunen As Integer = 1 To G_MaxGakunen
                lstKumi = _L_D_KUMI(iGakunen - 1)
                ' Update is called for every grade, whatever its _Modified flag.
                lstKumi.Update(iDbCon, _Nendo, iGakunen)
            Next

            iDbCon.Commit()
        Catch ex As Exception
            iDbCon.RollBack()
            Throw
        Finally
            iDbCon.DisConnect(True)
        End Try

        Return True
    End Function

    ''' <summary>スプレッド初期設定</summary>
    Private Sub SetSpread()
        Dim No As New List(Of String)
        Dim ID As New List(Of String)

        For Each pwd As D_PASSWORD In G_D_PASSWORD
            ' The teacher drop-down lists only users whose DBUserKubun is not 1 and whose Zaiseki
            ' is not 1. It shows UserName and stores Id.
            If pwd.DBUserKubun <> 1 And pwd.Zaiseki <> 1 Then '管理者だけのユーザーは除外
                No.Add(pwd.UserName)
                ID.Add(pwd.Id.ToString)
            End If
        Next

        Dim lst As New List(Of String)
        ' 組 choices are 1 to 9, each used as both the shown text and the value.
        For i As Integer = 1 To 9
            lst.Add(i.ToString())
        Next

        sprList.DefineColumn(New ComColumnType(""), True)
        sprList.DefineColumn(New ComColumnType("組", "Kumi", 100, lst.ToArray(), lst.ToArray(), True, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.NoControl, True, 4000, True), False)
        sprList.DefineColumn(New ComColumnType("担任名", "Id", 240, No.ToArray(), ID.ToArray(), False, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, True), False)
        sprList.DefineColumn(New ComColumnType("担任のユーザー区分", "", 180, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, False, 4000, False, False), False)

        sprList.Initialize(False, 2, 32)

    End Sub

    Private Sub GetUserKbn()
        Dim Kbn As D_PASSWORD
        ' Starts at row 1, the same first data row used for the active cell.
        For i As Integer = 1 To sprList_Sheet1.RowCount - 1
            If Not sprList_Sheet1.Cells(i, 3).Value Is Nothing Then
                ' Column 3 holds the teacher Id chosen from the drop-down and is looked up in
                ' G_D_PASSWORD.
                Kbn = G_D_PASSWORD.FindData(CInt(sprList_Sheet1.Cells(i, 3).Value.ToString()))
                If Not Kbn Is Nothing Then
                    ' Kubun 1 gives 管理者, 2 gives 学級担任, and any other value gives 学級担任+管理者.
                    Select Case Kbn.DBUserKubun
                        Case 1
                            sprList_Sheet1.Cells(i, 4).Value = "管理者"
                        Case 2
                            sprList_Sheet1.Cells(i, 4).Value = "学級担任"
                        Case Else
                            sprList_Sheet1.Cells(i, 4).Value = "学級担任+管理者"
                    End Select

                    ' These users are left out of the drop-down in SetSpread, so the cell becomes
                    ' a grey, locked, non-tab-stop text cell showing the stored teacher's
                    ' UserName.
                    If Kbn.Zaiseki = 1 OrElse _
                      Kbn.DBUserKubun = 1 Then

                        Dim ct As New ComTextCellType()
                        ct.NoCheck = True
                        sprList_Sheet1.Cells(i, 3).CellType = ct
                        sprList_Sheet1.Cells(i, 3).Text = Kbn.UserName
                        sprList_Sheet1.Cells(i, 3).Locked = True
                        sprList_Sheet1.Cells(i, 3).TabStop = False
                        sprList_Sheet1.Cells(i, 3).BackColor = Color.FromArgb(220, 220, 220)
                    End If
                End If
            End If
        Next

    End Sub
End Class
