Imports ComControl
Imports ComLib.DB
Imports ComShare
Imports PRJ_DBAccess
''' <summary>
''' Wizard step 7. Registers the 「連絡先」 selection items (D_RENRAKU) one at a time, and keeps the
''' loaded list in memory as the source for the count, the duplicate check and the order of new rows.
''' </summary>
Public Class F_Step7
    Inherits ComControl.ComYorokuFormW

    ''' <summary>
    ''' データ保持
    ''' </summary>
    Private _L_D_RENRAKU As New LIST_D_RENRAKU

    ''' <summary>
    ''' Header values for the base form, assigned before MyBase.OnLoad runs.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        年度 = GL.clsGlobal.G_M_SYSTEM.Nendo
        先生名 = GL.clsGlobal.G_LOGINUSER.UserName
        ユーザ区分 = GL.clsGlobal.G_LOGINUSER.DBUserKubun
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        Dim objCon As New clsDB
        objCon.Connect()
        Try
            ' データ取得
            _L_D_RENRAKU.LoadData(objCon)
        Catch ex As Exception
            ' Errors are rethrown as they are, and the Finally still closes the connection.
            Throw
        Finally
            objCon.DisConnect(True)
        End Try

        ' Register starts disabled and then follows the text box through edtName_TextChangedEx.
        btnRegist.Enabled = False
        SetCount()
    End Sub

    Protected Overrides Function OnStop() As Boolean
        ' An enabled Register button means the box still holds text that was never registered.
        ' Answering No keeps the user on this step.
        If btnRegist.Enabled Then
            ' 入力データ未登録警告
            If ComControl.ComYorokuMessageB.ShowMessage(Me, "連絡先の登録", "{0}", "入力中の連絡先が登録されていません。" & vbCrLf & "よろしいですか？") = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        ' Stopping stores 6 in WizardStep; moving on stores 7.
        Return Me.SaveProc(6)
    End Function

    Protected Overrides Function OnNext() As Boolean
        If btnRegist.Enabled Then
            If ComControl.ComYorokuMessageB.ShowMessage(Me, "連絡先の登録", "{0}", "入力中の連絡先が登録されていません。" & vbCrLf & "よろしいですか？") = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        Return Me.SaveProc(7)
    End Function

    ''' <summary>
    ''' 保存処理
    ''' </summary>
    ''' <param name="intNextStep">更新先ステップNo</param>
    Private Function SaveProc(ByVal intNextStep As Integer) As Boolean
        ' Only changes WizardStep in G_M_SYSTEM, because the 連絡先 items were already saved one at a
        ' time. It returns True whenever it returns, since failures are rethrown.
        Dim cn As New clsDB
        Try
            cn.Connect()
            cn.BeginTransaction()
            ' システムマスタ更新
            GL.clsGlobal.G_M_SYSTEM.WizardStep = intNextStep
            GL.clsGlobal.G_M_SYSTEM.Update(cn)
            cn.Commit()
        Catch ex As Exception
            cn.RollBack()
            Throw
        Finally
            cn.DisConnect(True)
        End Try
        Return True
    End Function

    Private Sub btnRegist_Click(sender As Object, e As EventArgs) Handles btnRegist.Click

        ' 同じ名称がないかチェック
        If _L_D_RENRAKU.FindData(edtName.TextValue) IsNot Nothing Then
            ' The duplicate check uses the list loaded at show time together with every item
            ' registered since.
            ComYorokuMessageA.ShowMessage(Me, "連絡先の登録", "既に同じ{0}が登録されています。", "連絡先")
            Me.edtName.Focus()
            Exit Sub
        End If

        Dim target As New D_RENRAKU
        target.Renraku = edtName.TextValue
        ' Orderby continues the list: with 4 items, the new one gets 5, the number lblId already
        ' showed.
        target.Orderby = _L_D_RENRAKU.Count + 1

        Dim objCon As New clsDB
        objCon.Connect()
        Try
            objCon.BeginTransaction()
            ' Each item is saved in its own transaction. On failure it is rolled back and the
            ' exception is rethrown, and the list is left without it.
            target.Update(objCon)
            objCon.Commit()
        Catch ex As Exception
            objCon.RollBack()
            Throw
        Finally
            objCon.DisConnect(True)
        End Try

        ' The list is only added to after the commit succeeds.
        _L_D_RENRAKU.Add(target)
        SetCount()
        edtName.TextValue = String.Empty
        edtName.Focus()
    End Sub

    Private Sub edtName_TextChangedEx(sender As Object, e As EventArgs) Handles edtName.TextChangedEx
        ' Register is enabled exactly when the box is non-empty, which OnStop and OnNext treat as
        ' unsaved input.
        btnRegist.Enabled = Not String.IsNullOrEmpty(edtName.TextValue)
    End Sub

    ''' <summary>登録件数と次の番号を表示する</summary>
    Private Sub SetCount()
        ' The count is shown in full-width digits, so 12 shows as １２ 件.
        lblCount.Text = StrConv(_L_D_RENRAKU.Count.ToString, VbStrConv.Wide) + " 件"
        lblId.Text = (_L_D_RENRAKU.Count + 1).ToString
    End Sub

End Class
