' A dialog for choosing an entry grade and a class for the record in P_D_JIDO, which the caller
' must set before the form is shown. OnShown fills both combos from the record's Nendo and
' Gakunen. Changing the grade reloads the class list. OK writes the derived entry year, grade and
' class back to the record before closing.
Imports PRJ_DBAccess
Imports ComControl.ComUtility
Public Class F_NyuNen
    Inherits ComControl.ComYorokuSubForm

    Public Property P_D_JIDO As D_JIDO

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        SetGakunenCombo(cmbNyugakuGakunen, P_D_JIDO.Nendo, False, True)
        ' A Gakunen of -1 falls back to grade 1's classes and the first grade entry.
        If P_D_JIDO.Gakunen = -1 Then
            SetKumiCombo(cmbClass, P_D_JIDO.Nendo, 1, False, False)
            cmbNyugakuGakunen.SelectedIndex = 0
        Else
            SetKumiCombo(cmbClass, P_D_JIDO.Nendo, P_D_JIDO.Gakunen, False, False)
            ' The combo index is the grade minus one, matching how OK converts it back.
            cmbNyugakuGakunen.SelectedIndex = P_D_JIDO.Gakunen - 1
        End If

        cmbClass.SelectedIndex = 0

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        With P_D_JIDO
            ' For example, Nendo 2020 with index 2 (grade 3) gives an entry year of 2018.
            .NyugakuNen = P_D_JIDO.Nendo - cmbNyugakuGakunen.SelectedIndex
            .Gakunen = cmbNyugakuGakunen.SelectedIndex + 1
            .Kumi = cmbClass.TextValue
        End With

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    '学年コンボ選択
    Private Sub cmbNyugakuGakunen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNyugakuGakunen.SelectedIndexChanged
        ' Each grade change reloads the class list and resets it to the first class.
        SetKumiCombo(cmbClass, P_D_JIDO.Nendo, CInt(cmbNyugakuGakunen.SelectedValue), False, False)
        cmbClass.SelectedIndex = 0
    End Sub

End Class
