' Copies the application's database file into a timestamped backup, trims older backups, and
' restores a chosen backup by replacing the contents of every table in C_Table. Both directions
' use IsBroken, which treats any failure to read a listed table as damage. Execute stamps each new
' copy with an M_EXPORT_YOROKU table through CreateTableM_EXPORT, and Restore rejects any file
' without that table. GetBackupFiles lists existing backups newest first, which Execute relies on
' when it deletes the oldest ones beyond the configured limit.
Imports ComLib.DB
Public Class Backup

    ''' <summary>バックアップ対象Table</summary>
    ''' <remarks>
    ''' ・追加した場合、IsBroken でもチェックするためここに追記すること。
    ''' </remarks>
    Public Shared C_Table() As String = {"D_CHIKU",
                                         "D_JIDO",
                                         "D_PASSWORD",
                                         "D_PASSWORD2",
                                         "D_RENRAKU",
                                         "D_SIDO",
                                         "D_SINGAKU",
                                         "M_KANRI",
                                         "M_SYSTEM",
                                         "M_GAKUSYU_HYOTEI",
                                         "M_GAKUSYU_HYOKA",
                                         "M_TOKUBETUKATUDO",
                                         "M_KODOKIROKU",
                                         "M_GAIKOKUGO"}
    ''' <summary>
    ''' データベースが破損している場合、Trueを返します
    ''' </summary>
    Public Shared Function IsBroken(ByVal DB As clsDB) As Boolean
        ' Tables are tried in C_Table order, and the first read that throws ends the check with
        ' True, so later tables are not read. Any exception counts, not only file damage.
        For Each tName As String In C_Table
            Try
                '対象となるすべてのテーブルのデータ読み込みができるかどうかをチェックする
                Using dt As Data.DataTable = DB.Fill("SELECT * FROM " & tName)
                End Using
            Catch ex As Exception
                'エラーがあればDB破損と判断する
                Return True
            End Try
        Next
        ' Reached only when every listed table could be read.
        Return False
    End Function

    Public Shared Sub Execute(ByVal objFrm As System.Windows.Forms.Form)
        ' A Backup value of 0 in the first M_KANRI row turns backup off before the folder is even
        ' checked.
        If GL.clsGlobal.G_M_KANRI(0).Backup = 0 Then Return

        'ファイルパスがあるか？
        If (System.IO.Directory.Exists(ComShare.GL.Path.P_BackupPass) = False) Then
            ComControl.ComYorokuMessageA.ShowMessage(objFrm, "バックアップ", "バックアップフォルダ が存在しません。" & vbCrLf & "{0}" & vbCrLf & vbCrLf & "バックアップできませんでした。", ComShare.GL.Path.P_BackupPass)
            Return
        End If

        Dim DB As New ComLib.DB.clsDB

        DB.Connect()

        Try
            'バックアップ元のデータベースは破損していないか？
            If IsBroken(DB) Then
                ComControl.ComYorokuMessageA.ShowMessage(objFrm, "バックアップ", "指定されたデータベースは破損しています。" & vbCrLf & "バックアップを中止します。", "データベース")
                Return
            End If
        Catch ex As Exception
        Finally
            ' The source connection is closed in every case, before the file is copied below.
            DB.DisConnect(True)
        End Try

        Dim baseFileName As String = "FullBackup"
        '過去のバックアップファイルを抽出
        Dim lst As List(Of System.IO.FileInfo) = GetBackupFiles(baseFileName)

        ' Yobi1 is used as the number of backups to keep. The list is newest first, so deleting
        ' from index Yobi1-1 onward leaves room for the new copy. Example: Yobi1 = 5 and 7 files
        ' gives deletion of indexes 4 to 6, leaving 4 old files plus the new one, 5 in all.
        If lst.Count >= CInt(GL.clsGlobal.G_M_KANRI(0).Yobi1) Then
            For i As Integer = CInt(GL.clsGlobal.G_M_KANRI(0).Yobi1) - 1 To lst.Count - 1
                'ファイルを削除
                lst.Item(i).Delete()
            Next
        End If

        ' The name has month, day, hour, minute and second, e.g. FullBackup0315142530.db. A second
        ' backup within the same second overwrites the first because Copy is called with overwrite
        ' True.
        Dim strBackupPath As String = IO.Path.Combine(ComShare.GL.Path.P_BackupPass, baseFileName & Now.ToString("MMddHHmmss") & ".db")

        IO.File.Copy(ComShare.GL.Path.P_DBPass, strBackupPath, True)


        ' The marker table is written into the copy, not into the live database.
        DB.Connect(strBackupPath)
        Try

            DB.BeginTransaction()
            '予備作成
            CreateTableM_EXPORT(DB)

            DB.Commit()

        Catch ex As Exception
            DB.RollBack()
            ' After rollback, the copied file stays on disk and the error goes to the caller.
            Throw

        Finally
            DB.DisConnect(True)

        End Try
    End Sub

    ''' <summary>
    ''' バックアップファイルを取得します
    ''' </summary>
    Public Shared Function GetBackupFiles(prmFileName As String) As List(Of System.IO.FileInfo)
        ' Matches every file in the backup folder whose name starts with prmFileName and ends in
        ' .db.
        Dim strFiles() As String = System.IO.Directory.GetFiles(ComShare.GL.Path.P_BackupPass, prmFileName & "*.db")

        GetBackupFiles = New List(Of IO.FileInfo)
        For Each item As String In strFiles
            GetBackupFiles.Add(New System.IO.FileInfo(item))
        Next


        '作成時刻でバブルソートする
        For i As Integer = 0 To GetBackupFiles.Count - 2
            ' Swaps whenever a later entry was created after the current one, so the list ends in
            ' descending creation time with index 0 the newest.
            For j As Integer = i + 1 To GetBackupFiles.Count - 1
                Dim fiI As System.IO.FileInfo = GetBackupFiles.Item(i)
                Dim fiJ As System.IO.FileInfo = GetBackupFiles.Item(j)

                If fiI.CreationTime < fiJ.CreationTime Then
                    GetBackupFiles.Item(i) = fiJ
                    GetBackupFiles.Item(j) = fiI
                End If
            Next
        Next
    End Function

    ''' <summary>
    ''' バックアップから復元します
    ''' </summary>
    Public Shared Function Restore(objFrm As System.Windows.Forms.Form, strDB As String) As Boolean
        Dim DB As New ComLib.DB.clsDB

        'データベースの整合性チェックを行う
        Select Case DB.CheckDB(strDB, False)
            ' A file that is not a database is not a backup; any other non-normal result is
            ' reported as damage.
            Case (ComLib.DB.clsDB.チェック結果.ＤＢ以外)
                ComControl.ComYorokuMessageA.ShowMessage(objFrm, "バックアップからの復元", "指定されたデータベースは{1}のバックアップではありません。", strDB, GL.clsGlobal.G_Title)
                Return False
            Case Is <> ComLib.DB.clsDB.チェック結果.正常
                ComControl.ComYorokuMessageA.ShowMessage(objFrm, "バックアップからの復元", "指定されたデータベースは破損しています。" & vbCrLf & "読み込むことができません。", strDB)
                Return False
        End Select

        ' Opened only after CheckDB reports the file as normal.
        DB.Connect(strDB)

        ' Both IsBroken and the marker test must pass. A Return inside Try still runs Finally, so
        ' the connection is closed.
        Try
            'データベースの整合性チェック
            If IsBroken(DB) = True Then
                ComControl.ComYorokuMessageA.ShowMessage(objFrm, "バックアップからの復元", "指定されたデータベースは破損しています。" & vbCrLf & "バックアップを中止します。", strDB)
                Return False
            End If

            'バックアップ時に出力されるテーブがあるか？
            If DB.IsExist("M_EXPORT_YOROKU") = False Then
                ComControl.ComYorokuMessageA.ShowMessage(objFrm, "バックアップからの復元", "指定されたデータベースは{1}のバックアップではありません。", strDB, GL.clsGlobal.G_Title)
                Return False
            End If
        Catch ex As Exception
            Throw
        Finally
            DB.DisConnect(True)

        End Try

        ' DB reads the backup file, while DBName opens the default database, the same one Execute
        ' backs up.
        Dim DBName As New ComLib.DB.clsDB

        DB.Connect(strDB)
        DBName.Connect()
        '復元処理を行う
        '復元先：対象となるデータベース
        '復元元：ファイルに切り出してあるデータベイス
        Try
            ' One transaction covers every table. A failure on any row rolls back all deletes and
            ' inserts, so the live data stays as it was.
            DBName.BeginTransaction()

            For Each tName As String In C_Table

                ' Each table is emptied first, so live rows missing from the backup are lost.
                ' Tables outside C_Table are not touched.
                DBName.Execute("DELETE FROM " & tName)

                Using dt As Data.DataTable = DB.Fill("SELECT * FROM " & tName)
                    For Each row As DataRow In dt.Rows
                        Dim sb As New System.Text.StringBuilder

                        ' Column names come from the backup table, so the live table must have
                        ' each of them.
                        sb.Append("INSERT INTO " & tName & "(")
                        For c As Integer = 0 To dt.Columns.Count - 1
                            If c <> 0 Then sb.Append(",")
                            sb.Append(dt.Columns(c).ColumnName)
                        Next
                        sb.Append(") VALUES (")

                        For c As Integer = 0 To dt.Columns.Count - 1
                            If c <> 0 Then sb.Append(",")
                            ' Each value goes in as a parameter, so NULL, numbers and text keep
                            ' the type they have in the backup.
                            sb.Append("@p" & c.ToString)
                        Next
                        sb.Append(")")

                        ' The values in row.ItemArray bind by position to @p0, @p1, and so on, in
                        ' the same column order as the name list.
                        DBName.Execute(sb.ToString, row.ItemArray)

                    Next
                End Using
            Next

            DBName.Commit()
        Catch ex As Exception
            DBName.RollBack()
            Throw
        Finally
            DBName.DisConnect(True)
            DB.DisConnect(True)
        End Try

        Return True
    End Function

    '--出力テーブルがあるか確認
    Public Shared Sub CreateTableM_EXPORT(ByVal DB As clsDB)
        Dim sql As New System.Text.StringBuilder
        ' This gives text such as "日付:03/15 時刻:14:25", with no year.
        Dim time As String = Now.ToString("日付:MM/dd 時刻:HH:mm")
        '作成
        If DB.IsExist("M_EXPORT_YOROKU") = False Then
            sql.AppendLine("CREATE TABLE M_EXPORT_YOROKU (")
            sql.AppendLine("     WriteDate      TEXT")
            sql.AppendLine(")")
            DB.Execute(sql.ToString)

            Dim sqlInsert As New System.Text.StringBuilder
            sqlInsert.AppendLine("INSERT INTO M_EXPORT_YOROKU (")
            sqlInsert.AppendLine("     WriteDate ")
            sqlInsert.AppendLine(") VALUES (")
            sqlInsert.AppendLine("     '" & time & "'")
            sqlInsert.AppendLine(")")
            DB.Execute(sqlInsert.ToString)
        Else
            Dim sqlEdit As New System.Text.StringBuilder
            sqlEdit.AppendLine("UPDATE M_EXPORT_YOROKU")
            sqlEdit.AppendLine("SET")
            sqlEdit.AppendLine("     WriteDate = '" & time & "'")
            DB.Execute(sqlEdit.ToString)
        End If

    End Sub

End Class
