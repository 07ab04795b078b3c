Imports ComLib.DB

''' <summary>
''' 各テストが自分のフォルダに、同梱のスキーマから作ったデータベースを持つ
''' </summary>
Public Class TestDB
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own folder under the temp directory, named from a fresh GUID in the
    ''' "N" format, which has no hyphens, so tests never share files.
    ''' </summary>
    Public ReadOnly Folder As String
    Public ReadOnly DBPath As String

    ''' <summary>
    ''' The process-wide path globals are pointed into this folder before the schema is created, so
    ''' code under test keeps its database, backups, log and temporary files inside it; the most
    ''' recently constructed TestDB wins.
    ''' </summary>
    Public Sub New()
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "yoroku_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        DBPath = IO.Path.Combine(Folder, "YorokuData.db")
        ComShare.GL.Path.P_DBPass = DBPath
        ComShare.GL.Path.P_BackupPass = IO.Path.Combine(Folder, "Backup")
        ComShare.GL.Path.P_LogPass = IO.Path.Combine(Folder, "Log", "error.log")
        ComShare.GL.Path.P_TemporaryPath = Folder
        If Not PRJ_DBAccess.DBSchema.CreateDatabase(DBPath) Then Throw New InvalidOperationException("schema")
    End Sub

    ''' <summary>接続済みの clsDB</summary>
    Public Function Open() As clsDB
        Dim db As New clsDB
        ' The caller owns the connection and must call DisConnect, as Prepare and Fill do in
        ' Finally blocks.
        db.Connect()
        Return db
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' A failed delete is swallowed, so cleanup never fails a test, though the folder may
            ' remain.
            IO.Directory.Delete(Folder, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
