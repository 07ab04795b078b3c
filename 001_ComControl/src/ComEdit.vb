' Extends the base edit control with several additions: a highlight color while focused, a
' right-click menu whose items depend on ReadOnly and EnableFromExcel, focus moves on Enter, Up,
' Down and Tab, and undo recording. Entering saves the text and back color, and leaving restores
' the color. Text changes made while focused are passed as old and new pairs to an undo manager.
' That manager is read by reflection from the owning form's UndoRedoManager property. Cut, copy
' and paste work by sending keystrokes to the focused control, which is why a right click first
' takes focus. The Excel item splits clipboard text into rows and hands them to PasteFromExcel
' handlers instead of writing them itself.
Imports System.ComponentModel

''' <summary>
''' ClassEdit は、エディットコントロールの拡張クラスです。
''' </summary>
''' <remarks></remarks>
Public Class ComEdit
    Inherits GrapeCity.Win.Input.Interop.Edit

    ''' <summary>
    ''' Raised only by the Excel menu item; the control never writes the pasted rows itself, so the
    ''' handler decides where they go.
    ''' </summary>
    Public Event PasteFromExcel(ByVal sender As Object, ByVal e As PasteFromExcelEventArgs)

    ''' <summary>
    ''' アクティブ背景色
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ActiveBackColor As Color = Color.FromArgb(255, 255, 128) '明黄色

    ''' <summary>
    ''' When True and the control is Multiline, a vertical scroll bar is shown only while focused:
    ''' OnEnter adds it and OnLeave removes it.
    ''' </summary>
    Private _ScrollBarControl As Boolean = True
    ''' <summary>
    ''' スクロールバー 表示制御(初期値：表示制御)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("スクロールバー表示制御")> _
    Public Property ScrollBarControl() As Boolean
        Get
            Return _ScrollBarControl
        End Get
        Set(ByVal value As Boolean)
            _ScrollBarControl = value
        End Set
    End Property


    ''' <summary>
    ''' When True, OnEnter copies Text into Tag, so Tag holds the value the control had when focus
    ''' last arrived.
    ''' </summary>
    Private _TagSave As Boolean = False
    ''' <summary>
    ''' Tag へのデータセット制御(初期値：Tagへ設定しない)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("Tag保存")> _
    Public Property TagSave() As Boolean
        Get
            Return _TagSave
        End Get
        Set(ByVal value As Boolean)
            _TagSave = value
        End Set
    End Property

    ''' <summary>
    ''' When True, OnEnter skips the ActiveBackColor highlight and OnLeave skips restoring the saved
    ''' color, so the back color is left to the caller.
    ''' </summary>
    Private _NoChangeBackColor As Boolean = False
    ''' <summary>
    ''' 背景色変更なしプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Description("背景色変更なしフラグ")> _
    Public Property NoChangeBackColor() As Boolean
        Get
            Return _NoChangeBackColor
        End Get
        Set(ByVal value As Boolean)
            _NoChangeBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' 読み取り専用かどうか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property [ReadOnly]() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' The menu is rebuilt before the base ReadOnly is set, and the old menu is disposed
            ' first, so only the newest one stays attached.
            If value Then
                ' 読み取り専用の場合、コピーのみに割り当て
                If Not CustomMenu Is Nothing Then
                    CustomMenu.Dispose()
                End If
                CustomMenu = New ContextMenuStrip
                CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
                Me.ContextMenuStrip = CustomMenu
            Else
                ' 読み取り専用なしの場合、全てのタスクを設定
                If Not CustomMenu Is Nothing Then
                    CustomMenu.Dispose()
                End If
                CustomMenu = New ContextMenuStrip
                CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
                CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
                CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
                CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
                ' The Excel item is also added here, so a flag set through EnableFromExcel while
                ' read-only takes effect once ReadOnly becomes False.
                If mblnEnableFormExcel Then
                    CustomMenu.Items.Add("Excelから貼り付け", Nothing, AddressOf ContextMenuExcel)
                End If
                Me.ContextMenuStrip = CustomMenu
            End If
            MyBase.ReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' 遷移タイプ
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
        前のコントロール
    End Enum

    ''' <summary>
    ''' Chooses what Enter does in OnKeyDown; for Tab, only the 指定コントロール value is acted on, in
    ''' OnPreviewKeyDown.
    ''' </summary>
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    ''' <summary>
    ''' Enterキー押下時の遷移先
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(遷移タイプ), "なし")> _
    Public Property MoveType() As 遷移タイプ
        Get
            Return _MoveType
        End Get
        Set(ByVal value As 遷移タイプ)
            _MoveType = value
        End Set
    End Property

    Private _MoveTypeUp As 遷移タイプ = 遷移タイプ.なし
    ''' <summary>
    ''' 上部キー押下時の遷移先
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(遷移タイプ), "なし")> _
    Public Property MoveTypeUp() As 遷移タイプ
        Get
            Return _MoveTypeUp
        End Get
        Set(ByVal value As 遷移タイプ)
            _MoveTypeUp = value
        End Set
    End Property

    Private _MoveTypeDown As 遷移タイプ = 遷移タイプ.なし
    ''' <summary>
    ''' 下部キー押下時の遷移先
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(遷移タイプ), "なし")> _
    Public Property MoveTypeDown() As 遷移タイプ
        Get
            Return _MoveTypeDown
        End Get
        Set(ByVal value As 遷移タイプ)
            _MoveTypeDown = value
        End Set
    End Property

    ''' <summary>
    ''' Shared target for 指定コントロール by MoveType, MoveTypeUp and MoveTypeDown; when Nothing, the key
    ''' is still swallowed but focus stays here.
    ''' </summary>
    Private _NextControl As Control = Nothing
    ''' <summary>
    ''' Enterキー押下時の遷移先のコントロール
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(Control), "Nothing")> _
    Public Property NextControl() As Control
        Get
            Return _NextControl
        End Get
        Set(ByVal value As Control)
            _NextControl = value
        End Set
    End Property

    ''' <summary>
    ''' Owned by this control: each rebuild disposes the previous instance before assigning the new
    ''' one to ContextMenuStrip.
    ''' </summary>
    Private CustomMenu As ContextMenuStrip = Nothing
    Private mblnEnableFormExcel As Boolean = False
    ''' <summary>
    ''' エクセルから貼り付け
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(False)> _
    Public Property EnableFromExcel() As Boolean
        Get
            Return mblnEnableFormExcel
        End Get
        Set(ByVal value As Boolean)
            ' While ReadOnly is True the copy-only menu is kept. Otherwise this setter builds
            ' the editable menu.
            mblnEnableFormExcel = value
            If MyBase.ReadOnly Then Return
            If Not CustomMenu Is Nothing Then
                CustomMenu.Dispose()
            End If
            CustomMenu = New ContextMenuStrip
            CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
            CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
            CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
            CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
            If mblnEnableFormExcel Then
                CustomMenu.Items.Add("Excelから貼り付け", Nothing, AddressOf ContextMenuExcel)
            End If
            Me.ContextMenuStrip = CustomMenu
        End Set
    End Property

    ''' <summary>
    ''' _KeepValue is the text last handed to the undo manager and serves as the before value of the
    ''' next change; mclrOriginal is the back color saved on entry.
    ''' </summary>
    Private _KeepValue As String = String.Empty
    Private mclrOriginal As Color = Color.Empty

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        ' Starts with the editable menu and no Excel item, matching the defaults ReadOnly False
        ' and EnableFromExcel False.
        CustomMenu = New ContextMenuStrip
        CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
        CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
        CustomMenu.Items.Add("クリア", Nothing, AddressOf ContextMenuClear)
        Me.ContextMenuStrip = CustomMenu
        Me.BorderStyle = BorderStyle.FixedSingle
    End Sub

