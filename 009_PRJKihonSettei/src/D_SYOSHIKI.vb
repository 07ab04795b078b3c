''' <summary>
''' New instances start with an empty name, not Nothing, and both flags 0.
''' </summary>
Public Class D_SYOSHIKI

#Region " プロパティ"

    ''' <summary>
    ''' 食品衛生申請書式名
    ''' </summary>
    Public Property SyoshikiMei As String = String.Empty

    ''' <summary>
    ''' 削除フラグ
    ''' </summary>
    Public Property DelFlag As Integer = 0

    ''' <summary>
    ''' 追加フラグ
    ''' </summary>
    Public Property AddFlag As Integer = 0

#End Region

End Class
