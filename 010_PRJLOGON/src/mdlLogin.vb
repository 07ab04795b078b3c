Imports ComControl
Imports ComLib.DB
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess

''' <summary>
''' 指導要録の起動: 設定とデータベース、ログイン、初期設定ウィザード、メニュー、終了。
''' </summary>
Public Module mdlLogin

    ''' <summary>
    ''' 新しいバージョンの確認結果
    ''' </summary>
    Public Enum バージョン確認
        ''' <summary>新しいバージョンがある</summary>
        取得成功_最新あり
        ''' <summary>今のバージョンが最新</summary>
        取得成功_最新なし
        ''' <summary>公開先を読めなかった</summary>
        取得失敗
    End Enum

    ''' <summary>
    ''' 先生区分(D_PASSWORD.bytUserkbn)
    ''' </summary>
    Public Enum User
        管理者 = 1
        教諭 = 2
        システム管理者 = 3
    End Enum

    Public Sub Main()

        ' Visual styles must be enabled before the first form is created.
        Application.EnableVisualStyles()

        '多重起動チェック
        Using handle As New Threading.Mutex(False, "指導要録")
            ' With a zero timeout, WaitOne returns at once. False means another running instance
            ' already holds the named mutex, so this one stops.
            If handle.WaitOne(0, False) = False Then
                MessageBox.Show("指導要録は既に起動しています。", "指導要録", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Try
                Run()
            Finally
                ' The mutex is released in Finally, so an exception out of Run still frees it for
                ' the next start.
                handle.ReleaseMutex()
            End Try
        End Using

    End Sub

    Private Sub Run()

        'アプリケーションの初期処理
        ComShare.clsUtil.SetPathInfo()
        G_Title = "指導要録システム"
        G_Version = My.Application.Info.Version.ToString(3)
        ' A relative UpdateUrl is taken from the program's folder, as the paths are.
        G_UpdateUrl = New Uri(New Uri(AppDomain.CurrentDomain.BaseDirectory), ComShare.clsUtil.GetSystemInfo("UpdateUrl")).AbsoluteUri
        ' Only the exact text "0" turns the notice off. Any other value, including an empty one,
        ' gives 1.
        G_Announce = If(ComShare.clsUtil.GetSystemInfo("Announce") = "0", 0, 1)
        G_NewVersionCheckedDate = ComShare.clsUtil.GetSystemInfo("NewVersionCheckedDate")

        ' If the database can't be opened or created, startup stops before the splash is shown,
        ' and Ending is not called.
        If Not OpenDatabase() Then Return

        G_Startup = New F_Startup
        G_Startup.Show()
        ' DoEvents lets the splash paint before the blocking database reads that follow.
        Application.DoEvents()

        LoadGlobals()
        ' LoadCurrentSyoshiki reads G_M_SYSTEM.SyoshikiMei, so it must come after LoadGlobals.
        LoadCurrentSyoshiki()

        '起動パスワード
        If Not String.IsNullOrEmpty(G_M_SYSTEM.KidoPassword) Then
            Using frm As New F_Kido
                ' Any result other than OK on the start password closes the app through Ending,
                ' without a login.
                If frm.ShowDialog() <> DialogResult.OK Then
                    Ending()
                    Return
                End If
            End Using
        End If

        ' Logging out of the menu comes back here to F_Login2; the expiry notice is for the first
        ' login only.
        Dim blnFirst As Boolean = True
        Do
            If Not Login(blnFirst) Then Exit Do
            blnFirst = False
            If Not AfterLogin() Then Exit Do
            If Not ShowMenu() Then Exit Do
        Loop

        ' Reached when the login, the wizard or the menu returns False.
        Ending()

    End Sub

    ''' <summary>
    ''' データベースが無ければ同梱のスキーマから作り(版の更新も済む)、あれば版を更新する。
    ''' </summary>
    Public Function OpenDatabase() As Boolean

        If Not IO.File.Exists(Path.P_DBPass) Then
            '初めての起動: 設定ファイルにあるフォルダ(データベース、バックアップ、様式、ログ、作業)も作る
            Dim folders As New List(Of String) From {IO.Path.GetDirectoryName(Path.P_DBPass), Path.P_BackupPass, Path.P_XmlPass, Path.P_TemporaryPath}
            If Not String.IsNullOrEmpty(Path.P_LogPass) Then folders.Add(IO.Path.GetDirectoryName(Path.P_LogPass))
            For Each folder As String In folders
                ' CreateDirectory does nothing for a folder that already exists. Empty or Nothing
                ' entries, such as an unset log path, are skipped.
                If Not String.IsNullOrEmpty(folder) Then IO.Directory.CreateDirectory(folder)
            Next
            If Not DBSchema.CreateDatabase(Path.P_DBPass) Then
                MessageBox.Show(Path.P_DBPass & vbCrLf & "データベースを作成できませんでした。", G_Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' A newly created database returns here without running M_UPDATE.DatabaseUpdate; only
            ' an existing file gets the version update below.
            Return True
        End If

        Dim DB As New clsDB
        DB.Connect()
        Try
            M_UPDATE.DatabaseUpdate(DB)
        Finally
            ' The connection is closed in Finally, while an exception from the update still
            ' reaches Main.
            DB.DisConnect(True)
        End Try
        Return True

    End Function

    ''' <summary>
    ''' システム情報、年度ごとの管理情報(新しい年度が先頭)、先生を読む。
    ''' 管理情報が無ければ(初めての起動)今の年度から最高学年分の年度を作る。
    ''' </summary>
    Public Sub LoadGlobals()

        Dim DB As New clsDB
        DB.Connect()
        Try
            ' G_M_SYSTEM must be loaded first, because the year it holds drives both the year
            ' creation and the teacher load below.
            G_M_SYSTEM = New M_SYSTEM(DB)

            G_M_KANRI = New LIST_M_KANRI
            G_M_KANRI.LoadData(DB)
            ' An empty management table means a first start. The years are created inside one
            ' transaction, so a failure leaves none of them.
            If G_M_KANRI.Count = 0 Then
                DB.BeginTransaction()
                G_M_KANRI.NextNendo(DB, G_M_SYSTEM.Nendo)
                DB.Commit()
            End If

            G_D_PASSWORD = New LIST_D_PASSWORD
            G_D_PASSWORD.LoadData(DB, G_M_SYSTEM.Nendo)
        Catch ex As Exception
            ' Any failure rolls back and rethrows, so the caller sees the error and never gets
            ' half-loaded globals.
            DB.RollBack()
            Throw
        Finally
            DB.DisConnect(True)
        End Try

    End Sub

    ''' <summary>
    ''' 今の様式(M_SYSTEM.SyoshikiMei)と書式設定(PRJ_YorokuSakusei.YorokuGlobal)を読む。
    ''' </summary>
    Public Sub LoadCurrentSyoshiki()

        Dim DB As New clsDB
        DB.Connect()
        Try
            ' The EntityPage passed here is discarded; the call is made for what loading the
            ' layout sets up. A failure only shows a message over the splash, and startup goes on.
            If Not PRJ_YorokuSakusei.mdlInterface.LoadSyoshiki(DB, G_M_SYSTEM.SyoshikiMei, New PRJ_YorokuSakusei.EntityPage) Then
                ComYorokuMessageA.ShowMessage(G_Startup, "様式", "様式「{0}」を読み込めませんでした。", G_M_SYSTEM.SyoshikiMei)
            End If
        Finally
            DB.DisConnect(True)
        End Try

    End Sub

    ''' <summary>
    ''' 先生がいなければ管理者の登録(F_Login1)、いればログイン(F_Login2)。
    ''' </summary>
    ''' <returns>ログインした時 True(終了した時 False)</returns>
    Private Function Login(ByVal blnFirst As Boolean) As Boolean

        ' With no teachers registered, F_Login1 registers the first 管理者 instead of asking for a
        ' login.
        If G_D_PASSWORD.Count = 0 Then
            Using frm As New F_Login1
                Return frm.ShowDialog() = DialogResult.OK
            End Using
        End If

        Using frm As New F_Login2
            frm.P_MESSAGE = blnFirst
            Return frm.ShowDialog() = DialogResult.OK
        End Using

    End Function

    ''' <summary>
    ''' 初期設定が終わっていなければ、保存したステップの次からウィザードを続ける。
    ''' </summary>
    ''' <returns>メニューへ進む時 True(ウィザードを中止した時 False)</returns>
    Private Function AfterLogin() As Boolean

        ' Every step before クラス編成 resumes at the saved step plus one. For example, a saved step of
        ' 2 dispatches step 3. The layout is reloaded afterwards because step 1 imports it.
        If G_M_SYSTEM.WizardStep <> PRJ_Wizard.WizardStep.クラス編成 Then
            If Not PRJ_Wizard.Dispatch(G_M_SYSTEM.WizardStep + 1) Then Return False
            'ステップ1で様式を取り込んだ
            LoadCurrentSyoshiki()
        End If

        '新年度の設定が終わっていなければ、保存したステップの次から続ける
        If PRJ_ClassHensei.IsSettingUp() Then
            If Not PRJ_ClassHensei.Dispatch(PRJ_ClassHensei.NextStepNo()) Then Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' メニューを出す。
    ''' </summary>
    ''' <returns>ログアウトした時 True(終了した時 False)</returns>
    Private Function ShowMenu() As Boolean

        Using frm As New F_Menu
            frm.ShowDialog()
            ' Quitting with the button or closing the window leaves P_LOGOUT False, which ends the
            ' loop in Run.
            Return frm.P_LOGOUT
        End Using

    End Function

    Private Sub Ending()

        If G_Startup IsNot Nothing Then G_Startup.Close()

        Using frm As New F_Ending
            frm.Show()
            Application.DoEvents()
            ' DoEvents paints the ending screen, and the one-second sleep keeps it on view before
            ' it is disposed.
            Threading.Thread.Sleep(1000)
        End Using

    End Sub

    ''' <summary>
    ''' 設定の UpdateUrl に公開している最新のバージョン(1行のテキスト)と G_Version を比べる。
    ''' </summary>
    ''' <param name="ver">公開している最新のバージョン</param>
    Public Function CheckVersionNo(ByRef ver As String) As バージョン確認

        Dim newest As Version = Nothing
        Dim current As Version = Nothing
        Try
            Using client As New Net.WebClient
                client.Encoding = Text.Encoding.UTF8
                ' Any exception while downloading, such as no network or a bad URL, is reported as
                ' 取得失敗. ver still receives the trimmed text whenever the download succeeds.
                ver = client.DownloadString(G_UpdateUrl).Trim
            End Using
        Catch ex As Exception
            Return バージョン確認.取得失敗
        End Try

        ' Text that is not a version, on either side, also counts as 取得失敗.
        If Not Version.TryParse(ver, newest) OrElse Not Version.TryParse(G_Version, current) Then
            Return バージョン確認.取得失敗
        End If
        ' Versions compare part by part as numbers. Published "1.2.10" against a current "1.2.3"
        ' gives 最新あり, where a plain string comparison would not.
        If newest > current Then
            Return バージョン確認.取得成功_最新あり
        End If
        Return バージョン確認.取得成功_最新なし

    End Function

    ''' <summary>
    ''' システム設定ボタンのメニュー: バージョン情報と最新バージョンの確認。
    ''' </summary>
    Public Sub ShowSystemMenu(ByVal frm As Form)

        Dim menu As New ContextMenuStrip
        menu.Items.Add("バージョン情報", Nothing,
                       Sub() ComYorokuMessageA.ShowMessage(frm, "バージョン情報", "{0}" & vbCrLf & "ver {1}", G_Title, G_Version))
        menu.Items.Add("最新バージョンの確認", Nothing, Sub() ShowNewVersion(frm))
        ' The menu opens at the mouse position. Each item's lambda keeps frm as the owner of the
        ' message it shows.
        menu.Show(Cursor.Position)

    End Sub

    Private Sub ShowNewVersion(ByVal frm As Form)

        Dim VERSION As String = String.Empty
        ' CheckVersionNo fills VERSION through ByRef, and F_Announce shows it when a newer version
        ' is found.
        Select Case CheckVersionNo(VERSION)
            Case バージョン確認.取得成功_最新あり
                Using f As New F_Announce
                    f.P_NewVersion = VERSION
                    f.ShowDialog(frm)
                End Using
            Case バージョン確認.取得成功_最新なし
                ComYorokuMessageA.ShowMessage(frm, "バージョン確認", "最新のバージョンです。（ver {0}）", G_Version)
            Case Else
                ' The URL is shown so the user can see which address could not be read.
                ComYorokuMessageA.ShowMessage(frm, "バージョン確認", "最新のバージョンを確認できませんでした。" & vbCrLf & "{0}", G_UpdateUrl)
        End Select

    End Sub

End Module
