' Manages student data and backups for the current school year. It exports a filtered student list
' to CSV, opens the import, delete and restore dialogs, copies the database file as a manual
' backup, and edits the automatic-backup settings. OnLoad reads the year and user from the
' globals. OnShown copies the backup settings held in G_M_KANRI(0) and P_BackupPass into the
' controls. OnCancel compares the controls against those same globals to detect edits. OnSave
' checks the folder, and then SaveProc writes the path and every M_KANRI row in one transaction.
Imports ComControl
Imports ComShare.GL
Imports ComLib.DB
Imports PRJ_DBAccess.LIST_D_JIDO
Imports PRJ_DBAccess

Public Class F_DataKanri
    Inherits ComYorokuFormJ
    ''' <summary>読み込み種別</summary>
    Public Enum Enum読み込み種別
        ''' <summary>ウイザード</summary>
        ウイザード
        ''' <summary>データ管理</summary>
        データ管理
        ''' <summary>新年度クラス編成</summary>
        新年度クラス編成
    End Enum

    Protected Overrides Sub OnLoad(e As EventArgs)
        ' These are assigned before MyBase.OnLoad, so they already hold the system year and login
        ' user when the base Load processing and any Load handlers run.
        Me.年度 = ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo
        Me.先生名 = ComShare.GL.clsGlobal.G_LOGINUSER.UserName
        Me.ユーザ区分 = ComShare.GL.clsGlobal.G_LOGINUSER.DBUserKubun

        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        Dim index As Integer = 0
        Dim list As Integer = 0
        ' This fills the combo with the fixed counts and finds the one matching Yobi1 (converted
        ' with CInt). For example, Yobi1 "10" matches the tenth entry, so index becomes 9. A value
        ' matching no entry leaves index at 0, which selects 1.
        For Each item As Integer In New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 20, 30}
            cmbBackup.Items.Add(New ComYorokuIntegerItem(item, "", "個"))
            If CInt(ComShare.GL.clsGlobal.G_M_KANRI(0).Yobi1) = item Then
                index = list
            End If
            list = list + 1
        Next
        cmbBackup.SelectedIndex = index
        ' A stored Backup value of 1 checks the box, and any other value unchecks it.
        If ComShare.GL.clsGlobal.G_M_KANRI(0).Backup = 1 Then
            Me.chkBackup.Checked = True
        Else
            Me.chkBackup.Checked = False
        End If

        ' Enabling is set explicitly here because assigning Checked a value it already has raises
        ' no CheckedChanged, so the handler below would not run.
        If chkBackup.Checked = True Then
            cmbBackup.Enabled = True
            btnSelectFolder.Enabled = True
        Else
            cmbBackup.Enabled = False
            btnSelectFolder.Enabled = False
        End If

        ' With any G_MaxGakunen other than 6, every control in Panel2 and the btnHimawari button
        ' are hidden.
        If ComShare.GL.clsGlobal.G_MaxGakunen <> 6 Then
            For Each obj As Control In Me.Panel2.Controls
                obj.Visible = False
            Next
            Me.btnHimawari.Visible = False
        End If

        ' OnCancel and SaveProc compare this text against P_BackupPass to decide whether the
        ' folder changed.
        edtFolder.TextValue = ComShare.GL.Path.P_BackupPass

        MyBase.OnShown(e)
    End Sub

    Private Sub chkBackup_CheckedChanged(sender As Object, e As EventArgs) Handles chkBackup.CheckedChanged
        ' This applies the same enable rule as OnShown: the count and folder button are usable
        ' only while automatic backup is checked.
        If chkBackup.Checked = True Then
            cmbBackup.Enabled = True
            btnSelectFolder.Enabled = True
        Else
            cmbBackup.Enabled = False
            btnSelectFolder.Enabled = False
        End If
    End Sub

    '児童データ書き出し
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        ' The completion message below is reached only when the dialog was not cancelled and
        ' ExportJido returned True.
        Using sfd As SaveFileDialog = New SaveFileDialog
            'Set File Name and Extension 
            sfd.FileName = ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo.ToString() + "ひまわり先生用児童データ.csv"
            'Set Initial Directory 
            sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            '[ファイルの種類]の部分に表示する文字列
            sfd.Filter = "csv(*.csv)|*.csv"
            '[ファイルの種類]で最初に選択した内容を設定する
            sfd.FilterIndex = 1
            ' 既に存在するファイル名が指定されたときに警告メッセージを表示する
            sfd.OverwritePrompt = True
            ' カレントディレクトリを復元する
            sfd.RestoreDirectory = True
            '存在しないパスが指定されたときに警告メッセージを表示させる
            sfd.CheckPathExists = True
            '最初に表示されるタイトル
            sfd.Title = "保存先を指定してください。"

            If sfd.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            If ExportJido(sfd.FileName) = False Then
                Return
            End If
        End Using

        ComYorokuMessageA.ShowMessage(Me, "完了", "{0}しました。", "データの書き出しが終了")
    End Sub

    ''' <summary>
    ''' 児童データを書き出す。エラー一覧で取り消したときは False（何も書かない）
    ''' </summary>
    Public Function ExportJido(ByVal strFileName As String) As Boolean
        ' Rows are loaded and sibling data is looked up with one short-lived connection. The list
        ' is then filtered in memory and written to CSV without the database.
        Dim jidoList As PRJ_DBAccess.LIST_D_JIDO = New PRJ_DBAccess.LIST_D_JIDO()

        Dim DB As ComLib.DB.clsDB = New ComLib.DB.clsDB()
        DB.Connect()
        Try
            jidoList.LoadData(DB, ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo, -1, vbTab, False)

            For Each jido As PRJ_DBAccess.D_JIDO In jidoList
                ' FindBrother is called only for students whose Tel is non-empty.
                If String.IsNullOrEmpty(jido.Tel) = False Then
                    PRJ_DBAccess.LIST_D_JIDO.FindBrother(DB, jido, ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo)
                End If
            Next
        Catch ex As Exception
            ' The exception is rethrown unchanged. Finally still disconnects, so the connection is
            ' closed before any dialog is shown.
            Throw
        Finally
            DB.DisConnect(True)
        End Try


        ' The settings row for the current year decides which of the two removals below run.
        Dim m_kanri As PRJ_DBAccess.M_KANRI = ComShare.GL.clsGlobal.G_M_KANRI.FindData(ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo)

        If m_kanri.Tensyutsu = 1 Then
            '転出設定を行っている場合
            jidoList.RemoveTensyutuJido(Nothing)
        End If

        If m_kanri.Sotsugyo = 1 Then
            jidoList.RemoveSotugyoJido(ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo, Nothing)
        End If

        '出席番号　重複チェック
        Dim errLIST = jidoList.CheckSyusekiNo()

        ' When duplicate attendance numbers are found, the list is shown. Cancel returns False
        ' before anything is written. Otherwise the duplicate rows are dropped in the loop below.
        If errLIST.Count > 0 Then
            Using frmErr = New PRJ_DataKanri.F_ErrorList()
                frmErr.L_JIDO = errLIST

                If frmErr.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
            End Using
        End If

        ' The loop runs backwards so that RemoveAt never shifts an index still to be visited. With
        ' 5 rows, removing index 3 and then 1 leaves indexes 0, 2 and 4 as they were. Rows without
        ' a class and rows in the error list are excluded.
        For i As Integer = jidoList.Count - 1 To 0 Step -1

            If String.IsNullOrEmpty(jidoList(i).Kumi) = True OrElse errLIST.Contains(jidoList(i)) = True Then
                jidoList.RemoveAt(i)
            End If
        Next

        For Each chk As PRJ_DBAccess.D_JIDO In jidoList
            ' A postal code that is only the blank pattern "   -" is written as an empty field
            ' instead.
            If chk.PostNumber = "   -" Then
                chk.PostNumber = String.Empty
            End If
        Next

        ' These calls set the CSV headers in the order the external app reads them. Entries with
        ' String.Empty have no source property.
        Dim csv As New CsvSupporter
        csv.SetHeader("今年度", "Nendo")
        csv.SetHeader("年", "Gakunen")
        csv.SetHeader("組", "Kumi")
        csv.SetHeader("出席番号", "Syuseki")
        csv.SetHeader("名前", "Name")
        csv.SetHeader("ふりがな", "FName")
        csv.SetHeader("性別", "Sex")
        csv.SetHeader("生年月日　年", "SeiNen")
        csv.SetHeader("生年月日　月", "SeiTuki")
        csv.SetHeader("生年月日　日", "SeiHi")
        csv.SetHeader("転出日　年", "TensyutuNen")
        csv.SetHeader("転出日　月", "TensyutuTuki")
        csv.SetHeader("転出日　日", "TensyutuHi")
        csv.SetHeader("保護者", "Hogosya")
        csv.SetHeader("関係", String.Empty)
        csv.SetHeader("郵便番号", "PostNumber")
        csv.SetHeader("住所", "Address1")
        csv.SetHeader("電話番号", "Tel")
        csv.SetHeader("ファックス番号", String.Empty)
        csv.SetHeader("緊急連絡先", "TelKin1")
        csv.SetHeader("緊急連絡先2", "TelKin2")
        csv.SetHeader("連絡先名", "Renraku1")
        csv.SetHeader("家族1", "Brother1")
        csv.SetHeader("関係1", String.Empty)
        csv.SetHeader("家族2", "Brother2")
        csv.SetHeader("関係2", String.Empty)
        csv.SetHeader("家族3", "Brother3")
        csv.SetHeader("関係3", String.Empty)
        csv.SetHeader("家族4", "Brother4")
        csv.SetHeader("関係4", String.Empty)
        csv.SetHeader("家族5", "Brother5")
        csv.SetHeader("関係5", String.Empty)
        csv.SetHeader("家族メモ", "Memo")
        csv.SetHeader("児童ID", "Id")
        ' Output has no catch here, so a write failure propagates to the caller and True is not
        ' returned.
        csv.Output(strFileName, jidoList)
        Return True
    End Function

    '児童データ読み込み（ひまわり）
    Private Sub btnHimawari_Click(sender As Object, e As EventArgs) Handles btnHimawari.Click
        ' Reading is delegated to F_Step4, using that form's own data-management reading type.
        PRJ_Wizard.F_Step4.LoadHimawariJido(Me, PRJ_Wizard.F_Step4.Enum読み込み種別.データ管理)
    End Sub

    '児童データ読み込み
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        '新年度クラス編成は選択項目に当てはまらなくなったので、データ管理扱いで
        Using frm As PRJ_Wizard.F_JidoImport = New PRJ_Wizard.F_JidoImport()
            frm.READ_TYPE = PRJ_Wizard.F_JidoImport.Enum読み込み種別.データ管理

            frm.ShowDialog(Me)
        End Using
    End Sub

    '児童データの一括削除
    Private Sub btnDeleteJido_Click(sender As Object, e As EventArgs) Handles btnDeleteJido.Click

        ' The existence check uses its own connection, which Finally closes even on the Exit Sub
        ' path, before the delete dialog opens.
        Dim DB = New clsDB()
        DB.Connect()
        Try
            Dim dataAvailable = PRJ_DBAccess.LIST_D_SIDO.FindNendoJidoExist(DB, ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo)
            If dataAvailable.Count = 0 Then
                ComYorokuMessageA.ShowMessage(Me, "データ管理", "{0}", "児童が登録されていません。")
                Exit Sub
            End If
        Catch ex As Exception
            Throw
        Finally
            DB.DisConnect(True)
        End Try

        Using fmDeleteJido = New F_DeleteJido()
            fmDeleteJido.ShowDialog(Me)
        End Using
        
    End Sub

#Region "バックアップのフォルダ選択"
    Private Sub btnSelectFolder_Click(sender As Object, e As EventArgs) Handles btnSelectFolder.Click
        ' The picker starts at the current folder text. An empty result, as on cancel, leaves the
        ' text unchanged. The new path is only persisted later by SaveProc.
        Dim path As String = ComShare.clsUtil.SelectFolderEx(Me, edtFolder.TextValue, "バックアップを作成する場所")

        If String.IsNullOrEmpty(path) Then
            Return
        End If

        edtFolder.TextValue = path
    End Sub
#End Region

#Region "手動バックアップ"
    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        ' A manual backup asks for a folder every time and does not use edtFolder.
        Dim path As String = ComShare.clsUtil.SelectFolder(Me, "バックアップを作成する場所")

        If String.IsNullOrEmpty(path) Then
            Return
        End If

        ManualBackup(path)
    End Sub

    ''' <summary>
    ''' 指定したフォルダに手動バックアップ（日付Data.db）を作る
    ''' </summary>
    Public Sub ManualBackup(ByVal path As String)
        Try
            ' The name is the date as yyyyMMdd followed by Data.db, so a second backup on the same
            ' day targets the same file.
            Dim backupFile As String = System.IO.Path.Combine(path, Now.ToString("yyyyMMdd") & "Data.db")

            If System.IO.File.Exists(backupFile) = True Then
                ' Answering No stops here. Otherwise File.Copy below overwrites because its
                ' overwrite flag is True.
                If ComYorokuMessageB.ShowMessage(Me, "手動バックアップ", "{0}は既に存在します。" & ControlChars.CrLf & "上書きしてもよろしいですか？", backupFile) = DialogResult.No Then
                    Return
                End If
            End If

            ' The file at P_DBPass is copied as a whole file before the copy is modified.
            System.IO.File.Copy(ComShare.GL.Path.P_DBPass, backupFile, True)

            ' The copy is opened on its own and CreateTableM_EXPORT runs inside a transaction. A
            ' failure rolls back and rethrows to the outer Catch.
            Dim backupDB = New clsDB()
            backupDB.Connect(backupFile)
            Try
                backupDB.BeginTransaction()
                ComShare.Backup.CreateTableM_EXPORT(backupDB)
                backupDB.Commit()
            Catch ex As Exception
                backupDB.RollBack()
                Throw
            Finally
                backupDB.DisConnect(True)
            End Try

            ComYorokuMessageA.ShowMessage(Me, "手動バックアップ", "{0}しました。", "バックアップを作成")
        Catch ex As Exception
            ' Any exception from the copy or the table creation ends here with one generic message
            ' and is not rethrown.
            ComYorokuMessageA.ShowMessage(Me, "手動バックアップ", "バックアップに失敗しました。" & ControlChars.CrLf & "指定したフォルダの権限などを確認してください。")
        End Try

    End Sub

    Private Sub btnRecover_Click(sender As Object, e As EventArgs) Handles btnRecover.Click

        Using f = New F_Restore
            ' After a restore returns OK, this form closes with DialogResult.Abort rather than OK
            ' or Cancel.
            If f.ShowDialog(Me) = DialogResult.OK Then
                Me.DialogResult = DialogResult.Abort
                Me.Close()
            End If
        End Using

    End Sub
