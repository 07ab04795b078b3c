Imports ComLib
Imports ComLib.DB
Imports ComLib.App
Imports ComLib.Message
Imports ComLib.Util
Imports ComLib.Control
Imports ComLib.Enum
Imports PRJ_YorokuSakusei
Imports PRJ_DBAccess
Imports ComShare
Imports ComShare.GL

''' <summary>
''' Teacher registration step: registers teachers one at a time and, when the step is left, records
''' how far the wizard has got. StepNo 11 is the class-formation variant, which changes the icon,
''' message text, the mode for the list dialog and the step values that are saved.
''' </summary>
Public Class F_Step2

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        If Me.StepNo = 11 Then
            Me.picNo.ImageName = "icon_step_no_1"
        End If

        ' The year, the login user's name and user class are copied from the global system and
        ' login records before the base OnLoad is called.
        Me.年度 = ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo
        Me.先生名 = ComShare.GL.clsGlobal.G_LOGINUSER.UserName
        Me.ユーザ区分 = ComShare.GL.clsGlobal.G_LOGINUSER.DBUserKubun

        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)

        If Me.StepNo = 11 Then
            Me.lblMessage.Text = "ひまわり要録システムを使用する先生を登録します。" & vbNewLine & _
                                 "現在登録されている先生を確認し、未登録の先生を追加登録してください。"
        End If

        ' Outside the wizard there is no previous step, so the Back button is hidden.
        If ウイザード = False Then
            UnvisiblePrevButton()
        End If

        ' The button starts disabled and is enabled only by the two input handlers below, once all
        ' fields are valid.
        Me.btnRegist.Enabled = False

        Me.lblId.Text = String.Empty
        Me.edtName.TextValue = String.Empty
        Me.edtPassword.TextValue = String.Empty
        ' The count is shown in full-width digits; for example, 12 registered teachers gives "１２
        ' 名".
        Me.lblNinzu.Text = StrConv((clsGlobal.G_D_PASSWORD.Count).ToString, VbStrConv.Wide, 0) & " 名"

        'ユーザー区分
        Dim user As UserKubun = Nothing

        ' User class entries are added with ids 1, 2 and 3, and their display text comes from
        ' UserKubun.
        user = New UserKubun(1)
        cmbUserKubun.Items.Add(user)
        user = New UserKubun(2)
        cmbUserKubun.Items.Add(user)
        user = New UserKubun(3)
        cmbUserKubun.Items.Add(user)

        '次の先生IDを設定する
        Me.SetNextId()

        MyBase.OnShown(e)
    End Sub

    '管理者とは？
    Private Sub btnKanri_Click(sender As System.Object, e As System.EventArgs) Handles btnKanri.Click
        Dim strMsg As String

        strMsg = "「管理者」とは、ひまわり要録システムを使う上で" & vbNewLine & _
                 "重要な設定や作業をおこなうことができるユーザー区分です。" & vbNewLine & vbNewLine & _
                 "管理者は全体にかかわる設定や、年度更新設定、" & vbNewLine & _
                 "過去年度データの編集等をおこなうことができ、" & vbNewLine & _
                 "これらは学級担任ユーザーではおこなうことができません。" & vbNewLine & vbNewLine & _
                 "管理職の先生や、システム担当の先生を" & vbNewLine & _
                 "管理者ユーザーに設定することを推奨しています。" & vbNewLine & vbNewLine & _
                 "ユーザー区分は後からの変更も可能です。"

        ComControl.ComYorokuMessageA.ShowMessage(Me, "管理者とは？", "{0}", strMsg)

    End Sub

    '一覧
    Private Sub btnIchiran_Click(sender As System.Object, e As System.EventArgs) Handles btnIchiran.Click
        ' The count taken before the dialog opens lets the code tell afterwards whether teachers
        ' were added or deleted in F_Sensei.
        Dim before As Integer = clsGlobal.G_D_PASSWORD.Count

        Using frm As New F_Sensei
            ' In the class-formation variant the teacher list opens in クラス編成 mode.
            If StepNo = 11 Then
                frm.モード = F_Sensei.Enum起動モード.クラス編成
            End If
            frm.ShowDialog(Me)
        End Using

        ' The Next button is shown only when the dialog changed the number of teachers; the label,
        ' next id and inputs are refreshed either way.
        If clsGlobal.G_D_PASSWORD.Count <> before Then
            Me.VisibleNextButton()
        End If

        Me.lblNinzu.Text = StrConv((clsGlobal.G_D_PASSWORD.Count).ToString, VbStrConv.Wide, 0) & " 名"

        Me.SetNextId()
        Me.edtName.TextValue = String.Empty
        Me.edtPassword.TextValue = String.Empty
        Me.edtName.Focus()

    End Sub

    ''' <summary>
    ''' Registration is allowed only with a non-empty name, a password of at least 4 characters and
    ''' a selected user class. For example, "abc" keeps the button disabled and "abcd" enables it.
    ''' The handler below repeats the same test, so both must be changed together.
    ''' </summary>
    Private Sub edt_TextChangedEx(sender As System.Object, e As System.EventArgs) Handles edtName.TextChangedEx, edtPassword.TextChangedEx
        If String.IsNullOrEmpty(Me.edtName.TextValue) OrElse String.IsNullOrEmpty(Me.edtPassword.TextValue) _
           OrElse Me.edtPassword.TextValue.Length < 4 OrElse Me.cmbUserKubun.SelectedIndex = -1 Then
            Me.btnRegist.Enabled = False
        Else
            Me.btnRegist.Enabled = True
        End If

    End Sub

    Private Sub cmbUserKubun_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbUserKubun.SelectedIndexChanged
        If String.IsNullOrEmpty(Me.edtName.TextValue) OrElse String.IsNullOrEmpty(Me.edtPassword.TextValue) _
           OrElse Me.edtPassword.TextValue.Length < 4 OrElse Me.cmbUserKubun.SelectedIndex = -1 Then
            Me.btnRegist.Enabled = False
        Else
            Me.btnRegist.Enabled = True
        End If

    End Sub

