' Keeps the right and down check boxes mutually exclusive, moving the list grid's cursor one cell
' on each check, and can hide Panel1.
Partial Public Class F_List
    Inherits F_ListBase

    Public Sub CursorDirectionUnvisible()
        Panel1.Visible = False
    End Sub
    Private Sub chkRight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUnder.CheckedChanged, chkRight.CheckedChanged
        '++++++++++++++++++++++++++++++++++++++++++++
        '方向制御
        '++++++++++++++++++++++++++++++++++++++++++++
        If sender Is chkRight Then
            If chkRight.Checked = True Then
                ' Unchecking chkUnder re-enters this handler, which then does nothing because
                ' chkUnder is no longer checked.
                chkUnder.Checked = False
                Me.sprList.MoveToNextColumn()
            End If
        Else
            If chkUnder.Checked = True Then
                chkRight.Checked = False
                Me.sprList.MoveToNextRow()
            End If
        End If
        ' Focus returns to the grid after either box is clicked.
        Me.sprList.Focus()

    End Sub
End Class