#End Region

#Region "OnSave , OnCansel"
    Protected Overrides Function OnSave() As Boolean

        ' Only the folder is validated. An empty or nonexistent path shows a message, focuses the
        ' box and returns False, which keeps the form open and skips SaveProc.
        If String.IsNullOrEmpty(edtFolder.TextValue) = True Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.メッセージID.M008, "バックアップを作成する場所")
            edtFolder.Focus()
            Return False
        Else
            If System.IO.Directory.Exists(edtFolder.TextValue) = False Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.メッセージID.M018, "ディレクトリ " & edtFolder.TextValue & " ")
                edtFolder.Focus()
                Return False
            End If
        End If

        SaveProc()
        Return True
    End Function

    Protected Overrides Function OnCancel() As Boolean
        ' bUpdate becomes True if any of three values differs from the stored globals: the
        ' checkbox against Backup, the selected count against Yobi1 compared as strings, and the
        ' folder text against P_BackupPass.
        Dim bUpdate As Boolean = False
        ''---------------------------------------------------
        '           バックアップの有無
        ''---------------------------------------------------
        If ComShare.GL.clsGlobal.G_M_KANRI(0).Backup = 1 Then
            If chkBackup.Checked = False Then
                bUpdate = True
            End If
        Else
            If chkBackup.Checked = True Then
                bUpdate = True
            End If
        End If
        ''---------------------------------------------------
        '           バックアップファイル数
        ''---------------------------------------------------
        If Not ComShare.GL.clsGlobal.G_M_KANRI(0).Yobi1 = cmbBackup.SelectedItem.Value.ToString() Then
            bUpdate = True
        End If
        ''---------------------------------------------------
        '           バックアップフォルダ
        ''---------------------------------------------------
        If Not edtFolder.TextValue = ComShare.GL.Path.P_BackupPass Then
            bUpdate = True
        End If
        ''---------------------------------------------------
        If bUpdate = True Then
            ' Cancel returns False and keeps the form open. Yes runs OnSave and stays open if its
            ' validation fails. No falls through and closes without saving.
            Dim rtn = ComYorokuMessageC.ShowMessage(Me, "データ管理", "編集内容を保存しますか？" & ControlChars.CrLf & "保存しない場合、編集内容が失われます。")

            If rtn = DialogResult.Cancel Then
                '２．[キャンセル]ボタンの場合、前にカーソルを止める
                Return False
            End If

            If rtn = DialogResult.Yes Then
                '３．[はい]ボタンの場合、確認メッセージ表示後、保存できる時:保存する
                If OnSave() = False Then
                    Return False
                End If
            End If
            '４．[いいえ]ボタンの場合、そのまま閉じる
        End If
        Return True
    End Function
