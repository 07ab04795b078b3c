''' <summary>
''' Drop-down item whose text comes only from the icon key given to the constructor: "ckbox_s_off"
''' shows 選択解除 (deselect), and any other key, including empty, shows 全選択 (select all).
''' </summary>
Public Class CheckBoxItem
    Inherits ComControl.ComYorokuDropDownItem

    Public Sub New(prmIconImage As String)
        Me.IconImage = prmIconImage
    End Sub

    Public Overrides Function ToString() As String
        Dim w_return As String = String.Empty

        If Me.IconImage = "ckbox_s_off" Then
            w_return = "選択解除"
        Else
            w_return = "全選択"
        End If

        Return w_return
    End Function

End Class
