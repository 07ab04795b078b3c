Imports ComControl
Imports ComSpread
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess

''' <summary>
''' 専用シート（Excel）からの児童情報の一括取り込み。ウイザードのステップ 4、新年度のクラス編成、
''' データ管理から開く。1 行目が項目名、2 行目から 1 行に 1 人（列は ExcelData の並び）。
''' 誤りのある行は取り込まずに一覧に出し、正しい行を年度の D_JIDO/D_SIDO に書く。
''' </summary>
Public Class F_JidoImport

    ''' <summary>
    ''' 読み込み種別
    ''' </summary>
    Public Enum Enum読み込み種別
        ''' <summary>(ウイザード)</summary>
        ウイザード
        ''' <summary>(データ管理)</summary>
        データ管理
        ''' <summary>(新年度クラス登録)</summary>
        新年度クラス編成
    End Enum

    ''' <summary>
    ''' Read type passed to CheckData and SetJido for every sheet row. It also decides whether a
    ''' class missing from the year's classes cancels the whole import (データ管理) or only leaves out
    ''' that class's pupils (the other two types).
    ''' </summary>
    Public Property READ_TYPE As Enum読み込み種別 = Enum読み込み種別.ウイザード

    ''' <summary>直前の取り込みで誤りのあった行</summary>
    Public ReadOnly Property L_ERROR As New LIST_JD_IMP_ERR

    ''' <summary>
    ''' Title shared by every message box this form shows.
    ''' </summary>
    Private Const TITLE As String = "児童情報の取り込み"

    ''' <summary>専用シートで児童が始まる行（1 行目は項目名）</summary>
    Private Const START_ROW As Integer = 2

    ''' <summary>一人でも取り込んだか</summary>
    Private _Imported As Boolean = False

    ''' <summary>
    ''' Defines the error list's columns on each load. The second argument of each column is the key
    ''' the column is addressed by.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        ' True on the first column starts a new column list, so the columns are not appended to an
        ' earlier list.
        sprError.DefineColumn(New ComColumnType("児童氏名", "Name", 150, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, False, 4000, False), True)
        sprError.DefineColumn(New ComColumnType("入学年度", "NyuNen", 80, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False))
        sprError.DefineColumn(New ComColumnType("学年", "Gakunen", 50, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False))
        sprError.DefineColumn(New ComColumnType("組", "Kumi", 60, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False))
        sprError.DefineColumn(New ComColumnType("番号", "Syuseki", 50, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False))
        sprError.DefineColumn(New ComColumnType("エラー内容", "ErrorMsg", 370, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, True, 4000, False))
        sprError.Initialize(True, 1, 32)
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        Me.ArrangeButton(Me.btnClose)
    End Sub

    ''' <summary>
    ''' 専用シート（項目名だけのブック）を作る
    ''' </summary>
    Private Sub btnSheet_Click(sender As System.Object, e As System.EventArgs) Handles btnSheet.Click
        ' An empty file name means the save dialog was cancelled, so nothing is written.
        Dim strFileName As String = clsUtil.ExcelMakeDialog(Me, String.Empty, "児童情報取込", "専用シートの作成", True)
        If String.IsNullOrEmpty(strFileName) Then Exit Sub

        Using xls As New AdvanceSoftware.ExcelCreator.Xls.XlsCreator
            xls.OpenBook(strFileName, String.Empty)
            ' Writes only the header row. Index 0 goes to sheet column 1 (A), and so on up to
            ' EXCEL_COL_MEMO. ReadSheet reads the same span, so a filled-in sheet lines up with
            ' ExcelData.
            For intCol As Integer = 0 To ExcelData.EXCEL_COL_MEMO
                xls.Cell(clsUtil.ExlR1C1ToA1(1, intCol + 1)).Value = ExcelData._MESSAGE(intCol)
            Next
            ' CloseBook(True) saves the header row. ReadSheet closes with False, so a sheet being
            ' imported is not changed by reading it.
            xls.CloseBook(True)
        End Using

        ComYorokuMessageA.ShowMessage(Me, TITLE, "{0}しました。", "専用シートの作成")
    End Sub

    ''' <summary>
    ''' 専用シートを選んで取り込む
    ''' </summary>
    Private Sub btnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click
        Using dlg As New OpenFileDialog
            dlg.Title = "取り込む専用シートを選択してください。"
            dlg.Filter = "Excel ブック (*.xls;*.xlsx)|*.xls;*.xlsx"
            dlg.InitialDirectory = clsUtil.GetDesktopDir()
            ' Cancelling the dialog leaves L_ERROR and the error list as they were.
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' The Boolean result is not needed here, because ImportFile itself sets _Imported and
            ' shows every message.
            ImportFile(dlg.FileName)
        End Using
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' _Imported is never reset. OK therefore reports that some import during this form's life
        ' wrote at least one pupil, even if a later one wrote none.
        If _Imported Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' 専用シートを読み、行ごとにチェックして、誤りのない児童を年度の児童として登録する。
    ''' 取り込み先のクラスが年度のクラスに無い児童は取り込まず F_NotExistClass で知らせる
    ''' （データ管理からは、そのときは何も取り込まない）。
    ''' </summary>
    ''' <returns>一人でも取り込んだとき True</returns>
    Public Function ImportFile(ByVal strFileName As String) As Boolean

        '行ごとのチェック
        L_ERROR.Clear()
        ' Pupils that passed their row checks; only these reach the class check and the database.
        Dim lstImport As New LIST_JD_IMPORT
        For Each datExcel As ExcelData In ReadSheet(strFileName)
            ' A row is clean when CheckData added nothing to L_ERROR. With 3 errors before and 4
            ' after, the row is skipped; with 3 and 3, SetJido adds it to lstImport.
            Dim intErrorCount As Integer = L_ERROR.Count
            datExcel.CheckData(L_ERROR, READ_TYPE)
            If L_ERROR.Count = intErrorCount Then
                datExcel.SetJido(lstImport, READ_TYPE)
            End If
        Next
        ' Refreshed even when empty, so errors from an earlier import disappear from the list.
        sprError.SetData(L_ERROR)

        ' Stops only when the sheet gave no rows at all. If every row had errors, the method goes
        ' on, writes no pupils and ends with the error message.
        If lstImport.Count = 0 AndAlso L_ERROR.Count = 0 Then
            ComYorokuMessageA.ShowMessage(Me, TITLE, "{0}", "取り込む児童がいません。")
            Return False
        End If

        ' The year's classes and the current 地区班 and 連絡先 items are read on one short connection.
        ' It is closed for the in-memory checks and reopened for the writes.
        Dim db As New clsDB
        Dim lstNenKumi As New LIST_D_NEN_KUMI
        Dim lstChiku As New LIST_D_CHIKU
        Dim lstRenraku As New LIST_D_RENRAKU
        db.Connect()
        Try
            lstNenKumi.LoadData(db, G_M_SYSTEM.Nendo)
            lstChiku.LoadData(db)
            lstRenraku.LoadData(db)
        Finally
            db.DisConnect(True)
        End Try

        'クラスの確認
        Dim lstTarget As New LIST_JD_IMPORT
        Dim lstNoClass As New LIST_D_NEN_KUMI
        For Each datImport As JD_IMPORT In lstImport
            ' Grade from entry year: a pupil who entered three years before the current year gets
            ' 3 + 1 = grade 4, and the class is then read from the property Kumi_4.
            Dim intGakunen As Integer = G_M_SYSTEM.Nendo - datImport.NyuNen + 1
            Dim strKumi As String = CStr(CallByName(datImport, "Kumi_" & intGakunen.ToString, CallType.Get))
            If lstNenKumi.FindData(intGakunen, strKumi) Is Nothing Then
                ' Each missing grade and class pair is recorded once, however many pupils name it.
                If lstNoClass.FindData(intGakunen, strKumi) Is Nothing Then
                    Dim datNoClass As New D_NEN_KUMI
                    datNoClass.Gakunen = intGakunen
                    datNoClass.Kumi = strKumi
                    lstNoClass.Add(datNoClass)
                End If
            Else
                ' Only pupils whose current class exists go on to be written.
                lstTarget.Add(datImport)
            End If
        Next

        ' From data management, any missing class cancels the import before a single write. The
        ' other read types go on with the pupils whose class exists and warn afterwards.
        If lstNoClass.Count > 0 AndAlso READ_TYPE = Enum読み込み種別.データ管理 Then
            Using frmMsg As New F_NotExistClass
                frmMsg.P_NENKUMI = lstNoClass
                frmMsg.ShowDialog(Me)
            End Using
            Return False
        End If

        '地区班・連絡先の選択項目に無いものを加える
        For Each strChiku As String In lstTarget.GetChiku()
            ' Empty names are skipped. Each new item goes into lstChiku at once, so FindData also
            ' stops the same new name being added twice. Orderby follows the current count: with 5
            ' items, the first new one gets 6 and the next gets 7.
            If Not String.IsNullOrEmpty(strChiku) AndAlso lstChiku.FindData(strChiku) Is Nothing Then
                Dim datChiku As New D_CHIKU
                datChiku.Orderby = lstChiku.Count + 1
                datChiku.Chiku = strChiku
                lstChiku.Add(datChiku)
            End If
        Next
        For Each strRenraku As String In lstTarget.GetRenraku()
            ' Same rule as for 地区班: new non-empty names are appended, with Orderby after the
            ' existing items.
            If Not String.IsNullOrEmpty(strRenraku) AndAlso lstRenraku.FindData(strRenraku) Is Nothing Then
                Dim datRenraku As New D_RENRAKU
                datRenraku.Orderby = lstRenraku.Count + 1
                datRenraku.Renraku = strRenraku
                lstRenraku.Add(datRenraku)
            End If
        Next

        '更新する
        db.Connect()
        Try
            ' One transaction covers every pupil and both item lists. Any exception rolls all of
            ' it back and is rethrown, so no pupil is left half written.
            db.BeginTransaction()
            For Each datImport As JD_IMPORT In lstTarget
                Dim datJido As D_JIDO = ToJido(datImport)
                datJido.Update(db, False)

                ' D_JIDO.Update は前の学年を組なしで作るので、シートにある前の学年の組・番号を入れる
                For intGakunen As Integer = 1 To datJido.Gakunen - 1
                    ' For a grade 4 pupil this visits grades 1 to 3. A grade whose sheet class is
                    ' empty keeps the row as D_JIDO.Update left it, and the number is read only
                    ' when a class is present.
                    Dim strKumi As String = CStr(CallByName(datImport, "Kumi_" & intGakunen.ToString, CallType.Get))
                    If Not String.IsNullOrEmpty(strKumi) Then
                        db.Execute("UPDATE D_SIDO SET strKumi = @p0, intSyuseki = @p1 WHERE lngIdJido = @p2 AND bytNen = @p3",
                                   strKumi, CInt(CallByName(datImport, "Syuseki_" & intGakunen.ToString, CallType.Get)), datJido.Id, intGakunen)
                    End If
                Next
            Next
            ' Item lists are written after the pupils in the same transaction, so new names are
            ' stored only together with the pupils that use them.
            lstChiku.Update(db)
            lstRenraku.Update(db)
            db.Commit()
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

        ' Set only when someone was actually written; this is what btnClose_Click reports as OK.
        If lstTarget.Count > 0 Then
            _Imported = True
            ComYorokuMessageA.ShowMessage(Me, TITLE, "{0}しました。", "児童情報の取り込みが完了")
        End If

        ' Reached only for read types other than data management, so the list is shown as a
        ' warning after the writes.
        If lstNoClass.Count > 0 Then
            Using frmMsg As New F_NotExistClass
                frmMsg.P_NENKUMI = lstNoClass
                frmMsg.P_WARNING = True
                frmMsg.ShowDialog(Me)
            End Using
        End If

        ' Shown last, after the completion and class messages, to point the user to the error list
        ' filled earlier.
        If L_ERROR.Count > 0 Then
            ComYorokuMessageA.ShowMessage(Me, TITLE, "{0}", "入力内容に誤りのある児童は取り込みませんでした。" & vbCrLf & "一覧の内容を確認してください。")
        End If

        Return lstTarget.Count > 0

    End Function

    ''' <summary>
    ''' 専用シートの 1 枚目を、START_ROW 行目から空の行の手前まで読む
    ''' </summary>
    Private Function ReadSheet(ByVal strFileName As String) As List(Of ExcelData)
        Dim lstExcel As New List(Of ExcelData)

        Using xls As New AdvanceSoftware.ExcelCreator.Xls.XlsCreator
            xls.OpenBook(strFileName)
            Try
                ' Row 1 holds the headers written by btnSheet_Click, so reading starts below it.
                Dim intRow As Integer = START_ROW
                Do
                    Dim datExcel As New ExcelData
                    For intCol As Integer = 0 To ExcelData.EXCEL_COL_MEMO
                        ' Each row yields EXCEL_COL_MEMO + 1 strings in column order. An empty
                        ' cell becomes an empty string, and every other value is trimmed.
                        Dim objValue As Object = xls.Cell(clsUtil.ExlR1C1ToA1(intRow, intCol + 1)).Value
                        If objValue Is Nothing Then
                            datExcel.Add(String.Empty)
                        Else
                            datExcel.Add(objValue.ToString.Trim)
                        End If
                    Next
                    ' The first row whose cells are all empty ends the read, so rows below a blank
                    ' row are never imported.
                    If datExcel.TrueForAll(AddressOf String.IsNullOrEmpty) Then Exit Do
                    lstExcel.Add(datExcel)
                    intRow += 1
                Loop
            Finally
                ' Closes without saving. Because this is in the Finally, the book is also closed
                ' when reading throws.
                xls.CloseBook(False)
            End Try
        End Using

        Return lstExcel
    End Function

    ''' <summary>
    ''' シートの 1 行（チェック済み）を、年度 G_M_SYSTEM.Nendo の児童にする
    ''' </summary>
    Private Function ToJido(ByVal datImport As JD_IMPORT) As D_JIDO
        Dim datJido As New D_JIDO
        datJido.Nendo = G_M_SYSTEM.Nendo
        ' Same formula as the class check in ImportFile, so Kumi and Syuseki come from the grade
        ' whose class was confirmed.
        datJido.Gakunen = G_M_SYSTEM.Nendo - datImport.NyuNen + 1
        datJido.Kumi = CStr(CallByName(datImport, "Kumi_" & datJido.Gakunen.ToString, CallType.Get))
        datJido.Syuseki = CInt(CallByName(datImport, "Syuseki_" & datJido.Gakunen.ToString, CallType.Get))
        datJido.Name = datImport.Name
        datJido.FName = datImport.FName
        datJido.Sex = datImport.Sex
        datJido.SeiNen = datImport.SeiNen
        datJido.SeiTuki = datImport.SeiTuki
        datJido.SeiHi = datImport.SeiHi
        datJido.NyugakuNen = datImport.NyuNen
        datJido.PostNumber = datImport.PostNumber
        datJido.Address1 = datImport.Address1
        datJido.Tel = datImport.Tel
        datJido.EMail = datImport.EMail
        datJido.Hogosya = datImport.Hogo
        datJido.FHogosya = datImport.FHogo
        datJido.Chiku = datImport.Chiku
        datJido.Renraku1 = datImport.Renraku1
        datJido.Renraku2 = datImport.Renraku2
        datJido.TelKin1 = datImport.TelKin1
        datJido.TelKin2 = datImport.TelKin2
        datJido.TennyuNen = datImport.TennyuNen
        datJido.TennyuTuki = datImport.TennyuTuki
        datJido.TennyuHi = datImport.TennyuHi
        ' TennyuFlag is set to 1 only when TennyuNen is not -1; with -1 the flag is left as D_JIDO
        ' starts it.
        If datImport.TennyuNen <> -1 Then datJido.TennyuFlag = 1
        datJido.TensyutuNen = datImport.TensyutuNen
        datJido.TensyutuTuki = datImport.TensyutuTuki
        datJido.TensyutuHi = datImport.TensyutuHi
        ' Same rule for transfer-out: TensyutuFlag is set only when TensyutuNen is not -1.
        If datImport.TensyutuNen <> -1 Then datJido.TensyutuFlag = 1
        datJido.Memo = datImport.Memo
        Return datJido
    End Function

End Class
