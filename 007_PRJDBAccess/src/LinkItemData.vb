''' <summary>
''' S_LINKITEM.DataType: リンク項目のデータ種別
''' </summary>
Public Enum LinkItemData
    Deta = 0
    Gaihyo = 1
    Gaikokugo = 2
    Tokukatu = 3
    Kodo = 4
    Kyokasyousai = 5
End Enum

''' <summary>
''' D_JIDO.HennyuFlag(blnNyugaku): 入学の種別
''' </summary>
Public Enum Enum_HennyuFlag
    入学 = 0
    編入 = 1
End Enum
