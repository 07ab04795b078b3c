' Loads the per-term attendance totals from D_SYUSSEKI_S, including YouSyuseki and Syuseki, for
' every student whose D_JIDO_CLASS row has the given class ID, and can combine one student's terms
' into a yearly total. The constructor calls SelectList, which clears the list, runs the joined
' query in SelectData and maps each row to a JD_SYUSSEKI_S. NenkanValue adds up the rows for one
' JidoId with SumNisuu, where -1 means no value. Terms 1 and 2 always count, and term 3 counts
' only when TC_INFO.Gakisei is 0.
Imports System.Text
Imports ComShare.clsUtil

''' -------------------------------------------------------------------------------
''' <summary>
'''     テーブル名 : SyussekiS
''' </summary>
''' <remarks>
''' </remarks>
''' -------------------------------------------------------------------------------
Public Class LIST_JD_SYUSSEKI_S
    Inherits LIST_BASE

    '指定された生徒IDと学期種別から出席S情報を取得するコンストラクタです。
    Public Sub New(prmDB As ComLib.DB.clsDB, prmClassId As String)
        Try
            SelectList(prmDB, prmClassId)
        Catch ex As Exception
#If Config = "Debug" Then
            Dim clsLog As New ComLib.Log.clsLog(ComLib.LOG_KIND.LOG_OUT_CONSOLE)
            clsLog.LogPrint("コンストラクタを元に情報が取得できませんでしたコンストラクタをお確かめ下さい")
#End If
            ' Rethrowing keeps the original exception for the caller, and the list is not
            ' returned.
            Throw
        End Try
    End Sub

    '実際にデータを取得するメソッド
    Private Sub SelectList(prmDB As ComLib.DB.clsDB, prmClassId As String)
        Dim dt As DataTable
        Dim objTmp As JD_SYUSSEKI_S

        Try
            '初期化
            Call Clear()

            '取得したデーターをDBから取得する
            dt = SelectData(prmDB, prmClassId)

            For Each rowTmp As DataRow In dt.Rows
                objTmp = New JD_SYUSSEKI_S

                With objTmp
                    'ここにそれぞれのテーブル内容を書く（ヘッダー固有）
                    .JidoId = rowTmp.Item("JidoId").ToString
                    ' Rows here are whole terms, so Gaki is the only period column and no Month is
                    ' read.
                    .Gaki = gfncNullDefInt(rowTmp.Item("Gaki").ToString)
                    .Jnichi = gfncNullDefInt(rowTmp.Item("Jnichi").ToString)
                    .Teishi = gfncNullDefInt(rowTmp.Item("Teishi").ToString)
                    .Kibiki = gfncNullDefInt(rowTmp.Item("Kibiki").ToString)
                    .Byouki = gfncNullDefInt(rowTmp.Item("Byouki").ToString)
                    .Jiko = gfncNullDefInt(rowTmp.Item("Jiko").ToString)
                    .Chikoku = gfncNullDefInt(rowTmp.Item("Chikoku").ToString)
                    .Soutai = gfncNullDefInt(rowTmp.Item("Soutai").ToString)
                    ' YouSyuseki and Syuseki are filled here from their own columns, and
                    ' NenkanValue sums them like the other counts.
                    .YouSyuseki = gfncNullDefInt(rowTmp.Item("YouSyuseki").ToString)
                    .Syuseki = gfncNullDefInt(rowTmp.Item("Syuseki").ToString)
                End With

                Me.Add(objTmp)

            Next

        Catch ex As Exception
            Throw
        Finally
            ' dt is Nothing when SelectData throws, so Dispose is called only on a table that was
            ' actually returned.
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
                .AppendLine("     ,B.Jnichi")
                .AppendLine("     ,B.Teishi")
                .AppendLine("     ,B.Kibiki")
                .AppendLine("     ,B.Byouki")
                .AppendLine("     ,B.Jiko")
                .AppendLine("     ,B.Chikoku")
                .AppendLine("     ,B.Soutai")
                .AppendLine("     ,B.YouSyuseki")
                .AppendLine("     ,B.Syuseki")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS A ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     D_SYUSSEKI_S B ")
                .AppendLine(" ON ")
                ' Joining on JidoId alone means a student listed under this class in several
                ' D_JIDO_CLASS rows returns each term row once per listing.
                .AppendLine("     A.JidoId = B.JidoId ")
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                ' The class filter comes after 0 = 0, which is always true, so it can start with
                ' AND.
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
        ' Totals start at 0. JidoId is assigned only on a matching row, so with no match every
        ' count stays 0.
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

        For Each obj As JD_SYUSSEKI_S In Me
            If obj.JidoId <> prmJidoId Then
                Continue For
            End If

            '一期出欠(4月-7月)(9月-11月)
            If obj.Gaki = 1 OrElse obj.Gaki = 2 OrElse (obj.Gaki = 3 AndAlso prmTC_INFO.Gakisei = 0) Then

                ' The TC_INFO month bounds are not used here, only Gakisei. For example, Gaki 1
                ' with Jnichi 70 and Gaki 2 with Jnichi 80 sum to 150. A Gaki 3 row is added only
                ' when Gakisei is 0, and rows with any other Gaki are ignored.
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
            End If

        Next

        Return objTmp
    End Function

    Private Function SumNisuu(intValue1 As Integer, intValue2 As Integer) As Integer

        ' A -1 on either side is treated as missing. (-1, 4) gives 4, (6, -1) stays 6, and (6, 4)
        ' gives 10.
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
