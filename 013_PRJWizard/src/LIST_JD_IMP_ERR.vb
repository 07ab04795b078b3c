' Declares a list type with no members of its own; all of its behavior comes from
' PRJ_DBAccess.LIST_BASE.
Imports Microsoft.VisualBasic

Public Class LIST_JD_IMP_ERR
    Inherits PRJ_DBAccess.LIST_BASE

End Class
