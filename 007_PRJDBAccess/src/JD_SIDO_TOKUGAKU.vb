''' <summary>
''' Reads three kinds of per-student detail rows for one class and keeps them as typed items in
''' lists based on LIST_BASE. Each list follows the same path. The constructor receives a clsDB and
''' a class id. SelectList clears the list and calls SelectData, which joins D_JIDO_CLASS to one
''' detail table on JidoId and filters on A.ClassId. Each returned row becomes an item passed to
''' Add, and FindData later scans those items by key. The query runs only inside the constructor, so
''' database changes made afterwards appear only in a newly constructed list.
''' </summary>
Public Class LIST_JD_SIDO_HYOKA
    Inherits LIST_BASE

    ''' <summary>
    ''' Set by the loading constructor and read by SelectData; the parameterless constructor leaves
    ''' it Nothing, and no method here loads through that instance.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB _
                 , ByVal prmClassId As String _
                  )

        Try
            ' This must be assigned before SelectList runs, because SelectData takes the
            ' connection from this field rather than from an argument.
            _DB = prmDB

            ' Loading happens entirely inside New, so a failing query or conversion propagates out
            ' of the constructor and the caller never receives a partly filled list.
            Call SelectList(prmClassId)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Gives an empty list with no connection; SelectList is private and needs _DB, so items can
    ''' arrive only through Add called by other code.
    ''' </summary>
    Public Sub New()
        _DB = Nothing
    End Sub

    Private Sub SelectList(ByVal prmClassId As String _
                          )
        Try
            ' Starts from an empty list so that it holds only rows of the requested class.
            Me.Clear()

            ' The table is disposed when the loop ends; the items keep the strings and integers
            ' read from it, not the DataRow objects.
            Using dt As System.Data.DataTable = SelectData(prmClassId)
                Dim dr As System.Data.DataRow
                For Each dr In dt.Rows
                    Dim klass As New JD_SIDO_HYOKA
                    klass.JidoId = dr("JidoId").ToString()
                    ' Numeric cells go through their string form, so a DBNull cell reaches
                    ' gfncNullDefInt as the empty string that DBNull.ToString returns.
                    klass.Gaki = ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString())
                    klass.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString())
                    klass.KantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString())
                    klass.Hyoka = dr("Hyoka").ToString()
                    ' Neither flag is a query column; every item built here gets 0 for both.
                    klass.AddFlg = 0
                    klass.ModFlg = 0

                    Call Me.Add(klass)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Each D_SIDO_HYOKA row appears once for every D_JIDO_CLASS row with the same JidoId and the
    ''' requested ClassId.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String _
                               ) As System.Data.DataTable
        Try
            Dim dt As System.Data.DataTable = Nothing
            Dim sb As New System.Text.StringBuilder

            sb.AppendLine(" SELECT ")
            sb.AppendLine("      B.JidoId")
            sb.AppendLine("     ,B.Gaki")
            sb.AppendLine("     ,B.SubjectCd")
            sb.AppendLine("     ,B.KantenCd")
            sb.AppendLine("     ,B.Hyoka")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_SIDO_HYOKA B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            sb.AppendLine(" WHERE ")
            ' Because "0 = 0" is always true, every real condition can follow with a leading AND,
            ' and the first condition needs no special case.
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            ' No quotes are added around the value here, so whatever gfncNullCnvStr returns must
            ' itself form the whole right-hand side of the comparison.
            sb.AppendLine("     A.ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmClassId))
            dt = _DB.Fill(sb.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the first item, in query order, whose four key fields all match, or Nothing if none
    ''' do. For example, FindData(id, 1, 3, 2) passes over an item with KantenCd 1 even when the
    ''' other three fields agree.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, _
                             ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer, _
                             ByVal prmKantenCd As Integer) As JD_SIDO_HYOKA
        For Each wk As JD_SIDO_HYOKA In Me
            Dim rtn As Boolean = wk.JidoId = prmJidoId AndAlso _
                wk.Gaki = prmGaki AndAlso _
                wk.SubjectCd = prmSubjectCd AndAlso _
                wk.KantenCd = prmKantenCd
            If rtn = True Then
                Return wk
            End If
        Next
        Return Nothing
    End Function
End Class

''' <summary>
''' Has the same shape as LIST_JD_SIDO_HYOKA, but it reads D_SIDO_HYOTEI and its key has no
''' KantenCd.
''' </summary>
Public Class LIST_JD_SIDO_HYOTEI
    Inherits LIST_BASE

    Private _DB As ComLib.DB.clsDB = Nothing

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB _
                 , ByVal prmClassId As String _
                  )

        Try
            _DB = prmDB

            Call SelectList(prmClassId)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub New()
        _DB = Nothing
    End Sub

    Private Sub SelectList(ByVal prmClassId As String _
                          )
        Try
            Me.Clear()

            Using dt As System.Data.DataTable = SelectData(prmClassId)
                Dim dr As System.Data.DataRow
                For Each dr In dt.Rows
                    Dim klass As New JD_SIDO_HYOTEI
                    klass.JidoId = dr("JidoId").ToString()
                    klass.Gaki = ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString())
                    klass.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString())
                    ' Hyotei is stored as an Integer, unlike Hyoka in the list above, which stays
                    ' a string; KakuteiFlg is converted the same way.
                    klass.Hyotei = ComShare.clsUtil.gfncNullDefInt(dr("Hyotei").ToString())
                    klass.KakuteiFlg = ComShare.clsUtil.gfncNullDefInt(dr("KakuteiFlg").ToString())
                    klass.AddFlg = 0
                    klass.ModFlg = 0

                    Call Me.Add(klass)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The FROM, join and filter match the HYOKA query; only the detail table and two of the
    ''' selected columns differ.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String _
                               ) As System.Data.DataTable
        Try
            Dim dt As System.Data.DataTable = Nothing
            Dim sb As New System.Text.StringBuilder

            sb.AppendLine(" SELECT ")
            sb.AppendLine("      B.JidoId")
            sb.AppendLine("     ,B.Gaki")
            sb.AppendLine("     ,B.SubjectCd")
            sb.AppendLine("     ,B.Hyotei")
            sb.AppendLine("     ,B.KakuteiFlg")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_SIDO_HYOTEI B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     A.ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmClassId))
            dt = _DB.Fill(sb.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Matches on three fields. If the join returns two rows with the same JidoId, Gaki and
    ''' SubjectCd, only the first can ever be returned.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String, _
                             ByVal prmGaki As Integer, _
                             ByVal prmSubjectCd As Integer) As JD_SIDO_HYOTEI
        For Each wk As JD_SIDO_HYOTEI In Me
            Dim rtn As Boolean = wk.JidoId = prmJidoId AndAlso _
                wk.Gaki = prmGaki AndAlso _
                wk.SubjectCd = prmSubjectCd
            If rtn = True Then
                Return wk
            End If
        Next
        Return Nothing
    End Function
