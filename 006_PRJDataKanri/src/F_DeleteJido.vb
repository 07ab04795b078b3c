Imports ComControl
Imports ComLib.DB
Imports PRJ_DBAccess

''' <summary>
''' 児童データの一括削除。年度・学年・組で児童を絞り込み、チェックした児童を指導要録データごと削除する。
''' </summary>
Public Class F_DeleteJido

    ''' <summary>選んだ年度の児童（全学年・全組）</summary>
    Private L_D_JIDO As New LIST_D_JIDO
    ''' <summary>lstJido に出している児童（lstJido と同じ並び）</summary>
    Private L_DISP As New List(Of D_JIDO)

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        ' The first item, -1, stands for all grades. SetKumi and SetJido skip the grade test for
        ' it.
        cmbGakunen.Items.Add(New ComYorokuIntegerItem(-1))
        For i As Integer = 1 To ComShare.GL.clsGlobal.G_MaxGakunen
            cmbGakunen.Items.Add(New ComYorokuIntegerItem(i, "", "年"))
        Next
        cmbGakunen.SelectedIndex = 0

        LoadNendo()
    End Sub

    ''' <summary>児童のいる年度を読み、最新の年度を選ぶ</summary>
    Private Sub LoadNendo()
        Dim DB As New clsDB
        DB.Connect()
        Try
            cmbNendo.Items.Clear()
            ' The current system year is passed to FindNendoJidoExist. Item 0 becomes the default
            ' choice.
            For Each nendo As Integer In LIST_D_SIDO.FindNendoJidoExist(DB, ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo)
                cmbNendo.Items.Add(New ComYorokuIntegerItem(nendo, "", "年度"))
            Next
        Finally
            DB.DisConnect(True)
        End Try
        ' With no years, nothing is selected, and LoadJido then leaves the list empty.
        cmbNendo.SelectedIndex = If(cmbNendo.Items.Count > 0, 0, -1)
        LoadJido()
    End Sub

    ''' <summary>選んだ年度の児童を読む</summary>
    Private Sub LoadJido()
        ' The list is cleared first, so an empty year selection shows no children from an earlier
        ' year.
        L_D_JIDO.Clear()
        If cmbNendo.SelectedItem IsNot Nothing Then
            Dim DB As New clsDB
            DB.Connect()
            Try
                ' All grades of the year are loaded at once. Grade and class filtering happen in
                ' memory in SetKumi and SetJido.
                L_D_JIDO.LoadData(DB, CInt(cmbNendo.SelectedValue), -1, vbTab, False)
            Finally
                DB.DisConnect(True)
            End Try
        End If
        SetKumi()
    End Sub

    ''' <summary>選んだ学年の組を並べる（先頭はすべての組）</summary>
    Private Sub SetKumi()
        cmbKumi.Items.Clear()
        cmbKumi.Items.Add(New ComYorokuDropDownItem With {.Value = "全組"})
        ' lstKumi keeps the first-seen order and drops repeats, so each class appears once.
        Dim lstKumi As New List(Of String)
        For Each dat As D_JIDO In L_D_JIDO
            If CInt(cmbGakunen.SelectedValue) <> -1 AndAlso dat.Gakunen <> CInt(cmbGakunen.SelectedValue) Then Continue For
            If lstKumi.Contains(dat.Kumi) Then Continue For
            lstKumi.Add(dat.Kumi)
            cmbKumi.Items.Add(New ComYorokuDropDownItem With {.Value = dat.Kumi})
        Next
        ' The class filter goes back to 全組 whenever the grade changes, and SetJido is called
        ' directly as well.
        cmbKumi.SelectedIndex = 0
        SetJido()
    End Sub

    ''' <summary>学年・組に当たる児童を一覧に出す（初めはすべてチェック）</summary>
    Private Sub SetJido()
        lstJido.Items.Clear()
        L_DISP.Clear()
        For Each dat As D_JIDO In L_D_JIDO
            If CInt(cmbGakunen.SelectedValue) <> -1 AndAlso dat.Gakunen <> CInt(cmbGakunen.SelectedValue) Then Continue For
            ' Index 0 is 全組, so only a later index filters by class name.
            If cmbKumi.SelectedIndex > 0 AndAlso dat.Kumi <> CStr(cmbKumi.SelectedValue) Then Continue For
            ' L_DISP is filled in step with lstJido.Items, so checked index i refers to L_DISP(i).
            L_DISP.Add(dat)
            ' A number of -1 means none, so the list shows no number for that child.
            Dim syuseki As String = If(dat.Syuseki = -1, "", dat.Syuseki.ToString & "番")
            ' StrConv turns the grade into full-width digits, so 3 shows as "３". True puts a check
            ' on each row.
            lstJido.Items.Add(StrConv(dat.Gakunen.ToString, VbStrConv.Wide) & "年　" & dat.Kumi & "組　" & syuseki & "　" & dat.Name, True)
        Next
    End Sub

    Private Sub cmbNendo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNendo.SelectedIndexChanged
        LoadJido()
    End Sub

    Private Sub cmbGakunen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGakunen.SelectedIndexChanged
        SetKumi()
    End Sub

    Private Sub cmbKumi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKumi.SelectedIndexChanged
        SetJido()
    End Sub

    '削除
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        If lstJido.CheckedIndices.Count = 0 Then
            ComYorokuMessageA.ShowMessage(Me, "児童データの一括削除", "{0}を選択してください。", "削除する児童")
            Return
        End If

        If ComYorokuMessageB.ShowMessage(Me, "児童データの一括削除", "選択した{0}人の児童の情報を削除します。" & ControlChars.CrLf &
                                         "※指導要録データ含め、システム上から完全に削除します。" & ControlChars.CrLf & ControlChars.CrLf &
                                         "よろしいですか？", lstJido.CheckedIndices.Count.ToString) = DialogResult.No Then
            Return
        End If

        Dim DB As New clsDB
        DB.Connect()
        Try
            DB.BeginTransaction()
            ' Each child is flagged with DelFlag 1 and updated inside one transaction, so one
            ' failure rolls back every deletion.
            For Each i As Integer In lstJido.CheckedIndices
                L_DISP(i).DelFlag = 1
                L_DISP(i).Update(DB, False)
            Next
            DB.Commit()
        Catch ex As Exception
            DB.RollBack()
            Throw
        Finally
            DB.DisConnect(True)
        End Try

        ComYorokuMessageA.ShowMessage(Me, "児童データの一括削除", "{0}しました。", "児童を削除")

        ' Everything is reloaded from the database, so the year list drops any year that has no
        ' children left.
        LoadNendo()
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
