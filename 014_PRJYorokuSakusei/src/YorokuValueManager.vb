' Turns a link-item id into the text shown in a cell of a student record layout. The outer
' GetValue looks the id up in S_LINKITEM. In 書式設定 mode it reads a property from a master row or
' falls back to the item's Sample text. In the other mode it applies display and print filters,
' then hands the item to GetValue(DAT), which checks that the linked master rows are visible and
' fills the item's Format. GetValue(DAT, object, item) does each actual lookup by reading a
' property by name through reflection. D_JIDO and the per-grade rows loaded by SetSidoData are
' shared state, so SetSidoData must run after D_JIDO changes and before values are fetched.
Option Compare Text
Imports System.Reflection
Imports PRJ_DBAccess
Imports YorokuGlobal
Public Class YorokuValueManager
    ''' <summary>
    ''' Selects which branch of GetValue(intLinkId, c) runs: 書式設定 reads master rows directly with no
    ''' filtering, and any other value runs the filtered path for a real student.
    ''' </summary>
    Enum Enumモード
        書式設定
        指導要録
    End Enum
    ''' <summary>
    ''' Guidance rows for the current D_JIDO, one per grade, filled by SetSidoData and searched by
    ''' student Id and grade in the D_SIDO, D_TANNIN and M_KANRI lookups.
    ''' </summary>
    Private _L_D_SIDO As New LIST_D_SIDO
    Public Property Mode As YorokuValueManager.Enumモード = Enumモード.書式設定
    ''' <summary>
    ''' Only when True do the grade check and the P_GAKUSEKI, P_SOTUGYO and P_JIDOGAKO checks in
    ''' GetValue(intLinkId, c) apply.
    ''' </summary>
    Public Property Print As Boolean = False
    ''' <summary>
    ''' When False, values read from a master table are blanked if the link item has a nonzero
    ''' DataType; D_JIDO, D_SIDO, D_TANNIN and M_KANRI values are not affected.
    ''' </summary>
    Public Property 罫線 As Boolean = True
    ''' <summary>
    ''' In 書式設定 mode, True suppresses the Sample fallback for link items that are not bound to one
    ''' of the master tables.
    ''' </summary>
    Public Property NOVALUE As Boolean = False
    Public Property M_GAKUSYUU_HYOKA As LIST_M_GAKUSYU_HYOKA
    Public Property M_GAKUSYUU_HYOTEI As LIST_M_GAKUSYU_HYOTEI
    Public Property S_LINKITEM As LIST_S_LINKITEM
    Public Property D_JIDO As D_JIDO = Nothing
    Public Property L_M_KANRI As LIST_M_KANRI = Nothing
    ''' <summary>
    ''' Per-grade print switches indexed by grade minus one, so grade 1 reads element 0; Nothing
    ''' disables the grade check.
    ''' </summary>
    Public Property P_GAKUNEN As List(Of Boolean) = Nothing
    ''' <summary>
    ''' Print-mode switches: P_GAKUSEKI covers DataType 11, 13 and 14, P_SOTUGYO covers 12, and
    ''' P_JIDOGAKO covers 13 and 14, so types 13 and 14 print only when both of their switches are
    ''' on.
    ''' </summary>
    Public Property P_GAKUSEKI As Boolean = True
    Public Property P_SOTUGYO As Boolean = True
    Public Property P_JIDOGAKO As Boolean = True

    ''' <summary>
    ''' Entry point per cell; c is read only for its entry display flags. An unknown link id gives
    ''' an empty string in the filtered mode and leaves the result empty in 書式設定 mode.
    ''' </summary>
    Public Function GetValue(intLinkId As String, c As EntityCell) As String
        Dim result As String = String.Empty
        If Mode = Enumモード.書式設定 Then
            Dim DAT = S_LINKITEM.FindData(intLinkId)
            If DAT IsNot Nothing Then
                Dim strSplit() As String
                Dim Obj As Object
                ' LinkItem is expected as Object.Property; only the first dotted pair is used in
                ' this mode, and its Object part picks the master table to read.
                strSplit = DAT.LinkItem.Split(".")
                Select Case strSplit(0)
                    Case "M_GAKUSYU_HYOTEI"
                        Dim D = M_GAKUSYU_HYOTEI.FindData(DAT.SubjectId)
                        ' When no subject row is found, Obj stays Nothing and the cell is left
                        ' empty.
                        Obj = If(D Is Nothing, Nothing, D.GetType.InvokeMember(strSplit(1), BindingFlags.GetProperty, Nothing, D, Nothing))
                        If Obj IsNot Nothing Then
                            result = Obj.ToString
                        End If
                    Case "M_GAKUSYU_HYOKA"
                        Dim D = M_GAKUSYU_HYOKA.FindData(DAT.SubjectId, DAT.KantenId)
                        ' The remaining branches call GetType on the found row directly, so they
                        ' expect FindData to return a row for the ids in the link item.
                        Obj = D.GetType.InvokeMember(strSplit(1), BindingFlags.GetProperty, Nothing, D, Nothing)
                        If Obj IsNot Nothing Then
                            result = Obj.ToString
                        End If
                    Case "M_GAIKOKUGO"
                        Dim D = M_GAIKOKUGO.FindData(DAT.KantenId)
                        Obj = D.GetType.InvokeMember(strSplit(1), BindingFlags.GetProperty, Nothing, D, Nothing)
                        If Obj IsNot Nothing Then
                            result = Obj.ToString
                        End If
                    Case "M_TOKUBETUKATUDO"
                        Dim D = M_TOKUBETUKATUDO.FindData(DAT.KantenId)
                        Obj = D.GetType.InvokeMember(strSplit(1), BindingFlags.GetProperty, Nothing, D, Nothing)
                        If Obj IsNot Nothing Then
                            result = Obj.ToString
                        End If
                    Case "M_KODOKIROKU"
                        Dim D = M_KODOKIROKU.FindData(DAT.KantenId)
                        Obj = D.GetType.InvokeMember(strSplit(1), BindingFlags.GetProperty, Nothing, D, Nothing)
                        If Obj IsNot Nothing Then
                            result = Obj.ToString
                        End If
                    Case "M_KYOKASYOKEN"
                        Dim D = M_KYOKASYOKEN.FindData(DAT.SubjectId)
                        Obj = D.GetType.InvokeMember(strSplit(1), BindingFlags.GetProperty, Nothing, D, Nothing)
                        If Obj IsNot Nothing Then
                            result = Obj.ToString
                        End If
                    Case Else
                        ' Link items bound to student data have no master row to show while
                        ' designing the layout, so their Sample text stands in unless NOVALUE is
                        ' set.
                        If NOVALUE = False Then
                            result = DAT.Sample
                        End If
                End Select
            End If
        Else
            Dim DAT = S_LINKITEM.FindData(intLinkId)
            If DAT Is Nothing Then Return String.Empty
            ' Items tied to entry show only when the cell allows it: HennyuFlag 1 tests
            ' HennyugakuDisplay, and any other flag value tests NyugakuDisplay. With no D_JIDO
            ' this check is skipped.
            If DAT.NyugakuHennyugaku AndAlso D_JIDO IsNot Nothing Then
                If D_JIDO.HennyuFlag = 1 Then
                    If c.HennyugakuDisplay = False Then
                        Return String.Empty
                    End If
                Else
                    If c.NyugakuDisplay = False Then
                        Return String.Empty
                    End If
                End If
            End If
            If Print Then
                ' Gakunen is an integer tested as a Boolean, so 0 skips the check; Gakunen 3 reads
                ' P_GAKUNEN(2), and a value above the list's length would be out of range.
                If DAT.Gakunen AndAlso P_GAKUNEN IsNot Nothing Then
                    If P_GAKUNEN(DAT.Gakunen - 1) = False Then
                        Return String.Empty
                    End If
                End If
                ' Each matching DataType returns empty as soon as its switch is off; the checks
                ' are independent, so a type can be blocked by more than one of them.
                If DAT.DataType = 11 OrElse DAT.DataType = 13 OrElse DAT.DataType = 14 Then
                    If P_GAKUSEKI = False Then
                        Return String.Empty
                    End If
                End If
                If DAT.DataType = 12 Then
                    If P_SOTUGYO = False Then
                        Return String.Empty
                    End If
                End If
                If DAT.DataType = 13 OrElse
                    DAT.DataType = 14 Then
                    If P_JIDOGAKO = False Then
                        Return String.Empty
                    End If
                End If
            End If

            ' Every filter has passed, so the item is resolved through its visibility checks and
            ' Format.
            result = GetValue(DAT)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns empty when the link item is blank or its linked master row is hidden or absent;
    ''' otherwise it returns the single value or the filled Format.
    ''' </summary>
    Public Function GetValue(DAT As S_LINKITEM) As String
        Dim result As String = String.Empty
        If String.IsNullOrEmpty(DAT.LinkItem) Then Return String.Empty
        ' DataType 1 to 5 name the master table whose Visible flag gates the item. Any other
        ' DataType skips the gate, and a zero id skips the lookup for that id.
        If DAT.DataType <> 0 Then
            Select Case DAT.DataType
                Case 1
                    If DAT.SubjectId <> 0 Then
                        Dim D = M_GAKUSYU_HYOTEI.FindData(DAT.SubjectId)
                        If D Is Nothing OrElse D.Visible = False Then
                            Return String.Empty
                        End If
                        If DAT.KantenId <> 0 Then
                            Dim D1 = M_GAKUSYU_HYOKA.FindData(DAT.SubjectId, DAT.KantenId)
                            If D1 Is Nothing OrElse D1.Visible = False Then
                                Return String.Empty
                            End If
                            ' A nonzero grade also requires the viewpoint to be in use for that
                            ' grade through UseFlag; grade 0 skips this.
                            If DAT.Gakunen Then
                                If D1.UseFlag(DAT.Gakunen) = False Then
                                    Return String.Empty
                                End If
                            End If
                        End If
                    End If
                Case 2
                    If DAT.KantenId <> 0 Then
                        Dim D = M_GAIKOKUGO.FindData(DAT.KantenId)
                        If D Is Nothing OrElse D.Visible = False Then
                            Return String.Empty
                        End If
                        If DAT.Gakunen Then
                            If D.UseFlag(DAT.Gakunen) = False Then
                                Return String.Empty
                            End If
                        End If
                    End If
                Case 3
                    If DAT.KantenId <> 0 Then
                        Dim D = M_TOKUBETUKATUDO.FindData(DAT.KantenId)
                        If D Is Nothing OrElse D.Visible = False Then
                            Return String.Empty
                        End If
                    End If
                Case 4
                    If DAT.KantenId <> 0 Then
                        Dim D = M_KODOKIROKU.FindData(DAT.KantenId)
                        If D Is Nothing OrElse D.Visible = False Then
                            Return String.Empty
                        End If
                    End If
                Case 5
                    If DAT.SubjectId <> 0 Then
                        Dim D = M_KYOKASYOKEN.FindData(DAT.SubjectId)
                        If D Is Nothing OrElse D.Visible = False Then
                            Return String.Empty
                        End If
                    End If
            End Select
        End If
        Dim strLinkItems() As String
        ' LinkItem can list several comma-separated Object.Property pairs, one for each Format
        ' placeholder.
        strLinkItems = DAT.LinkItem.Split(",")
        ' Without a Format, only the first pair is read, and its value is returned as it is, even
        ' when empty.
        If String.IsNullOrEmpty(DAT.Format) Then
            Dim DBGetData = strLinkItems(0).Split(".")
            result = GetValue(DAT, DBGetData(0), DBGetData(1))
        Else
            result = DAT.Format
            Dim strData() As String
            Dim StrValue As String
            ' Each pair fills the placeholder of its position by plain Replace. With LinkItem
            ' "A.x,B.y", Format "{0}/{1}" and values "3" and "2", the result is "3/2". If any
            ' value is empty the whole cell is empty, so a partly filled template never appears.
            For intIdx = 0 To strLinkItems.Length - 1
                strData = strLinkItems(intIdx).Split(".")
                StrValue = GetValue(DAT, strData(0), strData(1))
                If String.IsNullOrEmpty(StrValue) Then Return String.Empty
                result = result.Replace("{" & intIdx.ToString & "}", StrValue)
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Reads property strItem, by reflection, from the row that strObject names. An unrecognised
    ''' strObject leaves the result empty. strItem must name a readable property of that row's type,
    ''' or InvokeMember throws.
    ''' </summary>
    Public Function GetValue(DAT As S_LINKITEM, strObject As String, strItem As String) As String
        Dim result As String = String.Empty
        Select Case strObject
            Case "M_GAKUSYU_HYOTEI"
                Dim D = M_GAKUSYU_HYOTEI.FindData(DAT.SubjectId)
                Dim Obj = D.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, D, Nothing)
                If Obj IsNot Nothing Then
                    result = Obj.ToString
                End If
                ' The blanking happens after the read, so the lookup still requires the row to
                ' exist.
                If 罫線 = False Then
                    If DAT.DataType <> 0 Then
                        result = String.Empty
                    End If
                End If
            Case "M_GAKUSYU_HYOKA"
                Dim D = M_GAKUSYU_HYOKA.FindData(DAT.SubjectId, DAT.KantenId)
                Dim Obj = D.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, D, Nothing)
                If Obj IsNot Nothing Then
                    result = Obj.ToString
                End If
                If 罫線 = False Then
                    If DAT.DataType <> 0 Then
                        result = String.Empty
                    End If
                End If
            Case "M_GAIKOKUGO"
                Dim D = M_GAIKOKUGO.FindData(DAT.KantenId)
                Dim Obj = D.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, D, Nothing)
                If Obj IsNot Nothing Then
                    result = Obj.ToString
                End If
                If 罫線 = False Then
                    If DAT.DataType <> 0 Then
                        result = String.Empty
                    End If
                End If
            Case "M_TOKUBETUKATUDO"
                Dim D = M_TOKUBETUKATUDO.FindData(DAT.KantenId)
                Dim Obj = D.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, D, Nothing)
                If Obj IsNot Nothing Then
                    result = Obj.ToString
                End If
                If 罫線 = False Then
                    If DAT.DataType <> 0 Then
                        result = String.Empty
                    End If
                End If
            Case "M_KODOKIROKU"
                Dim D = M_KODOKIROKU.FindData(DAT.KantenId)
                Dim Obj = D.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, D, Nothing)
                If Obj IsNot Nothing Then
                    result = Obj.ToString
                End If
                If 罫線 = False Then
                    If DAT.DataType <> 0 Then
                        result = String.Empty
                    End If
                End If
            Case "M_KYOKASYOKEN"
                Dim D = M_KYOKASYOKEN.FindData(DAT.SubjectId)
                Dim Obj = D.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, D, Nothing)
                If Obj IsNot Nothing Then
                    result = Obj.ToString
                End If
                If 罫線 = False Then
                    If DAT.DataType <> 0 Then
                        result = String.Empty
                    End If
                End If
            Case "D_JIDO"
                If D_JIDO IsNot Nothing Then
                    ' The declared property type decides the formatting. Int32 values below zero
                    ' are treated as unset and give empty text, while values of other types go
                    ' through ToString.
                    Dim prop = D_JIDO.GetType().GetProperty(strItem)
                    Dim Obj = D_JIDO.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, D_JIDO, Nothing)
                    If Obj IsNot Nothing Then
                        If prop.PropertyType Is GetType(System.Int32) Then
                            If DirectCast(Obj, Integer) >= 0 Then
                                ' With Wareki 1, the listed year fields are replaced by the row's
                                ' prepared Wareki text; any other Int32 field still uses ToString.
                                If DAT.Wareki = 1 Then
                                    Select Case strItem
                                        Case "intSeinen"
                                            result = D_JIDO.SeinenWareki
                                        Case "intNyunen"
                                            result = D_JIDO.NyugakuWareki
                                        Case "intTenNNen"
                                            result = D_JIDO.TennyuWareki
                                        Case "intTenSNen"
                                            result = D_JIDO.TensyutuWareki
                                        Case "intTenSUkeNen"
                                            result = D_JIDO.UkeireWareki
                                        Case "intTenSotuNen"
                                            result = D_JIDO.SotugyoWareki
                                        Case "intZenFromNen"
                                            result = D_JIDO.FromWareki
                                        Case "intZenToNen"
                                            result = D_JIDO.ToWareki
                                        Case Else
                                            result = Obj.ToString
                                    End Select
                                Else
                                    result = Obj.ToString
                                End If
                            End If
                        Else
                            result = Obj.ToString
                        End If
                    End If
                End If
            Case "D_SIDO"
                If D_JIDO IsNot Nothing Then
                    ' The guidance row is matched on both the student Id and the item's grade, so
                    ' SetSidoData must already have loaded this student's rows.
                    Dim DS = _L_D_SIDO.FindData(D_JIDO.Id, DAT.Gakunen)
                    If DS IsNot Nothing Then
                        Dim prop = DS.GetType().GetProperty(strItem)
                        Dim Obj = DS.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, DS, Nothing)
                        If Obj IsNot Nothing Then
                            ' Same rule as D_JIDO: negative Int32 values give empty, and only
                            ' intNendo has a Wareki form here.
                            If prop.PropertyType Is GetType(System.Int32) Then
                                If DirectCast(Obj, Integer) >= 0 Then
                                    If DAT.Wareki = 1 Then
                                        If strItem = "intNendo" Then
                                            result = DS.NendoWareki
                                        Else
                                            result = Obj.ToString
                                        End If
                                    Else
                                        result = Obj.ToString
                                    End If
                                End If
                            Else
                                result = Obj.ToString
                            End If
                        End If
                    Else
                        ' When the grade has no row, only the school year can still be given,
                        ' inferred by offset from another grade's row; any other item stays empty.
                        If strItem = "intNendo" Then
                            Dim DSS As D_SIDO = Nothing
                            ' The loop does not stop at a match, so the lowest grade that has a
                            ' row decides. A row only at grade 4 with Nendo Y, for an item of
                            ' grade 2, gives Y + 2 - 4 = Y - 2.
                            For intGakunen = 6 To 1 Step -1
                                DSS = _L_D_SIDO.FindData(D_JIDO.Id, intGakunen)
                                If DSS IsNot Nothing Then
                                    Dim NENDO = DSS.Nendo + DAT.Gakunen - intGakunen
                                    If DAT.Wareki = 1 Then
                                        result = Wareki.NendoWareki(NENDO, 4, 1, False)
                                    Else
                                        result = NENDO.ToString
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            Case "D_TANNIN"
                If D_JIDO IsNot Nothing Then
                    Dim DS = _L_D_SIDO.FindData(D_JIDO.Id, DAT.Gakunen)
                    If DS IsNot Nothing Then
                        ' Homeroom data is loaded from the database on every call for the row's
                        ' Nendo, Gakunen and Kumi. Finally disconnects even when LoadData throws,
                        ' and the exception goes on to the caller.
                        Dim DT As New D_TANNIN
                        Dim DB As New ComLib.DB.clsDB
                        DB.Connect()
                        Try
                            DT.LoadData(DB, DS.Nendo, DS.Gakunen, DS.Kumi)
                        Catch ex As Exception
                            Throw
                        Finally
                            DB.DisConnect(True)
                        End Try

                        ' If no guidance row exists for the grade, nothing is loaded and the
                        ' result stays empty.
                        Dim Obj = DT.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, DT, Nothing)
                        If Obj IsNot Nothing Then
                            result = Obj.ToString
                        End If
                    End If
                End If
            Case "M_KANRI"
                Dim DS As M_KANRI = Nothing
                ' Grade 0 uses the first M_KANRI row. Other grades pick the row whose year matches
                ' that grade's guidance row, which again depends on SetSidoData having run.
                If DAT.Gakunen = 0 Then
                    DS = L_M_KANRI.Item(0)
                Else
                    If _L_D_SIDO IsNot Nothing AndAlso D_JIDO IsNot Nothing Then
                        Dim DSS As D_SIDO = _L_D_SIDO.FindData(D_JIDO.Id, DAT.Gakunen)
                        If DSS IsNot Nothing Then
                            DS = L_M_KANRI.FindData(DSS.Nendo)
                        End If
                    End If
                End If

                ' A missing management row gives an empty cell rather than a reflection call on
                ' Nothing.
                If DS Is Nothing Then
                    Return String.Empty
                End If
                Dim Obj = DS.GetType.InvokeMember(strItem, BindingFlags.GetProperty, Nothing, DS, Nothing)
                If Obj IsNot Nothing Then
                    result = Obj.ToString
                End If
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Loads the per-grade rows for D_JIDO through a connection opened and closed here, and
    ''' rethrows any load error after disconnecting. With no D_JIDO the list is emptied, so rows
    ''' from an earlier student are not reused. Call it after changing D_JIDO and before reading
    ''' values.
    ''' </summary>
    Sub SetSidoData()
        If D_JIDO Is Nothing Then
            _L_D_SIDO.Clear()
        Else
            Dim DB As New ComLib.DB.clsDB
            DB.Connect()
            Try
                _L_D_SIDO.LoadData(DB, D_JIDO.Id, -1, 0, vbTab, False)
            Catch ex As Exception
                Throw
            Finally
                DB.DisConnect(True)
            End Try
        End If
    End Sub
End Class
