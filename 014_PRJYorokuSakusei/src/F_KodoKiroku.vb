Option Compare Text

Imports FarPoint.Win.Spread

''' <summary>
''' 行動の記録の設定。項目(M_KODOKIROKU)の表示・名称を編集する。確定で YorokuGlobal の書式データに書き戻し、Modified を立てる
''' (データベースへは書式の保存で書く)。
''' </summary>
Public Class F_KodoKiroku
    Inherits ComControl.ComForm

    ''' <summary>確定で設定を書き換えたとき True</summary>
    Public Property Modified As Boolean = False

    ''' <summary>
    ''' This grid has no grade columns, so SetHeader gets an empty caption and titles only the three
    ''' columns.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        With sprKanten
            .DefineColumn(New YorokuColumnType("#", 30, CellHorizontalAlignment.Right, , , , False), True)
            .DefineColumn(New YorokuColumnType("Visible", 40))
            .DefineColumn(New YorokuColumnType("KantenNm", 200, CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 30))
            .Initialize()
            F_GakusyuYosu.SetHeader(sprKanten, String.Empty, "No", "表示", "項目名")
            ' The shared M_KODOKIROKU list changes only if SaveData runs on OK.
            .SetData(YorokuGlobal.M_KODOKIROKU)
        End With
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' An OK with no grid edits leaves Modified False, so the editor does not count it as an
        ' unsaved change.
        If sprKanten.IsModified Then
            sprKanten.SaveData()
            Modified = True
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Without SaveData, edits made in the grid are discarded.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
