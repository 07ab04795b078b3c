''' <summary>
''' 共通処理
''' </summary>
Partial Public Class clsUtil

    ''' <summary>設定ファイル(プログラムと同じフォルダ)</summary>
    Public Const SETTING_FILE As String = "Yoroku.ini"

    ''' <summary>空・Null・数値以外は 0 を返す</summary>
    Public Shared Function gfncNullDefInt(ByVal value As Object) As Integer
        ' Nothing and DBNull are caught before ToString is called.
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        Dim ret As Integer
        ' Surrounding spaces are trimmed, so " 12 " gives 12. Anything TryParse rejects, such as
        ' "1.5", "abc" or a number beyond the Integer range, gives 0. A result of 0 therefore also
        ' means the input was invalid.
        If Integer.TryParse(value.ToString.Trim, ret) Then Return ret
        Return 0
    End Function

    ''' <summary>Null は空文字を返す</summary>
    Public Shared Function gfncNullCnvStr(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
        ' Other values use their own ToString, so numbers and dates follow the current culture.
        Return value.ToString
    End Function

    ''' <summary>未入力(0 以下、-1 など)は空文字、それ以外は数値の文字列を返す</summary>
    Public Shared Function gfncEmptyCnvInt(ByVal value As Object) As String
        ' Because invalid input becomes 0, blanks, text and non-positive numbers all give "". For
        ' example, "-1" gives "" and "07" gives "7".
        If gfncNullDefInt(value) <= 0 Then Return String.Empty
        Return gfncNullDefInt(value).ToString
    End Function

    ''' <summary>SQLの実行エラーをログファイルに書く</summary>
    Public Shared Sub outSqlError(ByVal sql As String, ByVal message As String)
        Try
            ' Nothing is written until SetPathInfo has read a LogPass key.
            If String.IsNullOrEmpty(GL.Path.P_LogPass) Then Return
            ' CreateDirectory does nothing if the folder already exists, so the first write also
            ' creates the log folder.
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(GL.Path.P_LogPass))
            ' Each entry is a timestamp, a tab and the message on one line, then the SQL on the
            ' next.
            IO.File.AppendAllText(GL.Path.P_LogPass, Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & message & vbCrLf & sql & vbCrLf)
        Catch ex As Exception
            'ログが書けなくても処理は続ける
        End Try
    End Sub

    ''' <summary>Shift-JIS でのバイト数</summary>
    Public Shared Function LenB(ByVal value As String) As Integer
        If value Is Nothing Then Return 0
        ' In Shift_JIS, ASCII and half-width kana take 1 byte and full-width characters take 2, so
        ' "Aあ" counts 3.
        Return Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(value)
    End Function

    ''' <summary>年・月・日が正しい日付なら True(すべて空も True)</summary>
    Public Shared Function IsDateCheck(ByVal y As String, ByVal m As String, ByVal d As String) As Boolean
        ' All three empty counts as valid because nothing was entered. A partly filled date fails
        ' at TryParse.
        If String.IsNullOrEmpty(y) AndAlso String.IsNullOrEmpty(m) AndAlso String.IsNullOrEmpty(d) Then Return True
        Dim iy, im, id As Integer
        If Not Integer.TryParse(y, iy) OrElse Not Integer.TryParse(m, im) OrElse Not Integer.TryParse(d, id) Then Return False
        ' The ranges are checked first because Date.DaysInMonth throws for a year outside 1 to
        ' 9999 or a month outside 1 to 12. February of a non-leap year gives 28, so day 29 is
        ' rejected.
        If iy < 1 OrElse iy > 9999 OrElse im < 1 OrElse im > 12 OrElse id < 1 Then Return False
        Return id <= Date.DaysInMonth(iy, im)
    End Function

    ''' <summary>貼り付け文字列を行(改行)と列(タブ)に分ける</summary>
    Public Shared Function PasteTextHenkanEx(ByVal text As String) As List(Of String())
        Dim list As New List(Of String())
        If String.IsNullOrEmpty(text) Then Return list
        ' CRLF is replaced before the lone CR. In the other order, each CRLF would become two
        ' breaks and add empty rows.
        Dim rows As String() = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
        Dim count As Integer = rows.Length
        '末尾の改行は行にしない
        If count > 1 AndAlso rows(count - 1) = String.Empty Then count -= 1
        For i As Integer = 0 To count - 1
            list.Add(rows(i).Split(CChar(vbTab)))
        Next
        Return list
    End Function

    ''' <summary>デスクトップのフォルダ</summary>
    Public Shared Function GetDesktopDir() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
    End Function

    ''' <summary>行・列番号(1始まり)を A1 形式に変える</summary>
    Public Shared Function ExlR1C1ToA1(ByVal row As Integer, ByVal col As Integer) As String
        Dim name As String = String.Empty
        Dim c As Integer = col
        Do While c > 0
            ' Subtracting 1 before Mod and \ gives letters with no zero digit, so 26 gives "Z".
            ' For 28: 27 Mod 26 = 1 gives "B" and c becomes 1, then 0 gives "A", so the result is
            ' "AB". A column of 0 or less yields only the row number.
            name = Chr(Asc("A"c) + (c - 1) Mod 26) & name
            c = (c - 1) \ 26
        Loop
        Return name & row.ToString
    End Function

    ''' <summary>範囲を A1:B2 形式に変える</summary>
    Public Shared Function ExlR1C1ToA1(ByVal row As Integer, ByVal col As Integer, ByVal row2 As Integer, ByVal col2 As Integer) As String
        ' For example, (1,1,2,2) gives "A1:B2".
        Return ExlR1C1ToA1(row, col) & ":" & ExlR1C1ToA1(row2, col2)
    End Function

