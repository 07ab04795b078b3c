''' <summary>
''' A list of arbitrary objects whose AddNew returns Nothing unless a derived list overrides it.
''' </summary>
Public Class LIST_BASE
    Inherits System.Collections.Generic.List(Of Object)

    ''' <summary>
    ''' 新規オブジェクト
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function AddNew() As Object

        Return (Nothing)

    End Function

End Class
