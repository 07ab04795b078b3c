' Saves, validates, prints and exports one child's basic record on this form. Saving writes the
' child record, its per-year class history and any new contact or next-school entries in one
' transaction, and adds new items to the in-memory lists only after the commit succeeds. Printing
' builds a data table for a chosen set of children, then shows it in a viewer or writes one Excel
' sheet per child from a template sheet. The history helpers fill the grade rows from the records
' and later read them back, so SaveRirekiData depends on the years SetRireki stored in each row's
' year label.
Imports ComControl
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess

Partial Public Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

#Region "保存処理"

    ''' <summary>
    ''' Writes the child, its history rows and any new lookup entries; on any failure the
    ''' transaction is rolled back and the exception goes to the caller, with the connection closed
    ''' either way.
    ''' </summary>
    Public Sub SaveProc(ByVal prmForm As ComControl.ComYorokuFormJ, _
                        ByVal L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO, _
                        ByVal D_JIDO As PRJ_DBAccess.D_JIDO, _
                        ByVal L_D_RIREKI As PRJ_DBAccess.LIST_D_RIREKI, _
                        ByVal L_D_RENRAKU As PRJ_DBAccess.LIST_D_RENRAKU)
        ' The record goes to the form's SaveData and the grade rows are read into history records
        ' before the connection opens, so the transaction holds only database writes.
        prmForm.SaveData(D_JIDO)
        '履歴情報の保存
        SaveRirekiData()
        Dim db As New ComLib.DB.clsDB
        db.Connect()
        Try
            Dim isInsert As Boolean = False
            ' An Id of -1 marks a child not yet stored, which decides whether the history rows get
            ' a new Id and whether the child joins L_D_JIDO.
            If D_JIDO.Id = -1 Then
                isInsert = True
            End If
            db.BeginTransaction()
            ' For a new child, the loop below copies the Id held by D_JIDO after this Update into
            ' every history row, so the history rows must be saved after the child record.
            D_JIDO.Update(db, False)
            If isInsert Then
                For Each D_RIREKI As PRJ_DBAccess.D_RIREKI In L_D_RIREKI
                    D_RIREKI.Id = D_JIDO.Id
                Next
            End If

            '履歴の保存
            L_D_RIREKI.Update(db)

            Dim newRenraku1 As PRJ_DBAccess.D_RENRAKU = Nothing
            Dim newRenraku2 As PRJ_DBAccess.D_RENRAKU = Nothing
            Dim newSingaku As PRJ_DBAccess.D_SINGAKU = Nothing
            If Not String.IsNullOrEmpty(D_JIDO.Renraku1) Then
                If L_D_RENRAKU.FindData(D_JIDO.Renraku1) Is Nothing Then
                    Dim D_RENRAKU As New PRJ_DBAccess.D_RENRAKU
                    ' New entries go at the end of the list order: with 4 stored contacts, Orderby
                    ' becomes 5.
                    D_RENRAKU.Orderby = L_D_RENRAKU.Count + 1
                    D_RENRAKU.Renraku = D_JIDO.Renraku1
                    D_RENRAKU.Update(db)
                    ' The new entry goes into L_D_RENRAKU after Commit. The Renraku2 check below
                    ' also compares with it. If both contacts are the same text, only one
                    ' entry is added.
                    newRenraku1 = D_RENRAKU
                End If
            End If
            If Not String.IsNullOrEmpty(D_JIDO.Renraku2) Then
                If L_D_RENRAKU.FindData(D_JIDO.Renraku2) Is Nothing AndAlso _
                        (newRenraku1 Is Nothing OrElse D_JIDO.Renraku2 <> newRenraku1.Renraku) Then
                    Dim D_RENRAKU As New PRJ_DBAccess.D_RENRAKU
                    ' Counts the first contact if it was added in this same save and is not yet in
                    ' the list: with 4 stored contacts and a new Renraku1, Renraku2 gets Orderby
                    ' 6.
                    D_RENRAKU.Orderby = L_D_RENRAKU.Count + 1 + If(newRenraku1 Is Nothing, 0, 1)
                    D_RENRAKU.Renraku = D_JIDO.Renraku2
                    D_RENRAKU.Update(db)
                    newRenraku2 = D_RENRAKU
                End If
            End If


            ' A new next-school name is stored with the address typed for it; a name already in
            ' the list is not added again and its stored address stays as it is.
            If Not String.IsNullOrEmpty(D_JIDO.SingakuGako) Then
                If L_D_SINGAKU.FindData(D_JIDO.SingakuGako) Is Nothing Then
                    Dim D_SINGAKU As New PRJ_DBAccess.D_SINGAKU
                    D_SINGAKU.Orderby = L_D_SINGAKU.Count + 1
                    D_SINGAKU.Singaku = D_JIDO.SingakuGako
                    D_SINGAKU.SingakuAdrs = D_JIDO.SingakuAddress
                    D_SINGAKU.Update(db)
                    newSingaku = D_SINGAKU
                End If
            End If

            ' The lists are changed only after Commit, so if any write throws, the in-memory lists
            ' still match the database after the rollback.
            db.Commit()
            If newRenraku1 IsNot Nothing Then
                L_D_RENRAKU.Add(newRenraku1)
            End If
            If newRenraku2 IsNot Nothing Then
                L_D_RENRAKU.Add(newRenraku2)
            End If
            If newSingaku IsNot Nothing Then
                L_D_SINGAKU.Add(newSingaku)
            End If
            If isInsert Then
                L_D_JIDO.Add(D_JIDO)
            End If
        Catch ex As Exception
            ' Throw without an argument keeps the original stack trace for the caller.
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

    End Sub

#Region "入力チェック"
    ''' <summary>
    ''' Checks fields in screen order and stops at the first failure, showing a message, switching
    ''' to the tab that holds the field and focusing it; returns True only when every check passes.
    ''' </summary>
    Private Function CheckInput() As Boolean

        ''***児童情報のチェック***
        '児童氏名の入力チェック
        If String.IsNullOrEmpty(edtName.TextValue) Then
            ' The child's name is the only field that is always required.
            ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}が入力されていません。", "児童氏名")
            ChangeTab(1)
            edtName.Focus()
            Return False
        End If

        '生年月日の入力チェック
        If Not String.IsNullOrEmpty(numSeinen.TextValue) AndAlso _
                Not String.IsNullOrEmpty(numSeiTuki.TextValue) AndAlso _
                Not String.IsNullOrEmpty(numSeihi.TextValue) Then
            ' The birth date is checked only when year, month and day are all filled; a partly
            ' filled or empty date passes.
            If Not ComShare.clsUtil.IsDateCheck(numSeinen.TextValue, numSeiTuki.TextValue, numSeihi.TextValue) Then
                ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}が間違っています。", "生年月日")
                ChangeTab(1)
                numSeihi.Focus()
                Return False
            End If
        End If
        '郵便番号の入力チェック
        If Not edtPostNumber.TextValue = "   -    " AndAlso _
        Not edtPostNumber.TextValue = "   -" AndAlso _
        Not (System.Text.RegularExpressions.Regex.IsMatch(edtPostNumber.TextValue, "\d{3}-\d{4}", _
            System.Text.RegularExpressions.RegexOptions.ECMAScript)) Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}が間違っています。", "郵便番号の形式")
            ChangeTab(1)
            edtPostNumber.Focus()
            Return False
        End If

        ' CheckDate shows its own message but does not change tabs, so each caller picks the tab
        ' and the field to focus.
        If Not CheckDate(numNyugakuNen, numNyugakuTuki, numNyugakuHi, "入学年月日") Then
            ChangeTab(2)
            numNyugakuHi.Focus()
            Return False
        End If

        If Not CheckDate(edtSotuNen, edtSotuTuki, edtSotuHi, "卒業年月日") Then
            ChangeTab(3)
            edtSotuHi.Focus()
            Return False
        End If

        ' Transfer-in and transfer-out dates are checked only while their check boxes are ticked.
        If chkTennyu.Checked Then
            If Not CheckDate(edtTennyuNen, edtTennyuTuki, edtTennyuHi, "転入年月日") Then
                ChangeTab(4)
                edtTennyuHi.Focus()
                Return False
            End If
        End If

        If chkTensyutu.Checked Then
            If Not CheckDate(edtTensyutuNen, edtTensyutuTuki, edtTensyutuHi, "転出年月日") Then
                ChangeTab(5)
                edtTensyutuHi.Focus()
                Return False
            End If
            If Not CheckDate(edtUkeireNen, edtUkeireTuki, edtUkeireHi, "受入れ年月日") Then
                ChangeTab(5)
                edtUkeireHi.Focus()
                Return False
            End If
        End If

        '進学先住所が入力されていない場合
        If Not String.IsNullOrEmpty(cmbSingaku.TextValue) AndAlso _
        String.IsNullOrEmpty(edtSingakuAddress.TextValue) Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}が入力されていません。", "進学先住所")
            ChangeTab(3)
            edtSingakuAddress.Focus()
            Return False
        End If

        '進学先が入力されていない場合
        If String.IsNullOrEmpty(cmbSingaku.TextValue) AndAlso _
        Not (String.IsNullOrEmpty(edtSingakuAddress.TextValue)) Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}が入力されていません。", "進学先")
            ChangeTab(3)
            cmbSingaku.Focus()
            Return False
        End If

        Return True
    End Function
#End Region
#End Region
#Region "印刷処理"

    ''' <summary>
    ''' The shared print mode m_PrintKbn picks both the dialog title and the output, either the
    ''' viewer or an Excel workbook; m_PrintHani, read after the options dialog closes, picks which
    ''' children are included.
    ''' </summary>
    Public Shared Sub PrintProc(ByVal prmForm As ComControl.ComYorokuFormJ, _
                                ByVal P_L_JIDO As LIST_D_JIDO, _
                                ByVal P_JIDO As D_JIDO)
        Using F_Print As New F_Print
            If m_PrintKbn = Enum印刷区分.印刷 Then
                F_Print.P_Title = "印刷"
            Else
                F_Print.P_Title = "出力"
            End If

            ' Any result other than OK cancels without building print data.
            If F_Print.ShowDialog(prmForm) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            Dim L_SELECT As New List(Of Integer)
            Select Case m_PrintHani
                Case mdlJido.Enum印刷範囲.表示中の児童
                    ' Shown child only: a single Id.
                    L_SELECT.Add(P_JIDO.Id)
                Case mdlJido.Enum印刷範囲.検索条件すべて
                    ' All children in the current search result, in list order.
                    For Each D_JIDO As D_JIDO In P_L_JIDO
                        L_SELECT.Add(D_JIDO.Id)
                    Next
                Case mdlJido.Enum印刷範囲.児童の選択
                    ' The selection dialog is given the same L_SELECT list that is later passed to
                    ' SetJidoKihon; only Cancel stops here, and other results carry on to
                    ' printing.
                    Using F_SELECT As New PRJ_SidoYoroku.F_SelectJido
                        F_SELECT.L_JIDO = P_L_JIDO
                        F_SELECT.L_SELECT = L_SELECT
                        F_SELECT.P_MODE = F_Print.P_Title
                        If F_SELECT.ShowDialog(prmForm) = System.Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End Using
            End Select
            ' The print kind is set before the table is built, because CreateJidoKihon and
            ' SetJidoKihon run only after this line.
            m_PrintSyurui = mdlJido.Enum印刷種類.基本情報
            '印刷データの作成
            CreateJidoKihon()
            SetJidoKihon(P_L_JIDO, L_SELECT)

            If mdlJido.m_PrintKbn = Enum印刷区分.印刷 Then
                Using F_VIEWER As New PRJ_JidoInfo.F_Viewer
                    ' The viewer receives the shared table m_dtJidoKihon that SetJidoKihon has
                    ' just filled.
                    F_VIEWER.DT_JIDO = m_dtJidoKihon
                    F_VIEWER.ShowDialog()
                End Using
            Else
                Dim I As Integer = 0
                Dim strBookName As String = String.Empty
                Dim strBookNo As String = String.Empty
                Dim strSheetName As String = String.Empty

                strBookNo = "基本情報.xls"
                strBookName = "基本情報"

                ' An empty sheet name means the Excel dialog was dismissed, and nothing is
                ' written.
                strSheetName = clsUtil.ExcelMakeDialog(prmForm, strBookNo, strBookName, "Excel出力", True)
                If Not String.IsNullOrEmpty(strSheetName) Then
                    Dim E_KOBETU As New ComControl.ComExcel
                    With E_KOBETU
                        ' ExcelMakeDialog が保存先に写した雛形を開く
                        .OpenBook(strSheetName, strSheetName)

                        '■データの出力
                        Dim strJido As String
                        For Each drJido As DataRow In m_dtJidoKihon.Rows
                            '■新しいシートを作る
                            I += 1
                            strJido = drJido("lngIdJido").ToString.Trim
                            ' Each sheet is named from the trimmed child Id followed by the name,
                            ' and the same text is looked up on the next line to make that sheet
                            ' current before cells are written.
                            .CopySheet(0, I, strJido + drJido("strName").ToString)
                            .SheetNo = .SheetNo2(strJido + drJido("strName").ToString)

                            '年度・学年
                            .Cell("H3").Value = drJido("intNendo").ToString
                            .Cell("K3").Value = "年度"
                            ' Spaces are removed from the grade-and-class text before writing.
                            .Cell("M3").Value = drJido("strNenkumi").ToString.Replace(" ", "").ToString
                            '氏名・ふりがな
                            .Cell("H5").Value = drJido("strName").ToString
                            .Cell("Q5").Value = drJido("strFname").ToString
                            '男女
                            .Cell("M7").Value = drJido("strSex").ToString.Trim
                            '生年月日
                            .Cell("L8").Value = drJido("intSeinen").ToString
                            .Cell("P8").Value = drJido("bytSeituki").ToString
                            .Cell("R8").Value = drJido("bytSeihi").ToString

                            '入学年月日
                            .Cell("N10").Value = drJido("intNyunen").ToString
                            .Cell("R10").Value = drJido("intNyugakuTuki").ToString
                            .Cell("T10").Value = drJido("intNyugakuHi").ToString
                            '転入
                            .Cell("W10").Value = drJido("strHennyu").ToString
                            '学年履歴
                            .Cell("H11").Value = drJido("intNen1").ToString
                            .Cell("M11").Value = drJido("strKumi1").ToString
                            .Cell("O11").Value = drJido("intSyuseki1").ToString
                            .Cell("H12").Value = drJido("intNen2").ToString
                            .Cell("M12").Value = drJido("strKumi2").ToString
                            .Cell("O12").Value = drJido("intSyuseki2").ToString
                            .Cell("H13").Value = drJido("intNen3").ToString
                            .Cell("M13").Value = drJido("strKumi3").ToString
                            .Cell("O13").Value = drJido("intSyuseki3").ToString

                            .Cell("S11").Value = drJido("intNen4").ToString
                            .Cell("X11").Value = drJido("strKumi4").ToString
                            .Cell("Z11").Value = drJido("intSyuseki4").ToString
                            .Cell("S12").Value = drJido("intNen5").ToString
                            .Cell("X12").Value = drJido("strKumi5").ToString
                            .Cell("Z12").Value = drJido("intSyuseki5").ToString
                            .Cell("S13").Value = drJido("intNen6").ToString
                            .Cell("X13").Value = drJido("strKumi6").ToString
                            .Cell("Z13").Value = drJido("intSyuseki6").ToString

                            '郵便番号・住所
                            .Cell("M15").Value = drJido("strYubin").ToString.Trim
                            .Cell("M16").Value = drJido("strAdre1").ToString.Trim
                            '電話１・校区
                            .Cell("M18").Value = drJido("strTel").ToString.Trim
                            .Cell("M19").Value = drJido("strChiku").ToString.Trim
                            'Mailアドレス
                            .Cell("M20").Value = drJido("strEmail").ToString.Trim
                            '保護者・父母保護者
                            .Cell("M22").Value = drJido("strHogo").ToString.Trim
                            .Cell("M23").Value = drJido("strFHogo").ToString.Trim
                            '父母保護者住所
                            .Cell("M24").Value = drJido("strFAdre1").ToString.Trim
                            '児童特性等
                            .Cell("H27").Value = drJido("strKyodai").ToString.Trim
                            '連絡先1・連絡先2
                            .Cell("H30").Value = drJido("strRenraku1").ToString.Trim
                            .Cell("H31").Value = drJido("strRenraku2").ToString.Trim
                            'TEL・勤務先
                            .Cell("M30").Value = drJido("strTelkin1").ToString.Trim
                            .Cell("M31").Value = drJido("strTelkin2").ToString.Trim

                            '転入年月日
                            .Cell("L33").Value = drJido("intTenNNen").ToString.Trim
                            .Cell("P33").Value = drJido("bytTenNTuki").ToString.Trim
                            .Cell("R33").Value = drJido("bytTenNHi").ToString.Trim
                            '転出年月日
                            .Cell("L34").Value = drJido("intTenSNen").ToString.Trim
                            .Cell("P34").Value = drJido("bytTenSTuki").ToString.Trim
                            .Cell("R34").Value = drJido("bytTenSHi").ToString.Trim

                            'メモ
                            .Cell("H36").Value = drJido("strMemo").ToString
                            '出力フォルダ
                            .Cell("Y40").Value = drJido("strSyutsuryoku").ToString

                            '2017以降５年生の時のみ
                            If G_MaxGakunen <> 6 Then
                                .Cell("S11:AA13").Value = String.Empty
                                .Cell("S11:AA13").Attr.Box(1, 0, 1879048200)
                            End If
                        Next
                        '雛形の削除
                        .DeleteSheet(.SheetNo2("雛形"), 1)
                        .ActiveSheet = 0

                        .CloseBook(True)
                        ComControl.ComYorokuMessageA.ShowMessage(prmForm, "Excel出力", "{0}しました。", "Excel出力が完了")
                    End With
                End If
            End If
        End Using
    End Sub
