' Runs one step of a setup wizard: for each grade up to the configured maximum, it shows how many
' classes are registered for the current year and opens a class-registration dialog from that
' grade's button. The inherited StepNo selects the variant. When StepNo is 12, the layout changes
' and every saved target step is one lower. The stop, next and skip handlers all call SaveProc,
' which records the target step in a single database transaction. Which record it writes depends
' on StepNo and ウイザード.
Imports ComControl
Imports ComLib.DB
Imports ComShare
Imports PRJ_DBAccess
Public Class F_Step3
    Inherits ComYorokuFormW
#Region "フォームロード"
    ''' <summary>
    ''' Copies the year, login user name and user kubun from the shared globals into the inherited
    ''' fields once the base load has run.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        年度 = ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo
        先生名 = ComShare.GL.clsGlobal.G_LOGINUSER.UserName
        ユーザ区分 = ComShare.GL.clsGlobal.G_LOGINUSER.DBUserKubun

    End Sub
#End Region
#Region "フォームのOnShownイベント"
    Protected Overrides Sub OnShown(ByVal e As EventArgs)

        ' In the StepNo 12 variant, the icon and help text are replaced and the text label moves
        ' 40 pixels left.
        If StepNo = 12 Then
            Me.picNo.ImageName = "icon_step_no_2"
            Me.lblSetumei1.Text = "各学年のボタンから、今年度の各学年のクラス数・クラス名を登録します。" & vbCrLf & _
                                "クラスの登録後、各クラスの学級担任を登録してください。"
            Me.lblSetumei1.Left -= 40
            Call CreateImage() '2015/01/16 ADD ログアウトボタン変更
        End If

        '最大学年を超える学年のボタン・ラベルは非表示
        For i As Integer = ComShare.GL.clsGlobal.G_MaxGakunen + 1 To 6
            ' Find searches recursively and index 0 assumes the control exists, so a missing name
            ' such as "btnClass5" throws. With G_MaxGakunen of 4, grades 5 and 6 are hidden; with
            ' 6 or more, the loop does not run.
            Dim btnClass As ComControl.ComYorokuButton = CType(Me.Controls.Find("btnClass" & i.ToString, True)(0), ComControl.ComYorokuButton)
            Dim lblClass As Label = CType(Me.Controls.Find("lblClass" & i.ToString, True)(0), Label)
            Dim lbl1Nen As Label = CType(Me.Controls.Find("lbl" & i.ToString & "Nen", True)(0), Label)

            btnClass.Visible = False
            lblClass.Visible = False
            lbl1Nen.Visible = False
        Next

        MyBase.OnShown(e)

        ' Runs on every show, so the counts are read fresh rather than taken from the designer.
        SetClassCount()
    End Sub
#End Region

#Region "学年クラス登録ボタンの処理"
    Private Sub btnClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles btnClass1.Click, btnClass2.Click, btnClass3.Click, btnClass4.Click, btnClass5.Click, btnClass6.Click

        Using frmClass As New F_Class
            ' The clicked button's Tag must hold its grade number (1 to 6). The dialog also
            ' receives StepNo so it runs in the same variant.
            frmClass.Gakunen = CInt(sender.Tag)
            frmClass.StepNo = StepNo
            Call frmClass.ShowDialog(Me)
        End Using

        ' Re-reads the counts after the dialog closes so changes made in it appear immediately.
        Call SetClassCount()
    End Sub

#End Region

#Region "メニューに戻る"
    Protected Overrides Function OnLogout() As Boolean
        ' Only a No answer returns False and keeps this form open.
        Dim ret As DialogResult = ComYorokuMessageB.ShowMessage(Me, lblComment.Text, "メニューに戻ります。よろしいですか？" & vbCrLf & _
                                                                                     "※これまでの設定は保存されています。")

        If ret = Windows.Forms.DialogResult.No Then
            Return False
        End If

        Return True
    End Function
#End Region
#Region "キャンセルボタン"
    Protected Overrides Function OnStop() As Boolean
        ' Stop targets step 2, or step 1 in the StepNo 12 variant.
        Dim intNextStep As Integer = 2

        If StepNo = 12 Then
            intNextStep = 1

        End If

        '保存処理
        Return SaveProc(intNextStep)
    End Function
#End Region

#Region "保存ボタン"

    ''' <summary>
    ''' 保存ボタンを押した時の動作を行います
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnNext() As Boolean
        ' Next and Skip share the same targets: step 3, or step 2 when StepNo is 12.
        Dim intNextStep As Integer = 3

        If StepNo = 12 Then
            intNextStep = 2

        End If

        '保存処理
        Return SaveProc(intNextStep)
    End Function
#End Region

#Region "次へボタン"
    Protected Overrides Function OnSkip() As Boolean
        Dim intNextStep As Integer = 3

        If StepNo = 12 Then
            intNextStep = 2

        End If

        '保存処理
        Return SaveProc(intNextStep)

    End Function
#End Region

#Region "クラス数を表示する"
    Private Sub SetClassCount()
        Dim db As New clsDB

        Try
            db.Connect()

            '各学年のクラス数を表示
            For i As Integer = 1 To 6
                ' Writes the count for all six grades, including labels that OnShown hid. For
                ' example, three classes returned by GetKumi for grade 2 puts "3" in lbl2Nen.
                Dim lblClass As Label = CType(Me.Controls.Find("lbl" & i.ToString & "Nen", True)(0), Label)

                Dim list As List(Of String) = LIST_D_PASSWORD.GetKumi(db, ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo, i)
                '組数を表示
                lblClass.Text = list.Count.ToString

            Next

        Catch ex As Exception

            Throw
        Finally
            ' Disconnects whether the query succeeded or the exception was rethrown.
            db.DisConnect(True)

        End Try
    End Sub
#End Region

#Region "保存ボタン"
    Private Function SaveProc(ByVal intNextStep As Integer) As Boolean
        Dim blnRet As Boolean = True
        Dim db As New clsDB

        Try
            db.Connect()
            db.BeginTransaction()

            ' StepNo 3 stores the step on the system record. Other steps store it on the first
            ' G_M_KANRI entry, but only when ウイザード is True; otherwise an empty transaction commits
            ' and True is returned.
            If StepNo = 3 Then
                'ステップをカウント
                ComShare.GL.clsGlobal.G_M_SYSTEM.WizardStep = intNextStep
                ComShare.GL.clsGlobal.G_M_SYSTEM.Update(db)

            Else
                If ウイザード = True Then
                    'ステップをカウント
                    ComShare.GL.clsGlobal.G_M_KANRI(0).StepNo = intNextStep
                    ComShare.GL.clsGlobal.G_M_KANRI(0).Update(db)

                End If

            End If

            db.Commit()

        Catch ex As Exception
            ' Undoes any partial update before rethrowing, so the caller receives the exception.
            db.RollBack()
            blnRet = False
            Throw

        Finally
            db.DisConnect(True)
        End Try

        Return blnRet
    End Function
#End Region

End Class
