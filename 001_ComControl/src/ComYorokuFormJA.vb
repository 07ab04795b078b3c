''' <summary>
''' Form taking all of its header, owner swapping and data binding from ComYorokuFormJ.
''' </summary>
Public Class ComYorokuFormJA
    Inherits ComControl.ComYorokuFormJ

End Class
