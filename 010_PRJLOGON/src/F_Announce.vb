' Shows a new-version notice and records whether it should appear again. Both buttons save the
' checkbox choice under the "Announce" key before closing, and only the update button first opens
' the global update URL.
Imports ComShare.clsUtil
Public Class F_Announce
    Inherits ComControl.ComYorokuSubFormBase
    Property P_NewVersion As String = String.Empty
    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)
        ' The placeholders are filled after the base OnShown runs, so P_NewVersion must be set
        ' before the form is shown; {0} takes the global title.
        Me.lblVersion.Text = Me.lblVersion.Text.Replace("{0}", ComShare.GL.clsGlobal.G_Title).Replace("{1}", Me.P_NewVersion)
    End Sub
    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click
        System.Diagnostics.Process.Start(ComShare.GL.clsGlobal.G_UpdateUrl)
        If Me.chkAnnounce.Checked Then
            ComShare.GL.clsGlobal.G_Announce = 0
        Else
            ComShare.GL.clsGlobal.G_Announce = 1
        End If
        SaveSystemInfo("Announce", ComShare.GL.clsGlobal.G_Announce.ToString)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        If Me.chkAnnounce.Checked Then
            ComShare.GL.clsGlobal.G_Announce = 0
        Else
            ComShare.GL.clsGlobal.G_Announce = 1
        End If
        SaveSystemInfo("Announce", ComShare.GL.clsGlobal.G_Announce.ToString)
        Me.Close()
    End Sub

End Class