#Region "設定ファイル"
    Private Shared Function SettingFile() As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, SETTING_FILE)
    End Function

    Private Shared Function ReadSettings() As Dictionary(Of String, String)
        ' Keys ignore case, so "dbpass" in the file matches "DBPass".
        Dim dic As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If Not IO.File.Exists(SettingFile()) Then Return dic
        ' The file is read again on every call, so each lookup sees the current contents.
        For Each line As String In IO.File.ReadAllLines(SettingFile(), Text.Encoding.UTF8)
            Dim pos As Integer = line.IndexOf("="c)
            ' The line is split at the first "=", so a value may itself contain "=". Lines with no
            ' "=" or starting with "=" are skipped. A later duplicate key replaces an earlier one.
            If pos > 0 Then dic(line.Substring(0, pos).Trim) = line.Substring(pos + 1).Trim
        Next
        Return dic
    End Function

    Private Shared Sub WriteSetting(ByVal key As String, ByVal value As String)
        Dim dic As Dictionary(Of String, String) = ReadSettings()
        dic(key) = value
        ' The whole file is rebuilt from the dictionary, so lines that ReadSettings skipped are
        ' not written back.
        IO.File.WriteAllLines(SettingFile(), dic.Select(Function(kv) kv.Key & "=" & kv.Value).ToArray, Text.Encoding.UTF8)
    End Sub

    ''' <summary>設定ファイルの相対パスはプログラムのフォルダから解く</summary>
    Private Shared Function FullPath(ByVal value As String) As String
        ' An empty setting stays empty instead of resolving to the program folder.
        If String.IsNullOrEmpty(value) Then Return String.Empty
        ' Combine keeps an absolute value as it is and joins a relative one to the program folder.
        ' GetFullPath then resolves segments such as "..".
        Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, value))
    End Function

    ''' <summary>設定ファイルから物理パスを読む</summary>
    Public Shared Sub SetPathInfo()
        Dim dic As Dictionary(Of String, String) = ReadSettings()
        Dim val As String = Nothing
        ' A missing key leaves the global path at its current value; it is not reset to empty.
        If dic.TryGetValue("DBPass", val) Then GL.Path.P_DBPass = FullPath(val)
        If dic.TryGetValue("BackupPass", val) Then GL.Path.P_BackupPass = FullPath(val)
        If dic.TryGetValue("XmlPass", val) Then GL.Path.P_XmlPass = FullPath(val)
        If dic.TryGetValue("LogPass", val) Then GL.Path.P_LogPass = FullPath(val)
        If dic.TryGetValue("DefaultSyoshiki", val) Then GL.Path.P_DefaultSyoshiki = FullPath(val)
        If dic.TryGetValue("TemporaryPath", val) Then GL.Path.P_TemporaryPath = FullPath(val)
    End Sub

    ''' <summary>物理パスを変えて設定ファイルに書く</summary>
    Public Shared Sub SavePhysicalPath(ByVal key As String, ByVal value As String)
        WriteSetting(key, value)
        ' The paths are reloaded so GL.Path shows the new value at once. Only the six path keys
        ' reach GL.Path.
        SetPathInfo()
    End Sub

    ''' <summary>システム情報を設定ファイルに書く</summary>
    Public Shared Sub SaveSystemInfo(ByVal key As String, ByVal value As String)
        ' Unlike SavePhysicalPath, this does not reload GL.Path.
        WriteSetting(key, value)
    End Sub

    ''' <summary>システム情報を設定ファイルから読む(無ければ空文字)</summary>
    Public Shared Function GetSystemInfo(ByVal key As String) As String
        Dim val As String = Nothing
        If ReadSettings().TryGetValue(key, val) Then Return val
        Return String.Empty
    End Function
#End Region

End Class
