' Reads the D_JIDO_CLASS rows that match one class ID and one GakkiKbn value into this list, with
' one D_JIDO_CLASS object per row. The constructor calls SelectList. SelectList empties the list,
' gets a DataTable from SelectData and copies each row's three columns into a new object before
' adding it. Any failure is rethrown to the caller, and Debug builds first write a console log
' line.
Imports ComShare.clsUtil

Public Class LIST_D_JIDO_CLASS
    Inherits LIST_BASE

    '指定された生徒IDと学期種別から生徒在籍クラスクラスの情報を取得するコンストラクタです。
    Public Sub New(prmDB As ComLib.DB.clsDB, prmClassId As String, prmGakkiKbn As Integer)
        Try
            SelectList(prmDB, prmClassId, prmGakkiKbn)
        Catch ex As Exception
#If Config = "Debug" Then
            Dim clsLog As New ComLib.Log.clsLog(ComLib.LOG_KIND.LOG_OUT_CONSOLE)
            clsLog.LogPrint("コンストラクタを元に情報が取得できませんでしたコンストラクタをお確かめ下さい")
#End If
            ' A bare Throw keeps the original exception and stack trace, so the caller gets no
            ' object at all rather than a half-filled list.
            Throw
        End Try
    End Sub

    '実際にデータを取得するメソッド
    Private Sub SelectList(prmDB As ComLib.DB.clsDB, prmClassId As String, prmGakkiKbn As Integer)
        Dim dt As DataTable
        Dim objTmp As D_JIDO_CLASS

        Try
            '初期化
            Call Clear()

            '取得したデーターをDBから取得する
            dt = SelectData(prmDB, prmClassId, prmGakkiKbn)

            For Each rowTmp As DataRow In dt.Rows
                objTmp = New D_JIDO_CLASS

                With objTmp
                    'ここにそれぞれのテーブル内容を書く（ヘッダー固有）
                    .JidoId = rowTmp.Item("JidoId").ToString
                    .ClassId = rowTmp.Item("ClassId").ToString
                    ' DBNull.ToString gives an empty string, so a null GakkiKbn reaches
                    ' gfncNullDefInt as text instead of failing on a cast here.
                    .GakkiKbn = gfncNullDefInt(rowTmp.Item("GakkiKbn").ToString)
                End With

                Me.Add(objTmp)

            Next

        Catch ex As Exception
            Throw
        Finally
            ' dt is still Nothing when SelectData throws, which is why Finally checks it before
            ' calling Dispose.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If

        End Try

    End Sub

    '実際のデータを取得するメソッド
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB, _
                          ByVal prmClassId As String, _
                          ByVal prmGakkiKbn As Integer) As DataTable
        Dim objDT As DataTable = Nothing
        Dim sbSql As New System.Text.StringBuilder


        Try


            With sbSql

                'SQL BUILD

                .AppendLine(" SELECT ")
                .AppendLine("      JidoId ")
                .AppendLine("     ,ClassId ")
                .AppendLine("     ,GakkiKbn ")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS ")
                .AppendLine(" WHERE ")
                ' 0 = 0 is always true, so each real condition below can begin with AND.
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     ClassId = " & gfncNullCnvStr(prmClassId))
                .AppendLine(" AND ")
                .AppendLine("     GakkiKbn = " & prmGakkiKbn.ToString)
                'Execute SQL
                objDT = prmDB.Fill(.ToString)

            End With



            Return objDT

        Catch ex As Exception
            Throw
        Finally

        End Try

    End Function


End Class
