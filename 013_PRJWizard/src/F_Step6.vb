' Runs a wizard step that registers 進学先 entries one at a time. When shown, it loads the saved list
' into _L_D_SINGAKU, which the register button and the 一覧 dialog both use and change. After a
' load, a registration or closing the dialog, the count label, the next-id label and the next
' button are refreshed. Back and Next warn if typed input is unregistered, then store the target
' step in the system master, but only in wizard mode.
Imports ComControl
Imports ComLib.DB
Imports ComLib.Object
Imports ComLib.Utility
Imports ComShare
Imports PRJ_DBAccess
Public Class F_Step6
    Inherits ComControl.ComYorokuFormW

    ''' <summary>
    ''' データ保持
    ''' </summary>
    ''' <remarks></remarks>
    Private _L_D_SINGAKU As New LIST_D_SINGAKU

    ''' <summary>
    ''' The year, teacher name and user type are copied from global data before the base OnLoad
    ''' runs.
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
            _L_D_SINGAKU.LoadData(objCon)
        Catch ex As Exception
            Throw
        Finally
            objCon.DisConnect(True)
        End Try

        ' The next button is only ever shown here, once at least one entry exists; nothing in this
        ' form hides it again.
        If _L_D_SINGAKU.Count > 0 Then
            VisibleNextButton()
        End If

        ' Register starts disabled and is turned on only by edtInput_TextChangedEx when both
        ' fields hold text.
        btnRegist.Enabled = False

        ' The count is shown with full-width digits, so 12 entries display as "１２ 箇所".
        lblCount.Text = StrConv(_L_D_SINGAKU.Count.ToString, VbStrConv.Wide) + " 箇所"
        SetNextId()
    End Sub

    ''' <summary>
    ''' 一覧表示ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnIchiran_Click(sender As System.Object, e As System.EventArgs) Handles btnIchiran.Click
        Using frm As New F_Singaku
            ' The dialog is given the form's own list, so the refresh below picks up any changes
            ' made in it.
            frm.P_D_SINGAKU = _L_D_SINGAKU
            frm.ShowDialog(Me)
        End Using

        If _L_D_SINGAKU.Count > 0 Then
            VisibleNextButton()
        End If

        lblCount.Text = StrConv(_L_D_SINGAKU.Count.ToString, VbStrConv.Wide) + " 箇所"
        SetNextId()
        edtName.TextValue = String.Empty
        edtAddress.TextValue = String.Empty
    End Sub

    ''' <summary>
    ''' 戻る処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnStop() As Boolean
        ' An enabled register button means typed input has not been saved; answering No returns
        ' False, which cancels leaving the step.
        If btnRegist.Enabled Then
            ' 入力データ未登録警告
            If ComControl.ComYorokuMessageB.ShowMessage(Me, "先生の登録", "{0}", "入力中の進学先が登録されていません。" & vbCrLf & "よろしいですか？") = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        ' Back records step 5 and Next records step 6 as the wizard position.
        Return Me.SaveProc(5)
    End Function

    ''' <summary>
    ''' 進む処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnNext() As Boolean
        If btnRegist.Enabled Then
            If ComControl.ComYorokuMessageB.ShowMessage(Me, "先生の登録", "{0}", "入力中の進学先が登録されていません。" & vbCrLf & "よろしいですか？") = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If
        Return Me.SaveProc(6)
    End Function

    ''' <summary>
    ''' 保存処理
    ''' </summary>
    ''' <param name="intNextStep">更新先ステップNo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SaveProc(ByVal intNextStep As Integer) As Boolean
        ' ret becomes False only just before the exception is rethrown, so callers either get True
        ' or an exception.
        Dim ret As Boolean = True

        Dim cn As New clsDB
        Try
            ' 接続オープン
            cn.Connect()
            ' トランザクションスタート
            cn.BeginTransaction()
            ' システムマスタ更新(基本設定から開いた時はステップを持たない)
            If ウイザード Then
                ' Outside wizard mode, the transaction commits with no changes.
                GL.clsGlobal.G_M_SYSTEM.WizardStep = intNextStep
                GL.clsGlobal.G_M_SYSTEM.Update(cn)
            End If

            ' コミット
            cn.Commit()
        Catch ex As Exception

            cn.RollBack()
            ret = False
            Throw

        Finally
            cn.DisConnect(True)

        End Try
        Return ret
    End Function

    Sub btnRegist_Click(sender As Object, e As EventArgs) Handles btnRegist.Click

        ' 同じ名称の進学先がないかチェック
        Dim objCon As New clsDB
        objCon.Connect()
        Try
            ' Duplicates are checked by name only; on a match the name field gets focus and
            ' nothing is inserted.
            If LIST_D_SINGAKU.IsExist(objCon, Me.edtName.TextValue) Then
                ComYorokuMessageA.ShowMessage(Me, "進学先の登録", "既に同じ{0}が登録されています。", "進学先")
                Me.edtName.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            Throw
        Finally
            objCon.DisConnect(True)
        End Try

        ' データCLSへセット
        Dim target As New D_SINGAKU

        target.Singaku = edtName.TextValue
        target.SingakuAdrs = edtAddress.TextValue
        ' Order follows the list length: with 3 entries loaded, the new one gets Orderby 4.
        target.Orderby = _L_D_SINGAKU.Count + 1

        ' The same clsDB object is reconnected after the Finally above disconnected it.
        objCon.Connect()

        Try
            objCon.BeginTransaction()
            ' データ登録
            target.Update(objCon)
            objCon.Commit()
        Catch ex As Exception
            objCon.RollBack()
            Throw
        Finally
            objCon.DisConnect(True)
        End Try

        ' The entry is added to the in-memory list only after the commit succeeds; a failure
        ' rethrows before this line.
        _L_D_SINGAKU.Add(target)
        If _L_D_SINGAKU.Count > 0 Then
            VisibleNextButton()
        End If
        ' 再表示
        lblCount.Text = StrConv(_L_D_SINGAKU.Count.ToString, VbStrConv.Wide) + " 箇所"
        SetNextId()
        edtName.TextValue = String.Empty
        edtAddress.TextValue = String.Empty
    End Sub

    Private Sub edtInput_TextChangedEx(sender As Object, e As EventArgs) Handles edtName.TextChangedEx, edtAddress.TextChangedEx
        If String.IsNullOrEmpty(edtName.TextValue) OrElse String.IsNullOrEmpty(edtAddress.TextValue) Then
            btnRegist.Enabled = False
        Else
            btnRegist.Enabled = True
        End If
    End Sub

    Private Sub SetNextId()
        Dim objCon As New clsDB
        objCon.Connect()
        Try
            Dim targetId As Integer = D_SINGAKU.GetMaxId(objCon)
            ' Shows the stored maximum id plus one, so a maximum of 7 displays "8"; target is not
            ' given an id here.
            lblId.Text = (targetId + 1).ToString
        Catch ex As Exception
            Throw
        Finally
            objCon.DisConnect(True)
        End Try
    End Sub

End Class
