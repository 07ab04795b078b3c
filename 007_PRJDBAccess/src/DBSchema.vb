Imports ComLib.DB

''' <summary>
''' 新しいデータベースを作る。テーブル定義と初期データは同梱の Schema.sql(埋め込みリソース)に書く。
''' </summary>
Public Class DBSchema

    ''' <summary>Schema.sql の埋め込みリソース名(PRJDBAccess.vbproj の LogicalName)</summary>
    Private Const C_SchemaResource As String = "Schema.sql"

    ''' <summary>
    ''' dbPath に空の暗号化データベースを作り、Schema.sql の文を一つのトランザクションで実行する。
    ''' 続けて M_UPDATE.DatabaseUpdate で現在の版まで上げる(S_KYOKASYOKEN, M_KYOKASYOKEN,
    ''' D_SIDO.strKyokaSyoken1～11 などは M_UPDATE が作る)。
    ''' 同じ名前のファイルは clsDB.CreateDataBase が先に消す。
    ''' </summary>
    ''' <param name="dbPath">作るデータベースのパス</param>
    ''' <returns>失敗した場合は False(作りかけのファイルは消す)</returns>
    Public Shared Function CreateDatabase(ByVal dbPath As String) As Boolean

        ' If the empty file cannot be created, False is returned at once, and the cleanup below
        ' does not run.
        If clsDB.CreateDataBase(dbPath) = False Then Return False

        Dim blnRtn As Boolean = True
        Dim DB As New clsDB

        ' Any exception in this block, from the connection, a statement or the version update,
        ' goes to the Catch and makes the result False.
        Try
            DB.Connect(dbPath)

            ' All statements from Schema.sql run in one transaction, so if one of them fails, none
            ' of them are kept after the rollback.
            DB.BeginTransaction()
            For Each strSql As String In GetStatements()
                DB.Execute(strSql)
            Next
            DB.Commit()

            '版の更新(自分でトランザクションを持つ)
            M_UPDATE.DatabaseUpdate(DB)

        Catch ex As Exception
            ' RollBack also runs when the failure happened after Commit, in the version update.
            DB.RollBack()
            blnRtn = False
        Finally
            ' DisConnect runs on both paths and comes before the file delete below.
            DB.DisConnect(True)
        End Try

        If blnRtn = False Then
            Try
                ' A failed creation removes the partly built file; an error during the delete is
                ' swallowed, so the result stays False.
                If System.IO.File.Exists(dbPath) Then System.IO.File.Delete(dbPath)
            Catch ex As Exception
                '消せなくても結果は False のまま
            End Try
        End If

        Return blnRtn
    End Function

    ''' <summary>
    ''' Schema.sql を文ごとに分ける。"--" から行末はコメント、";" が文の区切り
    ''' (どちらも '…' の文字列の中では区切りにしない)。
    ''' </summary>
    Public Shared Function GetStatements() As List(Of String)

        Dim strScript As String
        ' The resource name must match exactly; if it is missing, the InvalidOperationException
        ' below is thrown, and inside CreateDatabase it ends in that method's Catch as False.
        Using stream As System.IO.Stream = GetType(DBSchema).Assembly.GetManifestResourceStream(C_SchemaResource)
            If stream Is Nothing Then
                Throw New InvalidOperationException("埋め込みリソース " & C_SchemaResource & " がありません。")
            End If
            Using reader As New System.IO.StreamReader(stream, System.Text.Encoding.UTF8)
                strScript = reader.ReadToEnd()
            End Using
        End Using

        Dim lstResult As New List(Of String)
        Dim sb As New System.Text.StringBuilder
        ' blnQuote is True while the scan is inside a '…' literal, where "--" and ";" are kept as
        ' text.
        Dim blnQuote As Boolean = False
        Dim i As Integer = 0

        Do While i < strScript.Length
            Dim c As Char = strScript(i)

            ' Inside quotes, every character is appended; for 'it''s', the quote state goes off
            ' and then on again at the doubled quote, and the literal stays whole.
            If blnQuote Then
                ' '' は閉じて直ぐ開くのと同じなので、1文字ずつ切り替えればよい
                If c = "'"c Then blnQuote = False
                sb.Append(c)
            ElseIf c = "'"c Then
                blnQuote = True
                sb.Append(c)
            ElseIf c = "-"c AndAlso i + 1 < strScript.Length AndAlso strScript(i + 1) = "-"c Then
                '行末まで読み飛ばす(改行は残す)
                Do While i < strScript.Length AndAlso strScript(i) <> vbLf
                    i += 1
                Loop
                ' Continue Do skips the i += 1 below, so the line feed that ends the comment is
                ' read on the next pass and kept.
                Continue Do
            ElseIf c = ";"c Then
                ' The ";" itself is not kept; the statement is cut at that point.
                AddStatement(lstResult, sb)
            Else
                sb.Append(c)
            End If

            i += 1
        Loop
        ' Text after the last ";" becomes a statement if it is not blank; for example, "A;B" gives
        ' "A" and "B".
        AddStatement(lstResult, sb)

        Return lstResult
    End Function

    Private Shared Sub AddStatement(ByVal lstResult As List(Of String), ByVal sb As System.Text.StringBuilder)
        ' Statements are trimmed, and blank ones such as the gap in ";;" or a comment-only part
        ' are dropped.
        Dim strSql As String = sb.ToString.Trim
        If strSql.Length > 0 Then lstResult.Add(strSql)
        sb.Clear()
    End Sub

End Class
