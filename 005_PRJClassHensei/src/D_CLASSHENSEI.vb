''' <summary>
''' 新年度のクラス編成の一行: 昨年度の児童(組・出席番号)と、今年度の組・出席番号
''' </summary>
Public Class D_CLASSHENSEI
    ''' <summary>
    ''' Id -1 stands until GetData in F_ClassHensei copies D_JIDO.Id. ZenSyuseki and Syuseki also
    ''' start at -1 until they are filled.
    ''' </summary>
    Public Property Id As Integer = -1
    Public Property Name As String = String.Empty
    Public Property FName As String = String.Empty
    Public Property Sex As String = String.Empty
    ''' <summary>昨年度の組</summary>
    Public Property ZenKumi As String = String.Empty
    ''' <summary>昨年度の出席番号</summary>
    Public Property ZenSyuseki As Integer = -1
    ''' <summary>今年度の組(空なら今年度に入れない)</summary>
    Public Property Kumi As String = String.Empty
    ''' <summary>今年度の出席番号</summary>
    Public Property Syuseki As Integer = -1
End Class
