Imports PRJ_DBAccess

''' <summary>
''' 児童データの書き出しで、組・出席番号に誤りがあり書き出せない児童を一覧で知らせる。
''' OK は誤りのある児童を除いて書き出しを続け、キャンセルは書き出しをやめる。
''' </summary>
Public Class F_ErrorList

    ''' <summary>書き出せない児童（ErrorMessage に理由）</summary>
    Public Property L_JIDO As LIST_D_JIDO = Nothing

    ''' <summary>
    ''' OnShown fills the list after the form is shown, so the caller must set L_JIDO before showing
    ''' it; if it is still Nothing, the For Each throws.
    ''' </summary>
    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        For Each dat As D_JIDO In L_JIDO
            ' A Syuseki of -1 shows no number at all; otherwise, for example, 12 becomes "12番".
            Dim syuseki As String = If(dat.Syuseki = -1, "", dat.Syuseki.ToString & "番")
            ' Gakunen is converted to full-width digits before "年" is added, so 3 shows as "３年".
            lstJido.Items.Add(StrConv(dat.Gakunen.ToString, VbStrConv.Wide) & "年　" & dat.Kumi & "組　" & syuseki & "　" &
                              dat.Name & "　：" & dat.ErrorMessage)
        Next

        ' Focus starts on Cancel, so pressing Enter at once stops the export instead of continuing
        ' it.
        btnCancel.Focus()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
