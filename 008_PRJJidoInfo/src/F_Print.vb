Public Class F_Print
    Public Property P_Title() As String = String.Empty

    Private _dtJidoKihon As DataTable = Nothing

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        ' The "{0}" placeholder in the window title and in the message is replaced with P_Title,
        ' so P_Title must be set before the form is shown.
        Me.TitleString = Me.TitleString.Replace("{0}", P_Title)
        lblMessage.Text = lblMessage.Text.Replace("{0}", P_Title)  'メッセージ

        ' The dialog opens on the displayed-child range; checking chkKojin raises CheckedChanged,
        ' which sets the same range again and clears the other two boxes.
        m_PrintHani = Enum印刷範囲.表示中の児童
        chkKojin.Checked = True               '表示中の児童
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'キャンセルされた
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'OKされた
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three boxes work like radio buttons: checking one stores its range in m_PrintHani and
    ''' unchecks the other two. Those uncheck events re-enter this handler but change nothing.
    ''' Unchecking the only ticked box leaves m_PrintHani at its last range with no box ticked.
    ''' </summary>
    Private Sub chkPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged, chkKojin.CheckedChanged, chkSelect.CheckedChanged
        If sender Is chkKojin Then
            If chkKojin.Checked = True Then
                m_PrintHani = Enum印刷範囲.表示中の児童
                chkAll.Checked = False
                chkSelect.Checked = False
            End If
        ElseIf sender Is chkAll Then
            If chkAll.Checked = True Then
                m_PrintHani = Enum印刷範囲.検索条件すべて
                chkKojin.Checked = False
                chkSelect.Checked = False
            End If
        Else
            If chkSelect.Checked = True Then
                m_PrintHani = Enum印刷範囲.児童の選択
                chkKojin.Checked = False
                chkAll.Checked = False
            End If
        End If
    End Sub
End Class
