' Stand-in for GrapeCity InputMan's List control (GrapeCity.Win.Input.Interop.List): a drop-down
' list (ComboBox in DropDownList style) with Items, SelectedIndex, SelectedItem, SelectedValue,
' DataSource/DisplayMember/ValueMember as WinForms gives them.

Namespace Global.GrapeCity.Win.Input.Interop

    Public Class List
        Inherits ComboBox

        Public Sub New()
            MyBase.New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub
    End Class

End Namespace
