''' <summary>
''' Classifies a record field into one of the integer section codes declared here, given its table
''' name ("D_JIDO", "D_TANNIN" or "D_SIDO") and field name. CheckDataKubun uses exact name lists for
''' D_JIDO, a single code for all of D_TANNIN, and an ordered chain of exact and prefix tests for
''' D_SIDO. It falls back to -1 when no rule matches.
''' </summary>
Public Class D_DATAKUBUN
    ''' <summary>
    ''' Codes 1 to 7 are returned for D_JIDO fields, except P_担任, which is returned for every
    ''' D_TANNIN field.
    ''' </summary>
    Public Const P_共通 As Integer = 1
    Public Const P_入学 As Integer = 2
    Public Const P_卒業 As Integer = 3
    Public Const P_転入 As Integer = 4
    Public Const P_転出 As Integer = 5
    Public Const P_備考 As Integer = 6
    Public Const P_担任 As Integer = 7

    ''' <summary>
    ''' Codes 51 to 59 are returned only for D_SIDO fields.
    ''' </summary>
    Public Const P_学習の記録 As Integer = 51
    Public Const P_道徳 As Integer = 52
    Public Const P_外国語 As Integer = 53
    Public Const P_総合的な学習 As Integer = 54
    Public Const P_特別活動 As Integer = 55
    Public Const P_行動の記録 As Integer = 56
    Public Const P_総合所見 As Integer = 57
    Public Const P_出欠の記録 As Integer = 58
    Public Const P_教科別所見 As Integer = 59

    ''' <summary>
    ''' P_障害 is returned for the D_JIDO field strNyuJyotai, while P_特別支援行動 is returned for the
    ''' D_SIDO field strKoudouSyoken.
    ''' </summary>
    Public Const P_障害 As Integer = 60
    Public Const P_特別支援行動 As Integer = 61

    Public Shared Function CheckDataKubun(strData As String, strItem As String) As Integer
        ' -1 is the result for an unknown table, or a field not listed under D_JIDO or D_SIDO.
        CheckDataKubun = -1
        Select Case strData
            Case "D_JIDO"
                ' A D_JIDO field missing from every Case falls out of this Select and keeps the -1
                ' set above.
                Select Case strItem
                    Case "strName", "strFname", "strSex",
                         "intSeinen", "bytSeituki", "bytSeihi", "strAdre1",
                         "strHogo", "strFHogo", "strHogoAdre1"
                        Return P_共通

                    ' Previous-school fields are grouped with the enrolment fields below under
                    ' P_入学.
                    Case "intZenFromNen", "bytZenFromTuki", "intZenToNen", "bytZenToTuki", "strZenName"
                        Return P_入学

                    Case "intNyunen", "intNyugakuTuki", "intNyugakuHi", "intNyugakuGakunen", "strHennyuRiyu"
                        Return P_入学

                    Case "intTenNNen", "bytTenNTuki", "bytTenNHi", "bytTenNGakunen", "strTenNGakko",
                         "strTenNAdre", "strTenNRiyu"
                        Return P_転入

                    Case "intTenSNen", "bytTenSTuki", "bytTenSHi",
                         "intTenSUkeNen", "bytTenSUkeTuki", "bytTenSUkeHi", "strTenSGakko", "strTenSNen",
                         "strTenSAdre", "strTenSRiyu"
                        Return P_転出

                    Case "intTenSotuNen", "bytTenSotuTuki", "bytTenSotuHi", "strSingaku", "strSingakuAdrs"
                        Return P_卒業
                    Case "strMemo"
                        Return P_備考
                    Case "strNyuJyotai"
                        ' This field returns P_障害, not the enrolment code.
                        Return P_障害

                End Select
            ' Every field of D_TANNIN falls in one section, so strItem is not checked.
            Case "D_TANNIN"
                Return P_担任
            Case "D_SIDO"
                ' Prefix tests cover each numbered or suffixed field of a group. They are
                ' case-sensitive, and strItem must not be Nothing here, since StartsWith on
                ' Nothing throws.
                If strItem.StartsWith("strHyoka") Then
                    Return P_学習の記録
                ElseIf strItem.StartsWith("strHyotei") Then
                    Return P_学習の記録
                ElseIf strItem = "strDotoku" Then
                    Return P_道徳
                ElseIf strItem.StartsWith("strEkanten") Then
                    Return P_外国語
                ElseIf strItem = "strSgkatsudou" OrElse strItem = "strSkanten" OrElse strItem = "strShyouka" Then
                    Return P_総合的な学習
                ElseIf strItem.StartsWith("strTokatu") Then
                    Return P_特別活動
                ElseIf strItem = "strKoudouSyoken" Then
                    Return P_特別支援行動
                ElseIf strItem.StartsWith("strKoudou") Then
                    Return P_行動の記録
                ElseIf strItem = "strSyoken" Then
                    Return P_総合所見
                ElseIf strItem = "intJnichi" OrElse strItem = "intKibiki" OrElse strItem = "intYouSyuseki" OrElse
                    strItem = "intKessekiNisu" OrElse strItem = "intSyusekiNisu" OrElse strItem = "strBikon" Then
                    Return P_出欠の記録
                ElseIf strItem.StartsWith("strKyokaSyoken") Then
                    Return P_教科別所見
                End If

        End Select

    End Function

End Class
