' TitlePosition の値(0 は左寄せ、それ以外は中央)。画面ごとに次の名前で書かれている。
Partial Public Class ComYorokuSubFormBase
    Public Enum TITLE_POSITION
        LEFT = 0
        CENTER = 1
    End Enum

    Public Enum eTitlePosition
        left = 0
        center = 1
    End Enum

    Public Enum Enum_TitlePosition
        Left = 0
        Center = 1
    End Enum
End Class

Partial Public Class ComYorokuSubForm
    ''' <summary>
    ''' Shadows makes this eTitlePosition, with eLeft and eCenter, the one seen through
    ''' ComYorokuSubForm instead of any inherited member with that name.
    ''' </summary>
    Public Shadows Enum eTitlePosition
        eLeft = 0
        eCenter = 1
    End Enum

    Public Enum emTitlePosition
        Left = 0
        Center = 1
    End Enum
End Class

''' <summary>
''' CenterLeft is 0, the same number as the left value of the title position enums above.
''' </summary>
Public Enum ComYorokuTitleStringAlign
    CenterLeft = 0
End Enum

Public Enum DisplayPosition
    left = 0
    middle = 1
End Enum

Partial Public Class ComYorokuCombobox
    ''' <summary>色タイプの値(1 が既定)</summary>
    Public Enum Enum色タイプ
        A = 1
        B = 2
    End Enum
End Class

''' <summary>
''' Normal and Tuika hold the same numbers as Enum色タイプ A and B.
''' </summary>
Public Class clsComVariable
    ''' <summary>コンボボックスの色タイプ(1 が既定)</summary>
    Public Enum enmComboColor
        Normal = 1
        Tuika = 2
    End Enum
End Class
