''' <summary>
''' 行追加時の移動情報
''' </summary>
Public Class YorokuMoveInfo
    Public Property 移動種別 As Entity.Enum移動種別 = Entity.Enum移動種別.なし
    ''' <summary>
    ''' Row and Col both start at -1 until a caller assigns them.
    ''' </summary>
    Public Property Row As Integer = -1
    Public Property Col As Integer = -1
    Public Property Offset As New PointF(0, 0)
End Class
