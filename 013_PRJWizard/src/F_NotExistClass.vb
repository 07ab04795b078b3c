Imports PRJ_DBAccess

''' <summary>
''' 児童情報の取り込みで、取り込み先のクラスが年度のクラスに登録されていないときに、
''' そのクラスを一覧で知らせる。
''' </summary>
Public Class F_NotExistClass

    ''' <summary>登録されていないクラス</summary>
    Public Property P_NENKUMI As LIST_D_NEN_KUMI = Nothing

    ''' <summary>
    ''' True: そのクラスの児童を除いて取り込んだことを知らせる（警告）。
    ''' False: 取り込みを中止したことを知らせる。
    ''' </summary>
    Public Property P_WARNING As Boolean = False

    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        ' When P_WARNING is False, the label keeps its existing text, which is the message for an
        ' import that was cancelled.
        If P_WARNING Then
            lblMessage.Text = "次のクラスは登録されていないため、クラスの児童を取り込みませんでした。" & vbCrLf & _
                              "クラスを登録してから、もう一度取り込んでください。"
        End If

        ' P_NENKUMI must be set before ShowDialog, as both calls in ImportFile do.
        For Each dat As D_NEN_KUMI In P_NENKUMI
            lstClass.Items.Add(StrConv(dat.Gakunen.ToString, VbStrConv.Wide) & "年　" & dat.Kumi & "組")
        Next

        btnOK.Focus()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
