''' <summary>
''' Shows a message dialog with a single OK button. ShowMessage places a ComBlackForm at the owner's
''' location and size and shows it owned by the owner. It then fills a new dialog through
''' SetMessage, shows it modally over that form, and returns its result. OnShown takes the minimum
''' width and button height from the OK button before the base layout runs, then centers the button
''' near the bottom. Both forms are disposed when the call returns, and OK closes the dialog with
''' DialogResult.OK.
''' </summary>
Public Class ComYorokuMessageA
    Inherits ComYorokuMessage

    Public Shared Function ShowMessage(ByVal prmOwner As System.Windows.Forms.Form, ByVal prmTitle As String, ByVal prmMessage As String, ByVal ParamArray prmArgs As String()) As System.Windows.Forms.DialogResult

        Using blackForm As New ComBlackForm()
            blackForm.Location = prmOwner.Location
            blackForm.Size = prmOwner.Size
            blackForm.Show(prmOwner)
            Using msgForm As New ComYorokuMessageA()
                msgForm.SetMessage(prmTitle, prmMessage, prmArgs)
                Return msgForm.ShowDialog(blackForm)
            End Using
        End Using
    End Function

    Protected Overloads Overrides Sub OnShown(ByVal e As System.EventArgs)

        _MinimumSize = Me.btnOK.Width
        _ButtonHeight = Me.btnOK.Height

        MyBase.OnShown(e)

        Dim ctrlLeft As Integer = CInt(Me.Size.Width / 2 - Me.btnOK.Width / 2)
        Dim ctrlTop As Integer = Me.Size.Height - _BorderWidth - 20 - Me.btnOK.Height


        Me.btnOK.Location = New Point(ctrlLeft, ctrlTop)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


End Class
