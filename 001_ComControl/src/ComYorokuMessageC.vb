''' <summary>
''' Shows a modal yes/no/cancel message box over a ComBlackForm at half opacity that takes the
''' owner's position and size, and returns the pressed button as a DialogResult. ShowMessage fills
''' in the title and message itself. OnShown centres Cancel with No to its left and Yes to its
''' right.
''' </summary>
Public Class ComYorokuMessageC
    Inherits ComYorokuMessage
    '***************************************************************
    ' <summary>
    ' 共通メッセージ表示メソッド
    ' </summary>
    '***************************************************************
    Shared Shadows Function ShowMessage(ByVal prmOwner As Form, prmTitle As String, prmMessage As String, ParamArray prmArgs() As String) As DialogResult

        Using frmBlack As New ComBlackForm()
            frmBlack.Location = prmOwner.Location
            frmBlack.Size = prmOwner.Size
            frmBlack.Opacity = 0.5
            frmBlack.Show(prmOwner)

            Using frmMsg As New ComYorokuMessageC()
                frmMsg.TitleString = prmTitle

                ' Each "{i}" is replaced by argument i in turn, so "{0} of {1}" with "A" and "B"
                ' becomes "A of B"; with no arguments the message is shown unchanged.
                For i As Integer = 0 To prmArgs.Length - 1
                    prmMessage = prmMessage.Replace("{" + i.ToString() + "}", prmArgs(i))
                Next

                frmMsg.lblMessage.Text = prmMessage
                Return frmMsg.ShowDialog(frmBlack)
            End Using
        End Using
    End Function

    Protected Overrides Sub OnShown(e As System.EventArgs)

        '最小サイズを変更
        _MinimumSize = btnCancel.Width + btnNo.Width + btnYes.Width + 40
        MyBase.OnShown(e)

        Dim center As Integer = Size.Width / 2
        Dim y As Integer = Size.Height - _BorderWidth - 20 - btnYes.Height

        ' btnCancel.Width / 2 is a Double, so with center 200 and an 81 px Cancel button the x is
        ' 159.5, which rounds to even as 160 when passed to Point.
        btnCancel.Location = New Point(center - btnCancel.Width / 2, y)
        ' No and Yes each keep a 10 px gap from the Cancel button.
        btnNo.Location = New Point(center - btnCancel.Width / 2 - 10 - btnNo.Width, y)
        btnYes.Location = New Point(center + btnCancel.Width / 2 + 10, y)
    End Sub

    Private Sub btnYes_Click(sender As System.Object, e As System.EventArgs) Handles btnYes.Click
        DialogResult = System.Windows.Forms.DialogResult.Yes
        Close()
    End Sub

    Private Sub btnNo_Click(sender As System.Object, e As System.EventArgs) Handles btnNo.Click
        DialogResult = System.Windows.Forms.DialogResult.No
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
End Class
