' Wraps one SQLite connection per instance and adds the checks, file locking and table-copy
' routines used against the program's database files. A caller connects with Connect or
' ConnectHima, may open a single transaction with BeginTransaction, runs SQL through Fill and
' Execute, and finishes with Commit or RollBack and then DisConnect. Fill and Execute both enlist
' whatever transaction is open. Lock and Unlock serialise access between processes by holding an
' exclusive handle on a .lck file beside the database. CheckDB combines that lock with a trial
' open to classify a file. The shared copy routines read table definitions from SQLITE_MASTER and
' move rows by building one literal INSERT per source row, which the destination instance then
' executes.
Imports System.IO
Imports ComShare

Public Class clsDB
    Public Event StepEnd()      '   2014/08/12 作成時不具合解消対応

    Public S_DB As clsDB = Nothing
    '2013/06/05 作成時不具合 追加
    Private _ServerDB As Boolean = False
    '2013/06/05 作成時不具合 ---------------------------------------<<<<<

    Private _SleepTime As Integer = 500         '2013/06/09 メニューに入らない不具合対応
    ''' <summary>
    ''' The single connection of this instance. Connect, ConnectHima and CheckDB each assign a new
    ''' connection to it, and DisConnect sets it back to Nothing; Fill, Execute and CreateCommand
    ''' need it set.
    ''' </summary>
    Private _CNSL As SQLite.SQLiteConnection = Nothing
    ''' <summary>
    ''' The one open transaction, or Nothing. Every command built by Fill, Execute and CreateCommand
    ''' is attached to it, so statements run inside it while it is set.
    ''' </summary>
    Private _TransSL As SQLite.SQLiteTransaction
    ''' <summary>
    ''' Set only while this instance holds the .lck file open with no sharing; Unlock closes it and
    ''' clears it.
    ''' </summary>
    Private _LockFile As FileStream = Nothing

    '2014/03/18 元年度の繰上を追加 ---------------------------------------------------------->>>>>
    Public Property 読込時に年度を無視 As Boolean = False
    '2014/03/18 元年度の繰上を追加 ----------------------------------------------------------<<<<<


    Public Enum チェック結果
        正常
        破損
        アクセス権なし
        内部エラー
        ＤＢ以外
    End Enum

#Region "接続処理"
    ''' <summary>
    ''' DB接続
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Connect()
        Try
            Connect(GL.Path.P_DBPass)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as Connect and differs only in the password in its connection string.
    ''' A missing file raises clsNetworkErrorExp before any connection is attempted.
    ''' </summary>
    Public Sub ConnectHima(ByVal DBPass As String)
        If File.Exists(DBPass) = False Then
            Throw New Exp.clsNetworkErrorExp("ネットワークに接続されていません。" & vbCrLf & "LANケーブルが抜けていないかご確認ください。")
        End If

        Try
            ' Doubles a leading UNC prefix before it goes into the connection string, so
            ' \\srv\share\a.db becomes \\\\srv\share\a.db. File.Exists above still sees the
            ' original path.
            If DBPass.StartsWith("\\") Then
                DBPass = "\\" + DBPass
            End If

            ' Turns the journal and synchronous writes off and sets BusyTimeout to 300000, so a
            ' locked database is waited on instead of failing at once.
            Dim ConStr As String = "data source=" & DBPass & ";Version=3;Journal Mode=Off;Synchronous=Off;Password=HIMA_DB_PASSWORD_PLACEHOLDER;BusyTimeout=300000"
            _CNSL = New SQLite.SQLiteConnection(ConStr)
            _CNSL.Open()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Expects no live connection on this instance, because _CNSL is overwritten and an earlier
    ''' connection is not closed here.
    ''' </summary>
    Public Sub Connect(ByVal DBPass As String)

        If File.Exists(DBPass) = False Then
            Throw New Exp.clsNetworkErrorExp("ネットワークに接続されていません。" & vbCrLf & "LANケーブルが抜けていないかご確認ください。")
        End If

        Try
            If DBPass.StartsWith("\\") Then
                DBPass = "\\" + DBPass
            End If

            Dim ConStr As String = "data source=" & DBPass & ";Version=3;Journal Mode=Off;Synchronous=Off;Password=DB_PASSWORD_PLACEHOLDER;BusyTimeout=300000"
            _CNSL = New SQLite.SQLiteConnection(ConStr)
            _CNSL.Open()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Classifies a database file by opening it and running an empty transaction. The caller gets
    ''' 正常 or one of the error kinds, while a missing file and unmapped SQLite errors are thrown.
    ''' After it returns the instance is always disconnected, so Connect must follow before any
    ''' queries.
    ''' </summary>
    Public Function CheckDB(ByVal DBPass As String, LockFlag As Boolean) As チェック結果
        If File.Exists(DBPass) = False Then
            Throw New Exp.clsNetworkErrorExp("ネットワークに接続されていません。" & vbCrLf & "LANケーブルが抜けていないかご確認ください。")
        End If

        ' When LockFlag is set and the result is 正常, the lock is still held on return, and the
        ' caller must release it with Unlock. Every other returned result has already called
        ' Unlock.
        If LockFlag Then
            Lock(DBPass) '排他する
        End If

        Dim ret As チェック結果 = チェック結果.正常

        Try
            ' Keeps the undoubled path, because FileInfo below needs the real file name and not
            ' the form used in the connection string.
            Dim DB_FilePass As String = DBPass
            If DBPass.StartsWith("\\") Then
                DBPass = "\\" + DBPass
            End If

            Dim ConStr As String = "data source=" & DBPass & ";Version=3;Journal Mode=Off;Synchronous=Off;Password=DB_PASSWORD_PLACEHOLDER;BusyTimeout=300000"
            _CNSL = New SQLite.SQLiteConnection(ConStr)

            Try
                _CNSL.Open()
                ' Begins and rolls back a transaction so that SQLite has to touch the file. A file
                ' that cannot be read as a database then fails here as an SQLiteException, inside
                ' this inner Try.
                BeginTransaction()
                RollBack()
                '2014/02/07 保留-----------------------------------------------------------------------------------------------------------
                DisConnect(True)
                Dim finfo As New FileInfo(DB_FilePass)
                ' A file that opened successfully but has the read-only attribute is still
                ' reported as アクセス権なし. Exit Try skips straight to the outer Finally.
                If finfo.IsReadOnly Then
                    ret = チェック結果.アクセス権なし
                    Unlock()
                    Exit Try
                End If
                '2014/02/07 保留-----------------------------------------------------------------------------------------------------------
            Catch ex As SQLite.SQLiteException
                ' CantOpen and ReadOnly map to アクセス権なし, and IoErr and Corrupt map to 破損. Each
                ' mapped case releases the lock and returns a result instead of throwing.
                If ex.ResultCode = SQLite.SQLiteErrorCode.CantOpen OrElse ex.ResultCode = SQLite.SQLiteErrorCode.ReadOnly Then
                    ret = チェック結果.アクセス権なし
                    Unlock()
                ElseIf ex.ResultCode = SQLite.SQLiteErrorCode.IoErr OrElse ex.ResultCode = SQLite.SQLiteErrorCode.Corrupt Then
                    ret = チェック結果.破損
                    Unlock()
                ElseIf CInt(ex.ResultCode) = 25118 Then
                    ret = チェック結果.内部エラー
                    Unlock()
                ElseIf ex.ResultCode = SQLite.SQLiteErrorCode.NotADb Then
                    ret = チェック結果.ＤＢ以外
                    Unlock()
                Else
                    Unlock()
                    Throw
                End If
            End Try

        Catch ex As Exception
            Throw
        Finally
            ' Runs on every path, so _CNSL is Nothing whenever CheckDB returns or throws.
            If Not _CNSL Is Nothing Then _CNSL.Dispose()
            _CNSL = Nothing
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 接続解除
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DisConnect(Optional ByVal prmUnlock As Boolean = True)
        ' Calling it when already disconnected does nothing. The transaction field is not touched
        ' here, so Commit or RollBack should come first.
        If _CNSL Is Nothing Then Return
        Try
            _CNSL.Close()
            _CNSL.Dispose()
            _CNSL = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' トランザクション開始
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BeginTransaction()
        ' Only one transaction exists at a time, and a second call reuses it. For example, Begin,
        ' Begin, Commit commits everything and clears it, so a following Commit or RollBack does
        ' nothing.
        If IsNothing(_TransSL) = True Then
            _TransSL = _CNSL.BeginTransaction
        End If
    End Sub

    ''' <summary>
    ''' トランザクション破棄
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RollBack()
        ' Does nothing when no transaction is open. Otherwise it discards the changes and clears
        ' the field so that BeginTransaction can start a new one.
        If _TransSL Is Nothing Then Return
        _TransSL.Rollback()
        _TransSL.Dispose()
        _TransSL = Nothing
    End Sub
    ''' <summary>
    ''' コミット
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Commit()
        ' Does nothing when no transaction is open. After committing it clears the field, so later
        ' commands run outside any transaction until BeginTransaction is called again.
        If _TransSL Is Nothing Then Return
        _TransSL.Commit()
        _TransSL.Dispose()
        _TransSL = Nothing
    End Sub

    ''' <summary>
    ''' SQLの実行 DataTableの取得
    ''' </summary>
    ''' <param name="sSql">SQL文に上げる文字列</param>
    ''' <returns>指定したSql文を実行しデータセットを返す</returns>
    ''' <remarks></remarks>
    Public Function Fill(ByVal sSql As String) As DataTable

        ' Fails on a Nothing connection, so Connect must have been called first.
        Dim cmd As SQLite.SQLiteCommand = _CNSL.CreateCommand()
        Dim da As SQLite.SQLiteDataAdapter = Nothing

        Try
            cmd.CommandText = sSql
            ' Is Nothing when no transaction is open, and the query then runs on its own.
            cmd.Transaction = _TransSL
            da = New SQLite.SQLiteDataAdapter(cmd)
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            ' Records the failing SQL text and message through clsUtil.outSqlError before
            ' rethrowing, so the caller still sees the original exception.
            ComShare.clsUtil.outSqlError(sSql, ex.Message)
            Throw
        Finally
            If Not da Is Nothing Then da.Dispose()
            If Not cmd Is Nothing Then cmd.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' SQLの実行
    ''' </summary>
    ''' <param name="sSql">SQL文に上げる文字列</param>
    ''' <returns>影響を受けた行数が返されます。それ以外の場合は -1 が返されます。 </returns>
    ''' <remarks></remarks>
    Public Function Execute(ByVal sSql As String) As Integer
        Dim iCount As Integer = 0

        ' Attached to _TransSL like Fill, so the change commits or rolls back together with the
        ' open transaction.
        Dim cmd As SQLite.SQLiteCommand = _CNSL.CreateCommand()

        Try
            cmd.CommandText = sSql
            cmd.Transaction = _TransSL
            iCount = cmd.ExecuteNonQuery()
        Catch ex As Exception
            ComShare.clsUtil.outSqlError(sSql, ex.Message)
            Throw
        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
        End Try

        Return iCount
    End Function

    ''' <summary>
    ''' 値をパラメータ(@p0, @p1 …)で渡してSQLを実行する
    ''' </summary>
    Public Function Execute(ByVal sSql As String, ByVal ParamArray values() As Object) As Integer
        ' Sends values as parameters rather than literals. The Using disposes the command even
        ' when the error is logged and rethrown.
        Using cmd As SQLite.SQLiteCommand = CreateCommand(sSql, values)
            Try
                Return cmd.ExecuteNonQuery()
            Catch ex As Exception
                ComShare.clsUtil.outSqlError(sSql, ex.Message)
                Throw
            End Try
        End Using
    End Function

    ''' <summary>
    ''' 値をパラメータ(@p0, @p1 …)で渡してDataTableを取得する
    ''' </summary>
    Public Function Fill(ByVal sSql As String, ByVal ParamArray values() As Object) As DataTable
        Using cmd As SQLite.SQLiteCommand = CreateCommand(sSql, values)
            Using da As New SQLite.SQLiteDataAdapter(cmd)
                Try
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Return dt
                Catch ex As Exception
                    ComShare.clsUtil.outSqlError(sSql, ex.Message)
                    Throw
                End Try
            End Using
        End Using
    End Function

    Private Function CreateCommand(ByVal sSql As String, ByVal values() As Object) As SQLite.SQLiteCommand
        Dim cmd As SQLite.SQLiteCommand = _CNSL.CreateCommand()
        cmd.CommandText = sSql
        cmd.Transaction = _TransSL
        ' Binds values by position, so Execute("UPDATE T SET A=@p0 WHERE B=@p1", 5, "x") binds @p0
        ' to 5 and @p1 to "x". The SQL text must use exactly these names.
        For i As Integer = 0 To values.Length - 1
            ' A Nothing argument is bound as DBNull, which SQLite stores as NULL.
            cmd.Parameters.AddWithValue("@p" & i.ToString, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Reflects only whether _CNSL is set, not the connection's State.
    ''' </summary>
    Public Function IsConnected() As Boolean
        If _CNSL Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region "接続解除"
    ''' <summary>
    ''' Returns False, so the callers below take their SQLite branches over SQLITE_MASTER.
    ''' </summary>
    Public Function IsCE() As Boolean
        Return False
    End Function
#End Region

#Region "便利機能"
    ''' <summary>
    ''' テーブルの存在チェック
    ''' </summary>
    ''' <param name="strTable">チェック対象テーブル名</param>
    ''' <returns>True 存在する</returns>
    ''' <remarks></remarks>
    Public Function IsExist(ByVal strTable As String) As Boolean

        ' Counts table entries in SQLITE_MASTER whose name matches, so views and indexes with that
        ' name are not counted.
        Dim sbSql As New System.Text.StringBuilder
        With sbSql
            .AppendLine("SELECT COUNT(*) AS DATA_COUNT ")
            '2013/03/02 RC NF削除 -----------------------------------------------------------------start
            .AppendLine("FROM SQLITE_MASTER ")
            .AppendLine("WHERE ")
            ' Doubles single quotes, so O'Brien is matched as 'O''Brien'.
            .AppendLine("    NAME = '" & Replace(strTable, "'", "''") & "' AND TYPE = 'table'")
            '2013/03/02 RC NF削除 ------------------------------------------------------------------end
        End With

        Using Table As DataTable = Me.Fill(sbSql.ToString)
            ' COUNT(*) always yields exactly one row, even when nothing matches, so Rows(0) is
            ' present.
            If CInt(Table.Rows(0)("DATA_COUNT").ToString()) = 0 Then Return False
        End Using

        Return True
    End Function
    ''' <summary>
    ''' テーブルの特定項目の存在チェック
    ''' </summary>
    ''' <param name="strTable">チェック対象テーブル名</param>
    ''' <param name="strColumn">存在チェックする項目</param>
    ''' <returns>True 存在する</returns>
    ''' <remarks></remarks>
    Public Function IsExistColumn(ByVal strTable As String, ByVal strColumn As String) As Boolean

        ' Returns False for a missing table before any column lookup is made.
        If IsExist(strTable) = False Then Return False

        '2013/03/02 RC NF削除 -----------------------------------------------------------------start
        Dim sbSql As New System.Text.StringBuilder

        If IsCE() Then

            '2013/10/25 標準修正・RC NF削除 SQLCE・SQLiteサポート ------------------------------------------------------->>>>>
            With sbSql
                .AppendLine(" SELECT")
                .AppendLine("    COLUMN_NAME")
                .AppendLine(" FROM")
                .AppendLine("    INFORMATION_SCHEMA.COLUMNS")
                .AppendLine(" WHERE")
                .AppendLine("    0 = 0")
                .AppendLine(" AND")
                .AppendLine("    TABLE_NAME = '" & Replace(strTable, "'", "''") & "'")
                .AppendLine(" AND")
                .AppendLine("    COLUMN_NAME = '" & Replace(strColumn, "'", "''") & "'")
            End With
            '2013/10/25 標準修正・RC NF削除 SQLCE・SQLiteサポート -------------------------------------------------------<<<<<

        Else

            With sbSql
                .AppendLine(" SELECT")
                .AppendLine("    SQL")
                .AppendLine(" FROM")
                .AppendLine("    SQLITE_MASTER")
                .AppendLine(" WHERE")
                .AppendLine("    0 = 0")
                .AppendLine(" AND")
                .AppendLine("    TYPE = 'table'")
                .AppendLine(" AND")
                .AppendLine("    NAME = '" & Replace(strTable, "'", "''") & "'")
                .AppendLine(" AND")
                ' This LIKE on the CREATE statement is only a coarse filter. Looking for ID also
                ' matches a table whose only column is USER_ID.
                .AppendLine("    SQL LIKE '%" & Replace(strColumn, "'", "''") & "%'")
            End With

        End If
        '2013/03/02 RC NF削除 ------------------------------------------------------------------end

        Using Table As DataTable = Me.Fill(sbSql.ToString)

            ' A match from the coarse filter is confirmed by HasColumn, so the USER_ID case above
            ' returns False unless the table really has a column named ID.
            If Table.Rows.Count > 0 Then Return IsCE() OrElse HasColumn(strTable, strColumn)

        End Using

        Return False
    End Function


    Private Function HasColumn(ByVal strTable As String, ByVal strColumn As String) As Boolean
        Using Info As DataTable = Me.Fill("SELECT name FROM pragma_table_info(@p0)", strTable)
            For Each dr As DataRow In Info.Rows
                If String.Equals(dr("name").ToString(), strColumn, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
        End Using
        Return False
    End Function

    ''' <summary>
    ''' DBを排他してロックする
    ''' </summary>
    ''' <param name="DBPass">ファイルパス</param>
    ''' <remarks></remarks>
    Public Sub Lock(ByVal DBPass As String)
        ' Does nothing if this instance already holds the lock, so calling Lock twice is harmless
        ' and needs only one Unlock.
        If Not _LockFile Is Nothing Then Exit Sub

        Dim lockFilePath As String = String.Empty


        ' Names the lock file after the database and places it beside it, so C:\data\main.db is
        ' locked through C:\data\main.lck.
        lockFilePath = Path.Combine(Path.GetDirectoryName(DBPass), Path.GetFileNameWithoutExtension(DBPass) & ".lck")

        Do While True
            Try
                ' FileShare.None lets only one holder open the file at a time. OpenOrCreate
                ' creates the file the first time, and the file stays on disk afterwards.
                _LockFile = New FileStream(lockFilePath, FileMode.OpenOrCreate, FileAccess.Write, FileShare.None)
                Exit Do
            Catch ex As IOException When (System.Runtime.InteropServices.Marshal.GetHRForException(ex) And &HFFFF) = 32
                System.Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' DBのロックを解除する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Unlock()
        If _LockFile Is Nothing Then Exit Sub

        ' Closing the handle lets a process waiting in Lock succeed on its next retry. The .lck
        ' file itself is not deleted.
        _LockFile.Close()

        _LockFile = Nothing
    End Sub

    ''' <summary>
    ''' Needs an open connection, because it reads ServerVersion from _CNSL.
    ''' </summary>
    Public Function GetVersion() As String

        Return _CNSL.ServerVersion

    End Function

    '20131020080119 st ////////////////////////////////////////////////////////////
    '新規\クライアントDBを作成する

    ''' <summary>
    ''' 新規システム作成画面用にDBを複製する
    ''' </summary>
    ''' <param name="prmDBName">複製元のファイル名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateDataBase(ByVal prmDBName As String) As Boolean
        ' Deletes any existing file at the path first, so the call always produces a new empty
        ' database.
        If System.IO.File.Exists(prmDBName) = True Then
            System.IO.File.Delete(prmDBName)
        End If

        Dim blnRtn As Boolean = True

        '20131018122819 st ////////////////////////////////////////////////////////////
        'SQLiteのパスワード取得
        Dim cnsl As New SQLite.SQLiteConnection
        ' The UNC prefix is doubled only after the existence check and the delete, which both use
        ' the original path.
        If prmDBName.StartsWith("\\") Then
            prmDBName = "\\" + prmDBName
        End If

        Try
            '20131018122829 ed ////////////////////////////////////////////////////////////

            'SQLiteのDBアタッチ
            cnsl.ConnectionString = "Data Source=" & prmDBName & ";Version=3;Journal Mode=Off;Synchronous=Off;"
            ' Opening a missing file makes SQLite create it. ChangePassword then sets the same
            ' password string that Connect and CheckDB use, so those methods can open the new
            ' file.
            cnsl.Open()
            cnsl.ChangePassword("DB_PASSWORD_PLACEHOLDER")
            '20131018113654 ed ////////////////////////////////////////////////////////////
            cnsl.Close()
            cnsl.Dispose()

        Catch ex As Exception
            ' Any failure is swallowed and reported only as False, and the connection is disposed.
            cnsl.Dispose()
            blnRtn = False
        End Try
        Return blnRtn
    End Function
    '20131020080119 ed ////////////////////////////////////////////////////////////

    '20130911203824 st ////////////////////////////////////////////////////////////
    'サーバDB初期化時にテーブル単位でコピーするようにする


    ''' <summary>
    ''' テーブルのコピー(クライアンサイドのSQLiteのみ対応)
    ''' </summary>
    ''' <param name="prmSrcDB">コピー元</param>
    ''' <param name="prmDstDB">コピー先</param>
    ''' <param name="prmCreateTable">テーブル作成 作成Truw / コピーFalse</param>
    ''' <remarks></remarks>
    Public Shared Sub CopyTable(ByVal prmSrcDB As clsDB, ByVal prmDstDB As clsDB, ByVal prmCreateTable As Boolean)

    End Sub

    ''' <summary>
    ''' 予算書の結果を税抜に変換して全てコピーします
    ''' </summary>
    ''' <param name="prmSrcDB"></param>
    ''' <param name="prmDstDB"></param>
    ''' <param name="strSyoshikiMei">予算所名称指定：Nullの場合は全ての予算所をコピーします</param>
    ''' <remarks></remarks>
    Public Shared Sub CopySyoshikiToLocal(ByVal prmSrcDB As clsDB, ByVal prmDstDB As clsDB, ByVal strSyoshikiMei As String)

        ' These five tables are processed in order. Each must already exist in both databases,
        ' because the copy is called with prmCreate set to False.
        Dim tblName() As String = New String() {"M_GAKUSYU_YOSU_SAVE", _
                                                "M_GAKUSYU_YOSU_SUBJECT_SAVE", _
                                                "M_TOKUGAKU_YOSU_SAVE", _
                                                "M_TOKUGAKU_YOSU_SUBJECT_SAVE", _
                                                "M_SEIKATSU_YOSU_SAVE"}

        For Each tb As String In tblName

            Dim sb As New System.Text.StringBuilder

            With sb
                ' With a SyoshikiMei the same quoted filter limits both the delete and the copy.
                ' With Nothing or an empty string every row of each table is replaced.
                If String.IsNullOrEmpty(strSyoshikiMei) = False Then
                    .AppendLine("DELETE FROM " & tb & " WHERE SyoshikiMei = '" & Replace(strSyoshikiMei, "'", "''") & "'")
                Else
                    .AppendLine("DELETE FROM " & tb)
                End If
            End With

            ' Clears the destination rows before the copy, so running the method twice does not
            ' duplicate rows.
            prmDstDB.Execute(sb.ToString)

            If String.IsNullOrEmpty(strSyoshikiMei) = False Then
                prmSrcDB.CopyTable(prmDstDB, tb, "SyoshikiMei = '" & Replace(strSyoshikiMei, "'", "''") & "'", False)
            Else
                prmSrcDB.CopyTable(prmDstDB, tb, String.Empty, False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' DBテーブルの内容を移送する
    ''' </summary>
    ''' <param name="prmDstDB">移送先データベース</param>
    ''' <param name="strTable">移送対象テーブル名</param>
    ''' <param name="strWhere">移送するテーブルの抽出条件</param>
    ''' <param name="prmCreate">True:移送先のテーブルが無ければ作成する / False:移送先のテーブルは作成しない</param>
    ''' <remarks></remarks>
    Public Sub CopyTable(ByVal prmDstDB As clsDB, ByVal strTable As String, ByVal strWhere As String, ByVal prmCreate As Boolean)


        '移送元のテーブル定義をテキストで取得
        If prmCreate Then
            ' Creates the destination table from the source's CREATE statement. This fails if the
            ' table already exists, so prmCreate suits only new destinations.
            Dim sql As String = GetCreateTableSql(Me, prmDstDB, strTable)

            prmDstDB.Execute(sql)
        End If

        'データをコピー
        DataCopy(Me, prmDstDB, strTable, strWhere)

    End Sub

    ''' <summary>
    ''' Runs the source table's CREATE statement on the destination without copying any rows.
    ''' </summary>
    Public Shared Sub CreateTable(ByVal prmSrcDB As clsDB, ByVal prmDstDB As clsDB, ByVal strTable As String)

        Dim sql As String = GetCreateTableSql(prmSrcDB, prmDstDB, strTable)

        prmDstDB.Execute(sql)

    End Sub

    ''' <summary>
    ''' Copies every table listed in the source's SQLITE_MASTER. With prmCreateTable the tables are
    ''' first created in the destination; without it the destination tables must already exist.
    ''' </summary>
    Public Shared Sub CopyAllTable(ByVal prmSrcDB As clsDB, ByVal prmDstDB As clsDB, ByVal prmCreateTable As Boolean)

        Dim sb As New System.Text.StringBuilder

        If prmSrcDB.IsCE() Then

            With sb
                .AppendLine(" SELECT")
                .AppendLine("    TABLE_NAME")
                .AppendLine(" FROM")
                .AppendLine("    INFORMATION_SCHEMA.TABLES")
            End With

        Else

            With sb
                .AppendLine(" SELECT")
                .AppendLine("    NAME AS TABLE_NAME")
                .AppendLine(" FROM")
                .AppendLine("    SQLITE_MASTER")
                .AppendLine(" WHERE")
                .AppendLine("    0 = 0")
                .AppendLine(" AND")
                .AppendLine("    TYPE = 'table'")
            End With

        End If

        Using dtTable As DataTable = prmSrcDB.Fill(sb.ToString())

            For Each dr As DataRow In dtTable.Rows
                ' The sqlite_ name filter applies only in create mode. In copy mode such tables
                ' are also emptied and refilled.
                If prmCreateTable AndAlso dr.Item("TABLE_NAME").ToString.StartsWith("sqlite_", StringComparison.OrdinalIgnoreCase) Then Continue For
                If prmCreateTable Then
                    ' In create mode every source table except SQLite's internal ones is created in the destination. Otherwise
                    ' each destination table is emptied before its rows are copied.
                    Dim sql As String = GetCreateTableSql(prmSrcDB, prmDstDB, dr.Item("TABLE_NAME").ToString)

                    prmDstDB.Execute(sql)
                End If
                If prmCreateTable = False Then
                    prmDstDB.Execute("DELETE FROM " & dr.Item("TABLE_NAME").ToString)
                End If

                ' Copies all rows with no filter, using the INSERT-per-row path of DataCopy.
                DataCopy(prmSrcDB, prmDstDB, dr.Item("TABLE_NAME").ToString, String.Empty)
            Next
        End Using
    End Sub


    ''' <summary>
    ''' Returns the CREATE statement stored in the source's SQLITE_MASTER, or an empty string when
    ''' no table has that name.
    ''' </summary>
    Private Shared Function GetCreateTableSql(ByVal prmSrcDB As clsDB, ByVal prmDstDB As clsDB, ByVal prmTableName As String) As String

        Dim sb As New System.Text.StringBuilder
        Dim strCreate As New System.Text.StringBuilder

        With sb
            .AppendLine(" SELECT")
            .AppendLine("    SQL")
            .AppendLine(" FROM")
            .AppendLine("    SQLITE_MASTER")
            .AppendLine(" WHERE")
            .AppendLine("    0 = 0")
            .AppendLine(" AND")
            .AppendLine("    TYPE = 'table'")
            .AppendLine(" AND")
            .AppendLine("    NAME = '" & Replace(prmTableName, "'", "''") & "'")
        End With

        Using Table As DataTable = prmSrcDB.Fill(sb.ToString)
            If Table.Rows.Count > 0 Then
                '移送元DB処理はひとまずSQLiteDBのみ
                Dim str As String = Table.Rows(0).Item("SQL").ToString
                Dim strFilt As String = String.Empty

                'SQLiteからSQLiteは変換不要

                If (prmSrcDB.IsCE = False AndAlso prmDstDB.IsCE) Then

                    Dim s0 As String() = Split(str, vbCrLf)

                    For Each str_ As String In s0
                        ' Lines that open or close the statement, or that start the primary key
                        ' clause, are kept unchanged.
                        If str_.StartsWith("CREATE") OrElse str_.StartsWith(" (") OrElse str_.StartsWith(")") OrElse str_.StartsWith(" PRIMARY") Then
                            strFilt &= str_ & vbCrLf
                        Else
                            ' Assumes one leading space on each column line, so " NAME
                            ' VARCHAR(20)," splits into "", "NAME" and "VARCHAR(20),", and index 2
                            ' is the type that becomes "NVARCHAR(20),".
                            Dim s1() As String = str_.Split(" "c)

                            '移送先がCEの場合、いくつか置換が必要
                            s1(2) = s1(2).Replace("TEXT", "NTEXT").Replace("VARCHAR", "NVARCHAR").Replace("varchar", "NVARCHAR").Replace("INTEGER", "INT")

                            ' Joins the tokens again with single spaces and ends each line with
                            ' vbCrLf.
                            For cnt As Integer = 0 To s1.Length - 1
                                If cnt <> 0 Then
                                    strFilt &= " "
                                End If
                                strFilt &= s1(cnt)
                            Next
                            strFilt &= vbCrLf
                        End If
                    Next
                Else
                    ' When the conversion does not apply, the stored CREATE text is used exactly
                    ' as read.
                    strFilt = str
                End If

                strCreate.Append(strFilt)

            End If
        End Using

        Return strCreate.ToString
    End Function
    ''' <summary>
    ''' データのコピー
    ''' </summary>
    ''' <param name="prmSrcDB">コピー元</param>
    ''' <param name="prmDstDB">コピー先</param>
    ''' <param name="strTableName">対象テーブル名</param>
    ''' <param name="strWhere">検索条件</param>
    ''' <remarks></remarks>
    Public Shared Sub DataCopy(ByVal prmSrcDB As clsDB, ByVal prmDstDB As clsDB, ByVal strTableName As String, ByVal strWhere As String)

        ' Reads the source rows into memory and writes them to the destination one INSERT at a
        ' time. The inserts join the destination's open transaction, if there is one.
        Try
            Dim sb As New System.Text.StringBuilder

            If String.IsNullOrEmpty(strWhere) = False Then
                ' strWhere is inserted as raw SQL, so callers pass a complete condition with its
                ' quoting already done, as CopySyoshikiToLocal does.
                sb.AppendFormat("SELECT * FROM {0} WHERE {1}", strTableName, strWhere)
            Else
                sb.AppendFormat("SELECT * FROM {0}", strTableName)
            End If

            Using dtTable As DataTable = prmSrcDB.Fill(sb.ToString())

                For Each dr As DataRow In dtTable.Rows

                    Dim sbSql As New System.Text.StringBuilder()

                    sbSql.Append("INSERT INTO " & strTableName & "(")

                    For i As Integer = 0 To dtTable.Columns.Count - 1
                        If i <> 0 Then sbSql.Append(",")
                        ' Converts each column name with VbStrConv.Narrow, so full-width
                        ' characters in a name are written in their half-width form.
                        sbSql.Append(StrConv(dtTable.Columns(i).ColumnName, VbStrConv.Narrow))
                    Next

                    sbSql.Append(") VALUES (")
                    '項目内容
                    For i As Integer = 0 To dtTable.Columns.Count - 1
                        If i <> 0 Then sbSql.Append(",")

                        ' DBNull and empty strings both produce an empty ToString, so both are
                        ' written as NULL.
                        If String.IsNullOrEmpty(dr(i).ToString()) Then
                            sbSql.Append("Null")
                        ElseIf TypeOf dr(i) Is Byte() Then
                            ' Writes byte arrays as hex blob literals, so bytes 0A and FF become
                            ' X'0AFF'.
                            sbSql.Append("X'" & BitConverter.ToString(DirectCast(dr(i), Byte())).Replace("-", "") & "'")
                        ElseIf TypeOf dr(i) Is Boolean Then
                            ' Writes Booleans as 1 or 0.
                            sbSql.Append(If(CBool(dr(i)), "1", "0"))
                        ElseIf TypeOf dr(i) Is DateTime Then
                            ' Writes dates with the invariant culture. Trailing zero fractions are
                            ' dropped by the F specifiers, so a value with no fractional seconds
                            ' ends at the seconds digits.
                            sbSql.Append("'" & CDate(dr(i)).ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", System.Globalization.CultureInfo.InvariantCulture) & "'")
                        Else
                            ' Every other value is written as a quoted text literal. For example, a row
                            ' (1, O'Neil, DBNull) becomes VALUES ('1','O''Neil',Null), and the
                            ' destination column's type affinity decides the stored type.
                            sbSql.Append("'" & dr(i).ToString().Replace("'", "''") & "'")
                        End If

                    Next
                    sbSql.Append(")")

                    Try
                        ' Executes one statement per row. If one row fails, the rows already
                        ' inserted stay unless the destination's transaction is rolled back.
                        prmDstDB.Execute(sbSql.ToString)
                    Catch ex As Exception
                        Throw
                    End Try
                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' DBを最適化する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Compact() As Boolean
        ' Works on its own instance, connected to the path from GL.Path.P_DBPass, so any
        ' transaction open on another instance is not involved.
        Dim blnRtn As Boolean = True

        Dim objDB As New clsDB()
        Try
            objDB.Connect(GL.Path.P_DBPass)
            ' Runs VACUUM on a connection with no transaction open, which VACUUM requires.
            objDB.Execute("VACUUM")
            objDB.DisConnect()
        Catch ex As Exception
            ' Disconnects on failure too. Any error is reported only as False.
            objDB.DisConnect()
            blnRtn = False
        End Try

        Return blnRtn
    End Function

#End Region

End Class
