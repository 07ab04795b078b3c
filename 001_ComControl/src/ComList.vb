''' <summary>
''' Subclass of the Interop List control that adds no behaviour of its own.
''' </summary>
Public Class ComList
    Inherits GrapeCity.Win.Input.Interop.List


End Class
