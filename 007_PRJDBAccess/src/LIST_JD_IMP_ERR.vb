''' <summary>
''' 児童取込エラーリスト
''' </summary>
Public Class LIST_JD_IMP_ERR
    Inherits LIST_BASE
End Class
