Namespace ComUndoRedo
    ''' <summary>
    ''' 入力コントロールの変更の記録(元に戻す用)。
    ''' フォームが UndoRedoManager プロパティで公開すると、ComEdit・ComNumber が変更を知らせる。
    ''' </summary>
    Public Class UndoRedoManager

        ''' <summary>1 回の変更</summary>
        Public Class UndoRedoStep
            ''' <summary>
            ''' The control is matched by reference with Is in SetAfter and ControlClear, so merging
            ''' and clearing work only when callers pass the very same control object each time.
            ''' </summary>
            Public Property Control As Object
            Public Property Before As Object
            Public Property After As Object
            Public Property Row As Integer
            Public Property Col As Integer
        End Class

        ''' <summary>確定した変更</summary>
        Public ReadOnly Steps As New List(Of UndoRedoStep)
        ''' <summary>入力中(まだフォーカスを離れていない)の変更</summary>
        Private _Current As UndoRedoStep = Nothing

        ''' <summary>変更を記録する。同じコントロールへの続けての入力は 1 回にまとめる。</summary>
        Public Sub SetAfter(ByVal ctrl As Object, ByVal before As Object, ByVal after As Object, ByVal row As Integer, ByVal col As Integer)
            If Object.Equals(before, after) Then Return
            ' Repeated edits to the same control, row and column only replace After, so Before
            ' keeps the value from the first edit. For example, the calls (c,"","1") and then
            ' (c,"1","12") leave a single step with Before "" and After "12".
            If _Current IsNot Nothing AndAlso _Current.Control Is ctrl AndAlso _Current.Row = row AndAlso _Current.Col = col Then
                _Current.After = after
                Return
            End If
            ' Moving to a different control or cell first commits the pending step through Leave.
            ' Leave adds whatever is pending, whatever arguments it gets.
            Leave(ctrl, after, row, col)
            _Current = New UndoRedoStep With {.Control = ctrl, .Before = before, .After = after, .Row = row, .Col = col}
        End Sub

        ''' <summary>コントロールを離れたので入力中の変更を確定する</summary>
        Public Sub Leave(ByVal ctrl As Object, ByVal value As Object, ByVal row As Integer, ByVal col As Integer)
            ' With nothing pending, Leave does nothing, so calling it again after a commit adds no
            ' empty step.
            If _Current Is Nothing Then Return
            Steps.Add(_Current)
            _Current = Nothing
        End Sub

        ''' <summary>コントロールの記録を消す</summary>
        Public Sub ControlClear(ByVal ctrl As Object)
            ' The pending step is dropped as well as the committed ones, so a later Leave cannot
            ' add a step for the cleared control.
            If _Current IsNot Nothing AndAlso _Current.Control Is ctrl Then _Current = Nothing
            Steps.RemoveAll(Function(s) s.Control Is ctrl)
        End Sub

    End Class
End Namespace
