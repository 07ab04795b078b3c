''' <summary>
''' Form that clears its title once shown, labels its version, and passes setup-button clicks to an
''' overridable hook.
''' </summary>
Public Class ComYorokuFormL
    Inherits ComControl.ComYorokuFormA

	Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
		MyBase.OnShown(e)
		lblTitle.Text = ""
		LogoutMessage = False
	End Sub

    Public Sub SetVersion(ByVal strVersion As String)
        lblVersion.Text = "ver " & strVersion
    End Sub

    Private Sub btnSetup_Click(sender As Object, e As EventArgs) Handles btnSetup.Click
        OnSetup()
    End Sub

    ''' <summary>
    ''' Empty here, so setup clicks do nothing unless a derived form overrides this.
    ''' </summary>
    Protected Overridable Sub OnSetup()

    End Sub

End Class
