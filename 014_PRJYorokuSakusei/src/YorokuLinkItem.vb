''' <summary>
''' Wraps a link-item record so that list controls show its resolved name through ToString.
''' GetDisplayName starts from DisplayName and fills placeholders: {S} with a subject name and {K}
''' with a Kanten name. Both are looked up in the YorokuGlobal master list chosen by DataType, and
''' {G} is then filled with the grade. A placeholder whose lookup finds nothing stays in the text
''' unchanged.
''' </summary>
Public Class YorokuLinkItem
    Public Property LinkItem As PRJ_DBAccess.S_LINKITEM
    Public Sub New(ByVal DAT As PRJ_DBAccess.S_LINKITEM)
        LinkItem = DAT
    End Sub

    Public Overrides Function ToString() As String
        Return GetDisplayName(LinkItem)
    End Function

    Public Shared Function GetDisplayName(ByVal DAT As PRJ_DBAccess.S_LINKITEM) As String
        Dim strTemp As String = DAT.DisplayName
        ' Type 1 replaces {S} without checking SubjectId for zero; type 5 below does check it. {K}
        ' here is looked up by subject and Kanten together.
        If DAT.DataType = 1 Then
            '教科ID
            Dim HDAT As PRJ_DBAccess.M_GAKUSYU_HYOTEI = YorokuGlobal.M_GAKUSYU_HYOTEI.FindData(DAT.SubjectId)
            If HDAT IsNot Nothing Then
                strTemp = strTemp.Replace("{S}", HDAT.SubjectDef)
            End If
            ' A KantenId of 0 skips the lookup, so any {K} stays in the text.
            If DAT.KantenId <> 0 Then
                Dim KDAT As PRJ_DBAccess.M_GAKUSYU_HYOKA = YorokuGlobal.M_GAKUSYU_HYOKA.FindData(DAT.SubjectId, DAT.KantenId)
                If KDAT IsNot Nothing Then
                    strTemp = strTemp.Replace("{K}", KDAT.KantenDef)
                End If
            End If
        ElseIf DAT.DataType = 2 Then
            ' Types 2 to 4 fill only {K}, each from its own master list keyed by KantenId alone.
            If DAT.KantenId <> 0 Then
                Dim DDAT As PRJ_DBAccess.M_GAIKOKUGO = YorokuGlobal.M_GAIKOKUGO.FindData(DAT.KantenId)
                If DDAT IsNot Nothing Then
                    strTemp = strTemp.Replace("{K}", DDAT.KantenDef)
                End If
            End If
        ElseIf DAT.DataType = 3 Then
            If DAT.KantenId <> 0 Then
                Dim DDAT As PRJ_DBAccess.M_TOKUBETUKATUDO = YorokuGlobal.M_TOKUBETUKATUDO.FindData(DAT.KantenId)
                If DDAT IsNot Nothing Then
                    strTemp = strTemp.Replace("{K}", DDAT.KantenDef)
                End If
            End If
        ElseIf DAT.DataType = 4 Then
            If DAT.KantenId <> 0 Then
                Dim DDAT As PRJ_DBAccess.M_KODOKIROKU = YorokuGlobal.M_KODOKIROKU.FindData(DAT.KantenId)
                If DDAT IsNot Nothing Then
                    strTemp = strTemp.Replace("{K}", DDAT.KantenDef)
                End If
            End If
        ElseIf DAT.DataType = 5 Then
            '教科ID
            If DAT.SubjectId <> 0 Then
                Dim HDAT As PRJ_DBAccess.M_KYOKASYOKEN = YorokuGlobal.M_KYOKASYOKEN.FindData(DAT.SubjectId)
                If HDAT IsNot Nothing Then
                    strTemp = strTemp.Replace("{S}", HDAT.SubjectNmDef)
                End If
            End If
        End If
        ' {G} is replaced for every DataType, including values with no branch above. For example,
        ' "{G}年" with Gakunen 3 becomes "3年".
        strTemp = strTemp.Replace("{G}", DAT.Gakunen.ToString)
        Return strTemp
    End Function
End Class
