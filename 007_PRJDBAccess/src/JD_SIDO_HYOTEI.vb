''' <summary>
''' 外部アプリの評定
''' </summary>
Public Class JD_SIDO_HYOTEI

#Region "プロパティー"
    Public Property JidoId() As String = String.Empty
    Public Property Gaki() As Integer = 0
    Public Property SubjectCd() As Integer = 0
    ''' <summary>
    ''' Hyotei and KakuteiFlg are Integers that start at 0, so an unset value reads as 0.
    ''' </summary>
    Public Property Hyotei() As Integer = 0
    Public Property KakuteiFlg() As Integer = 0
    Public Property AddFlg() As Integer = 0
    Public Property ModFlg() As Integer = 0
#End Region

End Class
