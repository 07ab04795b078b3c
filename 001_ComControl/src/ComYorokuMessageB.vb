' Shows a modal yes/no message box over a ComBlackForm placed at the owner's position and size,
' and returns the pressed button as a DialogResult. ShowMessage builds both forms, OnShown lays
' out the two buttons once the form is visible, and the click handlers set the result. The
' write-only properties derive each button's state images from one base name, and
' ComYorokuMessageD and ComYorokuMessageE reuse all of this.
Partial Public Class ComYorokuMessageB
    Inherits ComYorokuMessage
    Shared Shadows Function ShowMessage(ByVal prmOwner As Form, prmTitle As String, prmMessage As String, ParamArray prmArgs() As String) As DialogResult
        Using frmBlack As New ComBlackForm()
            frmBlack.Location = prmOwner.Location
            frmBlack.Size = prmOwner.Size
            frmBlack.Show(prmOwner)

            Using frmMsg As New ComYorokuMessageB()
                frmMsg.SetMessage(prmTitle, prmMessage, prmArgs)
                Return frmMsg.ShowDialog(frmBlack)
            End Using
        End Using
    End Function

    '***************************************************************
    ''' <summary>
    ''' ボタン１押下時のイメージ変更プロパティ
    ''' </summary>
    '***************************************************************
    <System.ComponentModel.Browsable(False)> _
    Public WriteOnly Property ボタン１イメージ As String

        Set(value As String)
            ' A base name such as "btn_m_p_suspend" becomes "btn_m_p_suspend_nml", "_hover" and
            ' "_press", one image per button state.
            btnYes.NormalImageName = value + "_nml"
            btnYes.HoverImageName = value + "_hover"
            btnYes.PushedImageName = value + "_press"
        End Set
    End Property

    '***************************************************************
    ''' <summary>
    ''' ボタン２押下時のイメージ変更プロパティ
    ''' </summary>
    '***************************************************************
    <System.ComponentModel.Browsable(False)> _
    Public WriteOnly Property ボタン２イメージ As String

        Set(value As String)
            btnNo.NormalImageName = value + "_nml"
            btnNo.HoverImageName = value + "_hover"
            btnNo.PushedImageName = value + "_press"

        End Set
    End Property

    Protected Overrides Sub OnShown(e As System.EventArgs)

        '最小サイズを変更
        _MinimumSize = btnNo.Width + 40 + btnYes.Width
        _ButtonHeight = btnNo.Height

        MyBase.OnShown(e)

        ' Width / 2 is a Double rounded to even on assignment, so a width of 401 gives center 200.
        Dim center As Integer = Size.Width / 2
        Dim y As Integer = Size.Height - _BorderWidth - 20 - btnYes.Height

        ' Each button sits 20 px from center, leaving the 40 px gap counted in _MinimumSize; with
        ' center 200 and 120 px buttons, Yes is at x 60 and No at x 220.
        btnYes.Location = New Point(center - 20 - btnYes.Width, y)
        btnNo.Location = New Point(center + 20, y)
    End Sub

    Private Sub btnYes_Click(sender As System.Object, e As System.EventArgs) Handles btnYes.Click
        DialogResult = System.Windows.Forms.DialogResult.Yes
        Close()
    End Sub

    Private Sub btnNo_Click(sender As System.Object, e As System.EventArgs) Handles btnNo.Click
        DialogResult = System.Windows.Forms.DialogResult.No
        Close()
    End Sub
End Class
