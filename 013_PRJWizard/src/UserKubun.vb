''' <summary>
''' Dropdown item holding an integer category id; its display text is picked from three fixed labels
''' by that id.
''' </summary>
Public Class UserKubun
    Inherits ComControl.ComYorokuDropDownItem
    Public Property KubunId As Integer = 0

    Public Sub New(intId As Integer)
        Me.KubunId = intId
    End Sub

    Public Overrides Function ToString() As String
        Dim strRtn As String = String.Empty
        ' Any id other than 1, 2 or 3, including the default 0, returns an empty string.
        Select Case KubunId
            Case 1
                strRtn = "管理者"
            Case 2
                strRtn = "学級担任"
            Case 3
                strRtn = "学級担任+管理者"
        End Select
        Return strRtn
    End Function

End Class
