Option Compare Text

Imports FarPoint.Win.Spread

''' <summary>
''' 各教科の学習の記録の設定。教科(M_GAKUSYU_HYOTEI)と観点(M_GAKUSYU_HYOKA)の表示・名称・
''' 使う学年を編集する。確定で YorokuGlobal の書式データに書き戻し、Modified を立てる
''' (データベースへは書式の保存で書く)。
''' </summary>
Public Class F_GakusyuYosu
    Inherits ComControl.ComForm

    ''' <summary>確定で設定を書き換えたとき True</summary>
    Public Property Modified As Boolean = False

    ''' <summary>
    ''' Both grids follow the same order: define the columns, Initialize, set the header, then bind
    ''' the data.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        '教科(評定)
        With sprHyotei
            .DefineColumn(New YorokuColumnType("#", 30, CellHorizontalAlignment.Right, , , , False), True)
            .DefineColumn(New YorokuColumnType("Visible", 40))
            .DefineColumn(New YorokuColumnType("SubjectNm", 120, CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 20))
            For intGakunen As Integer = 1 To 6
                .DefineColumn(New YorokuColumnType("UseFlag" & intGakunen, 40))
            Next
            .Initialize()
            ' Three titles are given here, so the grade caption starts at column 3 and spans the
            ' six UseFlag columns.
            SetHeader(sprHyotei, "評定を付ける学年", "No", "表示", "教科名")
            .SetData(YorokuGlobal.M_GAKUSYU_HYOTEI)
        End With

        '観点(評価)
        With sprHyoka
            .DefineColumn(New YorokuColumnType("#", 30, CellHorizontalAlignment.Right, , , , False), True)
            .DefineColumn(New YorokuColumnType("Visible", 40))
            .DefineColumn(New YorokuColumnType("SubjectNm", 100, CellHorizontalAlignment.Left, , , , False))
            .DefineColumn(New YorokuColumnType("KantenNm", 200, CellHorizontalAlignment.Left, ImeMode.Hiragana, False, 30))
            For intGakunen As Integer = 1 To 6
                .DefineColumn(New YorokuColumnType("UseFlag" & intGakunen, 40))
            Next
            .Initialize()
            ' This grid has four titles, so its grade caption starts one column later, at column
            ' 4.
            SetHeader(sprHyoka, "観点を使う学年", "No", "表示", "教科名", "観点名")
            .SetData(YorokuGlobal.M_GAKUSYU_HYOKA)
        End With
    End Sub

    ''' <summary>
    ''' 見出し(2行)。strTitles は前から1列ずつ、残りの列(1年～6年)は strGakunen の下にまとめる
    ''' (strGakunen が空なら学年の列は無い)。ほかの設定画面も使う
    ''' </summary>
    Friend Shared Sub SetHeader(ByVal spr As YorokuSpread, ByVal strGakunen As String, ByVal ParamArray strTitles() As String)
        ' For example, with titles No/表示/教科名 and 9 columns, columns 0 to 2 each span header rows 0
        ' and 1. Column 3 of row 0 gets the caption spanning 9 − 3 = 6 columns, and row 1 of
        ' columns 3 to 8 gets 1年 to 6年.
        Dim sheet As SheetView = spr.ActiveSheet
        For intCol As Integer = 0 To strTitles.Length - 1
            sheet.Cells(0, intCol).Value = strTitles(intCol)
            sheet.Cells(0, intCol).RowSpan = 2
        Next
        ' The behavior, item, and subject-comment settings pass an empty caption, so only their
        ' title cells are set.
        If String.IsNullOrEmpty(strGakunen) Then Return
        Dim intFirst As Integer = strTitles.Length
        sheet.Cells(0, intFirst).Value = strGakunen
        ' The span always runs to the last column, so every column after the titles counts as a
        ' grade column, numbered from 1.
        sheet.Cells(0, intFirst).ColumnSpan = sheet.ColumnCount - intFirst
        For intCol As Integer = intFirst To sheet.ColumnCount - 1
            sheet.Cells(1, intCol).Value = (intCol - intFirst + 1) & "年"
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Both grids are written back whenever either one changed.
        If sprHyotei.IsModified OrElse sprHyoka.IsModified Then
            sprHyotei.SaveData()
            sprHyoka.SaveData()
            Modified = True
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel calls neither SaveData, so both master lists keep their loaded values.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
