Imports System.Math

Imports ComLib.Mouse
Imports ComLib.YoroKeisenMDI
Imports ComLib.ComMouse


'========================================================================================
Partial Public Class F_YorokuSakusei
    Inherits ComControl.ComYorokuForm

#Region " 共通領域 "

    ''' <summary>
    ''' Auto-implemented with no validation; it holds Nothing until a caller assigns it, so code
    ''' that reads it must allow for Nothing.
    ''' </summary>
    Public Property 書式名 As String

    ''' <summary>
    ''' Like the property above, it starts as Nothing and is never checked when set.
    ''' </summary>
    Public Property テンプレート As String

#End Region

End Class
'========================================================================================
