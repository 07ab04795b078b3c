' Lets a user edit one kind of school record for a single year, grade and class in the sprList
' grid, then save, print or export it. The kind is chosen by P_MODE before the form is shown.
' OnShown seeds the year, grade and class from P_NENDO, P_GAKUNEN and P_KUMI and loads records
' through clsUtil.GetJidoInfo into _L_D_JIDO and _L_D_SIDO. It then hands the list that belongs to
' the mode to the matching sprList setter. ExecuteSave copies the grid back into that same list
' and writes it in one transaction; printing and Excel export both call it first, so the output
' matches what was stored. After a save or an accepted cancel, the current selection is written
' back to the P_ properties for the caller.
Imports ComLib.DB
Imports ComLib.DB.clsDB
Imports ComShare
Imports ComShare.OrderBy.clsOrderBy
Imports ComControl.clsComVariable
Imports ComControl
Imports ComSpread
Imports ComShare.HyokaHyotei.clsHyokaHyotei
Imports PRJ_DBAccess
Imports PRJ_YorokuSakusei
Imports ComShare.GL.clsGlobal

Imports AdvanceSoftware.ExcelCreator

''' <summary>
''' The base F_List supplies the year, grade and class combos and the _Nendo, _Gakunen and _Kumi
''' fields. This form overrides the hooks OnSave, OnCancel, SetGakunenCombo, ExecuteSave and
''' NendoGakunenKumiChanged.
''' </summary>
Public Class F_EditSido
    Inherits F_List

    ''' <summary>
    ''' Every Select Case and mode check below keys on this value. ExecuteSave stores 児童情報, 入学, 転入,
    ''' 転学, 卒業, 備考 and 入学時の障害 through _L_D_JIDO, and every other member through _L_D_SIDO.
    ''' </summary>
    Public Enum Enum種類
        学習のようす
        道徳
        外国語
        総合的な学習
        特別活動
        行動の記録
        総合所見
        教科別所見
        出欠の記録
        児童情報
        入学
        転入
        転学
        卒業
        備考
        入学時の障害
        特別支援行動の記録
    End Enum

    ''' <summary>
    ''' Must be set before the form is shown, because OnShown reads it once to pick the hint labels,
    ''' the header text and the grid setter.
    ''' </summary>
    Property P_MODE As Enum種類
    ''' <summary>
    ''' OnShown assigns this to _Nendo and to the year combo without any check, so the caller has to
    ''' supply a real year. It is overwritten with the current selection after a save or after a
    ''' cancel that discards edits.
    ''' </summary>
    Property P_NENDO As Integer = -1
    ''' <summary>
    ''' -1 makes OnShown select the first grade entry (index 0), and _Gakunen then takes that
    ''' entry's value.
    ''' </summary>
    Property P_GAKUNEN As Integer = -1
    ''' <summary>
    ''' An empty string leaves the class combo with no selection (index -1). _Kumi is copied
    ''' straight from this property, not read back from the combo.
    ''' </summary>
    Property P_KUMI As String = String.Empty

    ''' <summary>
    ''' Holds the records edited and saved in the seven modes that ExecuteSave routes to it. It is
    ''' also passed to SetSotugyoInfo together with the next-school list.
    ''' </summary>
    Private _L_D_JIDO As New LIST_D_JIDO
    ''' <summary>
    ''' Holds the records for the subject, activity, behaviour, attendance and remarks modes.
    ''' cmbSubject_SelectedIndexChanged also saves into it before switching subjects.
    ''' </summary>
    Private _L_D_SIDO As New LIST_D_SIDO
    ''' <summary>
    ''' Filled only in 卒業 mode, by OnShown. In every other mode it stays as the empty list created
    ''' here.
    ''' </summary>
    Private _L_D_SINGAKU As New LIST_D_SINGAKU