#End Region

#Region "SAVE"
    Private Sub SaveProc()
        ' The path is written through SavePhysicalPath and the global is updated only when the
        ' folder changed. This happens before the transaction, so a database failure does not undo
        ' it.
        If ComShare.GL.Path.P_BackupPass <> edtFolder.TextValue Then
            ComShare.clsUtil.SavePhysicalPath("BackupPass", edtFolder.TextValue)

            ComShare.GL.Path.P_BackupPass = edtFolder.TextValue
        End If

        Dim DB = New clsDB()

        Try
            DB.Connect()
            DB.BeginTransaction()

            ' Every M_KANRI row receives the same Backup flag and Yobi1 count, although OnShown
            ' and OnCancel read only row 0.
            For Each kanri As PRJ_DBAccess.M_KANRI In ComShare.GL.clsGlobal.G_M_KANRI
                If chkBackup.Checked = True Then
                    kanri.Backup = 1
                Else
                    kanri.Backup = 0
                End If
                kanri.Yobi1 = cmbBackup.SelectedItem.Value.ToString()
                kanri.Update(DB)
            Next
            ' There is a single commit after all rows. Any failed Update rolls back every row and
            ' rethrows to the caller.
            DB.Commit()
        Catch ex As Exception
            DB.RollBack()
            Throw
        Finally
            DB.DisConnect(True)

        End Try
    End Sub
#End Region

End Class
