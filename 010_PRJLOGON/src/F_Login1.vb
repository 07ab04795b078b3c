' Registers an administrator from a name and a password typed twice. Registration is enabled only
' when all three fields are filled and both passwords have at least four characters. On click,
' matching passwords are saved as a new global login user plus a machine record in one
' transaction, the globals are reloaded, and the form closes with OK. Logging out closes it with
' Cancel.
Imports ComLib.clsUtility
Imports ComLib.Entity
Imports ComLib.DB
Imports ComLib.QUERY.SQLSelectStatement
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess

Public Class F_Login1
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)
        Me.年度 = G_M_SYSTEM.Nendo
        ''ヘッダー設定
        SetHeader()
    End Sub

    Protected Overrides Sub OnShown(e As System.EventArgs)
        SetVersion(G_Version)
        MyBase.OnShown(e)
        ' The button starts disabled; edt_TextChangedEx enables it once the inputs pass its
        ' checks.
        btnRegist.Enabled = False
    End Sub

    Protected Overrides Function OnLogout() As Boolean
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Return (True)
    End Function
    Private Sub btnRegist_Click(sender As Object, e As EventArgs) Handles btnRegist.Click
        If edtAdminPassword.TextValue <> edtConfAdminPassword.TextValue Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "管理者の登録", "{0}が間違っています。", "パスワード")
            edtConfAdminPassword.Focus()
            ' Returns before any database work, so no new login user is created on a mismatch.
            Exit Sub
        End If
        G_LOGINUSER = New PRJ_DBAccess.D_PASSWORD
        G_LOGINUSER.UserName = edtAdminName.TextValue
        G_LOGINUSER.Password = edtAdminPassword.TextValue
        G_LOGINUSER.LoginDate = Now().ToString("yyyy/MM/dd HH:mm:ss")
        G_LOGINUSER.UserKubun = 1
        G_LOGINUSER.DBUserKubun = 1
        Dim objDB As New clsDB
        objDB.Connect()
        Try
            ' The user and machine saves commit together; any exception rolls back and is
            ' rethrown, so the form does not close.
            objDB.BeginTransaction()
            G_LOGINUSER.Update(objDB, G_M_SYSTEM.Nendo)
            PRJ_DBAccess.M_MACHINE.SaveData(objDB, G_LOGINUSER.Id)
            objDB.Commit()
            G_D_PASSWORD.LoadData(objDB, G_M_SYSTEM.Nendo)
            G_KENSAKUJOKEN = New M_PRINT_DEFAULT
            G_KENSAKUJOKEN.LoadData(objDB, G_LOGINUSER.Id, "詳細検索")
            G_SHOSAIKENSAKU = False
        Catch ex As Exception
            objDB.RollBack()
            Throw
        Finally
            objDB.DisConnect(True)
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub edt_TextChangedEx(sender As Object, e As EventArgs) Handles edtAdminName.TextChangedEx, edtAdminPassword.TextChangedEx, edtConfAdminPassword.TextChangedEx
        ' For example, a password of "abc" keeps the button disabled.
        If String.IsNullOrEmpty(edtAdminName.TextValue) OrElse
            String.IsNullOrEmpty(edtAdminPassword.TextValue) OrElse
            edtAdminPassword.TextValue.Length < 4 OrElse
            String.IsNullOrEmpty(edtConfAdminPassword.TextValue) OrElse
            edtConfAdminPassword.TextValue.Length < 4 Then
            btnRegist.Enabled = False
        Else
            btnRegist.Enabled = True
        End If
    End Sub

    Protected Overrides Sub OnSetup()
        ShowSystemMenu(Me)
    End Sub

End Class
