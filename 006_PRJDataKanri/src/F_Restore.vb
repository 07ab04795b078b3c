Imports ComControl

''' <summary>
''' バックアップからの復元。バックアップの場所にある自動バックアップか、選んだファイル（手動バックアップ）を
''' ComShare.Backup.Restore で現在のデータベースに書き戻す。復元したときは OK で閉じる。
''' </summary>
Public Class F_Restore

    ''' <summary>一覧に出しているファイル（lstBackup と同じ並び）</summary>
    Private _Files As New List(Of String)

    ''' <summary>
    ''' Automatic backups are listed only when the backup folder exists; otherwise the list starts
    ''' empty and only a chosen file can be restored.
    ''' </summary>
    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        ' 自動バックアップは新しい順に並ぶ
        If System.IO.Directory.Exists(ComShare.GL.Path.P_BackupPass) Then
            ' Each file goes through AddFile, so _Files and lstBackup stay in the same order.
            For Each fi As System.IO.FileInfo In ComShare.Backup.GetBackupFiles("FullBackup")
                AddFile(fi.FullName)
            Next
        End If
        ' With no rows, SelectedIndex stays -1 and btnOK_Click asks the user to choose one.
        If lstBackup.Items.Count > 0 Then lstBackup.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' AddFile is the only place that adds to _Files and lstBackup, always in step; btnOK_Click
    ''' looks up _Files by lstBackup.SelectedIndex, so adding to either one alone would make it
    ''' restore the wrong file.
    ''' </summary>
    Private Sub AddFile(ByVal strFile As String)
        _Files.Add(strFile)
        lstBackup.Items.Add(System.IO.File.GetLastWriteTime(strFile).ToString("yyyy/MM/dd HH:mm") & "　" & System.IO.Path.GetFileName(strFile))
    End Sub

    'ファイルを選ぶ
    Private Sub btnSelectFile_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectFile.Click
        Using ofd As New OpenFileDialog
            ofd.Title = "復元するバックアップを選択してください。"
            ofd.Filter = "データベース (*.db)|*.db|すべてのファイル (*.*)|*.*"
            If System.IO.Directory.Exists(ComShare.GL.Path.P_BackupPass) Then ofd.InitialDirectory = ComShare.GL.Path.P_BackupPass
            ' Closing the dialog without OK adds nothing and keeps the current selection.
            If ofd.ShowDialog(Me) <> DialogResult.OK Then Return

            ' Choosing the same file again adds a second row; both rows point to the same path.
            AddFile(ofd.FileName)
            ' The newly added row is selected, so OK restores the file just chosen.
            lstBackup.SelectedIndex = lstBackup.Items.Count - 1
        End Using
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If lstBackup.SelectedIndex < 0 Then
            ComYorokuMessageA.ShowMessage(Me, "バックアップからの復元", "{0}", "復元するバックアップを選択してください。")
            Return
        End If

        ' The form closes only when RestoreFile returns True; a declined or failed restore leaves
        ' it open so another backup can be chosen.
        If RestoreFile(_Files(lstBackup.SelectedIndex)) Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' 確認のうえ、バックアップを現在のデータベースに書き戻す。復元したときは True
    ''' </summary>
    Public Function RestoreFile(ByVal strFile As String) As Boolean
        ' Answering No returns False before the database is touched.
        If ComYorokuMessageB.ShowMessage(Me, "バックアップからの復元", "{0}の内容で、現在のデータを置き換えます。" & ControlChars.CrLf & "よろしいですか？", System.IO.Path.GetFileName(strFile)) = DialogResult.No Then
            Return False
        End If

        ' When Backup.Restore reports False, no completion message is shown and the caller gets
        ' False.
        If ComShare.Backup.Restore(Me, strFile) = False Then
            Return False
        End If

        ComYorokuMessageA.ShowMessage(Me, "バックアップからの復元", "{0}しました。", "バックアップから復元")
        Return True
    End Function

End Class
