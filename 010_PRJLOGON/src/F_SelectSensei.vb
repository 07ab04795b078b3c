' Shows a form where the user picks one entry from the global password list by clicking a
' generated button. The pick is returned through SelectedSensei with DialogResult OK, and the
' close button returns Cancel. Buttons are rebuilt in pnlCanvas when the form is first shown and
' again whenever either filter checkbox changes. _LoadFlag stops the checkbox handler from
' rebuilding before that first build. Each button carries its D_PASSWORD record in Tag, and the
' shared click handler reads it back from there.
Imports PRJ_DBAccess
Public Class F_SelectSensei

    ''' <summary>
    ''' Stays Nothing when the form is closed through btnClose, so callers should check DialogResult
    ''' before reading SelectedSensei.
    ''' </summary>
    Private _SelectedSensei As PRJ_DBAccess.D_PASSWORD = Nothing

    Public ReadOnly Property SelectedSensei() As PRJ_DBAccess.D_PASSWORD
        Get
            Return _SelectedSensei
        End Get
    End Property

    ''' <summary>
    ''' Remains True until OnShown has built the buttons once, so checkbox changes made during
    ''' initialization do not trigger a rebuild.
    ''' </summary>
    Private _LoadFlag As Boolean = True
    ''' <summary>
    ''' OnShown
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)

        Call MyBase.OnShown(e)

        Call AddSenseiButton()
        _LoadFlag = False
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSensei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim senseiButton As ComControl.ComYorokuButton = DirectCast(sender, ComControl.ComYorokuButton)
        _SelectedSensei = DirectCast(senseiButton.Tag, D_PASSWORD)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub chkFiler(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilter2.CheckedChanged, chkFilter1.CheckedChanged

        If _LoadFlag = True Then
            Exit Sub
        End If

        Call AddSenseiButton()

    End Sub

    Private Sub AddSenseiButton()

        ' Copied to an array first because disposing a control removes it from pnlCanvas.Controls
        ' while the loop runs; the cast assumes every child is a ComYorokuButton.
        For Each ctl As Control In Me.pnlCanvas.Controls.Cast(Of Control)().ToArray()
            RemoveHandler DirectCast(ctl, ComControl.ComYorokuButton).Click, AddressOf btnSensei_Click
            ctl.Dispose()
        Next

        Me.pnlCanvas.Controls.Clear()

        ' Button centers sit at one quarter and three quarters of pnlSensei's width; for example,
        ' a width of 800 gives centers at 200 and 600.
        Dim xPoint As Integer = CInt(pnlSensei.Width / 4)
        Dim yPoint As Integer = 10

        Dim MaxYPoint As Integer = 10
        Dim Counter As Integer = 0
        For Each d_Password As D_PASSWORD In ComShare.GL.clsGlobal.G_D_PASSWORD
            ' Entries whose Zaiseki is 1 never get a button.
            If d_Password.Zaiseki = 1 Then
                Continue For
            End If

            ' Kubun 1 is listed only when chkFilter2 is checked and kubun 2 only when chkFilter1
            ' is checked; any other value is listed when either box is checked.
            Select Case d_Password.DBUserKubun
                Case 1 '管理者
                    If chkFilter2.Checked = False Then
                        Continue For
                    End If
                Case 2 '学級担任
                    If chkFilter1.Checked = False Then
                        Continue For
                    End If
                Case Else
                    If chkFilter1.Checked = False AndAlso chkFilter2.Checked = False Then
                        Continue For
                    End If
            End Select

            Dim senseiButton As New ComControl.ComYorokuButton

            senseiButton.MaximumCaptionSize = 230
            senseiButton.NormalImageName = "btn_l_o_t_name_nml"
            senseiButton.HoverImageName = "btn_l_o_t_name_hover"
            senseiButton.PushedImageName = "btn_l_o_t_name_press"
            senseiButton.Caption = d_Password.UserName
            senseiButton.CaptionOffsetY = 2
            senseiButton.Font = New Font("メイリオ", 13, FontStyle.Bold)
            senseiButton.ForeColor = Color.White
            senseiButton.CaptionPosition = ComControl.ComYorokuButton.ePosition.eCenter

            senseiButton.Tag = d_Password

            'ボタンの画面への配置
            If Counter Mod 2 = 0 Then
                senseiButton.Location = New Point(CInt(xPoint - senseiButton.Width / 2), yPoint)
                MaxYPoint = MaxYPoint + senseiButton.Height + 10
            Else
                senseiButton.Location = New Point(CInt(xPoint * 3 - senseiButton.Width / 2), yPoint)
                yPoint = yPoint + senseiButton.Height + 10
            End If

            AddHandler senseiButton.Click, AddressOf btnSensei_Click

            Me.pnlCanvas.Controls.Add(senseiButton)

            Counter += 1

        Next

        ' The panel height fits the rows that were placed; with no buttons it stays at 10.
        Me.pnlCanvas.Height = MaxYPoint

    End Sub

End Class
