Imports ComControl
Imports ComSpread
Imports ComLib.DB
Imports PRJ_DBAccess

''' <summary>
''' 進学先の一覧（追加・変更・削除）。保存すると D_SINGAKU を一覧の内容で書き直し、
''' P_D_SINGAKU も同じ内容にする。
''' </summary>
Public Class F_Singaku

    ''' <summary>進学先（呼び出し元と共有）</summary>
    Public Property P_D_SINGAKU As LIST_D_SINGAKU = Nothing

    ''' <summary>削除した行の進学先（保存するまで P_D_SINGAKU に残す）</summary>
    Private _Deleted As New List(Of Object)

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        sprList.DefineColumn(New ComColumnType(""), True)
        sprList.DefineColumn(New ComColumnType("進学先", "Singaku", 220, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 50))
        sprList.DefineColumn(New ComColumnType("住所", "SingakuAdrs", 320, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 100))
        sprList.Initialize(False, 1, 32)

        ' The caller's P_D_SINGAKU is shown directly, so it must be set before the form is shown.
        sprList.SetData(P_D_SINGAKU)

        btnDelete.Enabled = False
        Me.ArrangeButton(Me.btnSave, Me.btnCancel)
    End Sub

    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Dim newRow As Integer = sprList.AddRow()
        sprList.SetActiveCell(newRow, "Singaku")
        sprList.Focus()
    End Sub

    Private Sub sprList_CheckedChanged() Handles sprList.CheckedChanged
        btnDelete.Enabled = sprList.GetCheckedCount > 0
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        If ComYorokuMessageB.ShowMessage(Me, "進学先の登録", "選択されている{0}を削除します。" & vbCrLf & "よろしいですか？", "進学先") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 行だけを消し、保存のときに一覧から除く
        For Each obj As Object In sprList.GetCheckedData()
            ' Deleted objects wait here instead of leaving P_D_SINGAKU, so closing without saving
            ' keeps every entry in the list. Nothing entries are skipped.
            If obj IsNot Nothing Then _Deleted.Add(obj)
        Next
        sprList.DeleteCheckedRow()
        btnDelete.Enabled = False
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' Every data row below the frozen header rows must have a 進学先 name; the first empty one
        ' stops the save.
        For intRow As Integer = sprList_Sheet1.FrozenRowCount To sprList_Sheet1.RowCount - 1
            If Not sprList.CheckNotInput(Me, intRow, "Singaku", "進学先の登録", String.Empty) Then Exit Sub
        Next
        ' Duplicate names are rejected before anything in P_D_SINGAKU is changed.
        If Not sprList.CheckDuplicate(Me, "Singaku", "進学先の登録", String.Empty) Then Exit Sub

        ' Removal happens only after both checks have passed, so a failed check leaves the shared
        ' list as it was.
        For Each obj As Object In _Deleted
            P_D_SINGAKU.Remove(obj)
        Next
        ' 表示順は一覧の行の順
        sprList.SaveData(P_D_SINGAKU, "Orderby")

        Dim db As New clsDB
        db.Connect()
        Try
            ' Written in one transaction; any exception rolls it back and is rethrown.
            db.BeginTransaction()
            P_D_SINGAKU.Update(db)
            db.Commit()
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
        ' _Deleted is counted as well, so a session that only deleted rows still asks before
        ' discarding.
        If sprList.IsModified() OrElse _Deleted.Count > 0 Then
            Dim ret As DialogResult = ComYorokuMessageC.ShowMessage(Me, "進学先の登録情報一覧", "編集内容を保存しますか？" & vbCrLf & "保存しない場合、編集内容が失われます。")
            If ret = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If ret = Windows.Forms.DialogResult.Yes Then
                ' btnSave_Click closes the form itself on success and leaves it open when a check
                ' fails, so this handler only returns.
                btnSave_Click(btnSave, System.EventArgs.Empty)
                Exit Sub
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
