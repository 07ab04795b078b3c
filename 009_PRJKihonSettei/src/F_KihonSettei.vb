Imports ComControl
Imports ComShare.GL.clsGlobal

''' <summary>
''' 基本設定: the screen the menu opens. Each button opens one setting: classes (F_Class), pupil
''' display (F_JidoHyoji), and the wizard's teachers (F_Step2), 進学先 (F_Step6) and backup
''' (F_Step8) outside the wizard, and the layout tool (its own program).
''' </summary>
Public Class F_KihonSettei

    Protected Overrides Sub OnLoad(e As EventArgs)
        年度 = G_M_SYSTEM.Nendo
        先生名 = G_LOGINUSER.UserName
        ユーザ区分 = G_LOGINUSER.DBUserKubun
        MyBase.OnLoad(e)
    End Sub

    Private Sub btnClass_Click(sender As Object, e As EventArgs) Handles btnClass.Click
        Using frm As New F_Class
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnJidoHyoji_Click(sender As Object, e As EventArgs) Handles btnJidoHyoji.Click
        Using frm As New F_JidoHyoji
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' StepNo -1 is a step of neither wizard flow, so F_Step2 saves no step; the teachers it
    ''' registers are saved as they are registered.
    ''' </summary>
    Private Sub btnSensei_Click(sender As Object, e As EventArgs) Handles btnSensei.Click
        Using frm As New PRJ_Wizard.F_Step2
            frm.StepNo = -1
            frm.ウイザード = False
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnSingaku_Click(sender As Object, e As EventArgs) Handles btnSingaku.Click
        Using frm As New PRJ_Wizard.F_Step6
            frm.ウイザード = False
            frm.UnvisiblePrevButton()
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' The complete button (step 8's next) saves the backup settings.
    ''' </summary>
    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        Using frm As New PRJ_Wizard.F_Step8
            frm.ウイザード = False
            frm.UnvisiblePrevButton()
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' The layout tool is its own program beside this one (PRJ_YorokuSakusei.exe).
    ''' </summary>
    Private Sub btnSyoshiki_Click(sender As Object, e As EventArgs) Handles btnSyoshiki.Click
        Dim strExe As String = IO.Path.Combine(Application.StartupPath, "PRJ_YorokuSakusei.exe")
        Try
            Process.Start(New ProcessStartInfo(strExe) With {.UseShellExecute = False, .WorkingDirectory = Application.StartupPath})
        Catch ex As Exception
            ComYorokuMessageA.ShowMessage(Me, "指導要録の書式設定", "{0}" & vbCrLf & "書式設定を起動できませんでした。", strExe)
        End Try
    End Sub

End Class
