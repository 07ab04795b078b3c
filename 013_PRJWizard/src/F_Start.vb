Imports ComShare
Imports PRJ_DBAccess

''' <summary>
''' ウイザードの開始画面（ステップ 0）。開始で、連絡先の選択項目がなければ既定の項目を入れ、
''' ステップ 0 を終えたことを保存する。
''' </summary>
Public Class F_Start

    Protected Overrides Sub OnLoad(e As System.EventArgs)

        ' The header values are set before MyBase.OnLoad, so the base form has them when it loads.
        MyBase.年度 = GL.clsGlobal.G_M_SYSTEM.Nendo
        MyBase.先生名 = GL.clsGlobal.G_LOGINUSER.UserName
        MyBase.ユーザ区分 = GL.clsGlobal.G_LOGINUSER.DBUserKubun

        MyBase.OnLoad(e)

    End Sub

    Protected Overrides Sub OnStart()

        Dim cdb As New ComLib.DB.clsDB
        Try
            cdb.Connect()
            cdb.BeginTransaction()

            '連絡先の既定項目
            Dim lstRenraku As New LIST_D_RENRAKU
            lstRenraku.LoadData(cdb)
            ' Defaults are added only to an empty list, so starting the wizard again does not
            ' repeat them.
            If lstRenraku.Count = 0 Then
                lstRenraku.SetDefaultData(cdb)
            End If

            ' Recorded in the same transaction as the defaults, so both are kept or neither is.
            GL.clsGlobal.G_M_SYSTEM.WizardStep = 0
            GL.clsGlobal.G_M_SYSTEM.Update(cdb)

            cdb.Commit()
        Catch ex As Exception
            cdb.RollBack()
            Throw
        Finally
            cdb.DisConnect(True)
        End Try

    End Sub

End Class