#Region "画面ロード"

    ''' <summary>
    ''' The year, teacher name and user type come from the global system row and the logged-in user.
    ''' They are set before MyBase.OnLoad runs, so they are already in place during the base load.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        年度 = G_M_SYSTEM.Nendo
        先生名 = G_LOGINUSER.UserName
        ユーザ区分 = G_LOGINUSER.DBUserKubun
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' Runs the whole first display. It sets up the combos, loads the class records, shows the
    ''' hints for the mode, optionally loads next-school data, and then fills the grid.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)

        MyBase.OnShown(e)

        ' In the designer no data is loaded and no controls are configured.
        If DesignMode Then Exit Sub

        ' sprPrint is never shown on screen. It is moved outside the visible area because
        ' btnPrint_Click only uses it as a formatted copy of sprList for the print dialog.
        sprPrint.Location = New System.Drawing.Point(-100, -100)

        SetComboBox()

        '年度 / 学年 / クラス設定
        _Nendo = P_NENDO
        ' Order matters here. SetGakunenCombo reads _Nendo, so _Nendo is assigned first. _Gakunen
        ' is taken from the grade combo before SetKumiCombo is called.
        cmbNendo.SelectedValue = P_NENDO
        SetGakunenCombo()
        ' For example, with P_GAKUNEN = -1 the first grade entry is selected, and _Gakunen becomes
        ' that entry's value instead of -1.
        If P_GAKUNEN = -1 Then
            cmbGakunen.SelectedIndex = 0
        Else
            cmbGakunen.SelectedValue = P_GAKUNEN
        End If
        _Gakunen = cmbGakunen.SelectedValue
        SetKumiCombo()
        ' When P_KUMI names a class that is not in the combo, the combo shows nothing but _Kumi
        ' still holds P_KUMI, and that value is used for loading.
        If String.IsNullOrEmpty(P_KUMI) Then
            cmbClass.SelectedIndex = -1
        Else
            cmbClass.SelectedValue = P_KUMI
        End If
        _Kumi = P_KUMI

        ' Both record lists are passed with the current year, grade and class. The setter dispatch
        ' further down reads them, so this call has to come first.
        clsUtil.GetJidoInfo(_Nendo, _Gakunen, _Kumi, _L_D_JIDO, _L_D_SIDO)

        '表示コントロールの制御
        picBar.Visible = False
        ' All four optional controls are hidden first, and then at most one hint is made visible
        ' per mode. For 卒業 and 特別活動 the text of lblHogosha is replaced, while 児童情報 keeps the text
        ' it already had.
        lblHogosha.Visible = False
        lblComment1.Visible = False
        lblComment2.Visible = False
        cmbSubject.Visible = False
        If P_MODE = Enum種類.児童情報 Then
            lblHogosha.Visible = True
        ElseIf P_MODE = Enum種類.卒業 Then
            lblHogosha.Text = "※進学先選択項目は管理者が登録できます。"
            lblHogosha.Visible = True
        ElseIf P_MODE = Enum種類.学習のようす Then
            lblComment1.Visible = True
        ElseIf P_MODE = Enum種類.特別活動 Then
            lblHogosha.Text = "※特別活動の記録の観点は、管理者ユーザーが「基本設定」で設定します。" & vbCrLf & "【入力方法】マウス：クリックで記号切替 ／ キーボード：Z=○"
            lblHogosha.Visible = True
        ElseIf P_MODE = Enum種類.行動の記録 Then
            lblComment2.Visible = True
        End If

        ' Only sets the header caption for each mode. The 教科別所見 case also builds the subject
        ' selector.
        Select Case P_MODE
            Case Enum種類.児童情報
                lblKomoku.Text = "様式1 児童・保護者の情報"
            Case Enum種類.入学
                lblKomoku.Text = "様式1 入学"
            Case Enum種類.卒業
                lblKomoku.Text = "様式1 卒業"
            Case Enum種類.転入
                lblKomoku.Text = "様式1 転入"
            Case Enum種類.転学
                lblKomoku.Text = "様式1 転学"
            Case Enum種類.備考
                lblKomoku.Text = "様式1 備考"
            Case Enum種類.学習のようす
                lblKomoku.Text = "様式2-1 学習の記録"
            Case Enum種類.道徳
                lblKomoku.Text = "様式2-1 特別の教科　道徳"
            Case Enum種類.外国語
                lblKomoku.Text = "様式2-1 外国語活動の記録"
            Case Enum種類.総合的な学習
                lblKomoku.Text = "様式2-1 総合的な学習の記録"
            Case Enum種類.特別活動
                lblKomoku.Text = "様式2-1 特別活動の記録"
            Case Enum種類.行動の記録
                lblKomoku.Text = "様式2-2 行動の記録"
            Case Enum種類.総合所見
                lblKomoku.Text = "様式2-2 総合所見"
            Case Enum種類.出欠の記録
                lblKomoku.Text = "様式2-2 出欠の記録"
            Case Enum種類.教科別所見
                lblKomoku.Text = "様式2-1 各教科等の記録"

                ' The first row of YorokuGlobal.M_KYOKASYOKEN decides per-subject entry, so the
                ' list needs at least one row. With KyokaBetu = 1, each master row whose Visible
                ' is not 0 becomes a combo item, and the first of them is selected.
                If YorokuGlobal.M_KYOKASYOKEN(0).KyokaBetu = 1 Then
                    Dim kyokasyoken As M_KYOKASYOKEN
                    Dim item As ComYorokuDropDownItem
                    For Each kyokasyoken In YorokuGlobal.M_KYOKASYOKEN
                        If kyokasyoken.Visible = 0 Then Continue For
                        item = New ComYorokuDropDownItem
                        item.Value = kyokasyoken
                        cmbSubject.Items.Add(item)
                    Next
                    cmbSubject.SelectedIndex = 0
                    cmbSubject.Visible = True
                End If

            Case Enum種類.入学時の障害
                lblKomoku.Text = "様式2-2 入学時の障害"
            Case Enum種類.特別支援行動の記録
                lblKomoku.Text = "様式2-2 特別支援行動の記録"
        End Select

        ' Next-school data is only needed by SetSotugyoInfo. The connection is closed in Finally,
        ' and a load error propagates after the close.
        If P_MODE = Enum種類.卒業 Then
            Dim clsDB As New clsDB
            clsDB.Connect()
            Try
                _L_D_SINGAKU.LoadData(clsDB)
            Catch ex As Exception
                Throw
            Finally
                clsDB.DisConnect(True)
            End Try
        End If

        ' The grid is told the mode before any setter runs, so the setters and later grid calls
        ' can act on it.
        sprList.P_MODE = P_MODE

        ' Dispatches to the grid setter for the mode. Only 総合的な学習 and 総合所見 set 全員に貼り付け to True
        ' here.
        Select Case P_MODE
            Case Enum種類.学習のようす
                sprList.SetHyokaHyotei(_L_D_SIDO, _Gakunen)
            Case Enum種類.道徳
                sprList.SetDotoku(_L_D_SIDO)
            Case Enum種類.外国語
                sprList.SetGaikokugo(_L_D_SIDO, _Gakunen)
            Case Enum種類.総合的な学習
                sprList.全員に貼り付け = True
                sprList.SetSogoGakusyu(_L_D_SIDO)
            Case Enum種類.特別活動
                sprList.SetTokubetuKatudo(_L_D_SIDO)
            Case Enum種類.行動の記録
                sprList.SetKodoKiroku(_L_D_SIDO)
            Case Enum種類.総合所見
                sprList.全員に貼り付け = True
                sprList.SetSogoSyoken(_L_D_SIDO)
            Case Enum種類.出欠の記録
                sprList.SetSyuketu(_L_D_SIDO)
            Case Enum種類.教科別所見
                ' With KyokaBetu = 0 the grid gets Nothing as the subject. Otherwise it gets the
                ' master row held by the first selected combo item.
                If YorokuGlobal.M_KYOKASYOKEN(0).KyokaBetu = 0 Then
                    sprList.SetKyokaSyoken(_L_D_SIDO, Nothing)
                Else
                    sprList.SetKyokaSyoken(_L_D_SIDO, cmbSubject.SelectedItem.Value)
                End If
            Case Enum種類.児童情報
                sprList.SetJidoInfo(_L_D_JIDO)
            Case Enum種類.入学
                sprList.SetNyugakuInfo(_L_D_JIDO)
            Case Enum種類.転入
                sprList.SetTenNyugakuInfo(_L_D_JIDO)
            Case Enum種類.転学
                sprList.SetTengakuInfo(_L_D_JIDO)
            Case Enum種類.卒業
                sprList.SetSotugyoInfo(_L_D_JIDO, _L_D_SINGAKU)
            Case Enum種類.備考
                sprList.SetMemo(_L_D_JIDO)
            Case Enum種類.入学時の障害
                sprList.SetShogai(_L_D_JIDO)
            Case Enum種類.特別支援行動の記録
                sprList.SetTokusiKodo(_L_D_SIDO)
        End Select

        ' The five free-text modes listed here call the inherited CursorDirectionUnvisible. The
        ' other modes leave that as it was.
        If P_MODE = Enum種類.教科別所見 _
          OrElse P_MODE = Enum種類.道徳 _
          OrElse P_MODE = Enum種類.総合所見 _
          OrElse P_MODE = Enum種類.入学時の障害 _
          OrElse P_MODE = Enum種類.特別支援行動の記録 Then
            CursorDirectionUnvisible()
        End If

    End Sub

    ''' <summary>
    ''' Raised by sprList with the text to paste. After a confirmation that defaults to nothing on
    ''' No, the text is written into the active column for every row below the frozen header rows.
    ''' </summary>
    Private Sub sprList_PasteAllJido(strText As String) Handles sprList.PasteAllJido
        If ComYorokuMessageB.ShowMessage(Me, "全員に貼り付け", "{0}します。" & vbCrLf & "よろしいですか？", "上書き") = DialogResult.No Then Exit Sub

        Dim x As Integer = sprList.ActiveSheet.ActiveColumnIndex

        Dim y As Integer

        ' For example, with 2 frozen rows and 32 rows in total, rows 2 to 31 receive the text (30
        ' students), and the header rows stay untouched.
        For y = sprList.ActiveSheet.FrozenRowCount To sprList.ActiveSheet.RowCount - 1
            sprList.ActiveSheet.Cells(y, x).Value = strText
        Next

    End Sub


