' Backup settings step of a setup wizard: the user turns automatic backup on or off, picks how
' many backups to keep, and chooses a folder. OnShown fills the controls from the first management
' row and the stored backup path. Both Stop and Next run SaveProc, which checks the folder, writes
' the choices into every management row, and saves the system and management rows in one database
' transaction. Only after a commit does it store the folder path.
Imports ComLib.DB
Imports ComShare

Public Class F_Step8
    Inherits ComControl.ComYorokuFormW

    ''' <summary>
    ''' ロードイベント
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks>コントロールの初期設定を行う</remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' 画面項目へのデフォルト値設定
        MyBase.年度 = GL.clsGlobal.G_M_SYSTEM.Nendo
        MyBase.先生名 = GL.clsGlobal.G_LOGINUSER.UserName
        MyBase.ユーザ区分 = GL.clsGlobal.G_LOGINUSER.DBUserKubun
        ' 導入時
        Me.lblTitle.Text = "導入時に必ず行っていただきたい作業"
        MyBase.OnLoad(e)

    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        Dim intLoop As Integer = 0
        Dim intSelected As Integer = 0

        '■コンボボックス（バックアップ数）
        Dim backupItems() As Integer = New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 20, 30}
        For Each data As Integer In backupItems
            cmbBackup.Items.Add(New ComControl.ComYorokuIntegerItem(data, "", "個"))
            ' Only the first management row decides the initial selection, even though SaveProc
            ' writes the same value to every row.
            If CInt(GL.clsGlobal.G_M_KANRI(0).Yobi1) = data Then
                intSelected = intLoop
            End If
            intLoop += 1
        Next
        cmbBackup.SelectedIndex = intSelected

        '■チェックボックス
        If GL.clsGlobal.G_M_KANRI(0).Backup = 1 Then
            chkBackup.Checked = True
        Else
            chkBackup.Checked = False
        End If

        ' コントロール制御
        If chkBackup.Checked Then
            cmbBackup.Enabled = True
            btnSelectFolder.Enabled = True
        Else
            cmbBackup.Enabled = False
            btnSelectFolder.Enabled = False
        End If

        '■テキスト
        edtFolder.TextValue = GL.Path.P_BackupPass

        MyBase.OnShown(e)
    End Sub

    Private Sub chkBackup_CheckedChanged(sender As Object, e As EventArgs) Handles chkBackup.CheckedChanged
        If chkBackup.Checked Then
            cmbBackup.Enabled = True
            btnSelectFolder.Enabled = True
        Else
            cmbBackup.Enabled = False
            btnSelectFolder.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 中止イベント
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>終了処理</remarks>
    Protected Overrides Function OnStop() As Boolean
        ' Stop and Next share SaveProc and differ only in the wizard step they record, 7 here and
        ' 8 for Next. A failed check returns False.
        If Not Me.SaveProc(7) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' 次へボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnNext() As Boolean
        If Not Me.SaveProc(8) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' フォルダ選択ボタン押下時のイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFolder.Click
        Dim folder As String = clsUtil.SelectFolderEx(Me, edtFolder.TextValue, "バックアップを作成する場所")
        ' An empty result, such as a cancelled dialog, leaves the current folder unchanged.
        If String.IsNullOrEmpty(folder) Then Return

        ' 選択されたフォルダをセットする
        Me.edtFolder.TextValue = folder
    End Sub

    ''' <summary>
    ''' Returns False after showing a message when the folder is empty or does not exist. Database
    ''' errors are rethrown, not returned as False.
    ''' </summary>
    Private Function SaveProc(ByVal intNextStep As Integer) As Boolean
        '入力チェック
        If String.IsNullOrEmpty(edtFolder.TextValue) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.メッセージID.M008, "バックアップを作成する場所")
            edtFolder.Focus()
            Return False
        ElseIf Not System.IO.Directory.Exists(edtFolder.TextValue) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.メッセージID.M018, "ディレクトリ " & edtFolder.TextValue & " ")
            edtFolder.Focus()
            Return False
        End If

        ' 値設定
        Dim oldBackup(GL.clsGlobal.G_M_KANRI.Count - 1) As Integer
        Dim oldYobi1(GL.clsGlobal.G_M_KANRI.Count - 1) As String
        For intRow As Integer = 0 To GL.clsGlobal.G_M_KANRI.Count - 1
            oldBackup(intRow) = GL.clsGlobal.G_M_KANRI(intRow).Backup
            oldYobi1(intRow) = GL.clsGlobal.G_M_KANRI(intRow).Yobi1
            If chkBackup.Checked = True Then
                GL.clsGlobal.G_M_KANRI(intRow).Backup = 1
            Else
                GL.clsGlobal.G_M_KANRI(intRow).Backup = 0
            End If
            ' The count is saved even when backup is turned off, so it is still there if backup is
            ' enabled later.
            GL.clsGlobal.G_M_KANRI(intRow).Yobi1 = cmbBackup.SelectedItem.Value.ToString
        Next

        ' DB更新
        Dim db As New clsDB
        Try
            db.Connect()
            db.BeginTransaction()

            GL.clsGlobal.G_M_SYSTEM.WizardStep = intNextStep
            '更新
            GL.clsGlobal.G_M_SYSTEM.Update(db)

            '更新
            For intRow As Integer = 0 To GL.clsGlobal.G_M_KANRI.Count - 1
                GL.clsGlobal.G_M_KANRI(intRow).Update(db)
            Next

            db.Commit()
        Catch ex As Exception
            ' Restores the snapshot of the management rows and rethrows, so the path-saving step
            ' below is skipped.
            db.RollBack()
            For intRow As Integer = 0 To GL.clsGlobal.G_M_KANRI.Count - 1
                GL.clsGlobal.G_M_KANRI(intRow).Backup = oldBackup(intRow)
                GL.clsGlobal.G_M_KANRI(intRow).Yobi1 = oldYobi1(intRow)
            Next
            Throw
        Finally
            ' Runs after both a commit and a rollback.
            db.DisConnect(True)
        End Try

        'バックアップフォルダパス
        If GL.Path.P_BackupPass <> edtFolder.TextValue Then
            ' The path is saved only after the database update has been committed.
            clsUtil.SavePhysicalPath("BackupPass", edtFolder.TextValue)
            ' Keeps the in-memory path in line with the stored one, so an unchanged folder is not
            ' written again on the next save.
            GL.Path.P_BackupPass = edtFolder.TextValue
        End If
        Return True
    End Function
End Class
