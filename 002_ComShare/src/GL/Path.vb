Namespace GL
    ''' <summary>
    ''' 物理パス。clsUtil.SetPathInfo が設定ファイルから設定する。
    ''' </summary>
    Public Module Path
        ''' <summary>データベース(YorokuData.db)</summary>
        Public P_DBPass As String = String.Empty
        ''' <summary>バックアップフォルダ</summary>
        Public P_BackupPass As String = String.Empty
        ''' <summary>様式(XML)フォルダ</summary>
        Public P_XmlPass As String = String.Empty
        ''' <summary>ログファイル</summary>
        Public P_LogPass As String = String.Empty
        ''' <summary>既定の様式パッケージ</summary>
        Public P_DefaultSyoshiki As String = String.Empty
        ''' <summary>作業フォルダ</summary>
        Public P_TemporaryPath As String = String.Empty
    End Module
End Namespace
