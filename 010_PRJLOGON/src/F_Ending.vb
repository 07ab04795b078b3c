''' <summary>
''' Its body declares no members, handlers or fields of its own.
''' </summary>
Public Class F_Ending
End Class
