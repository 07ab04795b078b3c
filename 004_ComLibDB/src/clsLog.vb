Namespace Global.ComLib
    ''' <summary>ログの出力先</summary>
    Public Enum LOG_KIND
        LOG_OUT_CONSOLE
    End Enum

    Namespace Log
        ''' <summary>
        ''' 開発用のログ出力(Debug ビルド)
        ''' </summary>
        Public Class clsLog
            ''' <summary>
            ''' LogPrint writes to the console whatever _Kind holds.
            ''' </summary>
            Private ReadOnly _Kind As LOG_KIND

            Public Sub New(ByVal kind As LOG_KIND)
                _Kind = kind
            End Sub

            Public Sub LogPrint(ByVal message As String)
                ' Each line is a timestamp, a space and the message.
                Console.WriteLine(Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & message)
            End Sub
        End Class
    End Namespace
End Namespace
