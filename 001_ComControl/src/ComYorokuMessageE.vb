''' <summary>
''' Shows ComYorokuMessageB's yes/no box over a ComBlackForm that takes the owner's position and
''' size, adding a fixed question about restoring and a red warning line, and returns Yes or No.
''' </summary>
Public Class ComYorokuMessageE
    Inherits ComYorokuMessageB


    Shared Shadows Function ShowMessage(ByVal prmOwner As Form, prmTitle As String, prmMessage As String, ParamArray prmArgs() As String) As DialogResult

        Using frmBlack As New ComBlackForm()

            frmBlack.Location = prmOwner.Location
            frmBlack.Size = prmOwner.Size
            frmBlack.Show(prmOwner)

            Using frmMsg As New ComYorokuMessageE()

                frmMsg.SetMessage(prmTitle, prmMessage, prmArgs)

                frmMsg.lblSubMessage.Text = "復元をおこないますか？"
                frmMsg.lblRedMessage.Text = "※他の先生が使用中の場合は処理しないでください。"

                Return frmMsg.ShowDialog(frmBlack)

            End Using
        End Using
    End Function

End Class
