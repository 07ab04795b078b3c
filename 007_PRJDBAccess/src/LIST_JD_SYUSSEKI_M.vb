' Loads the monthly attendance rows kept by Gaki and Month in D_SYUSSEKI_M, for every student
' whose D_JIDO_CLASS row has the given class ID, and can sum one student's months into a yearly
' JD_SYUSSEKI_S. The constructor calls SelectList, which empties the list, fetches a DataTable
' through SelectData and turns each row into a JD_SYUSSEKI_M. NenkanValue then filters by JidoId
' and by the three month windows in TC_INFO. It accumulates with SumNisuu, which ignores -1
' values, and skips the third window when Gakisei is nonzero.
Imports System.Text
Imports ComShare.clsUtil

''' -------------------------------------------------------------------------------
''' <summary>
'''     テーブル名 : SyussekiM
''' </summary>
''' <remarks>
''' </remarks>
''' -------------------------------------------------------------------------------
Public Class LIST_JD_SYUSSEKI_M
    Inherits LIST_BASE

    '指定された生徒IDと学期種別から出席M情報を取得するコンストラクタです。
    Public Sub New(prmDB As ComLib.DB.clsDB, prmClassId As String)
        Try
            SelectList(prmDB, prmClassId)
        Catch ex As Exception
#If Config = "Debug" Then
            Dim clsLog As New ComLib.Log.clsLog(ComLib.LOG_KIND.LOG_OUT_CONSOLE)
            clsLog.LogPrint("コンストラクタを元に情報が取得できませんでしたコンストラクタをお確かめ下さい")
#End If
            ' Rethrowing without an argument keeps the original exception, so a failed load
            ' surfaces as a failed construction.
            Throw
        End Try
    End Sub

    '実際にデータを取得するメソッド
    Private Sub SelectList(prmDB As ComLib.DB.clsDB, prmClassId As String)
        Dim dt As DataTable
        Dim objTmp As JD_SYUSSEKI_M

        Try
            '初期化
            Call Clear()

            '取得したデーターをDBから取得する
            dt = SelectData(prmDB, prmClassId)

            ' Each row in the table becomes one list element, in the order the database returns
            ' them, since there is no ORDER BY.
            For Each rowTmp As DataRow In dt.Rows
                objTmp = New JD_SYUSSEKI_M

                With objTmp
                    'ここにそれぞれのテーブル内容を書く（ヘッダー固有）
                    .JidoId = rowTmp.Item("JidoId").ToString
                    ' Gaki and Month are stored as integers because NenkanValue compares them with
                    ' the term number and with the TC_INFO month bounds.
                    .Gaki = gfncNullDefInt(rowTmp.Item("Gaki").ToString)
                    .Month = gfncNullDefInt(rowTmp.Item("Month").ToString)
                    .Jnichi = gfncNullDefInt(rowTmp.Item("Jnichi").ToString)
                    .Teishi = gfncNullDefInt(rowTmp.Item("Teishi").ToString)
                    .Kibiki = gfncNullDefInt(rowTmp.Item("Kibiki").ToString)
                    .Byouki = gfncNullDefInt(rowTmp.Item("Byouki").ToString)
                    .Jiko = gfncNullDefInt(rowTmp.Item("Jiko").ToString)
                    .Chikoku = gfncNullDefInt(rowTmp.Item("Chikoku").ToString)
                    .Soutai = gfncNullDefInt(rowTmp.Item("Soutai").ToString)
                End With

                Me.Add(objTmp)

            Next

        Catch ex As Exception
            Throw
        Finally
            ' If SelectData failed, dt was never assigned, so the check keeps Finally from
            ' throwing a second exception.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If

        End Try

    End Sub

    '実際のデータを取得するメソッド
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB, _
                          ByVal prmClassId As String) As DataTable
        Dim objDT As DataTable = Nothing
        Dim sbSql As New System.Text.StringBuilder


        Try


            With sbSql

                'SQL BUILD

                .AppendLine(" SELECT ")
                .AppendLine("      B.JidoId")
                .AppendLine("     ,B.Gaki")
                .AppendLine("     ,B.Month")
                .AppendLine("     ,B.Jnichi")
                .AppendLine("     ,B.Teishi")
                .AppendLine("     ,B.Kibiki")
                .AppendLine("     ,B.Byouki")
                .AppendLine("     ,B.Jiko")
                .AppendLine("     ,B.Chikoku")
                .AppendLine("     ,B.Soutai")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS A ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     D_SYUSSEKI_M B ")
                .AppendLine(" ON ")
                ' Because the join key is JidoId only, a student with more than one D_JIDO_CLASS
                ' row for this class ID yields duplicate monthly rows.
                .AppendLine("     A.JidoId = B.JidoId ")
                .AppendLine(" WHERE ")
                ' A constant true condition, so every filter after it can be written with AND.
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
                'Execute SQL
                objDT = prmDB.Fill(.ToString)

            End With

            Return objDT

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Function

    ''' <summary>
    ''' 年間累計出欠情報を返すメソッドです.
    ''' </summary>
    ''' <param name="prmJidoId">対象となる生徒IDを指定します.</param>
    ''' <param name="prmTC_INFO">出欠情報を格納したTCクラスを指定します.</param>
    ''' <returns></returns>
    Public Function NenkanValue(ByVal prmJidoId As String, prmTC_INFO As TC_INFO) As JD_SYUSSEKI_S
        ' All counts start at 0 rather than -1, so SumNisuu adds onto them from the first matching
        ' month.
        Dim objTmp As New JD_SYUSSEKI_S

        '初期化
        objTmp.Jnichi = 0
        objTmp.YouSyuseki = 0
        objTmp.Byouki = 0
        objTmp.Jiko = 0
        objTmp.Syuseki = 0
        objTmp.Teishi = 0
        objTmp.Kibiki = 0
        objTmp.Chikoku = 0
        objTmp.Soutai = 0

        For Each obj As JD_SYUSSEKI_M In Me
            ' Only the requested student's rows take part, and every call scans the whole list.
            If obj.JidoId <> prmJidoId Then
                Continue For
            End If

            '一期出欠(4月-7月)
            For i As Integer = prmTC_INFO.F1 To prmTC_INFO.T1
                ' A row counts for the first window when its Gaki is 1 and its Month is one of
                ' F1..T1. For example, with F1 = 4 and T1 = 7, rows for months 4, 5, 6 and 7 add
                ' up, e.g. Byouki 1, 0, 2, 0 gives 3. A row for month 9 with Gaki 1 is ignored.
                If obj.Month <> i OrElse obj.Gaki <> 1 Then
                    Continue For
                End If
                objTmp.JidoId = prmJidoId
                objTmp.Jnichi = SumNisuu(objTmp.Jnichi, obj.Jnichi)
                objTmp.YouSyuseki = SumNisuu(objTmp.YouSyuseki, obj.YouSyuseki)
                objTmp.Byouki = SumNisuu(objTmp.Byouki, obj.Byouki)
                objTmp.Jiko = SumNisuu(objTmp.Jiko, obj.Jiko)
                objTmp.Syuseki = SumNisuu(objTmp.Syuseki, obj.Syuseki)
                objTmp.Teishi = SumNisuu(objTmp.Teishi, obj.Teishi)
                objTmp.Kibiki = SumNisuu(objTmp.Kibiki, obj.Kibiki)
                objTmp.Chikoku = SumNisuu(objTmp.Chikoku, obj.Chikoku)
                objTmp.Soutai = SumNisuu(objTmp.Soutai, obj.Soutai)
            Next

            '二期出欠(9月-11月)(9月-12月)
            For i As Integer = prmTC_INFO.F2 To prmTC_INFO.T2
                ' The second window requires Gaki = 2 and Month within F2..T2. The Gaki check
                ' alone keeps a row from being counted in two windows, even if the month ranges
                ' overlap.
                If obj.Month <> i OrElse obj.Gaki <> 2 Then
                    Continue For
                End If
                objTmp.JidoId = prmJidoId
                objTmp.Jnichi = SumNisuu(objTmp.Jnichi, obj.Jnichi)
                objTmp.YouSyuseki = SumNisuu(objTmp.YouSyuseki, obj.YouSyuseki)
                objTmp.Byouki = SumNisuu(objTmp.Byouki, obj.Byouki)
                objTmp.Jiko = SumNisuu(objTmp.Jiko, obj.Jiko)
                objTmp.Syuseki = SumNisuu(objTmp.Syuseki, obj.Syuseki)
                objTmp.Teishi = SumNisuu(objTmp.Teishi, obj.Teishi)
                objTmp.Kibiki = SumNisuu(objTmp.Kibiki, obj.Kibiki)
                objTmp.Chikoku = SumNisuu(objTmp.Chikoku, obj.Chikoku)
                objTmp.Soutai = SumNisuu(objTmp.Soutai, obj.Soutai)
            Next

            '３学期生の場合
            If prmTC_INFO.Gakisei <> 0 Then
                ' This skips to the next row of the outer loop. A nonzero Gakisei therefore
                ' removes every third-window row from the yearly total.
                Continue For
            End If

            '三期出欠(12月-3月)(1月-3月)
            For i As Integer = prmTC_INFO.F3 To prmTC_INFO.T3
                ' The third window requires Gaki = 3 and Month within F3..T3.
                If obj.Month <> i OrElse obj.Gaki <> 3 Then
                    Continue For
                End If
                objTmp.JidoId = prmJidoId
                objTmp.Jnichi = SumNisuu(objTmp.Jnichi, obj.Jnichi)
                objTmp.YouSyuseki = SumNisuu(objTmp.YouSyuseki, obj.YouSyuseki)
                objTmp.Byouki = SumNisuu(objTmp.Byouki, obj.Byouki)
                objTmp.Jiko = SumNisuu(objTmp.Jiko, obj.Jiko)
                objTmp.Syuseki = SumNisuu(objTmp.Syuseki, obj.Syuseki)
                objTmp.Teishi = SumNisuu(objTmp.Teishi, obj.Teishi)
                objTmp.Kibiki = SumNisuu(objTmp.Kibiki, obj.Kibiki)
                objTmp.Chikoku = SumNisuu(objTmp.Chikoku, obj.Chikoku)
                objTmp.Soutai = SumNisuu(objTmp.Soutai, obj.Soutai)
            Next
        Next

        Return objTmp
    End Function

    Private Function SumNisuu(intValue1 As Integer, intValue2 As Integer) As Integer

        ' Sums two counts where -1 means absent. An absent left value takes the right value, and
        ' an absent right value leaves the left unchanged. For example, (2, 3) gives 5 and (2, -1)
        ' gives 2.
        If intValue1 <> -1 Then
            If intValue2 <> -1 Then
                intValue1 += intValue2
            End If
        Else
            intValue1 = intValue2
        End If
        Return intValue1

    End Function

End Class
