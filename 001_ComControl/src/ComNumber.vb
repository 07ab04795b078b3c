''' <summary>
''' Numeric input control with a fixed border, its own cut/copy/paste/clear menu, a highlight colour
''' while focused, and Enter/Tab focus moves driven by MoveType and NextControl. _KeepValue ties the
''' undo path together: OnEnter snapshots Value, and OnLeave passes that snapshot and the current
''' Value to the form's UndoRedoManager before refreshing it. SetValue records through the same
''' manager before it assigns, and Undo puts a value back. The manager is found by reflection on the
''' containing form. Any failure in that lookup is swallowed, so focus and value changes still go
''' through.
''' </summary>
Public Class ComNumber
    Inherits GrapeCity.Win.Input.Interop.Number

    ''' <summary>
    ''' Built once in the constructor and assigned as ContextMenuStrip, so it replaces the base
    ''' control's menu.
    ''' </summary>
    Private CustomMenu As ContextMenuStrip = Nothing
    Private _KeepValue As Object

    Public Sub New()
        BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

        CustomMenu = New ContextMenuStrip
        ' Each item calls an overridable handler below. The first three work by sending keystrokes
        ' to whatever has focus.
        CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
        CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
        CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
        Me.ContextMenuStrip = CustomMenu

        Me.DisplayFormat.Null = String.Empty
        Spin.Enabled = False
        DropDown.Enabled = False

    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            ' Focusing before the base handler makes the context menu's SendKeys actions land on
            ' this control.
            MyBase.Focus()
        End If
        MyBase.OnMouseDown(e)
    End Sub

#Region "EnterOrTabKeyDown event"
    Public Event EnterOrTabKeyDown()
#End Region
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)

        'url:COM2_動作状態/ComboBox.htm)
        _OrinalBackColor = MyBase.BackColor
        ' The colour in effect before entry is saved so that OnLeave can restore it.
        MyBase.BackColor = ActiveBackColor

        _KeepValue = Me.Value

        ' _TagSave backs TagSave. When it is set, Tag holds the text as it was on entry.
        If _TagSave Then
            Me.Tag = Me.Text
        End If

        MyBase.OnEnter(e)
    End Sub

    Private _OrinalBackColor As Color
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        MyBase.BackColor = _OrinalBackColor

        Try
            Dim f As Form = Me.FindForm()
            ' Reads a property named UndoRedoManager from the form's runtime type. If the form
            ' lacks it, there is no form, or the value has another type, an exception is thrown
            ' and caught below.
            Dim mgr As ComUndoRedo.UndoRedoManager = CType(f.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, f, Nothing), ComUndoRedo.UndoRedoManager)
            ' Row and column are passed as -1. Undo takes the same parameters but ignores them.
            If mgr IsNot Nothing Then mgr.SetAfter(Me, _KeepValue, Me.Value, -1, -1)
            _KeepValue = Me.Value
        Catch ex As Exception
            'エラーの場合でも本来機能（イベントの伝播）を止めないこと！
        End Try

        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        If Me.Focused = False Then
            '外的な設定の場合
            MyBase.OnTextChanged(e)
        Else
            'フォーカスを受けている状態での値の変更(入力・ワイルドカード等)
            MyBase.OnTextChanged(e)
        End If

    End Sub

    Public Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
    End Enum

    <System.ComponentModel.Description("Tag保存")> _
    Public Property TagSave As Boolean = False
    <ComponentModel.DefaultValue(GetType(遷移タイプ), "なし")> Public Property MoveType() As 遷移タイプ = 遷移タイプ.なし
    <ComponentModel.DefaultValue(GetType(Control), "Nothing")> Public Property NextControl As Control = Nothing

    '遷移タイプに応じた次のコントロールにフォーカスを移動する
    Protected Overrides Sub OnPreviewKeyDown(e As PreviewKeyDownEventArgs)
        ' Tab is caught here, before the form uses it for its own focus move. EnterOrTabKeyDown
        ' fires on every Tab, but only 指定コントロール diverts focus. Setting IsInputKey and skipping the
        ' base stops the default navigation.
        If e.KeyData = Keys.Tab Then
            If e.KeyData = Keys.Tab Then
                RaiseEvent EnterOrTabKeyDown()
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
        ' Enter always raises EnterOrTabKeyDown. With なし it then falls through to the base. With
        ' 次のコントロール it sends a Tab synchronously; otherwise it focuses NextControl if one is set.
        If e.KeyData = Keys.Enter Then
            RaiseEvent EnterOrTabKeyDown()
            If _MoveType <> 遷移タイプ.なし Then
                If _MoveType = 遷移タイプ.次のコントロール Then
                    SendKeys.SendWait("{TAB}")
                Else
                    If _NextControl IsNot Nothing Then
                        _NextControl.Focus()
                    End If
                End If
                ' Suppressing the key press keeps the Enter from reaching the base control.
                e.SuppressKeyPress = True
                Exit Sub
            End If

        ElseIf e.KeyData = Keys.F4 Then
            e.SuppressKeyPress = True
            Exit Sub

        End If

        MyBase.OnKeyDown(e)
    End Sub

    Public Property ActiveBackColor As Color = Color.FromArgb(255, 255, 128)

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        '未入力を許可し、かつ未入力の場合、クリアする
        If Me.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.EmptyString AndAlso String.IsNullOrEmpty(Me.Text) = True Then
            Me.Clear()
        End If
        MyBase.OnValidating(e)
    End Sub

    ''' <summary>SetValueはプログラムからValuePropertyに変更を加る場合に使用する</summary>
    Public Sub SetValue(prmValue As Object)
        ' The manager records the current Value as old and prmValue as new before the assignment.
        ' If recording fails, the value is still set.
        Try
            'Undo用に，テキストボックスの内容を親フォームに管理させる
            Dim f As Form = Me.FindForm()
            Dim mgr As ComUndoRedo.UndoRedoManager = CType(f.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, f, Nothing), ComUndoRedo.UndoRedoManager)
            If mgr IsNot Nothing Then mgr.SetAfter(Me, Me.Value, prmValue, -1, -1)
        Catch ex As Exception
            'エラーの場合でも本来機能（イベントの伝播）を止めないこと！
        End Try

        ' Updating the snapshot first makes the next OnLeave compare against this programmatic
        ' value.
        Me._KeepValue = prmValue
        Me.Value = prmValue

    End Sub

    Public Sub Undo(prmRow As Integer, prmCol As Integer, prmValue As Object)
        ' prmRow and prmCol are unused. Focusing after the assignment lets OnEnter, if focus was
        ' elsewhere, take the restored value as the new snapshot.
        Me.Value = prmValue
        Me.Focus()
    End Sub

    ''' <summary>ClearUndoRedoデータグリッドをクリアする時に使用する</summary>
    Public Sub ClearUndoRedo()
        Try
            Dim f As Form = Me.FindForm()
            Dim mgr As ComUndoRedo.UndoRedoManager = CType(f.GetType().InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, f, Nothing), ComUndoRedo.UndoRedoManager)
            If mgr IsNot Nothing Then mgr.ControlClear(Me)
        Catch ex As Exception
            'エラーの場合でも本来機能（イベントの伝播）を止めないこと！
        End Try
    End Sub

    Protected Overridable Sub ContextMenuCut(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.SendWait("^x")
    End Sub
    Protected Overridable Sub ContextMenuCopy(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.SendWait("^c")
    End Sub
    Protected Overridable Sub ContextMenuPaste(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.SendWait("^v")
    End Sub
    Protected Overridable Sub ContextMenuClear(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Sets Text directly rather than through SetValue, so nothing is recorded until OnLeave
        ' compares against the snapshot.
        Me.Text = String.Empty
    End Sub

End Class
