''' <summary>
''' Declares the startup form class, which adds no members here.
''' </summary>
Public Class F_Startup

End Class
