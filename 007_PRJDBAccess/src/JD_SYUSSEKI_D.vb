''' <summary>
''' 外部アプリの日別出席
''' </summary>
Public Class JD_SYUSSEKI_D

#Region "プロパティー"
    Public Property JidoId() As String = String.Empty
    Public Property Gaki() As Integer = 0
    ''' <summary>
    ''' Month and Day are Integers that start at 0; apart from Day, the properties match
    ''' JD_SYUSSEKI_M.
    ''' </summary>
    Public Property Month() As Integer = 0
    Public Property Day() As Integer = 0
    ''' <summary>
    ''' The nine count names match those on JD_SYUSSEKI_M and on JD_INFO.
    ''' </summary>
    Public Property Jnichi() As Integer = 0
    Public Property Teishi() As Integer = 0
    Public Property Kibiki() As Integer = 0
    Public Property Byouki() As Integer = 0
    Public Property Jiko() As Integer = 0
    Public Property Chikoku() As Integer = 0
    Public Property Soutai() As Integer = 0
    Public Property YouSyuseki() As Integer = 0
    Public Property Syuseki() As Integer = 0
#End Region

End Class