#Region "マウスダウンイベントの抑止"
    ''' <summary>
    ''' 右クリックした場合そのコントロールにフォーカスをセットする
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Cut, copy and paste in the menu send keystrokes to whichever control has focus, so a
        ' right click must move focus here first or the keys would reach the previously focused
        ' control.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.Focus()
        End If
        MyBase.OnMouseDown(e)
    End Sub
#End Region

    ''' <summary>
    ''' _CompoLength is set to the clipboard length by the paste command and reset to -1 after a
    ''' recorded change; _ChangedCount counts focused text changes and is zeroed at the same points.
    ''' </summary>
    Private _CompoLength As Integer = -1
    Private _ChangedCount As Integer = 0

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        ' Both values are captured before anything changes, so OnLeave can restore the color and
        ' the first edit has a before value.
        _KeepValue = Me.Text
        mclrOriginal = Me.BackColor

        ' A read-only control keeps its color, but mclrOriginal is still saved, so the restore in
        ' OnLeave sets the same color back.
        If Not Me.NoChangeBackColor AndAlso Not Me.ReadOnly Then Me.BackColor = Me.ActiveBackColor

        If Me.Multiline AndAlso Me.ScrollBarControl Then
            Me.ScrollBarMode = GrapeCity.Win.Input.Interop.ScrollBarMode.Automatic
            Me.ScrollBars = ScrollBars.Vertical
        End If

        If _TagSave Then
            Me.Tag = Text
        End If

        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If Not Me.NoChangeBackColor Then
            Me.BackColor = mclrOriginal
        End If
        If Me.Multiline AndAlso Me.ScrollBarControl Then
            Me.ScrollBars = ScrollBars.None
        End If

        _KeepValue = Me.Text

        Try
            Dim objForm As System.Windows.Forms.Form = Me.FindForm
            ' The manager comes by reflection from a property named UndoRedoManager on the owning
            ' form. If the form lacks that property or the control has no form, the exception is
            ' swallowed and nothing is recorded. The -1, -1 arguments stand in the row and column
            ' positions.
            Dim CUndoRedoMgr As ComUndoRedo.UndoRedoManager = objForm.GetType.InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, objForm, Nothing)
            If Not CUndoRedoMgr Is Nothing Then
                CUndoRedoMgr.Leave(Me, Me.Text, -1, -1)
            End If
        Catch ex As Exception
        End Try

        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        ' Changes made while unfocused, such as code assigning Text, are passed on without being
        ' recorded.
        If Not Me.Focused Then
            MyBase.OnTextChanged(e)
            Exit Sub
        End If

        _ChangedCount += 1

        If Me.Focused Then
            Try
                Dim objForm As System.Windows.Forms.Form = Me.FindForm
                Dim CUndoRedoMgr As ComUndoRedo.UndoRedoManager = objForm.GetType.InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, objForm, Nothing)
                If Not CUndoRedoMgr Is Nothing Then
                    ' Example: with _KeepValue "ab" and the user typing "c", SetAfter receives
                    ' "ab" and "abc", and _KeepValue becomes "abc" for the next keystroke. When
                    ' the manager lookup throws, these updates are skipped and _KeepValue keeps
                    ' its earlier value.
                    CUndoRedoMgr.SetAfter(Me, _KeepValue, Me.Text, -1, -1)
                End If
                _KeepValue = Me.Text
                _CompoLength = -1
                _ChangedCount = 0
            Catch ex As Exception
            End Try
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' KeyData must equal Tab exactly, so Shift+Tab falls through to normal navigation.
        If e.KeyData = Keys.Tab Then
            If e.KeyData = Keys.Tab Then
                If _MoveType = 遷移タイプ.指定コントロール Then
                    If Not _NextControl Is Nothing Then
                        _NextControl.Focus()
                    End If
                    ' Marking Tab as an input key keeps the form from running its own Tab
                    ' navigation after focus was moved here.
                    e.IsInputKey = True
                    Exit Sub
                End If
            End If
        End If

        MyBase.OnPreviewKeyDown(e)
    End Sub


    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Each key uses its own MoveType, and exact KeyData matching lets modified keys such as
        ' Shift+Enter reach the base class. Example: MoveType 次のコントロール turns Enter into a sent
        ' Tab, so the form's tab order picks the next control.
        If e.KeyData = Keys.Enter Then
            If _MoveType <> 遷移タイプ.なし Then
                If _MoveType = 遷移タイプ.次のコントロール Then
                    SendKeys.SendWait("{TAB}")
                ElseIf _MoveType = 遷移タイプ.前のコントロール Then
                    SendKeys.SendWait("+{TAB}")
                ElseIf Not _NextControl Is Nothing Then
                    _NextControl.Focus()
                End If
                ' Suppressing the key press keeps the Enter or arrow key from also reaching the
                ' edit itself.
                e.SuppressKeyPress = True
                Exit Sub
            End If
        ElseIf e.KeyData = Keys.Up Then
            If _MoveTypeUp <> 遷移タイプ.なし Then
                If _MoveTypeUp = 遷移タイプ.次のコントロール Then
                    SendKeys.SendWait("{TAB}")
                ElseIf _MoveTypeUp = 遷移タイプ.前のコントロール Then
                    SendKeys.SendWait("+{TAB}")
                ElseIf Not _NextControl Is Nothing Then
                    _NextControl.Focus()
                End If
                e.SuppressKeyPress = True
                Exit Sub
            End If
        ElseIf e.KeyData = Keys.Down Then
            If _MoveTypeDown <> 遷移タイプ.なし Then
                If _MoveTypeDown = 遷移タイプ.次のコントロール Then
                    SendKeys.SendWait("{TAB}")
                ElseIf _MoveTypeDown = 遷移タイプ.前のコントロール Then
                    SendKeys.SendWait("+{TAB}")
                ElseIf Not _NextControl Is Nothing Then
                    _NextControl.Focus()
                End If
                e.SuppressKeyPress = True
                Exit Sub
            End If
        End If

        MyBase.OnKeyDown(e)

    End Sub

    ''' <summary>
    ''' 右クリックメニュー_切り取り
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub ContextMenuCut(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Acts on the focused control, which the right-click handling has made this one.
        SendKeys.SendWait("^x")
    End Sub

    ''' <summary>
    ''' 右クリックメニュー_コピー
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub ContextMenuCopy(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendKeys.SendWait("^c")
    End Sub

    ''' <summary>
    ''' 右クリックメニュー_貼り付け
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub ContextMenuPaste(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strClipData As String = Clipboard.GetText()
        ' Clipboard.GetText gives an empty string when no text is present, so _CompoLength becomes
        ' 0 in that case.
        _CompoLength = strClipData.Length()
        _ChangedCount = 0
        SendKeys.SendWait("^v")
    End Sub

    ''' <summary>
    ''' 右クリックメニュー_クリア
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub ContextMenuClear(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Goes through OnTextChanged, so the clear is recorded for undo when the control has
        ' focus.
        Me.Text = String.Empty
    End Sub

    ''' <summary>
    ''' 右クリックメニュー_Excelから貼り付け
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Private Sub ContextMenuExcel(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ev As PasteFromExcelEventArgs = Nothing
        Dim strText() As String
        If Not Clipboard.ContainsText Then Exit Sub

        ' TrimEnd drops trailing line breaks, spaces and tabs. Copied rows "a<Tab>b CRLF c<Tab>d
        ' CRLF" therefore become two rows, and empty cells at the end of the last row are lost.
        Dim strData As String = Clipboard.GetText.TrimEnd
        strText = strData.Split(New String() {vbCrLf}, StringSplitOptions.None)
        If strText.Length = 0 Then
            Exit Sub
        End If
        For intIndex As Integer = 0 To strText.Length - 1
            ' Lone LF characters left inside a row are widened to CRLF, so a cell value holding a
            ' line break keeps it in Windows form.
            strText(intIndex) = strText(intIndex).Replace(vbLf, vbCrLf)
        Next
        ev = New PasteFromExcelEventArgs(strText)

        ' Each row string still contains its tab separators; splitting rows into cells is left to
        ' the handler.
        RaiseEvent PasteFromExcel(Me, ev)
    End Sub

    ''' <summary>
    ''' Records the old and new value before assigning, then sets _KeepValue first. As a result, a
    ''' TextChanged raised while focused passes identical before and after values instead of a
    ''' second old-to-new pair.
    ''' </summary>
    Public Sub SetValue(ByVal prmText As String)
        Try
            Dim objForm As System.Windows.Forms.Form = Me.FindForm
            Dim CUndoRedoMgr As ComUndoRedo.UndoRedoManager =
                objForm.GetType.InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, objForm, Nothing)
            If Not CUndoRedoMgr Is Nothing Then
                CUndoRedoMgr.SetAfter(Me, Me.Text, prmText, -1, -1)
            End If
        Catch ex As Exception
        End Try
        _KeepValue = prmText
        Me.Text = prmText
    End Sub

    ''' <summary>
    ''' prmRow and prmCol are not used. Text is set before Focus, so when the control is unfocused,
    ''' OnTextChanged does not record the restore again.
    ''' </summary>
    Public Sub Undo(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmValue As Object)
        Me.Text = prmValue.ToString()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same reflection lookup as OnLeave and asks the manager to clear this control's
    ''' entries; forms without the property are skipped silently.
    ''' </summary>
    Public Sub ClearUndoRedo()
        Try
            Dim objForm As System.Windows.Forms.Form = Me.FindForm
            Dim CUndoRedoMgr As ComUndoRedo.UndoRedoManager =
                objForm.GetType.InvokeMember("UndoRedoManager", Reflection.BindingFlags.GetProperty, Nothing, objForm, Nothing)
            If Not CUndoRedoMgr Is Nothing Then CUndoRedoMgr.ControlClear(Me)
        Catch ex As Exception
        End Try
    End Sub

End Class

''' <summary>
''' Carries the rows built by ContextMenuExcel to PasteFromExcel handlers.
''' </summary>
Public Class PasteFromExcelEventArgs
    Inherits System.EventArgs

    Private mstrValue() As String = Nothing

    Public ReadOnly Property PasteValue() As String()
        Get
            Return mstrValue
        End Get
    End Property

    Public Sub New(ByVal strValue() As String)
        ' Keeps the caller's array itself rather than a copy, so PasteValue returns that same
        ' array and changes made by one handler are seen by later ones.
        mstrValue = strValue
    End Sub

End Class
