''' <summary>
''' Radio button that, when ChaneForeColorOnChecked is set, switches to CheckedForeColor on checking
''' and back on unchecking. It also turns bold if CheckedBold is set. A wait cursor shows on the
''' form while the change is handled. Enter and Tab move focus by MoveType and NextControl as in
''' ComNumber, without raising an event.
''' </summary>
Public Class ComRadioButton
    Inherits System.Windows.Forms.RadioButton

    Public Sub New()

    End Sub

    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        Try
            ' The cursor is reset in Finally, so it returns to Default even when a CheckedChanged
            ' handler throws.
            If Me.FindForm() IsNot Nothing Then
                Me.FindForm().Cursor = Cursors.WaitCursor
            End If
            If _ChaneForeColorOnChecked Then
                If Checked Then
                    ' Color.Empty means the colour is not yet captured. It is taken only on the
                    ' first check, so later ForeColor changes are not picked up.
                    If _OriginalForeColor.IsEmpty Then
                        _OriginalForeColor = Me.ForeColor
                    End If
                    Me.ForeColor = _CheckedForeColor
                    If _CheckedBold Then
                        ' The new font keeps the name and size but replaces the whole style with
                        ' Bold, or with Regular when unchecked.
                        Me.Font = New Font(Me.Font.Name, Me.Font.SizeInPoints, FontStyle.Bold)
                    End If
                Else
                    ' Nothing is restored if the button has never been checked, since no original
                    ' colour was captured.
                    If Not _OriginalForeColor.IsEmpty Then
                        Me.ForeColor = _OriginalForeColor
                        If _CheckedBold Then
                            Me.Font = New Font(Me.Font.Name, Me.Font.SizeInPoints, FontStyle.Regular)
                        End If
                    End If
                End If
            End If
            ' The base runs after restyling, so CheckedChanged subscribers see the updated look.
            MyBase.OnCheckedChanged(e)
        Finally
            If Me.FindForm() IsNot Nothing Then
                Me.FindForm().Cursor = Cursors.Default
            End If
        End Try
    End Sub

    Public Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
    End Enum

    <ComponentModel.DefaultValue(GetType(Color), "Black")> Public Property CheckedForeColor As Color = Color.Black
    <ComponentModel.DefaultValue(False)> Public Property CheckedBold As Boolean = False
    <ComponentModel.DefaultValue(False)> Public Property ChaneForeColorOnChecked As Boolean = False
    <ComponentModel.DefaultValue(GetType(遷移タイプ), "なし")> Public Property MoveType() As 遷移タイプ = 遷移タイプ.なし
    <ComponentModel.DefaultValue(GetType(Control), "Nothing")> Public Property NextControl As Control = Nothing

    '遷移タイプに応じた次のコントロールにフォーカスを移動する
    Protected Overrides Sub OnPreviewKeyDown(e As PreviewKeyDownEventArgs)
        ' Same Tab handling as ComNumber, without the event.
        If e.KeyData = Keys.Tab Then
            If e.KeyData = Keys.Tab Then
                If _MoveType = 遷移タイプ.指定コントロール Then
                    If _NextControl IsNot Nothing Then
                        _NextControl.Focus()
                    End If
                    e.IsInputKey = True
                    Exit Sub
                End If
            End If
        End If
        MyBase.OnPreviewKeyDown(e)
    End Sub

    '遷移タイプに応じた次のコントロールにフォーカスを移動する
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        If e.KeyData = Keys.Enter Then
            If _MoveType <> 遷移タイプ.なし Then
                If _MoveType = 遷移タイプ.次のコントロール Then
                    SendKeys.SendWait("{TAB}")
                Else
                    If _NextControl IsNot Nothing Then
                        _NextControl.Focus()
                    End If
                End If
                e.SuppressKeyPress = True
                Exit Sub
            End If

        End If
        MyBase.OnKeyDown(e)
    End Sub

    Private _OriginalForeColor As Color = Color.Empty
End Class
