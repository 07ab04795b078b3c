Imports ComControl
Imports ComLib.DB
Imports ComShare.GL.clsGlobal
Imports PRJ_Wizard

''' <summary>
''' 新年度の設定: 新しい年度を始め、先生の登録(F_Step2)・クラスの設定(F_Step3)・新 1 年生の登録
''' (F_Step4)・クラス編成(F_ClassHensei)の 4 ステップ(StepNo 11～14)を順に出す。
''' 進み具合は新しい年度の M_KANRI.StepNo(済んだステップ。始めたばかりは -1、済むと 4)。
''' </summary>
Public Module mdlClassHensei

    ''' <summary>
    ''' 新年度の設定中か(年度が二つ以上あり、新しい年度のクラス編成が済んでいない)
    ''' </summary>
    Public Function IsSettingUp() As Boolean
        ' Count > 1 means at least two years exist. For example, StepNo 3 gives True and StepNo 4
        ' gives False.
        Return G_M_KANRI.Count > 1 AndAlso G_M_KANRI(0).StepNo <> 4
    End Function

    ''' <summary>
    ''' 続きのステップ: 済んだステップの次(-1 と 0 は 11、1 は 12、2 は 13、3 は 14)
    ''' </summary>
    Public Function NextStepNo() As Integer
        ' Math.Max folds -1 into 0, so -1 and 0 both give 11, and 3 gives 14.
        Return 11 + Math.Max(G_M_KANRI(0).StepNo, 0)
    End Function

    ''' <summary>
    ''' 今の年度の次の年度を始める。今日の年度(4 月から翌年 3 月)がそこまで来ていなければ、
    ''' まだ使えないことを伝える。
    ''' </summary>
    ''' <returns>始めた時 True</returns>
    Public Function BeginNewYear(ByVal owner As Form) As Boolean

        Dim intNendo As Integer = G_M_SYSTEM.Nendo + 1
        ' Subtracting three months maps January to March into the previous school year. With
        ' current year N, the new year N+1 opens only from April of calendar year N+1.
        If Today.AddMonths(-3).Year < intNendo Then
            ComYorokuMessageA.ShowMessage(owner, "新年度のクラス編成", ComYorokuMessage.M044)
            Return False
        End If

        ' Only No stops here; any other result goes on.
        If ComYorokuMessageB.ShowMessage(owner, "新年度のクラス編成", ComYorokuMessage.M042, intNendo.ToString & "年度のクラス編成を開始") = DialogResult.No Then
            Return False
        End If

        Dim DB As New clsDB
        DB.Connect()
        Try
            DB.BeginTransaction()
            '新しい年度の管理情報(StepNo は始めたばかりの -1)
            G_M_KANRI.NextNendo(DB, intNendo)
            G_M_SYSTEM.Nendo = intNendo
            G_M_SYSTEM.Update(DB)
            DB.Commit()
        Catch ex As Exception
            DB.RollBack()
            Throw
        Finally
            DB.DisConnect(True)
        End Try
        Return True

    End Function

    ''' <summary>
    ''' 新年度の設定のステップを intStepNo から順に出す。中止すると False、クラス編成を完了すると
    ''' True。戻るは一つ前のステップへ(最初のステップに前はない)。
    ''' </summary>
    Public Function Dispatch(ByVal intStepNo As Integer, Optional ByVal owner As Form = Nothing) As Boolean

        ' 15 is one past the last step, so the loop ends only when F_ClassHensei returns OK.
        Do Until intStepNo = 15
            Dim frm As ComYorokuFormW = Nothing
            Select Case intStepNo
                Case 11
                    frm = New F_Step2
                Case 12
                    frm = New F_Step3
                Case 13
                    frm = New F_Step4
                Case 14
                    frm = New F_ClassHensei
            End Select

            Using frm
                frm.StepNo = intStepNo
                If intStepNo = 11 Then frm.UnvisiblePrevButton()

                ' Cancel stops the setup and OK moves forward. Any other result steps back,
                ' clamped at 11, so a back result from 11 shows step 11 again.
                Select Case frm.ShowDialog(owner)
                    Case DialogResult.Cancel
                        Return False
                    Case DialogResult.OK
                        intStepNo += 1
                    Case Else
                        intStepNo = Math.Max(intStepNo - 1, 11)
                End Select
            End Using
        Loop

        Return True

    End Function

End Module
