''' <summary>
''' Holds one row of the M_PRINT_DEFAULT table as thirty text slots plus three spare strings, keyed
''' by an integer id and a title. Every property defaults to an empty string, and Id defaults to -1.
''' LoadData sets the key and copies a matching row into the properties, and Update writes them
''' back: it inserts when no row has the key and updates otherwise. JidoSearch treats several slots
''' as search criteria. It loads records into a LIST_D_JIDO and, when one is given, a LIST_D_SIDO,
''' then removes every record that fails any criterion from both lists.
''' </summary>
Public Class M_PRINT_DEFAULT
    Property Id As Integer = -1
    Property Title As String = String.Empty
    ''' <summary>
    ''' JidoSearch reads S01–S06 and S08–S21 as criteria, and an empty slot switches its test off;
    ''' LoadData and Update copy all thirty slots.
    ''' </summary>
    Property S01 As String = String.Empty
    Property S02 As String = String.Empty
    Property S03 As String = String.Empty
    Property S04 As String = String.Empty
    Property S05 As String = String.Empty
    Property S06 As String = String.Empty
    Property S07 As String = String.Empty
    Property S08 As String = String.Empty
    Property S09 As String = String.Empty
    Property S10 As String = String.Empty
    Property S11 As String = String.Empty
    Property S12 As String = String.Empty
    Property S13 As String = String.Empty
    Property S14 As String = String.Empty
    Property S15 As String = String.Empty
    Property S16 As String = String.Empty
    Property S17 As String = String.Empty
    Property S18 As String = String.Empty
    Property S19 As String = String.Empty
    Property S20 As String = String.Empty
    Property S21 As String = String.Empty
    Property S22 As String = String.Empty
    Property S23 As String = String.Empty
    Property S24 As String = String.Empty
    Property S25 As String = String.Empty
    Property S26 As String = String.Empty
    Property S27 As String = String.Empty
    Property S28 As String = String.Empty
    Property S29 As String = String.Empty
    Property S30 As String = String.Empty
    ''' <summary>
    ''' The three spare values are stored in columns named strYobi1–strYobi3, not Yobi1–Yobi3.
    ''' </summary>
    Property Yobi1 As String = String.Empty
    Property Yobi2 As String = String.Empty
    Property Yobi3 As String = String.Empty

    ''' <summary>
    ''' The key is assigned before the query, so a later Update writes under this key even when no
    ''' row matched. With no rows the other properties keep their current values, and with several
    ''' rows the last one read wins.
    ''' </summary>
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB, ByVal intId As Integer, ByVal strTitle As String)
        Id = intId
        Title = strTitle

        Using dtMain As DataTable = SelectData(DB, intId, strTitle)
            For Each dr As DataRow In dtMain.Rows
                S01 = dr.Item("S01").ToString
                S02 = dr.Item("S02").ToString
                S03 = dr.Item("S03").ToString
                S04 = dr.Item("S04").ToString
                S05 = dr.Item("S05").ToString
                S06 = dr.Item("S06").ToString
                S07 = dr.Item("S07").ToString
                S08 = dr.Item("S08").ToString
                S09 = dr.Item("S09").ToString
                S10 = dr.Item("S10").ToString
                S11 = dr.Item("S11").ToString
                S12 = dr.Item("S12").ToString
                S13 = dr.Item("S13").ToString
                S14 = dr.Item("S14").ToString
                S15 = dr.Item("S15").ToString
                S16 = dr.Item("S16").ToString
                S17 = dr.Item("S17").ToString
                S18 = dr.Item("S18").ToString
                S19 = dr.Item("S19").ToString
                S20 = dr.Item("S20").ToString
                S21 = dr.Item("S21").ToString
                S22 = dr.Item("S22").ToString
                S23 = dr.Item("S23").ToString
                S24 = dr.Item("S24").ToString
                S25 = dr.Item("S25").ToString
                S26 = dr.Item("S26").ToString
                S27 = dr.Item("S27").ToString
                S28 = dr.Item("S28").ToString
                S29 = dr.Item("S29").ToString
                S30 = dr.Item("S30").ToString
                ' Column names differ from the property names here, matching the names used in
                ' SelectData and Update.
                Yobi1 = dr.Item("strYobi1").ToString
                Yobi2 = dr.Item("strYobi2").ToString
                Yobi3 = dr.Item("strYobi3").ToString
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Builds the SELECT with the key values written into the SQL text and returns the filled
    ''' table; the Try/Catch rethrows any failure from Fill unchanged.
    ''' </summary>
    Private Function SelectData(ByVal DB As ComLib.DB.clsDB, ByVal intId As Integer, ByVal strTitle As String) As DataTable
        Dim sb As New System.Text.StringBuilder()

        With sb
            .AppendLine(" SELECT")
            .AppendLine("   IntId")
            .AppendLine("  ,strTitle")
            .AppendLine("  ,S01")
            .AppendLine("  ,S02")
            .AppendLine("  ,S03")
            .AppendLine("  ,S04")
            .AppendLine("  ,S05")
            .AppendLine("  ,S06")
            .AppendLine("  ,S07")
            .AppendLine("  ,S08")
            .AppendLine("  ,S09")
            .AppendLine("  ,S10")
            .AppendLine("  ,S11")
            .AppendLine("  ,S12")
            .AppendLine("  ,S13")
            .AppendLine("  ,S14")
            .AppendLine("  ,S15")
            .AppendLine("  ,S16")
            .AppendLine("  ,S17")
            .AppendLine("  ,S18")
            .AppendLine("  ,S19")
            .AppendLine("  ,S20")
            .AppendLine("  ,S21")
            .AppendLine("  ,S22")
            .AppendLine("  ,S23")
            .AppendLine("  ,S24")
            .AppendLine("  ,S25")
            .AppendLine("  ,S26")
            .AppendLine("  ,S27")
            .AppendLine("  ,S28")
            .AppendLine("  ,S29")
            .AppendLine("  ,S30")
            .AppendLine("  ,strYobi1")
            .AppendLine("  ,strYobi2")
            .AppendLine("  ,strYobi3")
            .AppendLine(" FROM")
            .AppendLine("   M_PRINT_DEFAULT")
            .AppendLine(" WHERE")
            ' The id goes in unquoted as a number, so -1 yields "IntId = -1".
            .AppendLine("   IntId = " & intId.ToString)
            .AppendLine(" AND")
            ' Single quotes in the title are doubled so the value stays inside its quoted literal:
            ' a'b becomes 'a''b'.
            .AppendLine("   strTitle = '" & Replace(strTitle, "'", "''") & "'")
        End With

        Dim dtMain As DataTable = Nothing

        Try
            dtMain = DB.Fill(sb.ToString())
            Return dtMain

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' First checks whether a row with the current Id and Title exists, then either inserts or
    ''' updates. The thirty-three data columns are added to the SqlSupporter before the check, so
    ''' both branches write the same values.
    ''' </summary>
    Public Sub Update(ByVal DB As ComLib.DB.clsDB)
        Dim sb As New System.Text.StringBuilder()

        With sb
            .AppendLine(" SELECT")
            .AppendLine("   IntId")
            .AppendLine(" FROM")
            .AppendLine("   M_PRINT_DEFAULT")
            .AppendLine(" WHERE")
            ' Uses the Id and Title held on the object, set by LoadData or directly by the caller.
            .AppendLine("   IntId = " & Id.ToString)
            .AppendLine(" AND")
            .AppendLine("   strTitle = '" & Replace(Title, "'", "''") & "'")
        End With

        Dim sql As New SqlSupporter

        sql.Add("S01", S01)
        sql.Add("S02", S02)
        sql.Add("S03", S03)
        sql.Add("S04", S04)
        sql.Add("S05", S05)
        sql.Add("S06", S06)
        sql.Add("S07", S07)
        sql.Add("S08", S08)
        sql.Add("S09", S09)
        sql.Add("S10", S10)
        sql.Add("S11", S11)
        sql.Add("S12", S12)
        sql.Add("S13", S13)
        sql.Add("S14", S14)
        sql.Add("S15", S15)
        sql.Add("S16", S16)
        sql.Add("S17", S17)
        sql.Add("S18", S18)
        sql.Add("S19", S19)
        sql.Add("S20", S20)
        sql.Add("S21", S21)
        sql.Add("S22", S22)
        sql.Add("S23", S23)
        sql.Add("S24", S24)
        sql.Add("S25", S25)
        sql.Add("S26", S26)
        sql.Add("S27", S27)
        sql.Add("S28", S28)
        sql.Add("S29", S29)
        sql.Add("S30", S30)
        sql.Add("strYobi1", Yobi1)
        sql.Add("strYobi2", Yobi2)
        sql.Add("strYobi3", Yobi3)

        Using dt As DataTable = DB.Fill(sb.ToString)
            If dt.Rows.Count = 0 Then
                ' The key columns are added only for an insert; the update branch passes them to
                ' UpdateSql as separate name and value pairs instead.
                sql.Add("IntId", Id)
                sql.Add("strTitle", Title)
                DB.Execute(sql.InsertSql("M_PRINT_DEFAULT"))
            Else
                DB.Execute(sql.UpdateSql("M_PRINT_DEFAULT", "IntId", Id, "strTitle", Title))
            End If
        End Using

    End Sub

    ''' <summary>
    ''' S08–S10 narrow what is loaded, and the remaining slots, together with intTensyutu,
    ''' intSotugyo and intSystemNendo, filter the loaded records in memory.
    ''' </summary>
    Public Sub JidoSearch(ByVal intSystemNendo As Integer, ByVal L_D_JIDO As LIST_D_JIDO, ByVal L_D_SIDO As LIST_D_SIDO, ByVal intTensyutu As Integer, ByVal intSotugyo As Integer)

        Dim intKbn As Integer = -1
        Dim intGakunen As Integer = -1
        ' When S09 is empty, -1, -1 and a tab character are passed unchanged to both LoadData
        ' calls in place of S08–S10.
        Dim strClass As String = vbTab

        ' Only S09 is checked: if S09 is set but S08 is empty or not numeric, CInt throws before
        ' any connection is opened.
        If Not String.IsNullOrEmpty(S09) Then
            intKbn = CInt(S08)
            intGakunen = CInt(S09)
            strClass = S10
        End If

        ' The method opens its own connection, and the Finally block closes it even when a load
        ' throws. All filtering after that runs on the in-memory lists only.
        Dim DB As New ComLib.DB.clsDB

        DB.Connect()

        Try
            L_D_JIDO.LoadData(DB, intKbn, intGakunen, strClass, False)
            ' L_D_SIDO is optional; when it is Nothing, only L_D_JIDO is loaded and filtered.
            If L_D_SIDO Is Nothing = False Then
                L_D_SIDO.LoadData(DB, -1, intKbn, intGakunen, strClass, False)
            End If
        Catch ex As Exception
            Throw
        Finally
            DB.DisConnect(True)
        End Try

        ' Walks backward so that RemoveAt(ix) never shifts an item not yet visited. With five
        ' items, removing index 3 leaves indexes 0–2 in place. Each failed test first removes the
        ' L_D_SIDO entries for the record's Id, then the record itself. Continue For then stops
        ' further tests on that index.
        For ix As Integer = L_D_JIDO.Count - 1 To 0 Step -1
            Dim DJIDO As D_JIDO = L_D_JIDO.Item(ix)

            ' S01, S02, S16, S17 and S21 are substring tests using String.Contains, which is
            ' case-sensitive; the other text criteria need an exact match.
            If Not String.IsNullOrEmpty(S01) Then
                If DJIDO.Name.Contains(S01) = False Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S02) Then
                If DJIDO.FName.Contains(S02) = False Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S03) Then
                If DJIDO.Sex <> S03 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S04) Then
                ' S04–S06 and S11 are compared with the field's ToString text, so if a field's
                ' text is "5", a criterion of "05" removes the record.
                If DJIDO.SeiNen.ToString <> S04 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S05) Then
                If DJIDO.SeiTuki.ToString <> S05 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S06) Then
                If DJIDO.SeiHi.ToString <> S06 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S11) Then
                If DJIDO.Syuseki.ToString <> S11 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            ' Only the exact value "1" enables this test, which then keeps just records whose
            ' TennyuFlag is 1; any other S12 value, empty included, leaves the list untouched.
            If S12 = "1" AndAlso DJIDO.TennyuFlag <> 1 Then
                If L_D_SIDO Is Nothing = False Then
                    L_D_SIDO.RemoveData(DJIDO.Id)
                End If
                L_D_JIDO.RemoveAt(ix)
                Continue For
            End If

            ' With intTensyutu 0, S13 = "1" keeps only records whose TensyutuFlag is 1. With any
            ' other intTensyutu, every record whose TensyutuFlag is 1 is removed, whatever S13
            ' holds.
            If intTensyutu = 0 Then
                If S13 = "1" AndAlso DJIDO.TensyutuFlag <> 1 Then
                    'Ôo‚Ì‚Ý•\¦
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            Else
                If DJIDO.TensyutuFlag = 1 Then
                    'Ôo‚ðŠÜ‚Þ
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            ' With intSotugyo 0, S14 = "1" keeps only records whose Nendo is below intSystemNendo
            ' and whose Gakunen equals G_MaxGakunen. For example, with intSystemNendo 11, a record
            ' with Nendo 10 at the maximum Gakunen is kept and one with Nendo 11 is removed.
            If intSotugyo = 0 Then
                If S14 = "1" AndAlso Not (DJIDO.Nendo < intSystemNendo AndAlso DJIDO.Gakunen = ComShare.GL.clsGlobal.G_MaxGakunen) Then
                    'ã‹Æ‚Ì‚Ý•\¦
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            Else
                ' This negated Or is the same as Nendo < intSystemNendo And Gakunen =
                ' G_MaxGakunen. With a nonzero intSotugyo, exactly the records that S14 = "1"
                ' would keep are removed here, whatever S14 holds.
                If Not (DJIDO.Nendo >= intSystemNendo OrElse DJIDO.Gakunen <> ComShare.GL.clsGlobal.G_MaxGakunen) Then
                    ' ”N“x‚ª_ŒìN“x‚æ‚èãAŠw”N‚ª‘æ‚U‚Å‚È‚¢‚Æ‚«
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            ' An empty S15, which is the default, or either of the two literal strings switches
            ' this filter off.
            If Not (String.IsNullOrEmpty(S15) OrElse S15 = "   -    " OrElse S15 = "   -") AndAlso DJIDO.PostNumber <> S15 Then
                If L_D_SIDO Is Nothing = False Then
                    L_D_SIDO.RemoveData(DJIDO.Id)
                End If
                L_D_JIDO.RemoveAt(ix)
                Continue For
            End If

            If Not String.IsNullOrEmpty(S16) Then
                If DJIDO.Address1.Contains(S16) = False Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S17) Then
                If DJIDO.Address2.Contains(S17) = False Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S18) Then
                ' Tel, EMail (S19) and Chiku (S20) must equal the criterion exactly.
                If DJIDO.Tel <> S18 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S19) Then
                If DJIDO.EMail <> S19 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If
            If Not String.IsNullOrEmpty(S20) Then
                If DJIDO.Chiku <> S20 Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If
            End If

            If Not String.IsNullOrEmpty(S21) Then
                ' This is the last test: records that pass every active criterion stay in
                ' L_D_JIDO, and their L_D_SIDO entries are kept as well.
                If DJIDO.Memo.Contains(S21) = False Then
                    If L_D_SIDO Is Nothing = False Then
                        L_D_SIDO.RemoveData(DJIDO.Id)
                    End If
                    L_D_JIDO.RemoveAt(ix)
                    Continue For
                End If

            End If


        Next

    End Sub
End Class
