Namespace Exp
    ''' <summary>
    ''' データベースのファイルに届かないときの例外
    ''' </summary>
    Public Class clsNetworkErrorExp
        Inherits Exception

        ''' <summary>
        ''' Only the message is passed to Exception. No inner exception is kept.
        ''' </summary>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class
End Namespace
