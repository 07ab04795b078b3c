''' <summary>
''' 以下のメソッドが呼ばれた時にコマンドを追加すること
''' ただしメソッドの呼び出し時点でprmUndoRedoがtrueでない場合のみ
'''
''' MoveItemsFront
''' MoveItemsBack
''' MoveItemUp
''' MoveItemDown
''' SelectChildren
''' SelectGroup
''' 
''' テキスト系はプロパティ変更時のコールバックで処理
''' </summary>
Public Class YorokuUndoRedoBuffer
    Inherits List(Of YorokuUndoRedoItem)

    ''' <summary>
    ''' The kind of edit a buffer holds; the manager merges back-to-back テキスト buffers made for an
    ''' equal selection.
    ''' </summary>
    Enum Enum編集内容
        前面背面
        テキスト
        その他
    End Enum

    Public Property 編集内容 As Enum編集内容 = Enum編集内容.その他

    ''' <summary>
    ''' The selection the buffer was opened for; it is compared with Equals to decide whether a new
    ''' text edit joins this buffer.
    ''' </summary>
    Public Property 選択内容 As SelectedItem = Nothing

    ''' <summary>
    ''' Set by Undo and cleared by Redo; the manager uses it to choose the next step and discards
    ''' buffers where it is True.
    ''' </summary>
    Public Property UndoFlag As Boolean = False

    ''' <summary>
    ''' Records a step and applies it to the owning list. With both states, After takes Before's
    ''' slot. With no After, Before is removed. With no Before, only the record is kept.
    ''' </summary>
    Public Overloads Sub Add(ByVal b As Entity, ByVal a As Entity, Optional ByVal prmEditType As Enum編集内容 = Enum編集内容.その他)
        Dim aYorokuUndoRedo As New YorokuUndoRedoItem
        aYorokuUndoRedo.Before = b
        aYorokuUndoRedo.After = a
        Add(aYorokuUndoRedo)
        If b IsNot Nothing AndAlso a IsNot Nothing Then
            Dim PosIndex As Integer
            PosIndex = b.MyEntities.IndexOf(b)
            ' Both states get the same Index here, so the position check in Undo and Redo is false
            ' for such steps unless Index changes later.
            b.Index = PosIndex
            a.Index = PosIndex
            b.MyEntities(PosIndex) = a
        ElseIf a Is Nothing Then
            '仮に追加して取り消されたStaticItem（まだ登録されていないstatic item)

            Dim PosIndex As Integer
            PosIndex = b.MyEntities.IndexOf(b)
            ' Keeps the removed position so Undo can reinsert Before at that index.
            b.Index = PosIndex
            b.MyEntities.RemoveAt(PosIndex)
        End If
    End Sub

    Public Sub Undo()
        Dim I As Integer
        ' Orders the steps that have a Before state by its position, lowest first, so deleted items
        ' are reinserted from the lowest position upward.
        For I = 0 To Count - 1
            For J As Integer = I + 1 To Count - 1
                Dim aYorokuRedoUndo As YorokuUndoRedoItem = Me(I)
                Dim bYorokuRedoUndo As YorokuUndoRedoItem = Me(J)
                If aYorokuRedoUndo.Before IsNot Nothing AndAlso bYorokuRedoUndo.Before IsNot Nothing AndAlso
                   aYorokuRedoUndo.Before.Index > bYorokuRedoUndo.Before.Index Then
                    Me(I) = bYorokuRedoUndo
                    Me(J) = aYorokuRedoUndo
                End If
            Next J
        Next I

        For Each a As YorokuUndoRedoItem In Me
            If a.Before Is Nothing Then
                '挿入のUndo
                a.After.MyEntities.Remove(a.After)
            ElseIf a.After Is Nothing Then
                '削除のUndo
                a.Before.MyEntities.Insert(a.Before.Index, a.Before)
            Else
                Dim PosIndex As Integer
                ' After is found by identity and Before is put back into its slot; Before is then
                ' moved to its recorded Index if the two indices differ.
                PosIndex = a.Before.MyEntities.IndexOf(a.After)
                a.Before.MyEntities(PosIndex) = a.Before
                If a.Before.Index <> a.After.Index Then
                    a.Before.MyEntities.Remove(a.Before)
                    a.Before.MyEntities.Insert(a.Before.Index, a.Before)
                End If
            End If
        Next
        UndoFlag = True
    End Sub

    Public Sub Redo()
        ' Steps run in the order Undo left them, because the sort in Undo reorders the buffer in
        ' place.
        For Each a As YorokuUndoRedoItem In Me
            If a.Before Is Nothing Then
                '挿入のRedo
                a.After.MyEntities.Insert(a.After.Index, a.After)
            ElseIf a.After Is Nothing Then
                '削除のRedo
                a.Before.MyEntities.Remove(a.Before)
            Else
                Dim PosIndex As Integer
                ' The reverse of Undo: Before is located and After is put in its place.
                PosIndex = a.Before.MyEntities.IndexOf(a.Before)
                a.Before.MyEntities(PosIndex) = a.After
                If a.Before.Index <> a.After.Index Then
                    a.After.MyEntities.Remove(a.After)
                    a.After.MyEntities.Insert(a.After.Index, a.After)
                End If
            End If
        Next
        UndoFlag = False
    End Sub
End Class