#End Region

#Region "ボタンイベント"
    ''' <summary>
    ''' The return value of ExecuteSave is returned as is. A failed validation gives False, and a
    ''' database error surfaces as an exception.
    ''' </summary>
    Protected Overrides Function OnSave() As Boolean
        Return ExecuteSave()
    End Function

    ''' <summary>
    ''' Returns True when the cancel may go ahead. If the grid has no edits, the selection is
    ''' written back without asking.
    ''' </summary>
    Protected Overrides Function OnCancel() As Boolean

        If sprList.IsModified = False Then
            P_NENDO = _Nendo
            P_GAKUNEN = _Gakunen
            P_KUMI = _Kumi
            Return True
        End If

        Dim ret As DialogResult = ComYorokuMessageC.ShowMessage(Me, "キャンセル", "編集内容を保存しますか？" & vbCrLf & "保存しない場合、編集内容が失われます。")

        ' Cancel in the three-way dialog keeps the form open with its edits. No discards the edits
        ' but still writes back the selection. Yes falls through to ExecuteSave, so a failed
        ' validation also keeps the form open.
        If ret = Windows.Forms.DialogResult.Cancel Then
            Return False
        ElseIf ret = Windows.Forms.DialogResult.No Then
            P_NENDO = _Nendo
            P_GAKUNEN = _Gakunen
            P_KUMI = _Kumi
            Return True
        End If

        Return ExecuteSave()
    End Function

    ''' <summary>
    ''' Nothing happens for an empty class. The grid is saved before printing, so a validation
    ''' failure stops the print and the printout matches the database.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If _L_D_JIDO.Count = 0 Then Exit Sub

        '画面情報の保存
        If ExecuteSave() = False Then Exit Sub

        ' With no data columns beyond the frozen ones plus one, there is nothing to print. For
        ' example, 4 frozen columns and a ColumnCount of 5 shows the message.
        If sprList.ActiveSheet.ColumnCount <= sprList.ActiveSheet.FrozenColumnCount + 1 Then
            ComYorokuMessageA.ShowMessage(Me, Me.Text, "{0}", "印刷する項目がありません。")
            Exit Sub
        End If

        Using sprintDialog As New ComSpreadPrintDialog

            ' Every enum member has a case below, so landScape always ends up True and copyColumn
            ' is always set. PAPER_FIX is set for every mode except 学習のようす.
            Dim copyColumn As Integer = -1
            Dim landScape As Boolean = False

            Select Case P_MODE
                Case Enum種類.児童情報
                    sprintDialog.Title = "学籍に関する記録一覧（児童情報）"
                    sprintDialog.FormName = "児童情報"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 2
                Case Enum種類.入学
                    sprintDialog.Title = "学籍に関する記録一覧（入学）"
                    sprintDialog.FormName = "入学"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 2
                Case Enum種類.転入
                    sprintDialog.Title = "学籍に関する記録一覧（転入学）"
                    sprintDialog.FormName = "転入学"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 2
                Case Enum種類.転学
                    sprintDialog.Title = "学籍に関する記録一覧（転学）"
                    sprintDialog.FormName = "転学"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 2
                Case Enum種類.卒業
                    sprintDialog.Title = "学籍に関する記録一覧（卒業）"
                    sprintDialog.FormName = "卒業"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 2
                Case Enum種類.備考
                    sprintDialog.Title = "学籍に関する記録一覧（備考）"
                    sprintDialog.FormName = "学籍に関する記録一覧（備考）"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 5
                Case Enum種類.学習のようす
                    sprintDialog.Title = "学習の記録"
                    sprintDialog.FormName = "学習の記録"
                    landScape = True
                    copyColumn = 1
                Case Enum種類.外国語
                    sprintDialog.Title = "外国語活動の記録"
                    sprintDialog.FormName = "外国語"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 3
                Case Enum種類.総合的な学習
                    sprintDialog.Title = "総合的な学習の記録"
                    sprintDialog.FormName = "総合的な学習の記録"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 3
                Case Enum種類.特別活動
                    sprintDialog.Title = "特別活動の記録"
                    sprintDialog.FormName = "特別活動"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 1
                Case Enum種類.行動の記録
                    sprintDialog.Title = "行動の記録"
                    sprintDialog.FormName = "行動の記録"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 1
                Case Enum種類.総合所見
                    sprintDialog.Title = "総合所見"
                    sprintDialog.FormName = "総合所見"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 5
                Case Enum種類.道徳
                    sprintDialog.Title = "特別の教科　道徳"
                    sprintDialog.FormName = "特別の教科　道徳"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 5
                Case Enum種類.教科別所見
                    sprintDialog.Title = "各教科等の記録"
                    sprintDialog.FormName = "各教科等の記録"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 5
                Case Enum種類.出欠の記録
                    sprintDialog.Title = "出欠の記録"
                    sprintDialog.FormName = "出欠の記録"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 1
                Case Enum種類.入学時の障害
                    sprintDialog.Title = "入学時の障害"
                    sprintDialog.FormName = "入学時の障害"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 5
                Case Enum種類.特別支援行動の記録
                    sprintDialog.Title = "特別支援　行動の記録"
                    sprintDialog.FormName = "特別支援　行動の記録"
                    sprintDialog.PAPER_FIX = True
                    landScape = True
                    copyColumn = 5
            End Select

            ' Builds the print copy from sprList with the mode's copyColumn and orientation. The
            ' mode-specific tweaks after it act on that copy and never on sprList.
            sprPrint.Initialize(sprList, copyColumn, landScape)

            Select Case P_MODE
                Case Enum種類.学習のようす
                    ' In 学習のようす the second header row gets a fixed height of 140.
                    sprPrint.ActiveSheet.Rows(1).Height = 140
                ' From column 5 to the last column, the row 1 caption is moved up to row 0, and
                ' the cell is made to span both header rows and a single column. The loop variable
                ' y steps over columns, not rows.
                Case Enum種類.外国語, Enum種類.総合的な学習
                    Dim y As Integer
                    For y = 5 To sprPrint.ActiveSheet.ColumnCount - 1
                        sprPrint.ActiveSheet.Cells(0, y).Value = sprPrint.ActiveSheet.Cells(1, y).Value
                        sprPrint.ActiveSheet.Cells(0, y).RowSpan = 2
                        sprPrint.ActiveSheet.Cells(0, y).ColumnSpan = 1
                    Next
                ' Doubles the second header row, for example a height of 20 becomes 40.
                Case Enum種類.行動の記録, Enum種類.出欠の記録, Enum種類.転学
                    sprPrint.ActiveSheet.Rows(1).Height = sprPrint.ActiveSheet.Rows(1).Height * 2
            End Select

            ' The handler is added to the dialog that this Using block creates and disposes, so
            ' repeated prints do not pile up handlers on one object.
            AddHandler sprintDialog.ColumnWidthHosei, AddressOf ColumnWidthHodei
            sprintDialog.FpSpread = sprPrint
            sprintDialog.ShowDialog(Me)

        End Using

    End Sub

    ''' <summary>
    ''' Called back by the print dialog through ColumnWidthHosei. Only in 総合的な学習 does it
    ''' redistribute the widths of columns 5, 6 and 7, keeping their total unchanged.
    ''' </summary>
    Private Sub ColumnWidthHodei()
        If P_MODE = Enum種類.総合的な学習 Then
            '総合の時は、列の幅をあわせる
            Dim w As Integer = CInt(sprPrint.ActiveSheet.Columns(5).Width + sprPrint.ActiveSheet.Columns(6).Width + sprPrint.ActiveSheet.Columns(7).Width)
            ' For example, widths of 100, 120 and 80 give w = 300 and cw = 75. Columns 5 and 6
            ' become 75 and column 7 becomes 150, so any rounding remainder lands in column 7.
            Dim cw As Integer = CInt(Math.Floor(w / 4))
            sprPrint.ActiveSheet.Columns(5).Width = cw
            sprPrint.ActiveSheet.Columns(6).Width = cw
            sprPrint.ActiveSheet.Columns(7).Width = w - cw * 2
        End If
    End Sub

    ''' <summary>
    ''' Uses the same empty-class check, save-first rule and column check as printing. It then fills
    ''' a copy of a mode-specific .xls template and draws its borders.
    ''' </summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click

        If _L_D_JIDO.Count = 0 Then Exit Sub

        If ExecuteSave() = False Then Exit Sub

        If sprList.ActiveSheet.ColumnCount <= sprList.ActiveSheet.FrozenColumnCount + 1 Then
            ComYorokuMessageA.ShowMessage(Me, Me.Text, "{0}", "出力する項目がありません。")
            Exit Sub
        End If

        ' In the border calls below, copyColumn is the first body row and copyEndRow is the column
        ' that receives the output date in row 1. For grid modes copyEndRow is later replaced by
        ' sz.Width.
        Dim fname As String = String.Empty
        Dim srcFileName As String = String.Empty
        Dim copyColumn As Integer = 0
        Dim copyStartRow As Integer = 0
        Dim copyEndRow As Integer = 0
        Select Case P_MODE
            Case Enum種類.児童情報
                srcFileName = "学籍に関する記録一覧（児童情報）.xls"
                fname = "学籍に関する記録一覧（児童情報）"
                copyColumn = 5
                copyStartRow = 1
                copyEndRow = 14
            Case Enum種類.入学
                srcFileName = "学籍に関する記録一覧（入学）.xls"
                fname = "学籍に関する記録一覧（入学）"
                copyColumn = 5
                copyStartRow = 1
                copyEndRow = 16
            Case Enum種類.転入
                srcFileName = "学籍に関する記録一覧（転入学）.xls"
                fname = "学籍に関する記録一覧（転入学）"
                copyColumn = 5
                copyStartRow = 1
                copyEndRow = 13
            Case Enum種類.転学
                srcFileName = "学籍に関する記録一覧（転学）.xls"
                fname = "学籍に関する記録一覧（転学）"
                copyColumn = 5
                copyStartRow = 1
                copyEndRow = 16
            Case Enum種類.卒業
                srcFileName = "学籍に関する記録一覧（卒業）.xls"
                fname = "学籍に関する記録一覧（卒業）"
                copyColumn = 5
                copyStartRow = 1
                copyEndRow = 10
            Case Enum種類.備考
                srcFileName = "学籍に関する記録一覧（備考）.xls"
                fname = "学籍に関する記録一覧（備考）"
                copyColumn = 3
                copyStartRow = 1
                copyEndRow = 7
            Case Enum種類.学習のようす
                srcFileName = "学習の記録.xls"
                fname = "学習の記録"
                copyColumn = 4
                copyStartRow = 1
            Case Enum種類.外国語
                srcFileName = "外国語活動の記録.xls"
                fname = "外国語活動の記録"
                copyColumn = 3
                copyStartRow = 1
            Case Enum種類.総合的な学習
                srcFileName = "総合的な学習の記録.xls"
                fname = "総合的な学習の記録"
                copyColumn = 3
                copyStartRow = 1
                copyEndRow = 8
            Case Enum種類.特別活動
                srcFileName = "特別活動の記録.xls"
                fname = "特別活動の記録"
                copyColumn = 4
                copyStartRow = 1
            Case Enum種類.行動の記録
                srcFileName = "行動の記録.xls"
                fname = "行動の記録"
                copyColumn = 4
                copyStartRow = 1
            Case Enum種類.総合所見
                srcFileName = "総合所見.xls"
                fname = "総合所見"
                copyColumn = 3
                copyStartRow = 1
                copyEndRow = 6
            Case Enum種類.道徳
                srcFileName = "特別の教科　道徳.xls"
                fname = "特別の教科　道徳"
                copyColumn = 3
                copyStartRow = 1
                copyEndRow = 6
            Case Enum種類.教科別所見
                srcFileName = "教科別所見.xls"
                fname = "各教科等の記録"
                copyColumn = 3
                copyStartRow = 1
                copyEndRow = 6
            Case Enum種類.出欠の記録
                srcFileName = "出欠の記録.xls"
                fname = "出欠の記録"
                copyColumn = 4
                copyStartRow = 1
                copyEndRow = 11
            Case Enum種類.入学時の障害
                srcFileName = "入学時の障害.xls"
                fname = "入学時の障害"
                copyColumn = 3
                copyStartRow = 1
                copyEndRow = 6
            Case Enum種類.特別支援行動の記録
                srcFileName = "特別支援　行動の記録.xls"
                fname = "特別支援　行動の記録"
                copyColumn = 3
                copyStartRow = 1
                copyEndRow = 6
        End Select

        ' An empty path returned from the dialog skips the whole export with no message.
        Dim dirName As String = clsUtil.ExcelMakeDialog(Me, srcFileName, fname, "Excel出力", True)

        If String.IsNullOrEmpty(dirName) = False Then
            Dim xls As New ComExcel

            With xls

                ' ExcelMakeDialog が保存先に写した雛形を開く
                .OpenBook(dirName, dirName)

                ' The returned size gives the last column (Width) and the last row (Height) that
                ' the border loops below use.
                Dim sz As System.Drawing.Size = sprList.CopyToExcel(xls, copyColumn, copyStartRow)

                Dim kyoka As M_KYOKASYOKEN

                Select Case P_MODE
                    ' These modes share one border layout. Thin lines run on the left edge, after
                    ' column 5 and on the right edge, with hairlines between the other columns.
                    Case Enum種類.出欠の記録, Enum種類.道徳, Enum種類.総合所見, Enum種類.総合的な学習, Enum種類.備考, Enum種類.入学, Enum種類.転入, Enum種類.転学, Enum種類.卒業, Enum種類.入学時の障害, Enum種類.特別支援行動の記録, Enum種類.教科別所見


                        ' 備考 extends the bordered area by one column, because its columns 6 and 7
                        ' are merged per row further down.
                        If P_MODE = Enum種類.備考 Then
                            sz.Width += 1 '+1
                        End If

                        ' When per-subject entry is on, F2 receives the text of header cell (0, 6)
                        ' of the grid, which carries the subject caption into the sheet.
                        If P_MODE = Enum種類.教科別所見 Then
                            If YorokuGlobal.M_KYOKASYOKEN(0).KyokaBetu <> 0 Then
                                kyoka = cmbSubject.SelectedItem.Value

                                .Cell("F2").Value = sprList_Sheet1.Cells(0, 6).Text

                            End If
                        End If

                        Dim colIndx As Integer
                        For colIndx = 1 To sz.Width
                            If colIndx = 1 Then
                                .Cell(clsUtil.ExlR1C1ToA1(copyColumn, colIndx, sz.Height, colIndx)).Attr.LineLeft(BorderStyle.Thin, 1879048200)
                            End If
                            If colIndx = 5 OrElse colIndx = sz.Width Then
                                .Cell(clsUtil.ExlR1C1ToA1(copyColumn, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(copyColumn, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Hair, 1879048200)
                            End If
                        Next
                        ' Every fifth body row gets a thin bottom line and the others get a
                        ' hairline. For example, with copyColumn = 3 the rows 7, 12, 17 and the
                        ' last row are thin, since (7 - 3 + 1) Mod 5 = 0.
                        For rowIndx As Integer = copyColumn To sz.Height
                            If (rowIndx - copyColumn + 1) Mod 5 = 0 OrElse rowIndx = sz.Height Then
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Hair, 1879048200)
                            End If
                            If P_MODE = Enum種類.備考 Then
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 6, rowIndx, 7)).Attr.MergeCells = True
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 6)).Attr.HorizontalAlignment = HorizontalAlignment.Left
                            End If
                        Next
                    ' Two extra grid rows are copied to rows 2 and 3 from column 6 on. Vertical
                    ' lines start at row 2 instead of copyColumn, so those rows are framed too.
                    Case Enum種類.学習のようす
                        sprList.CopyToExcel(xls, 0, 6, 2, 6) '週時数
                        sprList.CopyToExcel(xls, 1, 6, 3, 6) '年間
                        Dim colIndx As Integer
                        For colIndx = 1 To sz.Width
                            If colIndx = 1 Then
                                .Cell(clsUtil.ExlR1C1ToA1(copyColumn, colIndx, sz.Height, colIndx)).Attr.LineLeft(BorderStyle.Thin, 1879048200)
                            End If
                            ' RightLintPos is tested with colIndx - 1, which turns the 1-based
                            ' sheet column back into the grid's 0-based column before the lookup.
                            If colIndx = 5 OrElse sprList.RightLintPos.Contains(colIndx - 1) OrElse colIndx = sz.Width Then
                                .Cell(clsUtil.ExlR1C1ToA1(2, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(2, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Hair, 1879048200)
                            End If
                        Next
                        .Cell(clsUtil.ExlR1C1ToA1(2, 6, 2, sz.Width)).Attr.LineTop(BorderStyle.Thin, 1879048200) '総合時数の上
                        .Cell(clsUtil.ExlR1C1ToA1(2, 6, 2, sz.Width)).Attr.LineBottom(BorderStyle.Hair, 1879048200) '総合時数の上
                        .Cell(clsUtil.ExlR1C1ToA1(3, 6, 3, sz.Width)).Attr.LineBottom(BorderStyle.Thin, 1879048200) '左下

                        For rowIndx As Integer = copyColumn To sz.Height
                            If (rowIndx - copyColumn + 1) Mod 5 = 0 OrElse rowIndx = sz.Height Then
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Hair, 1879048200)
                            End If
                        Next

                        ' The output date goes above the last copied column.
                        copyEndRow = sz.Width

                    ' Only one extra grid row is copied into row 2, which is framed with thin
                    ' lines above and below.
                    Case Enum種類.外国語
                        sprList.CopyToExcel(xls, 1, 6, 2, 6)
                        .Cell(clsUtil.ExlR1C1ToA1(2, 6, 2, sz.Width)).Attr.LineTop(BorderStyle.Thin, 1879048200) '総合時数の上
                        .Cell(clsUtil.ExlR1C1ToA1(2, 6, 2, sz.Width)).Attr.LineBottom(BorderStyle.Thin, 1879048200) '総合時数の上

                        Dim colIndx As Integer
                        For colIndx = 1 To sz.Width

                            If colIndx = 1 Then
                                .Cell(clsUtil.ExlR1C1ToA1(copyColumn, colIndx, sz.Height, colIndx)).Attr.LineLeft(BorderStyle.Thin, 1879048200)
                            End If
                            If colIndx = 5 OrElse colIndx = sz.Width Then
                                .Cell(clsUtil.ExlR1C1ToA1(2, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(2, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Hair, 1879048200)
                            End If
                        Next

                        For rowIndx As Integer = copyColumn To sz.Height
                            If (rowIndx - copyColumn + 1) Mod 5 = 0 OrElse rowIndx = sz.Height Then
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Hair, 1879048200)
                            End If
                        Next

                        copyEndRow = sz.Width

                    ' Same layout as 学習のようす, except that no extra thin separators are drawn from
                    ' RightLintPos.
                    Case Enum種類.特別活動, Enum種類.行動の記録
                        sprList.CopyToExcel(xls, 0, 6, 2, 6) '週時数
                        sprList.CopyToExcel(xls, 1, 6, 3, 6) '年間

                        Dim colIndx As Integer
                        For colIndx = 1 To sz.Width

                            If colIndx = 1 Then
                                .Cell(clsUtil.ExlR1C1ToA1(copyColumn, colIndx, sz.Height, colIndx)).Attr.LineLeft(BorderStyle.Thin, 1879048200)
                            End If
                            If colIndx = 5 OrElse colIndx = sz.Width Then
                                .Cell(clsUtil.ExlR1C1ToA1(2, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(2, colIndx, sz.Height, colIndx)).Attr.LineRight(BorderStyle.Hair, 1879048200)
                            End If
                        Next

                        .Cell(clsUtil.ExlR1C1ToA1(2, 6, 2, sz.Width)).Attr.LineTop(BorderStyle.Thin, 1879048200) '総合時数の上
                        .Cell(clsUtil.ExlR1C1ToA1(2, 6, 2, sz.Width)).Attr.LineBottom(BorderStyle.Hair, 1879048200) '総合時数の上
                        .Cell(clsUtil.ExlR1C1ToA1(3, 6, 3, sz.Width)).Attr.LineBottom(BorderStyle.Thin, 1879048200) '左下

                        For rowIndx As Integer = copyColumn To sz.Height
                            If (rowIndx - copyColumn + 1) Mod 5 = 0 OrElse rowIndx = sz.Height Then
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Thin, 1879048200)
                            Else
                                .Cell(clsUtil.ExlR1C1ToA1(rowIndx, 1, rowIndx, sz.Width)).Attr.LineBottom(BorderStyle.Hair, 1879048200)
                            End If
                        Next

                        copyEndRow = sz.Width

                End Select

                '日付
                .Cell(clsUtil.ExlR1C1ToA1(1, copyEndRow)).Value = "出力日：" & Now.ToString("yyyy/MM/dd")
                ' The date cell written just above sits in row 1 at column copyEndRow. That is the
                ' fixed column from the mode table for template modes (for example 14 for 児童情報)
                ' and sz.Width for grid modes.
                .Cell(clsUtil.ExlR1C1ToA1(1, copyEndRow)).Attr.HorizontalAlignment = HorizontalAlignment.Right

                ' The workbook is closed with True before the completion message is shown.
                .CloseBook(True)
                ComYorokuMessageA.ShowMessage(Me, "Excel出力", "{0}しました。", "Excel出力が完了")
            End With

        End If

    End Sub

#End Region

    ''' <summary>
    ''' The current subject's edits are first stored in _L_D_SIDO in memory and then the new subject
    ''' is shown. Switching subjects therefore keeps unsaved input, but nothing reaches the database
    ''' until ExecuteSave.
    ''' </summary>
    Private Sub cmbSubject_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSubject.SelectedIndexChanged
        ' Under Mono a closing form validates every combo, hidden ones too, and each validation
        ' raises this event; outside 教科別所見 the combo has no subject.
        If cmbSubject.SelectedItem Is Nothing Then Exit Sub
        sprList.SaveData(_L_D_SIDO)
        sprList.SetKyokaSyoken(_L_D_SIDO, cmbSubject.SelectedItem.Value)
    End Sub

    ''' <summary>
    ''' 学習のようす and 外国語 pass False as the third argument, and all other modes pass True. An empty
    ''' combo sets _Gakunen to 0 rather than leaving a stale grade.
    ''' </summary>
    Protected Overrides Sub SetGakunenCombo()
        If P_MODE = Enum種類.学習のようす OrElse P_MODE = Enum種類.外国語 Then
            ComControl.ComUtility.SetGakunenCombo(cmbGakunen, _Nendo, False, True)
        Else
            ComControl.ComUtility.SetGakunenCombo(cmbGakunen, _Nendo, True, True)
        End If

        If cmbGakunen.SelectedIndex = -1 Then
            _Gakunen = 0
        Else
            _Gakunen = cmbGakunen.SelectedValue
        End If

    End Sub

    ''' <summary>
    ''' Validation runs before anything is copied or written, and returns False on failure. Database
    ''' errors roll back the transaction and are rethrown, so callers only ever see True or an
    ''' exception from this point on.
    ''' </summary>
    Protected Overrides Function ExecuteSave() As Boolean

        If sprList.CheckInputData(Me) = False Then Return False

        ' This mode split must match the one in the database block below. Otherwise the list that
        ' received the grid edits would not be the one that gets written.
        If P_MODE = Enum種類.児童情報 _
            OrElse P_MODE = Enum種類.入学 _
            OrElse P_MODE = Enum種類.転入 _
            OrElse P_MODE = Enum種類.転学 _
            OrElse P_MODE = Enum種類.卒業 _
            OrElse P_MODE = Enum種類.備考 _
            OrElse P_MODE = Enum種類.入学時の障害 Then
            sprList.SaveData(_L_D_JIDO)
        Else
            sprList.SaveData(_L_D_SIDO)
        End If

        Dim clsDB As New clsDB

        clsDB.Connect()

        Try

            ' The whole list update runs in one transaction. Any exception rolls all of it back,
            ' and the connection is always closed in Finally.
            clsDB.BeginTransaction()

            If P_MODE = Enum種類.児童情報 _
            OrElse P_MODE = Enum種類.入学 _
            OrElse P_MODE = Enum種類.転入 _
            OrElse P_MODE = Enum種類.転学 _
            OrElse P_MODE = Enum種類.卒業 _
            OrElse P_MODE = Enum種類.備考 _
            OrElse P_MODE = Enum種類.入学時の障害 Then
                _L_D_JIDO.Update(clsDB, True)
            Else
                _L_D_SIDO.Update(clsDB, True)
            End If

            clsDB.Commit()

        Catch ex As Exception
            clsDB.RollBack()
            Throw
        Finally
            clsDB.DisConnect(True)
        End Try

        ' The selection is written back only after a successful commit.
        P_NENDO = _Nendo
        P_GAKUNEN = _Gakunen
        P_KUMI = _Kumi

        Return True
    End Function

    ''' <summary>
    ''' The base hook for a changed year, grade or class. It reloads both lists and redraws the grid
    ''' with the same dispatch as OnShown. It neither sets 全員に貼り付け nor reloads _L_D_SINGAKU, so the
    ''' next-school list from OnShown is reused.
    ''' </summary>
    Protected Overrides Sub NendoGakunenKumiChanged()

        clsUtil.GetJidoInfo(_Nendo, _Gakunen, _Kumi, _L_D_JIDO, _L_D_SIDO)

        Select Case P_MODE
            Case Enum種類.学習のようす
                sprList.SetHyokaHyotei(_L_D_SIDO, _Gakunen)
            Case Enum種類.道徳
                sprList.SetDotoku(_L_D_SIDO)
            Case Enum種類.外国語
                sprList.SetGaikokugo(_L_D_SIDO, _Gakunen)
            Case Enum種類.総合的な学習
                sprList.SetSogoGakusyu(_L_D_SIDO)
            Case Enum種類.特別活動
                sprList.SetTokubetuKatudo(_L_D_SIDO)
            Case Enum種類.行動の記録
                sprList.SetKodoKiroku(_L_D_SIDO)
            Case Enum種類.総合所見
                sprList.SetSogoSyoken(_L_D_SIDO)
            Case Enum種類.出欠の記録
                sprList.SetSyuketu(_L_D_SIDO)
            Case Enum種類.教科別所見
                If YorokuGlobal.M_KYOKASYOKEN(0).KyokaBetu = 0 Then
                    sprList.SetKyokaSyoken(_L_D_SIDO, Nothing)
                Else
                    ' A new subject selection is handled by cmbSubject_SelectedIndexChanged. Here
                    ' the subject that is already selected is simply shown again for the new
                    ' class.
                    sprList.SetKyokaSyoken(_L_D_SIDO, cmbSubject.SelectedItem.Value)
                End If
            Case Enum種類.児童情報
                sprList.SetJidoInfo(_L_D_JIDO)
            Case Enum種類.入学
                sprList.SetNyugakuInfo(_L_D_JIDO)
            Case Enum種類.転入
                sprList.SetTenNyugakuInfo(_L_D_JIDO)
            Case Enum種類.転学
                sprList.SetTengakuInfo(_L_D_JIDO)
            Case Enum種類.卒業
                sprList.SetSotugyoInfo(_L_D_JIDO, _L_D_SINGAKU)
            Case Enum種類.備考
                sprList.SetMemo(_L_D_JIDO)
            Case Enum種類.入学時の障害
                sprList.SetShogai(_L_D_JIDO)
            Case Enum種類.特別支援行動の記録
                sprList.SetTokusiKodo(_L_D_SIDO)
        End Select

    End Sub

End Class
