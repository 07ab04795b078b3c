Partial Public Class F_JidoKihon
    Inherits ComControl.ComYorokuFormJ

    ' データクラス
    Public Property L_D_JIDO As PRJ_DBAccess.LIST_D_JIDO

End Class
