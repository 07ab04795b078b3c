''' <summary>
''' Keeps a history of edit buffers, oldest first, which core logic opens and the user undoes or
''' redoes. Undo scans back from the end for the newest buffer whose UndoFlag is False. Redo scans
''' forward for the oldest buffer whose flag is True. With buffers A, B, C and only C undone, Undo
''' acts on B and Redo acts on C. Opening a new buffer first drops every undone buffer, which ends
''' the redo history. Callers raise UndoRedoChanged through Notify.
''' </summary>
Public Class YorokuUndoRedoManager
    Inherits List(Of YorokuUndoRedoBuffer)

    Public Event UndoRedoChanged(ByVal m As YorokuUndoRedoManager)

    Public Sub Notify()
        RaiseEvent UndoRedoChanged(Me)
    End Sub

    Public ReadOnly Property CanUndo As Boolean
        Get
            If Count = 0 Then Return False
            For I As Integer = Count - 1 To 0 Step -1
                If Not Me(I).UndoFlag Then Return True
            Next
            Return False
        End Get
    End Property

    Public ReadOnly Property CanRedo As Boolean
        Get
            If Count = 0 Then Return False
            For I As Integer = 0 To Count - 1
                If Me(I).UndoFlag Then Return True
            Next
            Return False
        End Get
    End Property

    'コアロジックからのアクセス
    Public Function GetBuffer() As YorokuUndoRedoBuffer
        GetBuffer = New YorokuUndoRedoBuffer
        Cleanup()
        Add(GetBuffer)
    End Function

    Public Function GetBuffer(ByVal s As SelectedItem, ByVal prmEditType As YorokuUndoRedoBuffer.Enum編集内容) As YorokuUndoRedoBuffer
        Cleanup()
        ' A text edit on a selection equal to the last text buffer's reuses that buffer, so typing
        ' into one item stays a single undo step.
        If Me.Count <> 0 AndAlso prmEditType = YorokuUndoRedoBuffer.Enum編集内容.テキスト Then
            Dim LastBuf As YorokuUndoRedoBuffer = Me(Count - 1)
            If LastBuf.編集内容 = YorokuUndoRedoBuffer.Enum編集内容.テキスト AndAlso LastBuf.選択内容 IsNot Nothing AndAlso s.Equals(LastBuf.選択内容) Then Return LastBuf
        End If

        Dim aBuffer As New YorokuUndoRedoBuffer
        aBuffer.編集内容 = prmEditType
        aBuffer.選択内容 = New SelectedItem(s)
        Add(aBuffer)
        Return aBuffer
    End Function

    'ユーザー(ツールバー・メニューのクリックイベント）からのアクセス
    Public Function Undo() As YorokuUndoRedoBuffer
        If Me.Count = 0 Then Return Nothing
        For I As Integer = Me.Count - 1 To 0 Step -1
            If Not Me.Item(I).UndoFlag Then
                Me.Item(I).Undo()
                Return Me.Item(I)
            End If
        Next
        Return Nothing
    End Function

    Public Function Redo() As YorokuUndoRedoBuffer
        If Me.Count = 0 Then Return Nothing
        For I As Integer = 0 To Me.Count - 1
            If Me.Item(I).UndoFlag Then
                Me.Item(I).Redo()
                Return Me.Item(I)
            End If
        Next
        Return Nothing
    End Function

    Private Sub Cleanup()
        For I As Integer = Me.Count - 1 To 0 Step -1
            If Me.Item(I).UndoFlag Then Me.RemoveAt(I)
        Next
    End Sub

    ''' <summary>
    ''' Gives the position of the first undone buffer, or -1 when no buffer is undone.
    ''' </summary>
    Private Function LastUndoIndex() As Integer
        For I As Integer = 0 To Me.Count - 1
            If Me.Item(I).UndoFlag Then Return I
        Next
        Return -1
    End Function

End Class
