Imports ComShare.clsUtil

''' <summary>
''' Holds one teacher's Syuseki value from M_SENSEI_FNC together with change flags. AddFlg starts at
''' 1 and ModFlg at -1, and the Syuseki setter sets ModFlg to 1 whenever the value really changes.
''' LoadData queries the row for a TeacherId and copies its fields through the properties. Only
''' after that does it set AddFlg and ModFlg to 0, so a loaded object reads as existing and
''' unmodified. DelFlg is not changed by any code here.
''' </summary>
Public Class TC_FNC
    Property TeacherId As String = String.Empty

    Private _Syuseki As Integer = -1
    Property Syuseki As Integer
        Get
            Return (_Syuseki)
        End Get
        Set(value As Integer)
            ' Assigning the current value, such as -1 to a fresh object, leaves ModFlg as it is.
            If value <> _Syuseki Then
                _Syuseki = value
                ModFlg = 1
            End If
        End Set
    End Property

    Property AddFlg As Integer = 1

    Property ModFlg As Integer = -1

    Property DelFlg As Integer = -1

    ''' <summary>
    ''' データロード
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmTeacherId"></param>
    ''' <remarks></remarks>
    Public Sub LoadData(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        Try

            Using dt As DataTable = SelectData(prmDB, prmTeacherId)
                ' If no row matches the ID, Rows(0) throws and the exception propagates out of
                ' LoadData.
                With dt.Rows(0)

                    TeacherId = .Item("TeacherId").ToString()
                    Syuseki = gfncNullDefInt(.Item("Syuseki").ToString())

                    ' These resets must follow the property assignments, since setting Syuseki may
                    ' just have set ModFlg to 1.
                    AddFlg = 0
                    ModFlg = 0

                End With
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmTeacherId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String) As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim strSQL As New Text.StringBuilder

            With strSQL

                .AppendLine(" SELECT ")
                '----------------------------------------
                '先生ID
                '----------------------------------------
                .AppendLine("      TeacherId")
                '----------------------------------------
                '集計時数
                '----------------------------------------
                .AppendLine("     ,Syuseki")
                .AppendLine(" FROM ")
                .AppendLine("     M_SENSEI_FNC ")
                .AppendLine(" WHERE ")
                ' Always true, so the condition below can start with AND.
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     TeacherId = " & gfncNullCnvStr(prmTeacherId))

            End With

            dt = prmDB.Fill(strSQL.ToString)

            Return (dt)
        Catch ex As Exception
            Throw
        End Try

    End Function
End Class