#Region "登録・保存"
    ''' <summary>
    ''' If Regist fails (duplicate name), the input is left in place so it can be corrected. On
    ''' success, clearing the fields and setting the class index to -1 runs the validation handlers
    ''' again, which disables the button.
    ''' </summary>
    Private Sub btnRegist_Click(sender As System.Object, e As System.EventArgs) Handles btnRegist.Click

        If Me.Regist() = False Then
            Exit Sub
        End If

        Me.lblNinzu.Text = StrConv((clsGlobal.G_D_PASSWORD.Count).ToString, VbStrConv.Wide, 0) & " 名"
        ComControl.ComYorokuMessageA.ShowMessage(Me, "先生の登録", "{0}を登録しました。", "新しい先生")

        edtName.TextValue = String.Empty
        Me.cmbUserKubun.SelectedIndex = -1
        edtPassword.TextValue = String.Empty

        If Me.StepNo = 11 Then
            Me.VisibleNextButton()
        End If

        Me.SetNextId()
        Me.edtName.Focus()

    End Sub

    Protected Overrides Function OnLogout() As Boolean
        ' Answering No cancels the logout by returning False; nothing is saved here.
        If ComControl.ComYorokuMessageB.ShowMessage(Me, Me.lblComment.Text, "メニューに戻ります。よろしいですか？" & vbNewLine & "※これまでの設定は保存されています。") = Windows.Forms.DialogResult.No Then
            Return False
        End If

        Return True
    End Function

    Protected Overrides Function OnStop() As Boolean
        ' An enabled Register button means valid input is still waiting to be registered, so
        ' leaving the step asks for confirmation first.
        If Me.btnRegist.Enabled = True Then
            If ComControl.ComYorokuMessageB.ShowMessage(Me, "先生の登録", "{0}", "入力中の先生が登録されていません。" & vbNewLine & "よろしいですか？") = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        ' Stopping saves step 1, or 0 in the class-formation variant.
        Dim m_intWizardStep As Integer = 1
        If Me.StepNo = 11 Then
            m_intWizardStep = 0
        End If

        '保存処理に移行
        Return SaveProc(m_intWizardStep)
    End Function

    Protected Overrides Function OnNext() As Boolean

        If Me.btnRegist.Enabled = True Then
            If ComControl.ComYorokuMessageB.ShowMessage(Me, "先生の登録", "{0}", "入力中の先生が登録されていません。" & vbNewLine & "よろしいですか？") = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        ' Next and Skip both save the current StepNo as the next step, except for StepNo 11, which
        ' saves 1. For example, StepNo 11 passes 1 to SaveProc.
        Dim m_intWizardStep As Integer = Me.StepNo
        If Me.StepNo = 11 Then
            m_intWizardStep = 1
        End If

        '保存処理に移行
        Return SaveProc(m_intWizardStep)

    End Function

    Protected Overrides Function OnSkip() As Boolean
        If Me.btnRegist.Enabled = True Then
            If ComControl.ComYorokuMessageB.ShowMessage(Me, "先生の登録", "{0}", "入力中の先生が登録されていません。" & vbNewLine & "よろしいですか？") = Windows.Forms.DialogResult.No Then
                Return False
            End If
        End If

        Dim m_intWizardStep As Integer = Me.StepNo
        If Me.StepNo = 11 Then
            m_intWizardStep = 1
        End If

        '保存処理に移行
        Return SaveProc(m_intWizardStep)
    End Function

    '先生一人の登録
    Private Function Regist() As Boolean
        ' The duplicate check and the insert use two separate connections. The check runs outside
        ' the transaction, and any database error is rethrown to the caller.
        Dim professor As D_PASSWORD = Nothing
        Dim cdb As New ComLib.DB.clsDB

        cdb.Connect()

        Try
            ' Duplicates are detected by teacher name alone.
            If LIST_D_PASSWORD.IsExist(cdb, Me.edtName.TextValue) Then '重複チェック
                ComControl.ComYorokuMessageA.ShowMessage(Me, "先生の登録", "{0}が重複しています。", "先生氏名")
                Me.edtName.Focus()
                Return False
            End If

        Catch ex As Exception
            Throw
        Finally
            cdb.DisConnect(True)
        End Try

        professor = New D_PASSWORD
        professor.UserName = Me.edtName.TextValue
        professor.Password = Me.edtPassword.TextValue
        ' The login date is stored as a formatted text timestamp, not as a date value.
        professor.LoginDate = Now.ToString("yyyy/MM/dd HH:mm:ss")
        ' SelectedItem is not Nothing here, because the button can only be enabled while an index
        ' is selected.
        professor.DBUserKubun = CType(Me.cmbUserKubun.SelectedItem, UserKubun).KubunId

        'トランザクション開始
        cdb.Connect()

        Try
            ' After the commit, G_D_PASSWORD is reloaded on the same connection, so the count
            ' labels updated by the caller include the new teacher. A failure rolls back the
            ' insert and is rethrown.
            cdb.BeginTransaction()

            'DB更新
            professor.Update(cdb, GL.clsGlobal.G_M_SYSTEM.Nendo)

            'コミット
            cdb.Commit()

            '再取得
            GL.clsGlobal.G_D_PASSWORD.LoadData(cdb, GL.clsGlobal.G_M_SYSTEM.Nendo)

        Catch ex As Exception
            'ロールバック
            cdb.RollBack()
            Throw

        Finally
            cdb.DisConnect(True)

        End Try

        Return True
    End Function

    '保存処理
    Private Function SaveProc(ByVal intNextStep As Integer) As Boolean
        Dim blnRet As Boolean = True

        Dim cdb As New ComLib.DB.clsDB

        ' When StepNo is 2, the next step is written to the system record's WizardStep. Otherwise
        ' it goes to the first management record, and only in wizard mode. For example, in wizard
        ' mode Next from StepNo 11 stores 1 in G_M_KANRI(0).StepNo. In any other case the
        ' transaction commits with no update.
        Try
            cdb.Connect()

            'トランザクション開始
            cdb.BeginTransaction()

            '登録処理
            If Me.StepNo = 2 Then
                'ウィザード
                GL.clsGlobal.G_M_SYSTEM.WizardStep = intNextStep
                GL.clsGlobal.G_M_SYSTEM.Update(cdb)
            Else
                If ウイザード = True Then
                    GL.clsGlobal.G_M_KANRI(0).StepNo = intNextStep
                    GL.clsGlobal.G_M_KANRI(0).Update(cdb)
                End If
            End If

            'コミット
            cdb.Commit()

        Catch ex As Exception
            'ロールバック
            cdb.RollBack()
            blnRet = False
            Throw

        Finally
            cdb.DisConnect(True)

        End Try

        Return blnRet
    End Function

#End Region

    '次の先生IDを取得
    Private Sub SetNextId()
        ' The label shows the highest stored teacher id plus one; for example, a maximum of 7
        ' shows "8". Regist does not read this label, so it is for display only.
        Dim cdb As New ComLib.DB.clsDB

        cdb.Connect()

        Try
            Dim intMaxSenseiId As Integer

            intMaxSenseiId = D_PASSWORD.GetMaxId(cdb)
            Me.lblId.Text = (intMaxSenseiId + 1).ToString

        Catch ex As Exception
            Throw
        Finally
            cdb.DisConnect(True)
        End Try
    End Sub

End Class
