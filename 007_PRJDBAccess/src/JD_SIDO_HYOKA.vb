''' <summary>
''' 外部アプリの観点別評価
''' </summary>
Public Class JD_SIDO_HYOKA

#Region "プロパティー"
    Public Property JidoId() As String = String.Empty
    Public Property Gaki() As Integer = 0
    ''' <summary>
    ''' Each instance holds JidoId, Gaki, SubjectCd and KantenCd with one Hyoka value.
    ''' </summary>
    Public Property SubjectCd() As Integer = 0
    Public Property KantenCd() As Integer = 0
    ''' <summary>
    ''' Hyoka is a String, while Hyotei on JD_SIDO_HYOTEI is an Integer.
    ''' </summary>
    Public Property Hyoka() As String = String.Empty
    Public Property AddFlg() As Integer = 0
    Public Property ModFlg() As Integer = 0
#End Region

End Class
