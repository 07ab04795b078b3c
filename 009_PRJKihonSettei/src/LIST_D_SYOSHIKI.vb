''' <summary>
''' Declares no members of its own; all its behaviour comes from PRJ_DBAccess.LIST_BASE.
''' </summary>
Public Class LIST_D_SYOSHIKI
    Inherits PRJ_DBAccess.LIST_BASE

End Class
