''' <summary>
''' 外部アプリの児童在籍クラス
''' </summary>
Public Class D_JIDO_CLASS

#Region "プロパティー"
    ''' <summary>
    ''' All three start as empty or 0 rather than Nothing.
    ''' </summary>
    Public Property JidoId() As String = String.Empty
    Public Property ClassId() As String = String.Empty
    Public Property GakkiKbn() As Integer = 0
#End Region

End Class
