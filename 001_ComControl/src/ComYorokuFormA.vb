''' <summary>
''' Declares an empty class body that adds no members or behaviour here.
''' </summary>
Public Class ComYorokuFormA

End Class
