' Stand-in for AdvanceSoftware ExcelCreator: the enumerations callers pass to XlsCreator.
' Only enumerations live in this namespace, because callers import it at file level and any other
' name here would hide their project-wide imports.

Namespace Global.AdvanceSoftware.ExcelCreator

    ''' <summary>Border line kinds (numbered as Excel's own border line styles).</summary>
    Public Enum BorderStyle
        None = 0
        Thin = 1
        Medium = 2
        Dashed = 3
        Dotted = 4
        Thick = 5
        [Double] = 6
        Hair = 7
        MediumDashed = 8
        DashDot = 9
        MediumDashDot = 10
        DashDotDot = 11
        MediumDashDotDot = 12
        SlantDashDot = 13
    End Enum

    ''' <summary>
    ''' Colours. A value &amp;H70000000 + n means entry n of the book's colour palette (8 = black, as the
    ''' callers' literal 1879048200 = &amp;H70000008 shows); any other value 0..&amp;HFFFFFF is an RGB colour
    ''' written as VB's RGB() makes it (&amp;HBBGGRR).
    ''' </summary>
    Public Enum xlColor As Integer
        Automatic = &H70000040
        Black = &H70000008
        White = &H70000009
        Red = &H7000000A
        Lime = &H7000000B
        Blue = &H7000000C
        Yellow = &H7000000D
        Magenta = &H7000000E
        Cyan = &H7000000F
        DarkRed = &H70000010
        Green = &H70000011
        Navy = &H70000012
        Silver = &H70000016
        Gray = &H70000017
    End Enum

    ''' <summary>Horizontal alignment of cell text (the callers write Left = 21, Center = 22, Right = 23).</summary>
    Public Enum HorizontalAlignment
        General = 20
        Left = 21
        Center = 22
        Right = 23
        Fill = 24
        Justify = 25
        CenterAcrossSelection = 26
        Distributed = 27
    End Enum

    ''' <summary>Which lines CellAttr.Box draws.</summary>
    Public Enum BoxType
        Outline = 0     ' the frame round the range
        Grid = 1        ' the frame and every inner line
        Inside = 2      ' inner lines only
    End Enum

End Namespace