#End Region
#Region "履歴の処理"
    ''' <summary>
    ''' Fills one row of controls per grade up to the child's current grade, naming each row's
    ''' controls with its number 1 to 6, and hides the rows above it.
    ''' </summary>
    Private Sub SetRireki()
        ' Works back to the year of grade 1: year 2020 at grade 3 gives 2018, so rows 1 to 3 show
        ' 2018, 2019 and 2020.
        Dim svrNen As Integer = P_D_JIDO.Nendo - P_D_JIDO.Gakunen + 1

        For I = 1 To P_D_JIDO.Gakunen
            ' Find(...)(0) expects every numbered control to exist; a missing name throws here.
            Dim lblNendo As Label = CType(Me.Controls.Find("lblNendo" & I.ToString, True)(0), Label)
            Dim lblGakunen As Label = CType(Me.Controls.Find("lblGakunen" & I.ToString, True)(0), Label)
            Dim lblKumi As Label = CType(Me.Controls.Find("lblKumi" & I.ToString, True)(0), Label)
            Dim lblBan As Label = CType(Me.Controls.Find("lblBan" & I.ToString, True)(0), Label)
            Dim cmbKumi As ComControl.ComYorokuCombobox = CType(Me.Controls.Find("cmbKumi" & I.ToString, True)(0), ComControl.ComYorokuCombobox)
            Dim numSyuseki As ComControl.ComYorokuEdit = CType(Me.Controls.Find("numSyuseki" & I.ToString, True)(0), ComControl.ComYorokuEdit)

            lblNendo.Visible = True : lblGakunen.Visible = True : lblKumi.Visible = True : lblBan.Visible = True
            cmbKumi.Visible = True : numSyuseki.Visible = True
            ' The Tag keeps the year as a number; SaveRirekiData reads it back to find or create
            ' that row's history record.
            lblNendo.Text = svrNen.ToString & "年度" : lblNendo.Tag = svrNen

            ComUtility.SetKumiCombo(cmbKumi, svrNen, I, False, False)

            Dim D_RIREKI As D_RIREKI = L_D_RIREKI.FindData(svrNen)
            If D_RIREKI IsNot Nothing Then
                ' A stored -1 means no attendance number and is shown as an empty box.
                If D_RIREKI.Syuseki = -1 Then
                    numSyuseki.SetValue(String.Empty)
                Else
                    numSyuseki.SetValue(D_RIREKI.Syuseki.ToString)
                End If
                cmbKumi.SetValue(D_RIREKI.Kumi)
            Else
                ' With no history record for the year, only the current year takes its class from
                ' the child record; earlier years start blank.
                If P_D_JIDO.Nendo = svrNen Then
                    cmbKumi.SetValue(P_D_JIDO.Kumi)
                Else
                    cmbKumi.SetValue(String.Empty)
                End If
                numSyuseki.SetValue(String.Empty)
            End If

            ' Users whose UserKubun is not 1 cannot change any class and can edit the attendance
            ' number only for the year in G_M_KANRI(0).
            If G_LOGINUSER.UserKubun <> 1 Then
                cmbKumi.Enabled = False
            End If
            If G_LOGINUSER.UserKubun <> 1 AndAlso svrNen <> G_M_KANRI(0).Nendo Then
                numSyuseki.Enabled = False
            End If

            svrNen += 1
        Next

        ' A grade of 0 or less skips this hiding loop as well as the filling loop above, so the
        ' rows keep their current visibility.
        If P_D_JIDO.Gakunen > 0 Then
            For I = P_D_JIDO.Gakunen + 1 To 6
                Dim lblNendo As Label = CType(Me.Controls.Find("lblNendo" & I.ToString, True)(0), Label)
                Dim lblGakunen As Label = CType(Me.Controls.Find("lblGakunen" & I.ToString, True)(0), Label)
                Dim lblKumi As Label = CType(Me.Controls.Find("lblKumi" & I.ToString, True)(0), Label)
                Dim lblBan As Label = CType(Me.Controls.Find("lblBan" & I.ToString, True)(0), Label)
                Dim cmbKumi As ComControl.ComYorokuCombobox = CType(Me.Controls.Find("cmbKumi" & I.ToString, True)(0), ComControl.ComYorokuCombobox)
                Dim numSyuseki As ComControl.ComYorokuEdit = CType(Me.Controls.Find("numSyuseki" & I.ToString, True)(0), ComControl.ComYorokuEdit)

                lblNendo.Visible = False : lblGakunen.Visible = False : lblKumi.Visible = False : lblBan.Visible = False
                cmbKumi.Visible = False : numSyuseki.Visible = False
            Next
        End If

        ' Moves focus after edtZaiName to the first enabled class or number box, checking the
        ' class before the number in each row; if none is enabled, NextControl is left unchanged.
        For I = 1 To P_D_JIDO.Gakunen
            Dim cmbKumi As ComControl.ComYorokuCombobox = CType(Me.Controls.Find("cmbKumi" & I.ToString, True)(0), ComControl.ComYorokuCombobox)
            Dim numSyuseki As ComControl.ComYorokuEdit = CType(Me.Controls.Find("numSyuseki" & I.ToString, True)(0), ComControl.ComYorokuEdit)
            If cmbKumi.Enabled Then
                edtZaiName.NextControl = cmbKumi
                Exit For
            End If
            If numSyuseki.Enabled Then
                edtZaiName.NextControl = numSyuseki
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies each visible grade row back into L_D_RIREKI, creating a record for any year that has
    ''' none; SetRireki must have run first to set the year Tags.
    ''' </summary>
    Private Sub SaveRirekiData()

        For I = 1 To P_D_JIDO.Gakunen
            Dim lblNendo As Label = CType(Me.Controls.Find("lblNendo" & I.ToString, True)(0), Label)
            Dim cmbKumi As ComControl.ComYorokuCombobox = CType(Me.Controls.Find("cmbKumi" & I.ToString, True)(0), ComControl.ComYorokuCombobox)
            Dim numSyuseki As ComControl.ComYorokuEdit = CType(Me.Controls.Find("numSyuseki" & I.ToString, True)(0), ComControl.ComYorokuEdit)

            Dim D_RIREKI As D_RIREKI = L_D_RIREKI.FindData(CType(lblNendo.Tag, Integer))
            If D_RIREKI Is Nothing Then
                D_RIREKI = New D_RIREKI
                ' For a child not yet stored this Id is -1; SaveProc replaces it with the new Id
                ' after the child record is saved.
                D_RIREKI.Id = P_D_JIDO.Id
                D_RIREKI.Nendo = CType(lblNendo.Tag, Integer)
                D_RIREKI.Gakunen = I
                L_D_RIREKI.Add(D_RIREKI)
            End If
            D_RIREKI.Kumi = cmbKumi.TextValue
            If String.IsNullOrEmpty(numSyuseki.TextValue) Then
                ' An empty box is stored as -1, the same marker SetRireki turns back into an empty
                ' box.
                D_RIREKI.Syuseki = -1
            Else
                ' A non-numeric entry makes this conversion throw.
                D_RIREKI.Syuseki = CType(numSyuseki.TextValue, Integer)
            End If
            ' The row for the child's current year also updates the class and attendance number on
            ' the child record itself.
            If P_D_JIDO.Nendo = D_RIREKI.Nendo Then
                P_D_JIDO.Kumi = D_RIREKI.Kumi
                P_D_JIDO.Syuseki = D_RIREKI.Syuseki
            End If
        Next

    End Sub

    ''' <summary>
    ''' Setting Checked alone does not switch the page, so each case also calls the page button's
    ''' click handler directly; numbers outside 1 to 6 do nothing.
    ''' </summary>
    Private Sub ChangeTab(ByVal intNo As Integer)
        Select Case intNo
            Case 1
                btnPage1.Checked = True
                btnPage_Click(btnPage1, System.EventArgs.Empty)
            Case 2
                btnPage2.Checked = True
                btnPage_Click(btnPage2, System.EventArgs.Empty)
            Case 3
                btnPage3.Checked = True
                btnPage_Click(btnPage3, System.EventArgs.Empty)
            Case 4
                btnPage4.Checked = True
                btnPage_Click(btnPage4, System.EventArgs.Empty)
            Case 5
                btnPage5.Checked = True
                btnPage_Click(btnPage5, System.EventArgs.Empty)
            Case 6
                btnPage6.Checked = True
                btnPage_Click(btnPage6, System.EventArgs.Empty)
        End Select
    End Sub

#End Region

#Region "DateCheck"
    ''' <summary>
    ''' Returns False with a message only when all three parts are filled and do not form a valid
    ''' date; any empty part counts as no date and passes.
    ''' </summary>
    Private Function CheckDate(ByVal edtNen As ComControl.ComYorokuEdit, _
                               ByVal edtTuki As ComControl.ComYorokuEdit, _
                               ByVal edtHi As ComControl.ComYorokuEdit, _
                               ByVal strName As String) As Boolean

        '進入年月日の入力チェック
        If Not String.IsNullOrEmpty(edtNen.TextValue) AndAlso _
             Not String.IsNullOrEmpty(edtTuki.TextValue) AndAlso _
             Not String.IsNullOrEmpty(edtHi.TextValue) Then
            If Not ComShare.clsUtil.IsDateCheck(edtNen.TextValue, edtTuki.TextValue, edtHi.TextValue) Then
                ComControl.ComYorokuMessageA.ShowMessage(Me, "児童情報", "{0}が間違っています。", strName)
                Return False
            End If
        End If

        Return True

    End Function
#End Region

End Class
