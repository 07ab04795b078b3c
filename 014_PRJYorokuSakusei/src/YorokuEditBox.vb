' Text box that keeps the EntityCell it edits and hides itself as soon as it loses focus.
Imports PRJ_DBAccess

Public Class YorokuEditBox
    Inherits TextBox
    Public Property Cell As EntityCell
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        Me.Visible = False
    End Sub
End Class
