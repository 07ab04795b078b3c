Imports ComControl
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess
Imports PRJ_DBAccess.D_PASSWORD
Imports PRJ_DBAccess.LIST_D_PASSWORD
Imports PRJ_DBAccess.M_PRINT_DEFAULT
Imports PRJ_DBAccess.M_MACHINE
''' <summary>
''' A login screen: the user picks a teacher, whose D_PASSWORD record is kept in btnSensei.Tag,
''' types a password, and on a match the form checks setup progress, stores the user in G_LOGINUSER,
''' saves it with the machine's teacher, and closes with OK. On show it preselects the teacher saved
''' in M_MACHINE and may show a new-version announcement. On activation it can warn once that the
''' usage period has ended. btnSensei.Tag is the shared selection state: the password handler, the
''' login handler and the expiry focus logic all read it, and only SetButtonImage writes it.
''' </summary>
Public Class F_Login2

#Region "プロパティ"

    ''' <summary>
    ''' Backing field for P_MESSAGE. OnActivated shows the expiry message only while this is True,
    ''' then sets it to False.
    ''' </summary>
    Private _P_MESSAGE As Boolean = False
    ''' <summary>
    ''' 利用期間が過ぎていないか確認する為のフラグ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property P_MESSAGE As Boolean
        Get
            Return _P_MESSAGE
        End Get
        Set(value As Boolean)
            _P_MESSAGE = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' フォームのロード時に行う処理を記述します。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        'ログイン画面の終了ボタンを押したときは年度は常に共通
        年度 = G_M_SYSTEM.Nendo

        'ヘッダーを表示する。
        SetHeader()
    End Sub


    ''' <summary>
    ''' Form.Shown イベント
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        ' The connection is opened only to load M_MACHINE. DisConnect in Finally runs even when
        ' loading fails.
        Dim DB As New ComLib.DB.clsDB

        Dim MACHINE As M_MACHINE
        Try
            DB.Connect()
            MACHINE = New M_MACHINE(DB)
        Catch ex As Exception
            Throw
        Finally
            DB.DisConnect(True)
        End Try

        ' A UserId of -1 is handled as no saved teacher, so the button shows the unselected state
        ' and focus goes to teacher selection.
        If MACHINE.UserId = -1 Then
            Call SetButtonImage(Nothing)
            btnSensei.Focus()

        Else
            ' If FindData gives Nothing, SetButtonImage still shows the unselected state.
            Dim DAT As D_PASSWORD = G_D_PASSWORD.FindData(MACHINE.UserId)
            Call SetButtonImage(DAT)
            '先生が設定されていれば、パスワード入力欄からフォーカスを設定する
            edtPassword.Focus()
        End If

        'バージョンアップメッセージ表示
        SetVersion(G_Version)

        'NewVersionCheckedDateにより、バージョンアップメッセージ表示
        If G_Announce = 1 Then
            ' Both sides are fixed-width yyyyMMdd strings, so comparing them as strings orders
            ' them like dates. The stored date changes only when a newer version is found, so when
            ' no newer version is found the check runs again on the next start.
            If G_NewVersionCheckedDate < Now.ToString("yyyyMMdd") Then
                Dim VERSION As String = String.Empty
                If CheckVersionNo(VERSION) = mdlLogin.バージョン確認.取得成功_最新あり Then
                    G_NewVersionCheckedDate = Now.ToString("yyyyMMdd")
                    SaveSystemInfo("NewVersionCheckedDate", CStr(G_NewVersionCheckedDate))

                    ' The startup screen is hidden and this form is made fully opaque, with
                    ' DoEvents letting it repaint before the modal announcement opens over it.
                    G_Startup.Hide()
                    Me.Opacity = 1
                    Windows.Forms.Application.DoEvents()

                    Using frm As New F_Announce
                        frm.P_NewVersion = VERSION
                        frm.ShowDialog(Me)
                    End Using
                End If
            End If
        End If

        ' Login stays disabled after showing, even with a teacher preselected, until
        ' edtPassword_TextChangedEx enables it.
        btnLogin.Enabled = False

    End Sub

    ''' <summary>
    ''' フォームのフォーカスが移動した時に行う処理を記述します。
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnActivated(e As System.EventArgs)
        MyBase.OnActivated(e)
        '利用期間が過ぎている時にメッセージ表示
        Dim CURRENT As Date = Now
        ' For G_M_KANRI(0).Nendo = N the deadline is April 15 of N+1. In year N+1 it counts as
        ' expired from April 15 or any later month. In a later year it is expired in months 1–3
        ' and from April 15 on.
        If P_MESSAGE AndAlso CURRENT.Year >= G_M_KANRI(0).Nendo + 1 Then
            If (CURRENT.Month = 4 AndAlso CURRENT.Day >= 15) OrElse CURRENT.Month > 4 OrElse _
               (CURRENT.Year > G_M_KANRI(0).Nendo + 1 AndAlso CURRENT.Month <= 3) Then
                'メッセージを一度のみ表示する。
                '２重にメッセージが表示されるのを防止する。
                P_MESSAGE = False
                ComYorokuMessageA.ShowMessage(Me,
                                              "期限切れ", _
                                              "利用期間が過ぎています。（{0}まで）" & vbCrLf & _
                                              "今年度のひまわりＲＯＭより" & vbCrLf & _
                                              "上書きインストールしてください。",
                                              {(G_M_KANRI(0).Nendo + 1).ToString() & "/04/15"})
                ' Tag Is Nothing means no teacher is selected, so focus goes to the selection
                ' button rather than the password.
                If btnSensei.Tag Is Nothing Then
                    btnSensei.Focus()
                Else
                    edtPassword.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 先生の名前を選択します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSensei_Click(sender As Object, e As EventArgs) Handles btnSensei.Click
        ' Cancel keeps the current selection and password.
        Using frm As New F_SelectSensei
            'フォームを表示します。
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                Call SetButtonImage(frm.SelectedSensei)
                ' The password is cleared and login disabled explicitly, so a new teacher always
                ' needs the password typed again.
                edtPassword.TextValue = String.Empty
                edtPassword.Focus()
                btnLogin.Enabled = False
            End If
        End Using
    End Sub

    ''' <summary>
    ''' F1のキーが押された時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnLogout() As Boolean
        ' Closing with Cancel tells the caller that no one logged in.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Return True
    End Function

    ''' <summary>
    ''' ログインボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnRegist_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click

        ' btnLogin is enabled only while Tag is set, so DAT holds the selected teacher here.
        Dim DAT As D_PASSWORD = CType(btnSensei.Tag, D_PASSWORD)

        ' This is a plain string comparison against the stored password, so case and spacing must
        ' match exactly.
        If DAT.Password <> edtPassword.TextValue Then
            ComYorokuMessageA.ShowMessage(Me, "ログイン", "{0}が違います。", _
                                          {"パスワード"})
            edtPassword.Focus()
            Exit Sub
        End If

        Dim DB As New ComLib.DB.clsDB

        '次の処理の為の準備
        Dim GAKUNENS As List(Of Integer) = Nothing
        ' GAKUNENS lists the grade divisions of the classes this teacher homerooms in the current
        ' year. It later decides whether a teacher may log in and whether a system administrator
        ' chooses a role.
        DB.Connect()
        Try
            '先生が担任している担任の年度⇒クラス⇒学年区分リストを取得します。
            GAKUNENS = LIST_D_PASSWORD.GetSenseiGakunen(DB, DAT.Id, G_M_SYSTEM.Nendo)
        Catch ex As Exception
            Throw
        Finally
            DB.DisConnect(True)
        End Try

        '今の年度の状態を取得します。
        If G_M_SYSTEM.WizardStep <> PRJ_Wizard.WizardStep.クラス編成 Then

            ' Ordinary teachers (教諭) are refused while the setup wizard has not reached class
            ' organization. Only other user kinds continue.
            If DAT.DBUserKubun = User.教諭 Then

                '初期設定途中の場合は先生はログイン出来ない
                ComYorokuMessageA.ShowMessage(Me, "ログイン", _
                                              "初期設定が完了していません。" & vbCrLf & _
                                              "管理者の先生でログインし、初期設定を完了させてください。")
                btnSensei.Focus()

                Exit Sub

            End If

        End If

        If G_M_KANRI.Count > 1 Then
            ' With more than one management row, a StepNo other than 4 on the first row is treated
            ' as class organization still in progress, and teachers are refused.
            If G_M_KANRI(0).StepNo <> 4 Then

                If DAT.DBUserKubun = User.教諭 Then
                    'クラス編成が完了していないと先生はログインできない。
                    ComYorokuMessageA.ShowMessage(Me, "ログイン", _
                                                  "クラス編成が完了していません。" & vbCrLf & _
                                                  "管理者の先生でログインし、クラス編成を完了させてください。")
                    btnSensei.Focus()

                    Exit Sub
                End If
            End If
        End If

        If DAT.DBUserKubun = User.教諭 Then
            ' A teacher with no homeroom class is refused even when all setup is finished.
            If GAKUNENS.Count = 0 Then
                '担任クラスがない先生のケース
                ComYorokuMessageA.ShowMessage(Me, "ログイン", _
                                           "クラスが設定されていません。" & vbCrLf & _
                                           "ログインできません。")
                btnSensei.Focus()
                Exit Sub
            End If
        End If

        '先生を取得します。
        G_LOGINUSER = DAT

        '先生がログインした日付を設定する
        G_LOGINUSER.LoginDate = Now.ToString("yyyy/MM/dd HH:mm:ss")

        ' The search conditions load first. Saving the login user and the machine's teacher then
        ' share one transaction, so they are committed together or rolled back together before the
        ' error is rethrown.
        DB.Connect()
        Try
            '詳細検索条件ははじめに選択した先生のものをベース条件とする。
            G_KENSAKUJOKEN = New M_PRINT_DEFAULT
            G_KENSAKUJOKEN.LoadData(DB, DAT.Id, "詳細検索")
            G_SHOSAIKENSAKU = False

            DB.BeginTransaction()

            'ログインユーザーを保存する
            G_LOGINUSER.Update(DB, -1)

            '先生名を保存する。
            M_MACHINE.SaveData(DB, G_LOGINUSER.Id)

            DB.Commit()
        Catch ex As Exception
            DB.RollBack()
            Throw
        Finally
            DB.DisConnect(True)
        End Try

        ' When setup or class organization is unfinished, only non-teacher users reach this point.
        ' They are forced to 管理者 and skip role selection so they land on the setup screens.
        Dim SkipKubunSelect As Boolean = False

        If G_M_SYSTEM.WizardStep <> PRJ_Wizard.WizardStep.クラス編成 Then

            '初期設定が終わってないので、クラス番号、（学年のクラス）先生区分の選択をしない。
            ComYorokuMessageA.ShowMessage(Me, "ログイン", _
                                          "初期設定が完了していません。" & vbCrLf & _
                                          "設定途中の画面に移動します。")

            'デフォルトは管理者

            'ISAMの値は左で作成している為、システムの管理区分を変更。
            G_LOGINUSER.UserKubun = User.管理者
            SkipKubunSelect = True
        End If

        If Not SkipKubunSelect AndAlso G_M_KANRI.Count > 1 Then
            If G_M_KANRI(0).StepNo <> 4 Then
                '新年度のクラス編成中

                'クラス編成が終わってないので、クラス番号、（学年のクラス）先生区分の選択をしない。
                If G_M_KANRI(0).StepNo = PRJ_Wizard.WizardStep.Non Then
                    ' StepNo Non shows the message for new-year class organization that has not
                    ' started, and any other step shows the in-progress message.
                    ComYorokuMessageA.ShowMessage(Me, "ログイン", _
                                                  "新年度のクラス編成設定が完了していません。" & vbCrLf & _
                                                  "設定画面に移動します。")

                Else
                    'クラス編成が終わってないので、クラス番号、（学年のクラス）先生区分の選択をしない。
                    ComYorokuMessageA.ShowMessage(Me, "ログイン", _
                                                  "クラス編成が完了していません。" & vbCrLf & _
                                                  "設定途中の画面に移動します。")
                End If
                'デフォルトは管理者
                'ISAMの値は左で作成している為、システムの管理区分を変更。
                G_LOGINUSER.UserKubun = User.管理者
                SkipKubunSelect = True
            End If
        End If


        ' Only users stored as システム管理者 get a role here. Other kinds keep the UserKubun already on
        ' their record.
        If SkipKubunSelect = False Then
            '初期設定ウィザードが終わっている場合
            If G_LOGINUSER.DBUserKubun = User.システム管理者 Then

                ' A system administrator who homerooms a class chooses a role in F_SelectKubun.
                ' Cancelling leaves this form open, but the login data has already been saved.
                ' Without a class the role is 管理者.
                If GAKUNENS.Count > 0 Then
                    'システム管理者は先生区分を持つ
                    Using frm As New F_SelectKubun
                        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        End If
                        G_LOGINUSER.UserKubun = frm.P_MODE
                    End Using
                Else
                    '先生区分を持たない
                    G_LOGINUSER.UserKubun = User.管理者
                End If
            End If
        End If


        '次の画面へ
        DialogResult = Windows.Forms.DialogResult.OK
        ' Closing with OK hands control to the caller, which moves to the next screen.
        Close()

    End Sub

    Private Sub edtPassword_TextChangedEx(sender As System.Object, e As System.EventArgs) Handles edtPassword.TextChangedEx

        Dim DISABLED As Boolean
        ' Login is enabled only with a teacher selected and at least 4 characters typed. For
        ' example, "abc" keeps it disabled and "abcd" enables it.
        If btnSensei.Tag Is Nothing OrElse String.IsNullOrEmpty(edtPassword.TextValue) Then
            DISABLED = True
        ElseIf edtPassword.TextValue.Length >= 4 Then
            DISABLED = False
        Else
            DISABLED = True
        End If

        If DISABLED Then
            btnLogin.Enabled = False
        Else
            btnLogin.Enabled = True
        End If
    End Sub

    Protected Overrides Sub OnSetup()

        ' OnSetup only shows the system menu for this form.
        ShowSystemMenu(Me)

    End Sub

    ''' <summary>
    ''' Sets the button's images, caption, colour and Tag together, so the selected look always
    ''' matches the record stored in Tag. Nothing resets it to the grey prompt.
    ''' </summary>
    Private Sub SetButtonImage(DAT As D_PASSWORD)
        If DAT Is Nothing Then
            btnSensei.NormalImageName = "btn_t_name_nml"
            btnSensei.HoverImageName = "btn_t_name_hover"
            btnSensei.PushedImageName = "btn_t_name_press"
            btnSensei.Caption = "先生の名前を選択してください"
            btnSensei.ForeColor = Color.FromArgb(153, 153, 153)
            btnSensei.Tag = Nothing
        Else
            btnSensei.NormalImageName = "btn_t_name_selected_nml"
            btnSensei.HoverImageName = "btn_t_name_selected_hover"
            btnSensei.PushedImageName = "btn_t_name_selected_press"
            btnSensei.Caption = DAT.UserName
            btnSensei.ForeColor = Color.White
            btnSensei.Tag = DAT
        End If
    End Sub
End Class
