Imports ComShare.clsUtil

''' <summary>
''' Holds one teacher's row from M_SENSEI, which is the name plus the F1 to T3 and Gakisei values,
''' and tracks edits in ModFlg. Every property except TeacherId and ModFlg sets ModFlg to 1 when
''' assigned a different value. LoadData fetches the row for a TeacherId through SelectData and
''' assigns each column through those setters. It then sets ModFlg back to 0, so only edits made
''' after loading leave it at 1. Unlike TC_FNC, there is no add or delete flag, and ModFlg starts at
''' 0.
''' </summary>
Public Class TC_INFO
    ''' <summary>
    ''' Plain property; changing the ID does not touch ModFlg.
    ''' </summary>
    Property TeacherId As String = String.Empty

    Private _TeacherNm As String = String.Empty
    Property TeacherNm As String
        Get
            Return (_TeacherNm)
        End Get
        Set(value As String)
            ' VB string comparison treats Nothing like an empty string, so assigning Nothing to
            ' the initial empty name does not set ModFlg.
            If value <> _TeacherNm Then
                _TeacherNm = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each numeric field starts at -1 and follows the same rule: a differing value is stored and
    ''' sets ModFlg to 1, and an equal one is ignored.
    ''' </summary>
    Private _F1 As Integer = -1
    Property F1 As Integer
        Get
            Return (_F1)
        End Get
        Set(value As Integer)
            If value <> _F1 Then
                _F1 = value
                ModFlg = 1
            End If
        End Set
    End Property

    Private _T1 As Integer = -1
    Property T1 As Integer
        Get
            Return (_T1)
        End Get
        Set(value As Integer)
            If value <> _T1 Then
                _T1 = value
                ModFlg = 1
            End If
        End Set
    End Property

    Private _F2 As Integer = -1
    Property F2 As Integer
        Get
            Return (_F2)
        End Get
        Set(value As Integer)
            If value <> _F2 Then
                _F2 = value
                ModFlg = 1
            End If
        End Set
    End Property

    Private _T2 As Integer = -1
    Property T2 As Integer
        Get
            Return (_T2)
        End Get
        Set(value As Integer)
            If value <> _T2 Then
                _T2 = value
                ModFlg = 1
            End If
        End Set
    End Property

    Private _F3 As Integer = -1
    Property F3 As Integer
        Get
            Return (_F3)
        End Get
        Set(value As Integer)
            If value <> _F3 Then
                _F3 = value
                ModFlg = 1
            End If
        End Set
    End Property

    Private _T3 As Integer = -1
    Property T3 As Integer
        Get
            Return (_T3)
        End Get
        Set(value As Integer)
            If value <> _T3 Then
                _T3 = value
                ModFlg = 1
            End If
        End Set
    End Property

    Private _Gakisei As Integer = -1
    Property Gakisei As Integer
        Get
            Return (_Gakisei)
        End Get
        Set(value As Integer)
            If value <> _Gakisei Then
                _Gakisei = value
                ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts at 0, so a fresh object counts as unmodified until a setter receives a value
    ''' different from its default.
    ''' </summary>
    Property ModFlg As Integer = 0

    ''' <summary>
    ''' データロード
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmTeacherId"></param>
    ''' <remarks></remarks>
    Public Sub LoadData(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String)
        Try

            Using dt As DataTable = SelectData(prmDB, prmTeacherId)
                ' Only the first row is read; an empty result makes Rows(0) throw.
                With dt.Rows(0)

                    TeacherId = .Item("TeacherId").ToString()
                    ' On a fresh object, loading a name such as ABC differs from the empty default
                    ' and sets ModFlg to 1, which the reset below then clears.
                    TeacherNm = .Item("TeacherNm").ToString()
                    F1 = gfncNullDefInt(.Item("F1").ToString())
                    T1 = gfncNullDefInt(.Item("T1").ToString())
                    F2 = gfncNullDefInt(.Item("F2").ToString())
                    T2 = gfncNullDefInt(.Item("T2").ToString())
                    F3 = gfncNullDefInt(.Item("F3").ToString())
                    T3 = gfncNullDefInt(.Item("T3").ToString())
                    Gakisei = gfncNullDefInt(.Item("Gakisei").ToString())
                    ' Must come after all the assignments above; if it were moved earlier, the
                    ' load itself would leave the object marked as modified.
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
                .AppendLine("      TeacherId ")
                .AppendLine("     ,TeacherNm ")
                .AppendLine("     ,F1 ")
                .AppendLine("     ,T1 ")
                .AppendLine("     ,F2 ")
                .AppendLine("     ,T2 ")
                .AppendLine("     ,F3 ")
                .AppendLine("     ,T3 ")
                .AppendLine("     ,Gakisei ")
                .AppendLine(" FROM ")
                .AppendLine("     M_SENSEI ")
                .AppendLine(" WHERE ")
                ' Always-true condition so that each filter can be appended with AND.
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
