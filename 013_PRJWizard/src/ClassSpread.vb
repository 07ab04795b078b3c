' A FarPoint Spread grid of class rows, each pairing a Kumi with a teacher Id. When the selection
' changes while column 3 is active, the number in that cell is looked up in G_D_PASSWORD and a
' user-kind label is written into column 4. CheckData validates all non-frozen rows before saving.
' It stops at the first failure and returns False.
Imports ComShare.GL.clsGlobal
Imports FarPoint.Win.Spread

Public Class ClassSpread
    Inherits ComSpread.ComSpread

    Private Sub sss() Handles MyBase.SelectedIndexChanged

        Dim row As Integer = Me.ActiveSheet.ActiveRowIndex

        Dim col As Integer = Me.ActiveSheet.ActiveColumnIndex
        ' The lookup runs only for column 3. Column 4 is left unchanged if the cell is empty or no
        ' record is found.
        If col = 3 Then
            If Not Me.ActiveSheet.Cells(row, 3).Value Is Nothing Then
                ' CInt throws if the cell text is not an integer.
                Dim D_BaseKouinRec As PRJ_DBAccess.D_PASSWORD = G_D_PASSWORD.FindData(CInt(Me.ActiveSheet.Cells(row, 3).Value.ToString))
                If Not D_BaseKouinRec Is Nothing Then
                    Select Case D_BaseKouinRec.DBUserKubun
                        Case 1
                            Me.ActiveSheet.Cells(row, 4).Value = "管理者"
                        Case 2
                            Me.ActiveSheet.Cells(row, 4).Value = "学級担任"
                        ' Any DBUserKubun other than 1 or 2, including 0, gets the combined label.
                        Case Else
                            Me.ActiveSheet.Cells(row, 4).Value = "学級担任+管理者"
                    End Select
                End If
            End If
        End If

    End Sub

    '******************************************************************
    '*処理概要　 : 登録するデータが正しいか判断する
    '*戻り値　　 : Boolean（True:データOK False:データ不正）
    '******************************************************************
    Public Function CheckData(ByVal prmForm As Form) As Boolean
        'ｸﾗﾗｽにおいて担任が未入力の場合はエラー
        For Row As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            ' Blank rows are skipped in both passes, so they never fail validation.
            If IsEmptyLine(Row) = True Then Continue For

            'クラス名が入力されていない場合は分かりやすいエラーメッセージを表示
            If CheckNotInput(prmForm, Row, "Kumi", "クラスの設定", String.Empty) = False Then
                Return False
            End If

            If CheckNotInputEx(prmForm, Row, "Id", "クラスの設定", "担任が登録されていないクラスがあります。") = False Then
                Return False
            End If
        Next

        'クラスの重複をチェック
        For Row As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            If IsEmptyLine(Row) = True Then Continue For
            ' Each row is compared only with earlier rows, so the later copy is reported. For
            ' example, if rows 5 and 8 share a Kumi and an Id, the active cell moves to row 8.
            For PasteRow As Integer = Row - 1 To Me.ActiveSheet.FrozenRowCount Step -1
                If GetStringValue(Row, "Kumi") = GetStringValue(PasteRow, "Kumi") AndAlso _
                GetStringValue(Row, "Id") = GetStringValue(PasteRow, "Id") Then
                    ComControl.ComYorokuMessageA.ShowMessage(prmForm, "クラスの設定", "{0}が重複しています。", {"組・先生"})
                    SetActiveCell(Row, "Kumi")
                    Return False
                End If
            Next
        Next

        ' This is reached only when every non-empty row has both values and no pair repeats.
        Return True
    End Function
End Class
