''' <summary>
''' Pairs a data object with a modified flag and a list of property names.
''' </summary>
Public Class ComModifiedInfo
    Public Property Data As Object = Nothing
    Public Property Modified As Boolean = False
    Public Property PropertyList As New List(Of String)
End Class
