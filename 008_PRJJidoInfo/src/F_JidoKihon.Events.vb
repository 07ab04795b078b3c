' Drives the student-record editing dialog: it loads and shows one record from a list, switches
' between six info pages, and saves, deletes, prints or exports it. P_D_JIDO is the record on
' screen and must stay an element of L_D_JIDO, because paging, the page counter and delete all
' find it with IndexOf. Each time the shown record changes, the same steps run in order:
' SetPageInfo, GetRireki, the sibling lookup, SetData and then SetRireki. Every action that leaves
' the record (save, cancel-with-save, prev/next, print, Excel) first calls CheckInput and stops if
' it fails, then calls SaveProc.
Imports ComLib.DB
Imports ComControl
Imports ComShare
Imports ComShare.GL
Imports PRJ_DBAccess
Imports PRJ_JidoInfo.mdlJido

Partial Public Class F_JidoKihon
    Inherits ComYorokuFormJ

    '-------------------------------------------------------------------------------
    '   メンバー変数／プロパティ宣言
    '-------------------------------------------------------------------------------
    Public Property P_D_JIDO As D_JIDO

    ''' <summary>履歴一覧プロパティ</summary>
    Public Property L_D_RIREKI As LIST_D_RIREKI

    ''' <summary>地区一覧プロパティ</summary>
    Public Property L_D_CHIKU As LIST_D_CHIKU

    ''' <summary>連絡一覧プロパティ</summary>
    Public Property L_D_RENRAKU As LIST_D_RENRAKU

    ''' <summary>進学一覧プロパティ</summary>
    Public Property L_D_SINGAKU As LIST_D_SINGAKU

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        Me.年度 = GL.clsGlobal.G_M_SYSTEM.Nendo
        Me.先生名 = GL.clsGlobal.G_LOGINUSER.UserName
        Me.ユーザ区分 = GL.clsGlobal.G_LOGINUSER.DBUserKubun

        MyBase.OnLoad(e)

    End Sub
    ''' <summary>
    ''' Runs the full first display after the form is visible. It handles the new-record branch,
    ''' sets the year ranges, fills the combos and then shows the record. The ranges depend on the
    ''' record's Nendo and Gakunen, so they must be set after the entry-year dialog may have changed
    ''' them.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        Me.CreateImage()
        Me.Refresh()           '画面が再表示された時までコントロールの更新をしない

        MyBase.OnShown(e)

        '変数宣言
        Dim DB As clsDB

        '新しい児童情報を入力する場合
        If Me.P_D_JIDO.Id = -1 Then
            Me.lblComment.Text = "新しい児童情報を編集"
            Me.pnlHeader.Visible = False
            '削除ボタンを使用不能にする
            Me.btnDelete.Visible = False
            ' Only users whose UserKubun is 1 are asked for the entry grade and year through the
            ' F_NyuNen dialog. Other users start editing a new record with whatever Nendo and
            ' Gakunen it already carries.
            If GL.clsGlobal.G_LOGINUSER.UserKubun = 1 Then
                '入学学年と入学年度を入力可能にする
                Using frm_nyunen As F_NyuNen = New F_NyuNen
                    frm_nyunen.P_D_JIDO = Me.P_D_JIDO
                    ' Any result other than OK closes this form. The record is still read back
                    ' from the dialog on the next line.
                    If frm_nyunen.ShowDialog(Me) <> DialogResult.OK Then
                        Me.Close()
                    End If
                    Me.P_D_JIDO = frm_nyunen.P_D_JIDO
                End Using
            End If
        Else
            Me.pnlHeader.Visible = True
            Me.btnDelete.Visible = True
            Me.SetPageInfo()                   '児童のページ情報を表示する
        End If

        '児童いの入学～卒業年度をセットする
        Me.numNyugakuNen.MinValue = clsUtil.GetNyugakuNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.numNyugakuNen.MaxValue = clsUtil.GetNyugakuNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.numSeinen.MinValue = clsUtil.GetSeinenNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.numSeinen.MaxValue = clsUtil.GetSeinenNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtSotuNen.MinValue = clsUtil.GetSotugyoNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtSotuNen.MaxValue = clsUtil.GetSotugyoNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtTennyuNen.MinValue = clsUtil.GetTennyuNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtTennyuNen.MaxValue = clsUtil.GetTennyuNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtTensyutuNen.MinValue = clsUtil.GetTensyutuNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtTensyutuNen.MaxValue = clsUtil.GetTensyutuNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtUkeireNen.MinValue = clsUtil.GetUkeireNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtUkeireNen.MaxValue = clsUtil.GetUkeireNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtFromNen.MinValue = clsUtil.GetZaigakuNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtFromNen.MaxValue = clsUtil.GetZaigakuNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)

        Me.edtToNen.MinValue = clsUtil.GetZaigakuNendoMin(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)
        Me.edtToNen.MaxValue = clsUtil.GetZaigakuNendoMax(Me.P_D_JIDO.Nendo, Me.P_D_JIDO.Gakunen)

        'ページ１を表示する

        Me.btnPage1.Checked = True
        Me.pnlInfo2.Visible = False
        Me.pnlInfo3.Visible = False
        Me.pnlInfo4.Visible = False
        Me.pnlInfo5.Visible = False
        Me.pnlInfo6.Visible = False

        '履歴のデータを読み込んでおく
        Call mdlJido.GetRireki(Me.L_D_RIREKI, Me.P_D_JIDO)

        '兄弟情報がある場合、表示する
        DB = New clsDB
        Me.lblKyoudai.Visible = False
        Me.lblNoKyoudai.Visible = True
        Dim str As String = String.Empty
        If Me.P_D_JIDO.Id <> (-1) Then
            Dim L_D_KYOUDAI As LIST_D_KYOUDAI = New LIST_D_KYOUDAI
            DB.Connect()
            Try
                str = L_D_KYOUDAI.GetKyoudai(DB, Me.P_D_JIDO.Tel, Me.P_D_JIDO.Id, Me.P_D_JIDO.Nendo, LIST_D_KYOUDAI.Enum表示区分.基本情報, "")
            Catch ex As Exception
                Throw
            Finally
                DB.DisConnect(True)
            End Try
            If String.IsNullOrEmpty(str) = False Then
                Me.lblKyoudai.Text = str
                Me.lblKyoudai.Visible = True
                Me.lblNoKyoudai.Visible = False
            End If
        End If

        '地区コンボー設定
        Me.SetChikuCombo()

        '連絡先コンボー設定
        Me.SetRenrakuCombo()

        '進学先コンボー設定
        Me.SetSingakuCombo()

        '入学学年コンボー設定
        Me.cmbNyugakuGakunen.Items.Add(New ComYorokuIntegerItem(-2, "", ""))

        '転入学年コンボー設定
        Me.cmbTennyuGakunen.Items.Add(New ComYorokuIntegerItem(-2, "", ""))

        '転出学年コンボー設定
        Me.cmbTensyutuGakunen.Items.Add(New ComYorokuIntegerItem(-2, "", ""))

        '入学、転入、転出学年設定
        For i As Integer = 1 To GL.clsGlobal.G_MaxGakunen
            Me.cmbNyugakuGakunen.Items.Add(New ComYorokuIntegerItem(i, "", ""))
            Me.cmbTennyuGakunen.Items.Add(New ComYorokuIntegerItem(i, "", ""))
            Me.cmbTensyutuGakunen.Items.Add(New ComYorokuIntegerItem(i, "", ""))
        Next

        '性別コンボー設定
        Me.cmbSex.Items.Add(New ComYorokuStringItem("男", "", ""))
        Me.cmbSex.Items.Add(New ComYorokuStringItem("女", "", ""))
        '児童いの情報をダイヤログに表示する
        Me.SetData(Me.P_D_JIDO)

        '履歴情報を取得して、かつ表示する
        Call Me.SetRireki()

        '入学フラグがOFFの場合、学年を入力不能にする
        If Me.P_D_JIDO.HennyuFlag <> 1 Then
            Me.cmbNyugakuGakunen.Enabled = False
            Me.edtHennyuRiyu.Enabled = False
        End If

        '転入フラグがOFFの場合、一部を入力不能にする
        If Me.P_D_JIDO.TennyuFlag <> 1 Then
            Me.edtTennyuNen.Enabled = False
            Me.edtTennyuTuki.Enabled = False
            Me.edtTennyuHi.Enabled = False
            Me.edtTennyuGako.Enabled = False
            Me.edtTennyuAddress.Enabled = False
            Me.edtTennyuRiyu.Enabled = False
            Me.cmbTennyuGakunen.Enabled = False
        End If

        '転出フラグがOFFの場合、一部を入力不能にする
        If Me.P_D_JIDO.TensyutuFlag <> 1 Then
            Me.edtTensyutuNen.Enabled = False
            Me.edtTensyutuTuki.Enabled = False
            Me.edtTensyutuHi.Enabled = False
            Me.edtUkeireNen.Enabled = False
            Me.edtUkeireTuki.Enabled = False
            Me.edtUkeireHi.Enabled = False
            Me.edtTensyutuGako.Enabled = False
            Me.cmbTensyutuGakunen.Enabled = False
            Me.edtTensyutuAddress.Enabled = False
            Me.edtTensyutuRiyu.Enabled = False
        End If
        '名前入力コントロールにフォーカスをセットする。
        Me.edtName.Focus()

    End Sub

    ''' <summary>
    ''' ページ　ボタン　クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPage1.Click, btnPage2.Click, btnPage3.Click, btnPage4.Click, btnPage5.Click, btnPage6.Click
        '基本情報を表示する場合
        If sender Is Me.btnPage1 Then
            Me.btnPage2.Checked = False
            Me.btnPage3.Checked = False
            Me.btnPage4.Checked = False
            Me.btnPage5.Checked = False
            Me.btnPage6.Checked = False
            Me.pnlInfo1.Visible = True
            Me.pnlInfo2.Visible = False
            Me.pnlInfo3.Visible = False
            Me.pnlInfo4.Visible = False
            Me.pnlInfo5.Visible = False
            Me.pnlInfo6.Visible = False
            Me.edtName.Focus()

            '在籍情報を表示する場合
        ElseIf sender Is Me.btnPage2 Then
            Me.btnPage1.Checked = False
            Me.btnPage3.Checked = False
            Me.btnPage4.Checked = False
            Me.btnPage5.Checked = False
            Me.btnPage6.Checked = False
            Me.pnlInfo1.Visible = False
            Me.pnlInfo2.Visible = True
            Me.pnlInfo3.Visible = False
            Me.pnlInfo4.Visible = False
            Me.pnlInfo5.Visible = False
            Me.pnlInfo6.Visible = False
            ' Focus goes to the control that follows edtZaiName, not to edtZaiName itself.
            Me.edtZaiName.NextControl.Focus()

            '卒業情報を表示する場合
        ElseIf sender Is Me.btnPage3 Then
            Me.btnPage1.Checked = False
            Me.btnPage2.Checked = False
            Me.btnPage4.Checked = False
            Me.btnPage5.Checked = False
            Me.btnPage6.Checked = False
            Me.pnlInfo1.Visible = False
            Me.pnlInfo2.Visible = False
            Me.pnlInfo3.Visible = True
            Me.pnlInfo4.Visible = False
            Me.pnlInfo5.Visible = False
            Me.pnlInfo6.Visible = False
            Me.edtSotuNen.Focus()

            '転入・転出情報を表示する場合
        ElseIf sender Is Me.btnPage4 Then
            Me.btnPage1.Checked = False
            Me.btnPage2.Checked = False
            Me.btnPage3.Checked = False
            Me.btnPage5.Checked = False
            Me.btnPage6.Checked = False
            Me.pnlInfo1.Visible = False
            Me.pnlInfo2.Visible = False
            Me.pnlInfo3.Visible = False
            Me.pnlInfo4.Visible = True
            Me.pnlInfo5.Visible = False
            Me.pnlInfo6.Visible = False
            Me.chkTennyu.Focus()

            '保護者情報を表示する場合
        ElseIf sender Is Me.btnPage5 Then
            Me.btnPage1.Checked = False
            Me.btnPage2.Checked = False
            Me.btnPage3.Checked = False
            Me.btnPage4.Checked = False
            Me.btnPage6.Checked = False
            Me.pnlInfo1.Visible = False
            Me.pnlInfo2.Visible = False
            Me.pnlInfo3.Visible = False
            Me.pnlInfo4.Visible = False
            Me.pnlInfo5.Visible = True
            Me.pnlInfo6.Visible = False

            '備考を表示する場合
        Else
            Me.btnPage1.Checked = False
            Me.btnPage2.Checked = False
            Me.btnPage3.Checked = False
            Me.btnPage4.Checked = False
            Me.btnPage5.Checked = False
            Me.pnlInfo1.Visible = False
            Me.pnlInfo2.Visible = False
            Me.pnlInfo3.Visible = False
            Me.pnlInfo4.Visible = False
            Me.pnlInfo5.Visible = False
            Me.pnlInfo6.Visible = True
            Me.edtMemo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' 進学区分　コンボ　選択変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbSingaku_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSingaku.SelectedIndexChanged

        '変数宣言
        Dim S_SINGAKU As D_SINGAKU

        '進学区分に空白が設定された場合進学先を空白にする
        If String.IsNullOrEmpty(Me.cmbSingaku.TextValue) = True Then
            Me.edtSingakuAddress.TextValue = String.Empty
            Exit Sub
        End If

        '進学データがある場合住所をセットする
        S_SINGAKU = Me.L_D_SINGAKU.FindData(Me.cmbSingaku.TextValue)
        If S_SINGAKU Is Nothing = False Then
            Me.edtSingakuAddress.TextValue = S_SINGAKU.SingakuAdrs
        Else
            Me.edtSingakuAddress.TextValue = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' 入学フラグ　チェック　変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkHennyuFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHennyuFlag.CheckedChanged
        '入学フラグがチェックされた場合

        If Me.chkHennyuFlag.Checked = True Then
            Me.cmbNyugakuGakunen.Enabled = True
            Me.edtHennyuRiyu.Enabled = True
        Else
            Me.cmbNyugakuGakunen.Enabled = False
            Me.edtHennyuRiyu.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 転入フラグ　チェック　変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkTennyu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTennyu.CheckedChanged
        'チェックがON
        If Me.chkTennyu.Checked = True Then
            Me.edtTennyuNen.Enabled = True
            Me.edtTennyuTuki.Enabled = True
            Me.edtTennyuHi.Enabled = True
            Me.edtTennyuGako.Enabled = True
            Me.edtTennyuAddress.Enabled = True
            Me.edtTennyuRiyu.Enabled = True
            Me.cmbTennyuGakunen.Enabled = True
            'チェックがOFF
        Else
            Me.edtTennyuNen.Enabled = False
            Me.edtTennyuTuki.Enabled = False
            Me.edtTennyuHi.Enabled = False
            Me.edtTennyuGako.Enabled = False
            Me.edtTennyuAddress.Enabled = False
            Me.edtTennyuRiyu.Enabled = False
            Me.cmbTennyuGakunen.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 転出フラグ　チェック　変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkTensyutu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTensyutu.CheckedChanged
        'チェックがON
        If Me.chkTensyutu.Checked = True Then
            Me.edtTensyutuNen.Enabled = True
            Me.edtTensyutuTuki.Enabled = True
            Me.edtTensyutuHi.Enabled = True
            Me.edtUkeireNen.Enabled = True
            Me.edtUkeireTuki.Enabled = True
            Me.edtUkeireHi.Enabled = True
            Me.edtTensyutuGako.Enabled = True
            Me.cmbTensyutuGakunen.Enabled = True
            Me.edtTensyutuAddress.Enabled = True
            Me.edtTensyutuRiyu.Enabled = True
            'チェックがOFF
        Else
            Me.edtTensyutuNen.Enabled = False
            Me.edtTensyutuTuki.Enabled = False
            Me.edtTensyutuHi.Enabled = False
            Me.edtUkeireNen.Enabled = False
            Me.edtUkeireTuki.Enabled = False
            Me.edtUkeireHi.Enabled = False
            Me.edtTensyutuGako.Enabled = False
            Me.cmbTensyutuGakunen.Enabled = False
            Me.edtTensyutuAddress.Enabled = False
            Me.edtTensyutuRiyu.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 保存処理判定
    ''' </summary>
    ''' <returns>False：</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnSave() As Boolean

        '受け持ち者チェック
        If Me.CheckInput() = False Then
            Return False
        End If
        Call SaveProc(Me, Me.L_D_JIDO, Me.P_D_JIDO, Me.L_D_RIREKI, L_D_RENRAKU)

        Return True
    End Function

    ''' <summary>
    ''' キャンセル判定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnCancel() As Boolean
        Dim dr As DialogResult

        '変更がない場合、キャンセルTrue返す
        If Me.IsModified = False Then
            Return True
        End If
        'メッセージを表示する
        dr = ComYorokuMessageC.ShowMessage(Me, "児童情報", "編集内容を保存しますか？" &
                                          ControlChars.CrLf & "保存しない場合、編集内容が失われます。")
        'キャンセルの場合Flaseを返す
        If dr = Windows.Forms.DialogResult.Cancel Then
            Return False
            '保存しない場合true
        ElseIf dr = Windows.Forms.DialogResult.No Then
            Return True
        End If
        '受け持ち者チェック
        If Me.CheckInput() = False Then
            Return False
        End If
        '保存処理呼び出す
        Call SaveProc(Me, L_D_JIDO, P_D_JIDO, L_D_RIREKI, L_D_RENRAKU)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Return True
    End Function

    ''' <summary>
    ''' 前の児童へボタン　クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPrevNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click, btnNext.Click

        '変数宣言
        Dim index As Integer

        'チェック処理を行う。エラーがあった場合処理を継続できるようにする
        If Me.CheckInput() = False Then
            Exit Sub
        End If

        '入力されたデータを更新する
        Call SaveProc(Me, Me.L_D_JIDO, Me.P_D_JIDO, Me.L_D_RIREKI, L_D_RENRAKU)

        '前の児童へボタンの場合、現在表示している児童の一つ前の児童を設定する
        index = Me.L_D_JIDO.IndexOf(Me.P_D_JIDO)
        If sender Is Me.btnPrev Then
            Me.P_D_JIDO = Me.L_D_JIDO.Item(index - 1)
        Else
            Me.P_D_JIDO = Me.L_D_JIDO.Item(index + 1)
        End If

        '児童のページ情報を表示する
        Call Me.SetPageInfo()

        '履歴のデータを読み込んでおく
        Call mdlJido.GetRireki(Me.L_D_RIREKI, Me.P_D_JIDO)

        '兄弟情報がある場合、表示する
        Dim DB As clsDB = New clsDB
        Me.lblKyoudai.Visible = False
        Me.lblNoKyoudai.Visible = True
        Dim str As String = String.Empty
        If Me.P_D_JIDO.Id <> (-1) Then
            Dim L_D_KYOUDAI As LIST_D_KYOUDAI = New LIST_D_KYOUDAI
            DB.Connect()
            Try
                str = L_D_KYOUDAI.GetKyoudai(DB, Me.P_D_JIDO.Tel, Me.P_D_JIDO.Id, Me.P_D_JIDO.Nendo, LIST_D_KYOUDAI.Enum表示区分.基本情報, "")
            Catch ex As Exception
                Throw
            Finally
                DB.DisConnect(True)
            End Try
            If String.IsNullOrEmpty(str) = False Then
                Me.lblKyoudai.Text = str
                Me.lblKyoudai.Visible = True
                Me.lblNoKyoudai.Visible = False
            End If
        End If

        '児童のデータを表示する
        SetData(Me.P_D_JIDO)

        '履歴情報を取得して、かつ表示する
        Call Me.SetRireki()

    End Sub

    ''' <summary>
    ''' 削除ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        '変数宣言
        Dim DB As ComLib.DB.clsDB
        Dim i As Integer
        Dim str As String

        '削除確認
        If ComYorokuMessageB.ShowMessage(Me, "児童情報の削除", "表示中の児童の情報を削除します。" &
                                         ControlChars.CrLf &
                                         "※指導要録データ含め、システム上から完全に削除します。" &
                                         ControlChars.CrLf & ControlChars.CrLf &
                                         "よろしいですか？") = DialogResult.No Then
            Exit Sub
        End If

        '削除フラグを立てる
        Me.P_D_JIDO.DelFlag = 1
        DB = New clsDB
        ' The position is taken before removal. After the record is removed, the record that
        ' followed it slides into this index.
        i = Me.L_D_JIDO.IndexOf(Me.P_D_JIDO)

        'データを削除する
        DB.Connect()
        Try
            DB.BeginTransaction()
            Me.P_D_JIDO.Update(DB, False)
            DB.Commit()
            '削除した児童を一覧から削除する
            Me.L_D_JIDO.Remove(Me.P_D_JIDO)

        Catch ex As Exception
            DB.RollBack()
            Throw

        Finally
            DB.DisConnect(True)
        End Try

        'メッセージを表示する
        Call ComYorokuMessageA.ShowMessage(Me, "児童情報の削除", "{0}しました。", "児童を削除")

        '児童いの数が0の場合、フォームを閉じる
        If Me.L_D_JIDO.Count = 0 Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            ' The index is clamped when the deleted record was the last one. Example: with 3
            ' records, deleting index 2 leaves Count 2, so i becomes 1 and the new last record is
            ' shown. Deleting index 0 leaves i at 0, which now holds the former second record.
            If i >= Me.L_D_JIDO.Count Then
                i = Me.L_D_JIDO.Count - 1

            End If
            Me.P_D_JIDO = Me.L_D_JIDO.Item(i)

            '児童のページ情報を表示する
            Call Me.SetPageInfo()

            '履歴のデータを読み込んでおく
            Call mdlJido.GetRireki(Me.L_D_RIREKI, Me.P_D_JIDO)

            '兄弟情報がある場合、文字を表示する

            Me.lblKyoudai.Visible = False
            Me.lblNoKyoudai.Visible = True
            str = String.Empty
            If Me.P_D_JIDO.Id <> (-1) Then
                Dim L_D_KYOUDAI As LIST_D_KYOUDAI = New LIST_D_KYOUDAI
                ' The same clsDB instance is reconnected for the sibling lookup after the delete
                ' transaction has disconnected it.
                DB.Connect()
                Try
                    str = L_D_KYOUDAI.GetKyoudai(DB, Me.P_D_JIDO.Tel, Me.P_D_JIDO.Id, Me.P_D_JIDO.Nendo, LIST_D_KYOUDAI.Enum表示区分.基本情報, "")
                Catch ex As Exception
                    Throw
                Finally
                    DB.DisConnect(True)
                End Try
                If String.IsNullOrEmpty(str) = False Then
                    Me.lblKyoudai.Text = str
                    Me.lblKyoudai.Visible = True
                    Me.lblNoKyoudai.Visible = False
                End If
            End If

            '児童のデータを表示する
            Call SetData(Me.P_D_JIDO)

            '履歴情報を取得して、かつ表示する
            Call Me.SetRireki()
        End If

    End Sub

    ''' <summary>
    ''' 印刷ボタン　クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        'チェック処理を行う。エラーがあった場合処理を継続できるようにする
        If Me.CheckInput() = False Then
            Exit Sub
        End If

        '入力されたデータを更新する
        Call SaveProc(Me, Me.L_D_JIDO, Me.P_D_JIDO, Me.L_D_RIREKI, L_D_RENRAKU)

        '印刷区分を設定
        mdlJido.m_PrintKbn = Enum印刷区分.印刷
        'コントロールの値を設定し印刷する
        Call PrintProc(Me, Me.L_D_JIDO, Me.P_D_JIDO)

    End Sub

    ''' <summary>
    ''' Excel出力ボタン　クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click

        'チェック処理を行う。エラーがあった場合処理を継続できるようにする
        If Me.CheckInput() = False Then
            Exit Sub
        End If

        '入力されたデータを更新する
        Call SaveProc(Me, Me.L_D_JIDO, Me.P_D_JIDO, Me.L_D_RIREKI, L_D_RENRAKU)

        '印刷区分を設定
        mdlJido.m_PrintKbn = Enum印刷区分.Excel出力
        'コントロールの値を設定し印刷する
        Call PrintProc(Me, Me.L_D_JIDO, Me.P_D_JIDO)

    End Sub

    ''' <summary>
    ''' 児童ページ情報表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetPageInfo()

        '変数宣言
        Dim index As Integer

        'コメント表示
        Me.lblComment.Text = Me.P_D_JIDO.Name + " さん の児童情報を編集"
        index = Me.L_D_JIDO.IndexOf(Me.P_D_JIDO)

        'ページ番号表示
        Me.lblPageNo.Text = (index + 1).ToString.PadLeft(2) + "/" + Me.L_D_JIDO.Count.ToString
        '先頭の児童でない場合、前の児童へボタンを使用可
        If index = 0 Then
            Me.btnPrev.Enabled = False
        Else
            Me.btnPrev.Enabled = True
        End If

        '最後の児童でない場合、次の児童へボタンを使用可
        If index = Me.L_D_JIDO.Count - 1 Then
            Me.btnNext.Enabled = False
        Else
            Me.btnNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 地区コンボー設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetChikuCombo()

        '変数宣言
        Dim S_CHIKU As D_CHIKU

        '例外処理開始
        Try
            With Me.cmbChiku

                .Items.Clear()
                .Items.Add(New ComYorokuStringItem(String.Empty, "", ""))

                For Each S_CHIKU In Me.L_D_CHIKU
                    .Items.Add(New ComYorokuStringItem(S_CHIKU.Chiku, "", ""))
                Next

            End With

            '例外処理キャッチ
        Catch ex As Exception
            '例外処理スロー
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 連絡先コンボー設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetRenrakuCombo()

        '変数宣言
        Dim S_RENRAKU, S_RENRAKU2 As D_RENRAKU

        '例外処理開始
        Try

            '連絡先1コンボー設定
            With Me.cmbRenraku1

                .Items.Clear()
                .Items.Add(New ComYorokuStringItem(String.Empty, "", ""))

                For Each S_RENRAKU In Me.L_D_RENRAKU
                    .Items.Add(New ComYorokuStringItem(S_RENRAKU.Renraku, "", ""))
                Next

            End With

            '連絡先2コンボー設定
            With Me.cmbRenraku2
                .Items.Clear()
                .Items.Add(New ComYorokuStringItem(String.Empty, "", ""))

                For Each S_RENRAKU2 In Me.L_D_RENRAKU
                    .Items.Add(New ComYorokuStringItem(S_RENRAKU2.Renraku, "", ""))
                Next

            End With

            '例外処理キャッチ
        Catch ex As Exception
            '例外処理スロー
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 進学先コンボー設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSingakuCombo()

        '変数宣言
        Dim S_SINGAKU As D_SINGAKU

        '例外処理開始
        Try
            With Me.cmbSingaku

                .Items.Clear()
                .Items.Add(New ComYorokuStringItem(String.Empty, "", ""))

                For Each S_SINGAKU In Me.L_D_SINGAKU
                    .Items.Add(New ComYorokuStringItem(S_SINGAKU.Singaku, "", ""))
                Next

            End With

            '例外処理キャッチ
        Catch ex As Exception
            '例外処理スロー
            Throw

        End Try

    End Sub


End Class
