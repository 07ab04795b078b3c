Imports ComControl
Imports ComShare.GL.clsGlobal

''' <summary>
''' メニュー。画面種別ごとのボタン(メニューボタン番号 = ComYorokuFormJ.Enum画面種別)から各画面を開く。
''' 学級担任は 児童情報・指導要録・名簿印刷 だけ。
''' </summary>
Public Class F_Menu

    ''' <summary>
    ''' ログアウトで閉じた時 True(ログインに戻る)。終了で閉じた時 False。
    ''' </summary>
    Public Property P_LOGOUT As Boolean = False

    ''' <summary>
    ''' The header values are set before MyBase.OnLoad, so anything the base class does on load
    ''' already sees this year, teacher and user kind. The setup buttons are hidden for 教諭 and shown
    ''' for every other user kind.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        Me.年度 = G_M_SYSTEM.Nendo
        Me.先生名 = G_LOGINUSER.UserName
        Me.ユーザ区分 = G_LOGINUSER.DBUserKubun

        Dim blnKanri As Boolean = (G_LOGINUSER.UserKubun <> User.教諭)
        btnKihonSettei.Visible = blnKanri
        btnDataKanri.Visible = blnKanri
        btnClassHensei.Visible = blnKanri

        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        ' The version is set after MyBase.OnShown has run.
        SetVersion(G_Version)
    End Sub

    Protected Overrides Function OnLogout() As Boolean
        ' Marking the close as a logout makes ShowMenu return True, so Run goes back to the login
        ' screen, and OnFormClosing skips the backup.
        P_LOGOUT = True
        Return True
    End Function

    ''' <summary>
    ''' 終了(ボタンでもウィンドウを閉じても)はバックアップを取ってから。
    ''' </summary>
    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' A backup is taken only when the menu is closed to quit. Every path that sets P_LOGOUT
        ' (logout, a restore in データ管理, a paused new-year setup) closes without one.
        If Not P_LOGOUT Then
            ComShare.Backup.Execute(Me)
        End If
    End Sub

    Private Sub btnShutdown_Click(sender As Object, e As EventArgs) Handles btnShutdown.Click
        Me.Close()
    End Sub

    Private Sub btnMenu_Click(sender As Object, e As EventArgs) Handles btnJidoInfo.Click, btnSidoYoroku.Click, btnMeiboPrint.Click, btnKihonSettei.Click, btnDataKanri.Click, btnClassHensei.Click
        ' All six buttons share this handler. Each button's メニューボタン番号 is cast straight to the
        ' screen kind, so a button's number must match its Enum画面種別 value. Hidden buttons can't be
        ' clicked.
        OpenScreen(CType(CType(sender, ComYorokuButton).メニューボタン番号, ComYorokuFormJ.Enum画面種別))
    End Sub

    ''' <summary>
    ''' 画面種別の画面を開く(閉じるとメニューに戻る)。
    ''' </summary>
    Private Sub OpenScreen(ByVal kind As ComYorokuFormJ.Enum画面種別)
        Select Case kind
            Case ComYorokuFormJ.Enum画面種別.児童情報
                Using frm As New PRJ_JidoInfo.F_JidoInfo
                    frm.ShowDialog(Me)
                End Using
            Case ComYorokuFormJ.Enum画面種別.指導要録
                Using frm As New PRJ_SidoYoroku.F_SidoYoroku
                    frm.ShowDialog(Me)
                End Using
            Case ComYorokuFormJ.Enum画面種別.名簿印刷
                Using frm As New PRJ_MeiboPrint.F_MeiboPrint
                    frm.ShowDialog(Me)
                End Using
            Case ComYorokuFormJ.Enum画面種別.基本設定
                Using frm As New PRJ_KihonSettei.F_KihonSettei
                    frm.ShowDialog(Me)
                End Using
            Case ComYorokuFormJ.Enum画面種別.データ管理
                Using frm As New PRJ_DataKanri.F_DataKanri
                    ' Abort from データ管理 means a restore was done. Globals and the layout are
                    ' reloaded before closing, because the next login reads the restored teachers.
                    If frm.ShowDialog(Me) = DialogResult.Abort Then
                        '復元した: 起動と同じく読み直し、ログインに戻る(先生とパスワードも復元したもの)
                        LoadGlobals()
                        LoadCurrentSyoshiki()
                        P_LOGOUT = True
                        Me.Close()
                    End If
                End Using
            Case ComYorokuFormJ.Enum画面種別.新年度のクラス編成
                '次の年度を始めて(設定の途中なら続きから)、新年度の設定のステップへ
                If Not PRJ_ClassHensei.IsSettingUp() AndAlso Not PRJ_ClassHensei.BeginNewYear(Me) Then Exit Sub
                If PRJ_ClassHensei.Dispatch(PRJ_ClassHensei.NextStepNo(), Me) Then
                    ' The header year is re-read because the setup may have moved G_M_SYSTEM to
                    ' the new year.
                    Me.年度 = G_M_SYSTEM.Nendo
                Else
                    '一時中断: ログインに戻る(次のログインで続きから)
                    P_LOGOUT = True
                    Me.Close()
                End If
        End Select
    End Sub

    Protected Overrides Sub OnSetup()
        ' Shows the version menu at the mouse cursor.
        ShowSystemMenu(Me)
    End Sub

End Class
