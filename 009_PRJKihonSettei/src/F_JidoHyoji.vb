' Shows two On/Off checkbox pairs for the display settings and saves the choice into every record
' of the shared clsGlobal.G_M_KANRI collection. The form is filled from element 0 on show, where a
' stored 0 means On and 1 means Off. Save writes all records in one database transaction and puts
' the in-memory values back if any update fails. Cancel asks whether to save only when the boxes
' differ from element 0.
Imports PRJ_Wizard.Wizard
Imports PRJ_YorokuSakusei
Imports ComLib
Imports PRJ_DBAccess
Imports PRJ_Wizard
Imports ComControl
Imports System.Drawing.Color
Imports ComShare.GL

Public Class F_JidoHyoji

    ''' <summary>
    ''' Only element 0 is read, so the form assumes every record holds the same values, which
    ''' SaveProc keeps true.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        'Load処理はこの下に記載

        If clsGlobal.G_M_KANRI(0).Tensyutsu = 0 Then
            chkTensyutsuOn.Checked = True
            chkTensyutsuOff.Checked = False
        Else
            chkTensyutsuOn.Checked = False
            chkTensyutsuOff.Checked = True
        End If

        If clsGlobal.G_M_KANRI(0).Sotsugyo = 0 Then
            chkSotsugyoOn.Checked = True
            chkSotsugyoOff.Checked = False
        Else
            chkSotsugyoOn.Checked = False
            chkSotsugyoOff.Checked = True
        End If

        Me.ArrangeButton(btnSave, Me.btnCancel)
    End Sub


    ''' <summary>
    ''' Checking one box clears its partner, so the pair acts like a radio pair. Clearing the
    ''' partner raises this handler again, but that box is now unchecked, so nothing more happens.
    ''' Unchecking a box by hand leaves both boxes unchecked.
    ''' </summary>
    Private Sub chkTensyutsu_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTensyutsuOn.CheckedChanged, chkTensyutsuOff.CheckedChanged

        If sender Is Me.chkTensyutsuOn Then

            If chkTensyutsuOn.Checked Then
                chkTensyutsuOff.Checked = False
            End If

        Else

            If chkTensyutsuOff.Checked Then
                chkTensyutsuOn.Checked = False
            End If

        End If

    End Sub

    Private Sub chkSotsugyo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSotsugyoOn.CheckedChanged, chkSotsugyoOff.CheckedChanged

        If sender Is Me.chkSotsugyoOn Then

            If chkSotsugyoOn.Checked Then
                chkSotsugyoOff.Checked = False
            End If

        Else

            If chkSotsugyoOff.Checked Then
                chkSotsugyoOn.Checked = False
            End If

        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveProc()

        ' OK is set only after SaveProc returns. If it throws, this line is skipped and the form
        ' stays open.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If GetIsModified() Then

            ' The Yes, No and Cancel answers are handled below. Cancel keeps the form open with
            ' the edits intact.
            Dim res As System.Windows.Forms.DialogResult = ComControl.ComYorokuMessageC.ShowMessage(Me, "児童情報の表示設定", "編集内容を保存しますか？" & vbCrLf & _
                                                                       "保存しない場合、編集内容が失われます。")

            If res = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            If res = Windows.Forms.DialogResult.No Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If

            If res = Windows.Forms.DialogResult.Yes Then
                ' Yes reuses the save path, which closes the form with OK.
                btnSave_Click(btnSave, System.EventArgs.Empty)
            End If

        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a checked box contradicts the value stored in element 0. If both boxes of
    ''' a pair are unchecked, that pair counts as unchanged.
    ''' </summary>
    Private Function GetIsModified() As Boolean

        If chkTensyutsuOn.Checked AndAlso clsGlobal.G_M_KANRI(0).Tensyutsu = 1 Then
            Return True
        End If

        If chkTensyutsuOff.Checked AndAlso clsGlobal.G_M_KANRI(0).Tensyutsu = 0 Then
            Return True
        End If

        If chkSotsugyoOn.Checked AndAlso clsGlobal.G_M_KANRI(0).Sotsugyo = 1 Then
            Return True
        End If

        If chkSotsugyoOff.Checked AndAlso clsGlobal.G_M_KANRI(0).Sotsugyo = 0 Then
            Return True
        End If
        Return False

    End Function


    Private Sub SaveProc()

        Dim DB As New ComLib.DB.clsDB
        DB.Connect()
        ' The values before the save are put back in memory if the save is rolled back.
        Dim oldTensyutsu() As Integer = clsGlobal.G_M_KANRI.Cast(Of PRJ_DBAccess.M_KANRI).Select(Function(k) k.Tensyutsu).ToArray()
        Dim oldSotsugyo() As Integer = clsGlobal.G_M_KANRI.Cast(Of PRJ_DBAccess.M_KANRI).Select(Function(k) k.Sotsugyo).ToArray()

        Try
            DB.BeginTransaction()

            ' Every record gets the same values. On writes 0, and anything else writes 1,
            ' including both boxes unchecked. For example, Tensyutsu On with Sotsugyo Off gives 0
            ' and 1 on each record.
            For i As Integer = 0 To clsGlobal.G_M_KANRI.Count - 1
                If Me.chkTensyutsuOn.Checked Then
                    clsGlobal.G_M_KANRI(i).Tensyutsu = 0
                Else
                    clsGlobal.G_M_KANRI(i).Tensyutsu = 1
                End If

                If Me.chkSotsugyoOn.Checked Then
                    clsGlobal.G_M_KANRI(i).Sotsugyo = 0
                Else
                    clsGlobal.G_M_KANRI(i).Sotsugyo = 1
                End If

                clsGlobal.G_M_KANRI(i).Update(DB)

            Next

            DB.Commit()
        Catch ex As Exception
            ' The old values are restored by index. This relies on the collection keeping the same
            ' order and count as when the arrays were taken.
            For i As Integer = 0 To clsGlobal.G_M_KANRI.Count - 1
                clsGlobal.G_M_KANRI(i).Tensyutsu = oldTensyutsu(i)
                clsGlobal.G_M_KANRI(i).Sotsugyo = oldSotsugyo(i)
            Next
            DB.RollBack()
            ' The exception is rethrown after the rollback, so btnSave_Click does not close the
            ' form.
            Throw
        Finally
            ' The connection is released whether the work committed or rolled back.
            DB.DisConnect(True)
        End Try

    End Sub

End Class
