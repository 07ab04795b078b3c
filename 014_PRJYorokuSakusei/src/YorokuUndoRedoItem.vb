''' <summary>
''' Holds one edit's entity before and after; Nothing marks an insertion or deletion.
''' </summary>
Public Class YorokuUndoRedoItem

    Property Before As Entity = Nothing
    Property After As Entity = Nothing

End Class
