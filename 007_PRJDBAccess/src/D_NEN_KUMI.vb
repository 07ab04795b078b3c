''' <summary>
''' Carries one grade and class pair; GetGakunenKumi fills one per result row.
''' </summary>
Public Class D_NEN_KUMI

    Public Property Gakunen As Integer = -1
    Public Property Kumi As String = String.Empty

End Class
