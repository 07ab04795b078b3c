''' <summary>
''' Half-transparent backdrop form that ComYorokuSubFormBase.ShowDialog places over the calling
''' form.
''' </summary>
Public Class ComBlackForm

End Class
