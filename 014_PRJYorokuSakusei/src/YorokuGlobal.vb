' Holds master-data lists shared program-wide; each is created once when the module loads. Other
' code, such as YorokuLinkItem, reads them to resolve display names.
Imports PRJ_DBAccess
Public Module YorokuGlobal
    Public M_GAKUSYU_HYOTEI As New LIST_M_GAKUSYU_HYOTEI
    Public M_GAKUSYU_HYOKA As New LIST_M_GAKUSYU_HYOKA
    Public M_GAIKOKUGO As New LIST_M_GAIKOKUGO
    Public M_TOKUBETUKATUDO As New LIST_M_TOKUBETUKATUDO
    Public M_KODOKIROKU As New LIST_M_KODOIROKU
    Public M_KYOKASYOKEN As New LIST_M_KYOKASYOKEN
    Public S_LINKITEM As New LIST_S_LINKITEM
End Module
