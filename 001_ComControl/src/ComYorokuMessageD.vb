''' <summary>
''' Asks whether to save and suspend, reusing ComYorokuMessageB's two-button layout and Yes/No
''' handlers; the flag only changes the message text, and the two buttons get suspend and cancel
''' images.
''' </summary>
Public Class ComYorokuMessageD
    Inherits ComYorokuMessageB

    Shared Shadows Function ShowMessage(ByVal prmOwner As Form, blnInitialize As Boolean) As DialogResult

        Using frmBlack As New ComBlackForm()

            frmBlack.Location = prmOwner.Location
            frmBlack.Size = prmOwner.Size
            frmBlack.Show(prmOwner)

            Using frmMsg As New ComYorokuMessageD()

                If blnInitialize Then
                    frmMsg.SetMessage("保存して一時中断", "ここまでの設定を保存し、初期設定を一時中断します。" + vbCrLf + "よろしいですか？")
                Else
                    frmMsg.SetMessage("保存して一時中断", "ここまでの設定を保存し、一時中断します。" + vbCrLf + "よろしいですか？")
                End If

                '中断時　初期設定可能
                frmMsg.lblSubMessage.Text = "※中断後、設定途中のステップから再開できます。"

                ' Through the base properties these become the _nml, _hover and _press image names
                ' of the Yes and No buttons.
                frmMsg.ボタン１イメージ = "btn_m_p_suspend"
                frmMsg.ボタン２イメージ = "btn_m_g_cancel_icon"

                Return frmMsg.ShowDialog(frmBlack)

            End Using
        End Using
    End Function
End Class
