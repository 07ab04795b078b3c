Imports ComControl
Imports ComControl.ComUtility
Imports ComShare.GL
Imports PRJ_DBAccess

''' <summary>
''' 詳細検索。条件はログインユーザーの G_KENSAKUJOKEN(M_PRINT_DEFAULT「詳細検索」)に置き、
''' S01 氏名, S02 ふりがな, S03 性別, S04-S06 生年月日, S08-S10 年度・学年・組, S11 出席番号,
''' S12-S14 転入・転出・卒業のみ(1), S15 郵便番号, S16-S17 住所, S18 電話, S19 メール, S20 地区,
''' S21 メモ。検索で条件を保存し、その結果を L_D_JIDO に返す。
''' </summary>
Public Class F_JidoSearch

    ''' <summary>検索する年度・学年・組(開く前に現在の値を、OK 後は検索した値を持つ)</summary>
    Public Property P_NENDO As Integer
    Public Property P_GAKUNEN As Integer
    ''' <summary>
    ''' P_KUMI starts as an empty string rather than Nothing, and btnSearch_Click keeps it that way,
    ''' so a caller can read it without a null check.
    ''' </summary>
    Public Property P_KUMI As String = String.Empty

    ''' <summary>検索結果の児童</summary>
    Public Property L_D_JIDO As New LIST_D_JIDO

    ''' <summary>
    ''' 詳細検索の条件を空にする(保存済みの条件はそのまま。次にログインした時に読まれる)
    ''' </summary>
    Public Shared Sub Clear()
        ' Clear is Shared and does nothing when the condition object is not loaded. It blanks only
        ' the in-memory fields; the stored condition changes only when btnSearch_Click calls
        ' Update. S08-S10 are blanked as well, but this dialog takes year, grade and class from
        ' the P_ properties, not from those fields.
        If clsGlobal.G_KENSAKUJOKEN Is Nothing Then Return
        With clsGlobal.G_KENSAKUJOKEN
            .S01 = String.Empty : .S02 = String.Empty : .S03 = String.Empty : .S04 = String.Empty
            .S05 = String.Empty : .S06 = String.Empty : .S08 = String.Empty : .S09 = String.Empty
            .S10 = String.Empty : .S11 = String.Empty : .S12 = String.Empty : .S13 = String.Empty
            .S14 = String.Empty : .S15 = String.Empty : .S16 = String.Empty : .S17 = String.Empty
            .S18 = String.Empty : .S19 = String.Empty : .S20 = String.Empty : .S21 = String.Empty
        End With
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        '年度・学年・組
        SetNendoCombo(cmbNendo, True)
        ' Fill each combo before setting its value, in the order year, grade, class, because the
        ' grade list depends on the year and the class list on both. Setting SelectedValue can
        ' raise SelectedIndexChanged, whose handlers rebuild the lower combos; the explicit calls
        ' that follow rebuild them from the P_ values again.
        cmbNendo.SelectedValue = P_NENDO
        SetGakunenCombo(cmbGakunen, P_NENDO, True, True)
        cmbGakunen.SelectedValue = P_GAKUNEN
        SetKumiCombo(cmbClass, P_NENDO, P_GAKUNEN, True, True)
        cmbClass.SelectedValue = P_KUMI

        '性別
        cmbSex.Items.Add(New ComYorokuStringItem(String.Empty, "", ""))
        ' Together with the empty first item, these give SetJoken a matching item for a blank S03
        ' or for either saved value.
        cmbSex.Items.Add(New ComYorokuStringItem("男", "", ""))
        cmbSex.Items.Add(New ComYorokuStringItem("女", "", ""))

        '地区
        Dim L_D_CHIKU As New LIST_D_CHIKU
        ' The district list uses its own connection, and Finally closes it even when LoadData
        ' throws.
        Dim db As New ComLib.DB.clsDB
        db.Connect()
        Try
            L_D_CHIKU.LoadData(db)
        Finally
            db.DisConnect(True)
        End Try
        ' The leading empty item stands for "no district". Each district's Chiku becomes an item
        ' text, which SetJoken matches against S20.
        cmbChiku.Items.Add(New ComYorokuStringItem(String.Empty, "", ""))
        For Each D_CHIKU As D_CHIKU In L_D_CHIKU
            cmbChiku.Items.Add(New ComYorokuStringItem(D_CHIKU.Chiku, "", ""))
        Next

        ' SetJoken must run after the sex and district items exist, so that saved S03 and S20
        ' values have something to select.
        SetJoken()
        edtName.Focus()
    End Sub

    ''' <summary>
    ''' G_KENSAKUJOKEN の条件を画面に出す
    ''' </summary>
    Private Sub SetJoken()
        ' SetJoken leaves out S08-S10 because the year, grade and class combos come from the P_
        ' properties. A checkbox is on only when its field is exactly "1", so both a blank field
        ' after Clear and "0" after a search leave it off.
        With clsGlobal.G_KENSAKUJOKEN
            edtName.TextValue = .S01
            edtFName.TextValue = .S02
            cmbSex.TextValue = .S03
            edtSeinen.TextValue = .S04
            edtSeiTuki.TextValue = .S05
            edtSeiHi.TextValue = .S06
            edtSyuseki.TextValue = .S11
            chkTennyu.Checked = (.S12 = "1")
            chkTensyutu.Checked = (.S13 = "1")
            chkSotugyo.Checked = (.S14 = "1")
            edtPostNumber.TextValue = .S15
            edtAddress1.TextValue = .S16
            edtAddress2.TextValue = .S17
            edtTel.TextValue = .S18
            edtEMail.TextValue = .S19
            cmbChiku.TextValue = .S20
            edtMemo.TextValue = .S21
        End With
    End Sub

    '年度を選ぶと学年と組を、学年を選ぶと組を作り直す
    Private Sub cmbNendo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNendo.SelectedIndexChanged
        ' The grade combo is rebuilt first, so the grade value read for the class list comes from
        ' the new year's grades.
        SetGakunenCombo(cmbGakunen, CInt(cmbNendo.SelectedValue), True, True)
        SetKumiCombo(cmbClass, CInt(cmbNendo.SelectedValue), CInt(cmbGakunen.SelectedValue), True, True)
    End Sub

    Private Sub cmbGakunen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGakunen.SelectedIndexChanged
        SetKumiCombo(cmbClass, CInt(cmbNendo.SelectedValue), CInt(cmbGakunen.SelectedValue), True, True)
    End Sub

    '検索
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The chosen year, grade and class go into the properties the caller reads after OK. CStr
        ' yields Nothing when no class is selected, so that case becomes an empty string.
        P_NENDO = CInt(cmbNendo.SelectedValue)
        P_GAKUNEN = CInt(cmbGakunen.SelectedValue)
        P_KUMI = CStr(cmbClass.SelectedValue)
        If P_KUMI Is Nothing Then P_KUMI = String.Empty

        ' Every condition field is overwritten from the screen. Year and grade are stored as text
        ' (grade 3 becomes "3"), and each checkbox is stored as "1" or "0".
        With clsGlobal.G_KENSAKUJOKEN
            .S01 = edtName.TextValue
            .S02 = edtFName.TextValue
            .S03 = cmbSex.TextValue
            .S04 = edtSeinen.TextValue
            .S05 = edtSeiTuki.TextValue
            .S06 = edtSeiHi.TextValue
            .S08 = P_NENDO.ToString
            .S09 = P_GAKUNEN.ToString
            .S10 = P_KUMI
            .S11 = edtSyuseki.TextValue
            .S12 = If(chkTennyu.Checked, "1", "0")
            .S13 = If(chkTensyutu.Checked, "1", "0")
            .S14 = If(chkSotugyo.Checked, "1", "0")
            .S15 = edtPostNumber.TextValue
            .S16 = edtAddress1.TextValue
            .S17 = edtAddress2.TextValue
            .S18 = edtTel.TextValue
            .S19 = edtEMail.TextValue
            .S20 = cmbChiku.TextValue
            .S21 = edtMemo.TextValue
        End With

        '条件を保存する
        Dim db As New ComLib.DB.clsDB
        ' The condition is saved in a transaction. On failure it rolls back and rethrows, so no
        ' search runs and the dialog does not close. The connection is closed either way.
        db.Connect()
        Try
            db.BeginTransaction()
            clsGlobal.G_KENSAKUJOKEN.Update(db)
            db.Commit()
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

        '転出・卒業児童の表示設定は年度の管理情報による
        Dim kanri As M_KANRI = clsGlobal.G_M_KANRI.FindData(P_NENDO)
        ' The transfer-out and graduation settings come from the management record of the searched
        ' year P_NENDO, with 0 when there is none. The search itself is given the system year, and
        ' it fills L_D_JIDO.
        clsGlobal.G_KENSAKUJOKEN.JidoSearch(clsGlobal.G_M_SYSTEM.Nendo, L_D_JIDO, Nothing,
                                            If(kanri Is Nothing, 0, kanri.Tensyutsu), If(kanri Is Nothing, 0, kanri.Sotsugyo))
        ' This flag marks that the last search was a detailed one.
        clsGlobal.G_SHOSAIKENSAKU = True

        ' Only a completed search returns OK. Cancel leaves the P_ properties and L_D_JIDO as they
        ' were.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    '条件クリア
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Clear and SetJoken empty the screen, but the year, grade and class selections stay.
        ' Nothing is saved until the next search.
        Clear()
        SetJoken()
        edtName.Focus()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
