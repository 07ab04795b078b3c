''' <summary>
''' 標準ボタン(レイアウトツールの各画面、帳票ビューア)
''' </summary>
Public Class ComButton
    Inherits System.Windows.Forms.Button

    ''' <summary>ComYorokuButton.CaptionPosition の値(-1 は中央)</summary>
    Public Enum ButtonCaptionPosition
        MiddleCenter = -1
    End Enum
End Class

''' <summary>
''' 標準ボタン(帳票ビューア)
''' </summary>
Public Class ComButtonStandard
    Inherits System.Windows.Forms.Button
End Class

''' <summary>
''' 標準チェックボックス(レイアウトツール)
''' </summary>
Public Class ComCheckBox
    Inherits System.Windows.Forms.CheckBox
End Class
