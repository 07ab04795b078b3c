' Validates the teacher registration spread before it is saved. Each non-empty row below the
' frozen rows must have UserName, DBUserKubun and Password (checked with the extra argument 4).
' The logged-in user's own row may not change its user kind or Zaiseki. User names must not
' repeat, and at least one row must qualify as an administrator. The first failure shows a message
' and returns False.
Imports FarPoint.Win.Spread
Imports PRJ_DBAccess

Public Class SenseiSpread
    Inherits ComSpread.ComSpread

    ''' <summary>
    ''' 検証処理
    ''' </summary>
    Public Function CheckData(ByVal prmForm As System.Windows.Forms.Form) As Boolean

        ' Set by any row whose DBUserKubun is not 2, plus Zaiseki 0 when that column exists; it is
        ' checked only after every row has passed.
        Dim flgAdminExist As Boolean = False

        For i As Integer = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
            If IsEmptyLine(i) Then
                Continue For
            End If

            If Not Me.CheckNotInput(prmForm, i, "UserName", "先生の登録", String.Empty) Then
                Return False
            End If

            If Not Me.CheckNotInput(prmForm, i, "DBUserKubun", "先生の登録", String.Empty) Then
                Return False
            End If

            ' FindByPropery returns -1 when the sheet has no Zaiseki column, and the Zaiseki
            ' condition is then dropped. For example, DBUserKubun 1 with Zaiseki 1 counts only
            ' when there is no such column.
            If FindByPropery("Zaiseki") <> -1 Then
                If GetIntegerValue(i, "DBUserKubun") <> 2 AndAlso GetIntegerValue(i, "Zaiseki") = 0 Then
                    flgAdminExist = True
                End If
            Else
                If GetIntegerValue(i, "DBUserKubun") <> 2 Then
                    flgAdminExist = True
                End If
            End If

            If Not Me.CheckNotInput(prmForm, i, "Password", 4, "先生の登録", String.Empty) Then
                Return False
            End If

            ' The row Tag holds the stored D_PASSWORD record; rows without a Tag give Nothing, so
            ' the self-edit checks skip them.
            Dim D_PASSWORD As D_PASSWORD = DirectCast(Me.ActiveSheet.Rows(i).Tag, D_PASSWORD)
            If D_PASSWORD IsNot Nothing AndAlso D_PASSWORD.Id = ComShare.GL.clsGlobal.G_LOGINUSER.Id Then
                If D_PASSWORD.DBUserKubun <> GetIntegerValue(i, "DBUserKubun") Then
                    ComControl.ComYorokuMessageA.ShowMessage(prmForm, "先生の登録", "ログインしているユーザーのユーザー区分を変更することはできません。")
                    Me.SetActiveCell(i, 2)
                    Return False
                End If
            End If

            ' Compares the saved Zaiseki with the edited one, so the logged-in user cannot mark
            ' themselves as moved.
            If D_PASSWORD IsNot Nothing AndAlso D_PASSWORD.Id = ComShare.GL.clsGlobal.G_LOGINUSER.Id Then
                If D_PASSWORD.Zaiseki <> GetIntegerValue(i, "Zaiseki") Then
                    ComControl.ComYorokuMessageA.ShowMessage(prmForm, "先生の登録", "ログインしているユーザーの在籍/異動を変更することはできません。")
                    Me.SetActiveCell(i, 5)
                    Return False
                End If
            End If

        Next

        ' Runs once across all rows, after each row has passed its own checks.
        If Not Me.CheckDuplicate(prmForm, "UserName", "先生の登録", String.Empty) Then
            Return False
        End If

        If Not flgAdminExist Then
            ComControl.ComYorokuMessageA.ShowMessage(prmForm, "先生の登録", "管理者の先生が存在しません。")
            Return False
        End If

        Return True

    End Function

End Class
