Imports ComControl
Imports ComSpread
Imports PRJ_DBAccess

''' <summary>
''' 取り込むクラスを選ぶ。決定で、L_NEN_KUMI には選んだクラスだけが残る。
''' </summary>
Public Class F_SelectNenKumi

    ''' <summary>選べるクラス（決定後は選んだクラス）</summary>
    Public Property L_NEN_KUMI As LIST_D_NEN_KUMI = Nothing

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        ' Columns are defined when the form is shown, and True on the first one starts the column
        ' list afresh.
        sprList.DefineColumn(New ComColumnType(""), True)
        sprList.DefineColumn(New ComColumnType("学年", "Gakunen", 120, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False))
        sprList.DefineColumn(New ComColumnType("組", "Kumi", 200, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, False))
        sprList.Initialize(False, 1, 32)

        ' The grid is filled from the caller's own list, and the checked data are later compared
        ' with the entries of that list.
        sprList.SetData(L_NEN_KUMI)
        ' 初めはすべてのクラスを選んでおく
        sprList.SetCheck(True)

        Me.ArrangeButton(Me.btnOK, Me.btnCancel)
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim lstChecked As List(Of Object) = sprList.GetCheckedData()
        ' With nothing checked, the form stays open and L_NEN_KUMI is left whole.
        If lstChecked.Count = 0 Then
            ComYorokuMessageA.ShowMessage(Me, "クラスの選択", "{0}を選択してください。", "クラス")
            Exit Sub
        End If

        ' 選ばれなかったクラスを除く
        For i As Integer = L_NEN_KUMI.Count - 1 To 0 Step -1
            ' The loop runs from the end, so removing an entry shifts only entries already
            ' visited.
            If Not lstChecked.Contains(L_NEN_KUMI(i)) Then
                L_NEN_KUMI.RemoveAt(i)
            End If
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves L_NEN_KUMI holding every class it came with.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
