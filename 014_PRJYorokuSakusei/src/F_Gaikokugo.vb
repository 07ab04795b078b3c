Option Compare Text

Imports FarPoint.Win.Spread

''' <summary>
''' 外国語活動の記録の設定。観点(M_GAIKOKUGO)の表示・名称・使う学年を編集する。確定で YorokuGlobal の書式データに書き戻し、Modified を立てる
''' (データベースへは書式の保存で書く)。
''' </summary>
Public Class F_Gaikokugo
    Inherits ComControl.ComForm

    ''' <summary>確定で設定を書き換えたとき True</summary>
    Public Property Modified As Boolean = False

    ''' <summary>
    ''' The columns are defined in the order SetHeader expects: three titled columns first, then the
    ''' grade columns that share one caption.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        With sprKanten
            .DefineColumn(New YorokuColumnType("#", 30, CellHorizontalAlignment.Right, , , , False), True)
            .DefineColumn(New YorokuColumnType("Visible", 40))
            .DefineColumn(New YorokuColumnType("KantenNm", 200, CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 30))
            ' There is one flag column per grade, UseFlag1 to UseFlag6, which SetHeader labels 1年
            ' to 6年.
            For intGakunen As Integer = 1 To 6
                .DefineColumn(New YorokuColumnType("UseFlag" & intGakunen, 40))
            Next
            .Initialize()
            F_GakusyuYosu.SetHeader(sprKanten, "使う学年", "No", "表示", "観点名")
            ' SetData binds the shared YorokuGlobal list, which this form changes only when
            ' SaveData runs on OK.
            .SetData(YorokuGlobal.M_GAIKOKUGO)
        End With
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Modified is set only when the grid reports edits, so OK without edits still returns OK
        ' but leaves Modified False.
        If sprKanten.IsModified Then
            sprKanten.SaveData()
            Modified = True
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel skips SaveData, so grid edits never reach M_GAIKOKUGO.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
