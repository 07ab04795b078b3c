''' <summary>
''' 児童インポートリスト
''' </summary>
Public Class LIST_JD_IMPORT
    Inherits LIST_BASE

    ''' <summary>
    ''' 年組情報返信
    ''' </summary>
    ''' <returns>取得結果</returns>
    Public Function GetNenKumi() As List(Of NendoNenKumi)

        ' Each import row holds six year/class slots, one per grade, and the slot position rather
        ' than the row supplies the grade number 1 to 6. The result is the distinct
        ' Nendo/grade/Kumi triples in first-seen order, row by row and grade 1 to 6 within a row.
        Dim L_List As New List(Of NendoNenKumi)

        For Each J_JdImp As JD_IMPORT In Me

            SetNenKumi(L_List, J_JdImp.Nendo_1, 1, J_JdImp.Kumi_1)
            SetNenKumi(L_List, J_JdImp.Nendo_2, 2, J_JdImp.Kumi_2)
            SetNenKumi(L_List, J_JdImp.Nendo_3, 3, J_JdImp.Kumi_3)
            SetNenKumi(L_List, J_JdImp.Nendo_4, 4, J_JdImp.Kumi_4)
            SetNenKumi(L_List, J_JdImp.Nendo_5, 5, J_JdImp.Kumi_5)
            SetNenKumi(L_List, J_JdImp.Nendo_6, 6, J_JdImp.Kumi_6)

        Next

        Return L_List

    End Function

    ''' <summary>
    ''' 年組情報設定
    ''' </summary>
    ''' <param name="P_List">年組情報リスト</param>
    ''' <param name="P_Nendo">年度</param>
    ''' <param name="P_Gakunen">学年</param>
    ''' <param name="P_Kumi">組</param>
    Private Sub SetNenKumi(ByRef P_List As List(Of NendoNenKumi), ByVal P_Nendo As Integer, ByVal P_Gakunen As Integer, ByVal P_Kumi As String)

        Dim L_Exist As Boolean = False
        ' A slot with an empty Kumi is skipped whatever its Nendo, so unused grades add nothing;
        ' otherwise the triple is appended only when no existing entry matches all three values.
        If Not String.IsNullOrEmpty(P_Kumi) Then
            For Each J_NendoNenKumi As NendoNenKumi In P_List
                If P_Nendo = J_NendoNenKumi.Nendo AndAlso P_Gakunen = J_NendoNenKumi.Nen AndAlso P_Kumi = J_NendoNenKumi.Kumi Then
                    L_Exist = True
                    Exit For
                End If
            Next

            If L_Exist = False Then
                Dim J_Add As New NendoNenKumi
                J_Add.Nendo = P_Nendo
                J_Add.Nen = P_Gakunen
                J_Add.Kumi = P_Kumi
                P_List.Add(J_Add)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the distinct, non-empty district codes in the order first seen.
    ''' </summary>
    Public Function GetChiku() As List(Of String)

        Dim L_List As New List(Of String)

        For Each J_JdImp As JD_IMPORT In Me

            ' Starting at True for an empty code keeps it out even while the list is still empty
            ' and the inner loop does not run.
            Dim L_Exist As Boolean = String.IsNullOrEmpty(J_JdImp.Chiku.ToString)
            For Each JChiku As String In L_List
                If String.IsNullOrEmpty(J_JdImp.Chiku.ToString) OrElse J_JdImp.Chiku.ToString = JChiku Then
                    '地区コードが空、またはリストに既に存在する場合
                    L_Exist = True
                    Exit For
                End If
            Next

            If L_Exist = False Then
                L_List.Add(J_JdImp.Chiku.ToString)
            End If

        Next

        Return L_List

    End Function

    ''' <summary>
    ''' Collects Renraku1 and Renraku2 from every row into one distinct, non-empty list, Renraku1
    ''' first within a row; e.g. rows (A,B), (B,empty), (C,A) give A, B, C.
    ''' </summary>
    Public Function GetRenraku() As List(Of String)
        Dim L_List As New List(Of String)

        Dim L_Exist As Boolean = False
        For Each J_JdImp As JD_IMPORT In Me

            L_Exist = String.IsNullOrEmpty(J_JdImp.Renraku1.ToString)
            For Each strRenraku As String In L_List
                If String.IsNullOrEmpty(J_JdImp.Renraku1.ToString) OrElse J_JdImp.Renraku1.ToString = strRenraku Then
                    '連絡者１が空、またはリストに既に存在する場合
                    L_Exist = True
                    Exit For
                End If
            Next

            If L_Exist = False Then
                L_List.Add(J_JdImp.Renraku1.ToString)
            End If

            ' L_Exist is reset from Renraku2's own emptiness so the Renraku1 result does not carry
            ' over, and Renraku2 is also checked against a value just added from the same row.
            L_Exist = String.IsNullOrEmpty(J_JdImp.Renraku2.ToString)
            For Each strRenraku As String In L_List
                If String.IsNullOrEmpty(J_JdImp.Renraku2.ToString) OrElse J_JdImp.Renraku2.ToString = strRenraku Then
                    '連絡者２が空、またはリストに既に存在する場合
                    L_Exist = True
                    Exit For
                End If
            Next
            If L_Exist = False Then
                L_List.Add(J_JdImp.Renraku2.ToString)
            End If

        Next

        Return L_List

    End Function

End Class

''' <summary>
''' 年度年組
''' </summary>
Public Class NendoNenKumi

    ''' <summary>年度</summary>
    Public Property Nendo As Integer = 0
    ''' <summary>年</summary>
    Public Property Nen As Integer = 0
    ''' <summary>組</summary>
    Public Property Kumi As String = String.Empty
    ''' <summary>振り分け画面に表示済みかどうか</summary>
    Public Property Exist As Boolean = False

End Class
