Imports ComControl
Imports ComSpread
Imports ComLib.DB
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess

''' <summary>
''' 先生の一覧（追加・変更・削除）。保存すると D_PASSWORD を書き、G_D_PASSWORD を読み直す。
''' 新年度のクラス編成から開いたときは、異動した先生を記録する在籍/異動の列も出す。
''' </summary>
Public Class F_Sensei

    ''' <summary>起動モード</summary>
    Public Enum Enum起動モード
        ''' <summary>初期設定・基本設定から</summary>
        通常
        ''' <summary>新年度のクラス編成から（在籍/異動を編集する）</summary>
        クラス編成
    End Enum

    ''' <summary>
    ''' Must be set before the form is shown. OnShown reads it once to decide whether the 在籍/異動
    ''' column exists.
    ''' </summary>
    Public Property モード As Enum起動モード = Enum起動モード.通常

    ''' <summary>編集中の先生（保存まで G_D_PASSWORD には触れない）</summary>
    Private _L_D_PASSWORD As New LIST_D_PASSWORD

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        Dim db As New clsDB
        db.Connect()
        Try
            ' Teachers for the current year are loaded into the private copy only.
            _L_D_PASSWORD.LoadData(db, G_M_SYSTEM.Nendo)
        Finally
            db.DisConnect(True)
        End Try

        ' The two arrays pair by index: the list shows 学級担任 and stores "2".
        Dim strKubun() As String = {"管理者", "学級担任", "学級担任+管理者"}
        Dim strKubunId() As String = {"1", "2", "3"}

        ' 列の並びは SenseiSpread.CheckData の移動先（2 列目がユーザー区分、5 列目が在籍/異動）に合わせる
        sprList.DefineColumn(New ComColumnType(""), True)
        sprList.DefineColumn(New ComColumnType("ユーザー区分", "DBUserKubun", 150, strKubun, strKubunId, False, FarPoint.Win.Spread.CellHorizontalAlignment.Left))
        sprList.DefineColumn(New ComColumnType("先生名", "UserName", 200, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 50))
        sprList.DefineColumn(New ComColumnType("パスワード", "Password", 120, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, False, 10))
        If モード = Enum起動モード.クラス編成 Then
            sprList.DefineColumn(New ComColumnType("在籍/異動", "Zaiseki", 90, New String() {"在籍", "異動"}, New String() {"0", "1"}, False, FarPoint.Win.Spread.CellHorizontalAlignment.Center))
        End If
        sprList.Initialize(False, 1, 32)

        sprList.SetData(_L_D_PASSWORD)

        ' Delete stays disabled until sprList_CheckedChanged sees at least one checked row.
        btnDelete.Enabled = False
        Me.ArrangeButton(Me.btnSave, Me.btnCancel)
    End Sub

    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        ' New rows start with the cursor on the user type column, the first column after the
        ' unnamed one.
        Dim newRow As Integer = sprList.AddRow()
        sprList.SetActiveCell(newRow, "DBUserKubun")
        sprList.Focus()
    End Sub

    Private Sub sprList_CheckedChanged() Handles sprList.CheckedChanged
        btnDelete.Enabled = sprList.GetCheckedCount > 0
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        For Each obj As Object In sprList.GetCheckedData()
            ' The whole selection is checked before the confirmation, so if the logged-in teacher
            ' is among it, nothing is deleted. Nothing entries are passed over.
            If obj IsNot Nothing AndAlso CType(obj, D_PASSWORD).Id = G_LOGINUSER.Id Then
                ComYorokuMessageA.ShowMessage(Me, "先生の登録", "ログインしているユーザーを削除することはできません。")
                Exit Sub
            End If
        Next

        If ComYorokuMessageB.ShowMessage(Me, "先生の登録", "選択されている{0}を削除します。" & vbCrLf & "よろしいですか？", "先生") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 行を消し、先生には削除の印を付ける（保存で消える）
        sprList.DeleteData()
        btnDelete.Enabled = False
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Failed validation leaves the form open with nothing written.
        If Not sprList.CheckData(Me) Then Exit Sub

        ' Grid contents are copied into _L_D_PASSWORD before the transaction starts.
        sprList.SaveData(_L_D_PASSWORD)

        Dim db As New clsDB
        db.Connect()
        Try
            db.BeginTransaction()
            ' The list is written for the current year inside one transaction. An exception rolls
            ' it back and is rethrown, and the form stays open.
            _L_D_PASSWORD.Update(db, G_M_SYSTEM.Nendo)
            db.Commit()

            '再取得
            G_D_PASSWORD.LoadData(db, G_M_SYSTEM.Nendo)
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Yes saves through btnSave_Click and returns, since a successful save closes the form and
        ' a failed check must keep it open. Cancel returns to editing. No falls through and closes
        ' without saving.
        If sprList.IsModified() Then
            Dim ret As DialogResult = ComYorokuMessageC.ShowMessage(Me, "先生の登録情報一覧", "編集内容を保存しますか？" & vbCrLf & "保存しない場合、編集内容が失われます。")
            If ret = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If ret = Windows.Forms.DialogResult.Yes Then
                btnSave_Click(btnSave, System.EventArgs.Empty)
                Exit Sub
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