End Class

''' <summary>
''' Keeps no connection field and has no parameterless constructor; the clsDB is passed down through
''' SelectList to SelectData and is not held after construction.
''' </summary>
Public Class LIST_JD_SIDO_TOKUGAKU
    Inherits LIST_BASE

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB _
                 , ByVal prmClassId As String _
                  )

        Try
            Call SelectList(prmDB, prmClassId)

        Catch ex As Exception
            Throw
        End Try
    End Sub


    Private Sub SelectList(ByVal prmDB As ComLib.DB.clsDB _
                         , ByVal prmClassId As String _
                          )
        Try
            Me.Clear()

            Using dt As System.Data.DataTable = SelectData(prmDB, prmClassId)
                Dim dr As System.Data.DataRow
                For Each dr In dt.Rows
                    ' Unlike the other two lists, no AddFlg or ModFlg is set on these items.
                    Dim klass As New JD_SIDO_TOKUGAKU
                    klass.JidoId = dr("JidoId").ToString()
                    klass.Hyoka = dr("Hyoka").ToString()
                    ' Hyoka1 through Hyoka8 always exist as result columns, because SelectData
                    ' substitutes empty-string columns when the table lacks them; in that case
                    ' these fields hold "".
                    klass.Hyoka1 = dr("Hyoka1").ToString()
                    klass.Hyoka2 = dr("Hyoka2").ToString()
                    klass.Hyoka3 = dr("Hyoka3").ToString()
                    klass.Hyoka4 = dr("Hyoka4").ToString()
                    klass.Hyoka5 = dr("Hyoka5").ToString()
                    klass.Hyoka6 = dr("Hyoka6").ToString()
                    klass.Hyoka7 = dr("Hyoka7").ToString()
                    klass.Hyoka8 = dr("Hyoka8").ToString()

                    Call Me.Add(klass)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Function SelectData(ByVal prmDB As ComLib.DB.clsDB _
                              , ByVal prmClassId As String _
                               ) As System.Data.DataTable
        Try
            Dim dt As System.Data.DataTable = Nothing
            Dim sb As New System.Text.StringBuilder

            sb.AppendLine(" SELECT ")
            sb.AppendLine("      B.JidoId")
            sb.AppendLine("     ,B.Hyoka")
            ' The column check runs on every load and tests only Hyoka1; when it is found, Hyoka2
            ' through Hyoka8 are selected as well, so all eight columns must exist together.
            If prmDB.IsExistColumn("D_SIDO_TOKUGAKU", "Hyoka1") Then
                sb.AppendLine("     ,B.Hyoka1")
                sb.AppendLine("     ,B.Hyoka2")
                sb.AppendLine("     ,B.Hyoka3")
                sb.AppendLine("     ,B.Hyoka4")
                sb.AppendLine("     ,B.Hyoka5")
                sb.AppendLine("     ,B.Hyoka6")
                sb.AppendLine("     ,B.Hyoka7")
                sb.AppendLine("     ,B.Hyoka8")
            Else
                ' The aliases keep the column names the same in both branches. Without them, the
                ' dr("Hyoka1") lookups in SelectList would throw, because the DataRow indexer
                ' fails for a column the table does not contain.
                sb.AppendLine("     ,'' AS Hyoka1")
                sb.AppendLine("     ,'' AS Hyoka2")
                sb.AppendLine("     ,'' AS Hyoka3")
                sb.AppendLine("     ,'' AS Hyoka4")
                sb.AppendLine("     ,'' AS Hyoka5")
                sb.AppendLine("     ,'' AS Hyoka6")
                sb.AppendLine("     ,'' AS Hyoka7")
                sb.AppendLine("     ,'' AS Hyoka8")
            End If
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_SIDO_TOKUGAKU B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     A.ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmClassId))
            ' The class id filter is built the same way as in the two lists above.
            dt = prmDB.Fill(sb.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Keyed only by JidoId, so one entry per student is expected; if the join yields several, the
    ''' first in result order wins.
    ''' </summary>
    Public Function FindData(ByVal prmJidoId As String) As JD_SIDO_TOKUGAKU
        For Each wk As JD_SIDO_TOKUGAKU In Me
            If wk.JidoId = prmJidoId Then
                Return wk
            End If
        Next
        Return Nothing
    End Function
End Class
