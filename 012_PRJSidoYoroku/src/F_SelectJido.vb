Imports ComSpread

''' <summary>
''' Picks pupils from L_JIDO for a print or an export. The ids of the checked pupils are written
''' into L_SELECT, the caller's own list, when the dialog closes with OK; Cancel leaves it as it
''' was. Pupils already in L_SELECT start checked. P_MODE (印刷 / 出力) goes into the texts.
''' </summary>
Public Class F_SelectJido

    Public Property P_MODE As String = String.Empty
    Public Property L_JIDO As PRJ_DBAccess.LIST_D_JIDO = Nothing
    Public Property L_SELECT As List(Of Integer) = Nothing

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        Me.TitleString = Me.TitleString.Replace("{0}", P_MODE)
        lblMessage.Text = lblMessage.Text.Replace("{0}", P_MODE)

        sprList.DefineColumn(New ComColumnType(""), True)
        sprList.DefineColumn(New ComColumnType("年", "Gakunen", 40, 1, 6, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
        sprList.DefineColumn(New ComColumnType("組", "Kumi", 60, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 20, False), False)
        sprList.DefineColumn(New ComColumnType("番", "Syuseki", 40, 1, 99, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
        sprList.DefineColumn(New ComColumnType("児童氏名", "Name", 200, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, False, 40, False), False)
        sprList.Initialize(False, 1, 28)
        sprList.SetData(L_JIDO)

        For intRow As Integer = sprList.ActiveSheet.FrozenRowCount To sprList.ActiveSheet.RowCount - 1
            Dim D As PRJ_DBAccess.D_JIDO = CType(sprList.ActiveSheet.Rows(intRow).Tag, PRJ_DBAccess.D_JIDO)
            If L_SELECT IsNot Nothing AndAlso L_SELECT.Contains(D.Id) Then
                sprList.ActiveSheet.Cells(intRow, 1).Value = True
                sprList.SetBackColor(intRow)
            End If
        Next
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        sprList.SetCheck(chkAll.Checked)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        L_SELECT.Clear()
        For Each D As PRJ_DBAccess.D_JIDO In sprList.GetCheckedData()
            L_SELECT.Add(D.Id)
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
