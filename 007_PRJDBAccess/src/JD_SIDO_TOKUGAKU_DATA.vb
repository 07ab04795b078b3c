''' <summary>
''' 外部アプリの特別の教科
''' </summary>
Public Class JD_SIDO_TOKUGAKU

#Region "プロパティー"
    ''' <summary>
    ''' Unlike the other JD_ classes, this class has no Gaki property.
    ''' </summary>
    Public Property JidoId() As String = String.Empty
    ''' <summary>
    ''' Hyoka and Hyoka1 to Hyoka8 are nine Strings, all empty until set.
    ''' </summary>
    Public Property Hyoka() As String = String.Empty
    Public Property Hyoka1() As String = String.Empty
    Public Property Hyoka2() As String = String.Empty
    Public Property Hyoka3() As String = String.Empty
    Public Property Hyoka4() As String = String.Empty
    Public Property Hyoka5() As String = String.Empty
    Public Property Hyoka6() As String = String.Empty
    Public Property Hyoka7() As String = String.Empty
    Public Property Hyoka8() As String = String.Empty
#End Region

End Class
