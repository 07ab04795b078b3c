Option Compare Text

Imports FarPoint.Win.Spread

''' <summary>
''' 教科別所見(特別支援学級)の設定。教科(M_KYOKASYOKEN)の表示・名称と、所見を教科ごとに書くか
''' (KyokaBetu 1)1枠に書くか(0)を編集する。確定で YorokuGlobal の書式データに書き戻し、
''' Modified を立てる(データベースへは書式の保存で書く)。
''' </summary>
Public Class F_KyokaSyoken
    Inherits ComControl.ComForm

    ''' <summary>確定で設定を書き換えたとき True</summary>
    Public Property Modified As Boolean = False

    ''' <summary>
    ''' Only the subject rows are edited in the grid; the writing style is kept in the checkbox,
    ''' outside the grid.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        With sprSubject
            .DefineColumn(New YorokuColumnType("#", 30, CellHorizontalAlignment.Right, , , , False), True)
            .DefineColumn(New YorokuColumnType("Visible", 40))
            .DefineColumn(New YorokuColumnType("SubjectNm", 200, CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 20))
            .Initialize()
            F_GakusyuYosu.SetHeader(sprSubject, String.Empty, "No", "表示", "教科名")
            .SetData(YorokuGlobal.M_KYOKASYOKEN)
        End With

        ' 書き方は全行同じ値を持つ(リンクツリーは先頭行の値を見る)
        chkKyokaBetu.Checked = YorokuGlobal.M_KYOKASYOKEN.Count > 0 AndAlso YorokuGlobal.M_KYOKASYOKEN(0).KyokaBetu = 1
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' A checked box means one comment per subject (1); unchecked means a single shared box
        ' (0).
        Dim intKyokaBetu As Integer = If(chkKyokaBetu.Checked, 1, 0)
        ' This becomes True when any row's KyokaBetu differs from the chosen value, so toggling
        ' the checkbox alone counts as a change. For example, rows all 0 with the box checked
        ' gives True. An empty list leaves it False.
        Dim blnBetu As Boolean = False
        For Each obj As PRJ_DBAccess.M_KYOKASYOKEN In YorokuGlobal.M_KYOKASYOKEN
            If obj.KyokaBetu <> intKyokaBetu Then blnBetu = True
        Next

        ' After saving the grid, every row gets the same KyokaBetu, which keeps the all-rows-equal
        ' rule that the load reads from row 0.
        If sprSubject.IsModified OrElse blnBetu Then
            sprSubject.SaveData()
            For Each obj As PRJ_DBAccess.M_KYOKASYOKEN In YorokuGlobal.M_KYOKASYOKEN
                obj.KyokaBetu = intKyokaBetu
            Next
            Modified = True
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel keeps both the grid edits and the checkbox out of M_KYOKASYOKEN.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
