' Named constants for the format settings: the page-width setting name and A4 portrait size in
' millimetres.
Option Compare Text

Friend Module YorokuConstant

    '書式設定の名称
    Public Const ページ幅 As String = "ページ幅"

    ' A4縦⇒横サイズ[mm]
    Public Const A4_WIDTH As Single = 210

    ' A4縦⇒縦サイズ[mm]
    Public Const A4_HEIGHT As Single = 297

End Module
