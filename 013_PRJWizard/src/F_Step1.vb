Imports ComShare
Imports ComLib.Parameter

Public Class F_Step1

    Protected Overrides Sub OnLoad(e As System.EventArgs)

        ' The base fields are filled from the global system row and the login user before
        ' MyBase.OnLoad runs, so the base load logic already sees them set.
        MyBase.年度 = GL.clsGlobal.G_M_SYSTEM.Nendo
        MyBase.先生名 = GL.clsGlobal.G_LOGINUSER.UserName
        MyBase.ユーザ区分 = GL.clsGlobal.G_LOGINUSER.DBUserKubun

        MyBase.OnLoad(e)

    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)

        ' The base OnShown runs first, and the loaded label and picture stay hidden until a format
        ' is imported from a chosen folder.
        MyBase.OnShown(e)
        lblMessage.Visible = False
        picLoaded.Visible = False

        '指導要録の書式を取得する
        If String.IsNullOrEmpty(GL.Path.P_DefaultSyoshiki) Then
            ' With no default format path, nothing is imported and M_SYSTEM is left unchanged.
            Return
        End If

        Dim strYorokuName As String = String.Empty
        ' strYorokuName goes in empty and comes back holding the imported format's name, which is
        ' then saved as SyoshikiMei.
        PRJ_YorokuSakusei.mdlInterface.SyoshikiTorikomi(GL.Path.P_DefaultSyoshiki, strYorokuName)
        SaveSyoshikiMei(strYorokuName)

    End Sub

    ''' <summary>取り込んだ様式を使う様式として M_SYSTEM に保存する(自動の取り込みとフォルダからの取り込み)</summary>
    Private Sub SaveSyoshikiMei(ByVal strYorokuName As String)

        ''指導要録名称をセットして更新する
        Dim cdb As New ComLib.DB.clsDB
        cdb.Connect()
        Try
            ''■DBの更新

            cdb.BeginTransaction()

            ' The global row is set in memory before Update writes it inside the transaction, and
            ' on any error the transaction is rolled back and the exception rethrown.
            GL.clsGlobal.G_M_SYSTEM.SyoshikiMei = strYorokuName
            GL.clsGlobal.G_M_SYSTEM.Update(cdb)


            cdb.Commit()


        Catch ex As Exception
            cdb.RollBack()
            Throw
        Finally
            ' DisConnect(True) runs on both success and failure.
            cdb.DisConnect(True)
        End Try


    End Sub

    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click

        ''書式をフォルダをから取得してくる
        '指導要録の書式を取得する

        Dim strYorokuName As String = String.Empty

        ''指導要録名称をセットして更新する
        Dim strSRC As String = String.Empty
        ' A False result with an empty strSRC counts as no selection and does nothing, while False
        ' with a path shows the not-a-format-folder message and stops.
        If Not PRJ_YorokuSakusei.mdlInterface.SelectSyohsiki(strSRC, strYorokuName) Then

            If String.IsNullOrEmpty(strSRC) Then


            Else
                ComControl.ComYorokuMessageA.ShowMessage(Me, "書式の取り込み", "書式取込対象フォルダではありません。書式取込を中止します。")

            End If
        Else

            ' A True result with an empty path also does nothing.
            If String.IsNullOrEmpty(strSRC) Then

            Else

                PRJ_YorokuSakusei.mdlInterface.SyoshikiTorikomi(strSRC, strYorokuName)
                SaveSyoshikiMei(strYorokuName)

                ' These lines are reached only when import and save succeed, since an exception
                ' from either skips them.
                lblMessage.Visible = True
                picLoaded.Visible = True

                '書式が正常に取り込まれている場合は次へのボタンを表示する
                VisibleNextButton()

                ComControl.ComYorokuMessageA.ShowMessage(Me, "書式の取り込み", "書式の取り込みが完了しました。")

            End If

        End If

    End Sub

    Protected Overrides Function OnStop() As Boolean
        ' Stop stores WizardStep 0, while Skip and Next both store 1.
        Return SaveProc(0)
    End Function
    Protected Overrides Function OnSkip() As Boolean
        Return SaveProc(1)
    End Function

    Protected Overrides Function OnNext() As Boolean
        Return SaveProc(1)
    End Function

    ''' <summary>
    ''' Writes intNextStep to M_SYSTEM.WizardStep in its own transaction and returns True, or on
    ''' failure rolls back and rethrows instead of returning.
    ''' </summary>
    Private Function SaveProc(intNextStep As Integer) As Boolean

        Dim blnResult As Boolean = True
        Dim cdb As New ComLib.DB.clsDB
        Try
            cdb.Connect()
            cdb.BeginTransaction()
            GL.clsGlobal.G_M_SYSTEM.WizardStep = intNextStep
            GL.clsGlobal.G_M_SYSTEM.Update(cdb)
            cdb.Commit()
        Catch ex As Exception
            cdb.RollBack()
            blnResult = False
            Throw
        Finally
            cdb.DisConnect(True)
        End Try

        Return blnResult

    End Function

End Class
