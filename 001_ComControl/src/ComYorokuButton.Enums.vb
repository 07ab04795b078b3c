Partial Public Class ComYorokuButton
    ''' <summary>CaptionPosition の値(-1 は中央)</summary>
    Public Enum ECaption
        center = -1
    End Enum

    ''' <summary>CaptionPosition の値(0 は左端、-1 は中央)</summary>
    Public Enum ePosition
        eLeft = 0
        eCenter = -1
    End Enum
End Class
