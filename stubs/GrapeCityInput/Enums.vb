' Stand-in for GrapeCity InputMan (GrapeCity.Win.Input.Interop): the enumerations the program names.
' Values where the program writes them as numbers (CType(1, Visibility) ...) are chosen so that
' those numbers mean what the surrounding designer code shows by name elsewhere.

Namespace Global.GrapeCity.Win.Input.Interop

    ''' <summary>Whether a part (spin buttons, drop-down button) is shown.</summary>
    Public Enum Visibility
        NotSet = 0      ' the part's default: not shown
        Visible = 1     ' always shown
        NotShown = 2
        Auto = 3        ' shown while the control has focus
    End Enum

    ''' <summary>Horizontal text alignment (numbered like WinForms HorizontalAlignment).</summary>
    Public Enum AlignHorizontal
        Left = 0
        Right = 1
        Center = 2
        Near = Left
        Far = Right
    End Enum

    ''' <summary>Vertical text alignment.</summary>
    Public Enum AlignVertical
        Top = 0
        Bottom = 1
        Middle = 2
        Center = Middle
    End Enum

    ''' <summary>Where a side button sits.</summary>
    Public Enum ButtonPosition
        None = 0
        Right = 1
        Left = 2
    End Enum

    ''' <summary>Which signs a Number accepts.</summary>
    Public Enum ValueSign
        Normal = 0          ' either sign
        NonNegative = 1     ' zero or more
        Positive = 2        ' no minus sign (zero allowed)
        Negative = 3        ' zero or less
        Free = Normal
        Plus = Positive
    End Enum

    ''' <summary>What Number.Clear (and leaving the box empty) sets the value to.</summary>
    Public Enum ClearAction
        SetDefaultMemberValue = 0   ' zero (inside Min/Max)
        First = 1                   ' MinValue
        Clear = 2                   ' no value
        ClearText = 3               ' no value
        ClearOrZero = 4             ' zero
        EmptyString = 5             ' no value (empty input allowed)
    End Enum

    ''' <summary>What a copy from the box puts on the clipboard.</summary>
    Public Enum ClipContent
        FormattedText = 0   ' the number as the display format shows it
        VisibleText = 1     ' the text as it stands in the box
    End Enum

    ''' <summary>When Edit shows the scroll bars its ScrollBars property allows.</summary>
    Public Enum ScrollBarMode
        Fixed = 0       ' always
        Automatic = 1   ' only when the text does not fit
    End Enum

End Namespace
