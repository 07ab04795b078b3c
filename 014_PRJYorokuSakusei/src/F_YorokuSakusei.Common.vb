Imports System.Math

Imports ComLib.Mouse
Imports ComLib.YoroKeisenMDI
Imports ComLib.ComMouse


'========================================================================================
Partial Public Class F_YorokuSakusei
    Inherits ComControl.ComYorokuForm

#Region " 共通領域 "

    ' 書式名/テンプレート: F_YorokuSakusei.vb

#End Region

End Class
'========================================================================================
