''' <summary>
''' Form taking all of its header, owner swapping and data binding from ComYorokuFormJ.
''' </summary>
Public Class ComYorokuFormJB
    Inherits ComControl.ComYorokuFormJ

End Class
