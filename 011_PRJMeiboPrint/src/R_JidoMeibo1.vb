''' <summary>
''' 名簿テンプレート 横1列(A4 縦)。番・児童氏名の右に空欄の列を 1 つ置く(横9列と同じ作り)。
''' </summary>
Public Class R_JidoMeibo1
    Inherits R_JidoMeibo9

    Public Sub New()
        MyBase.New(1)
    End Sub
End Class
