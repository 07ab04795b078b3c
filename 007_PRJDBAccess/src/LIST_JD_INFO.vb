''' <summary>
''' Loads one class's per-student information records, one item per D_JIDO_INFO row, into a
''' LIST_BASE list, and answers lookups and yearly totals from those items. The constructor stores
''' the connection and calls SelectList. SelectList fills the list from the SelectData query, which
''' joins D_JIDO_CLASS, D_JIDO and D_JIDO_INFO. FindData then picks one item by Gaki and JidoId.
''' GetNenkan adds up the integer counters across a student's items into a new object. Both methods
''' work only on what the constructor loaded.
''' </summary>
Public Class LIST_JD_INFO
    Inherits LIST_BASE

    ''' <summary>
    ''' Read by SelectData for the query and for the DotokuSyoken column check; it is set once, in
    ''' the only constructor.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>
    ''' Holds the same pair of fields, Gaki and JidoId, that FindData matches on.
    ''' </summary>
    Private Structure FindStructure
        Dim Gaki As Integer
        Dim JidoId As String
    End Structure

    Dim _FindStructure As FindStructure

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB _
                 , ByVal prmClassId As String _
                  )

        Try
            ' This must be assigned before SelectList, because SelectData uses the field for both
            ' IsExistColumn and Fill.
            _DB = prmDB

            Call SelectList(prmClassId)

        Catch ex As Exception
            Throw
        End Try
    End Sub


    Private Sub SelectList(ByVal prmClassId As String _
                          )
        Try
            ' Clears the list so that only this class's rows remain after loading.
            Me.Clear()

            Using dt As System.Data.DataTable = SelectData(prmClassId)
                Dim dr As System.Data.DataRow
                For Each dr In dt.Rows
                    Dim klass As New JD_INFO
                    klass.JidoId = dr("JidoId").ToString()
                    ' Integer fields take the string form of the cell, so DBNull arrives at
                    ' gfncNullDefInt as "".
                    klass.Gaki = ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString())
                    klass.Sinnen = ComShare.clsUtil.gfncNullDefInt(dr("Sinnen").ToString())
                    klass.Sintuki = ComShare.clsUtil.gfncNullDefInt(dr("Sintuki").ToString())
                    klass.Sinhi = ComShare.clsUtil.gfncNullDefInt(dr("Sinhi").ToString())
                    ' Text fields keep the cell's string form; a DBNull cell becomes "".
                    klass.SGnaiyo = dr("SGnaiyo").ToString()
                    klass.SKanten = dr("SKanten").ToString()
                    klass.SHyouka = dr("SHyouka").ToString()
                    klass.ChartMemo = dr("ChartMemo").ToString()
                    klass.Study = dr("Study").ToString()
                    klass.Life = dr("Life").ToString()
                    klass.GKatsudo = dr("GKatsudo").ToString()
                    klass.GKanten = dr("GKanten").ToString()
                    klass.GHyouka = dr("GHyouka").ToString()
                    klass.Hight = dr("Hight").ToString()
                    klass.Weight = dr("Weight").ToString()
                    klass.Zako = dr("Zako").ToString()
                    klass.EyeR = dr("EyeR").ToString()
                    klass.EyeL = dr("EyeL").ToString()
                    klass.EyeB = dr("EyeB").ToString()
                    klass.EarR = dr("EarR").ToString()
                    klass.EarL = dr("EarL").ToString()
                    klass.EarB = dr("EarB").ToString()
                    klass.SMemo = dr("SMemo").ToString()
                    klass.Tainen = ComShare.clsUtil.gfncNullDefInt(dr("Tainen").ToString())
                    klass.Taituki = ComShare.clsUtil.gfncNullDefInt(dr("Taituki").ToString())
                    klass.Taihi = ComShare.clsUtil.gfncNullDefInt(dr("Taihi").ToString())
                    klass.Tai11R = dr("Tai11R").ToString()
                    klass.Tai11L = dr("Tai11L").ToString()
                    klass.Tai12R = dr("Tai12R").ToString()
                    klass.Tai12L = dr("Tai12L").ToString()
                    klass.Tai2 = dr("Tai2").ToString()
                    klass.Tai31 = dr("Tai31").ToString()
                    klass.Tai32 = dr("Tai32").ToString()
                    klass.Tai41 = dr("Tai41").ToString()
                    klass.Tai42 = dr("Tai42").ToString()
                    klass.Tai5 = dr("Tai5").ToString()
                    klass.Tai6 = dr("Tai6").ToString()
                    klass.Tai71 = dr("Tai71").ToString()
                    klass.Tai72 = dr("Tai72").ToString()
                    klass.Tai81 = dr("Tai81").ToString()
                    klass.Tai82 = dr("Tai82").ToString()
                    klass.Taisou = ComShare.clsUtil.gfncNullDefInt(dr("Taisou").ToString())
                    klass.TMemo = dr("TMemo").ToString()
                    klass.Gkatsu = dr("Gkatsu").ToString()
                    klass.Jkatsu = dr("Jkatsu").ToString()
                    klass.Ckatsu = dr("Ckatsu").ToString()
                    klass.Gyoji = dr("Gyoji").ToString()
                    klass.GkatsuM = dr("GkatsuM").ToString()
                    klass.JkatsuM = dr("JkatsuM").ToString()
                    klass.CkatsuM = dr("CkatsuM").ToString()
                    klass.GyojiM = dr("GyojiM").ToString()
                    klass.TSyoken = dr("TSyoken").ToString()
                    ' Jnichi, Teishi, Kibiki, Byouki and Jiko are integers here, and they are
                    ' among the counters that GetNenkan later sums for each student.
                    klass.Jnichi = ComShare.clsUtil.gfncNullDefInt(dr("Jnichi").ToString())
                    klass.Teishi = ComShare.clsUtil.gfncNullDefInt(dr("Teishi").ToString())
                    klass.Kibiki = ComShare.clsUtil.gfncNullDefInt(dr("Kibiki").ToString())
                    klass.Byouki = ComShare.clsUtil.gfncNullDefInt(dr("Byouki").ToString())
                    klass.Jiko = ComShare.clsUtil.gfncNullDefInt(dr("Jiko").ToString())
                    klass.Biko = dr("Biko").ToString()
                    klass.Koudou1 = dr("Koudou1").ToString()
                    klass.Koudou2 = dr("Koudou2").ToString()
                    klass.Koudou3 = dr("Koudou3").ToString()
                    klass.Koudou4 = dr("Koudou4").ToString()
                    klass.Koudou5 = dr("Koudou5").ToString()
                    klass.Koudou6 = dr("Koudou6").ToString()
                    klass.Koudou7 = dr("Koudou7").ToString()
                    klass.Koudou8 = dr("Koudou8").ToString()
                    klass.Koudou9 = dr("Koudou9").ToString()
                    klass.Koudou10 = dr("Koudou10").ToString()
                    klass.Koudoubiko = dr("Koudoubiko").ToString()
                    klass.Syoken = dr("Syoken").ToString()
                    ' The row always has this column, because SelectData supplies an empty-string
                    ' column when D_JIDO_INFO lacks it.
                    klass.DotokuSyoken = dr("DotokuSyoken").ToString()
                    ' Every loaded item starts with both flags at 0; neither comes from the query.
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
    ''' The SELECT reads every field SelectList expects from D_JIDO_INFO. The column names here and
    ''' the dr(...) names there must stay identical, or the row lookup throws.
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String _
                               ) As System.Data.DataTable
        Try
            Dim dt As System.Data.DataTable = Nothing
            Dim sb As New System.Text.StringBuilder


            sb.AppendLine(" SELECT ")

            sb.AppendLine("      C.JidoId ")
            sb.AppendLine("     ,C.Gaki ")
            sb.AppendLine("     ,C.Sinnen ")
            sb.AppendLine("     ,C.Sintuki ")
            sb.AppendLine("     ,C.Sinhi ")
            sb.AppendLine("     ,C.SGnaiyo ")
            sb.AppendLine("     ,C.SKanten ")
            sb.AppendLine("     ,C.SHyouka ")
            sb.AppendLine("     ,C.ChartMemo ")
            sb.AppendLine("     ,C.Study ")
            sb.AppendLine("     ,C.Life ")
            sb.AppendLine("     ,C.GKatsudo ")
            sb.AppendLine("     ,C.GKanten ")
            sb.AppendLine("     ,C.GHyouka ")
            sb.AppendLine("     ,C.Hight ")
            sb.AppendLine("     ,C.Weight ")
            sb.AppendLine("     ,C.Zako ")
            sb.AppendLine("     ,C.EyeR ")
            sb.AppendLine("     ,C.EyeL ")
            sb.AppendLine("     ,C.EyeB ")
            sb.AppendLine("     ,C.EarR ")
            sb.AppendLine("     ,C.EarL ")
            sb.AppendLine("     ,C.EarB ")
            sb.AppendLine("     ,C.SMemo ")
            sb.AppendLine("     ,C.Tainen ")
            sb.AppendLine("     ,C.Taituki ")
            sb.AppendLine("     ,C.Taihi ")
            sb.AppendLine("     ,C.Tai11R ")
            sb.AppendLine("     ,C.Tai11L ")
            sb.AppendLine("     ,C.Tai12R ")
            sb.AppendLine("     ,C.Tai12L ")
            sb.AppendLine("     ,C.Tai2 ")
            sb.AppendLine("     ,C.Tai31 ")
            sb.AppendLine("     ,C.Tai32 ")
            sb.AppendLine("     ,C.Tai41 ")
            sb.AppendLine("     ,C.Tai42 ")
            sb.AppendLine("     ,C.Tai5 ")
            sb.AppendLine("     ,C.Tai6 ")
            sb.AppendLine("     ,C.Tai71 ")
            sb.AppendLine("     ,C.Tai72 ")
            sb.AppendLine("     ,C.Tai81 ")
            sb.AppendLine("     ,C.Tai82 ")
            sb.AppendLine("     ,C.Taisou ")
            sb.AppendLine("     ,C.TMemo ")
            sb.AppendLine("     ,C.Gkatsu ")
            sb.AppendLine("     ,C.Jkatsu ")
            sb.AppendLine("     ,C.Ckatsu ")
            sb.AppendLine("     ,C.Gyoji ")
            sb.AppendLine("     ,C.GkatsuM ")
            sb.AppendLine("     ,C.JkatsuM ")
            sb.AppendLine("     ,C.CkatsuM ")
            sb.AppendLine("     ,C.GyojiM ")
            sb.AppendLine("     ,C.TSyoken ")
            sb.AppendLine("     ,C.Jnichi ")
            sb.AppendLine("     ,C.Teishi ")
            sb.AppendLine("     ,C.Kibiki ")
            sb.AppendLine("     ,C.Byouki ")
            sb.AppendLine("     ,C.Jiko ")
            sb.AppendLine("     ,C.Biko ")
            sb.AppendLine("     ,C.Koudou1 ")
            sb.AppendLine("     ,C.Koudou2 ")
            sb.AppendLine("     ,C.Koudou3 ")
            sb.AppendLine("     ,C.Koudou4 ")
            sb.AppendLine("     ,C.Koudou5 ")
            sb.AppendLine("     ,C.Koudou6 ")
            sb.AppendLine("     ,C.Koudou7 ")
            sb.AppendLine("     ,C.Koudou8 ")
            sb.AppendLine("     ,C.Koudou9 ")
            sb.AppendLine("     ,C.Koudou10 ")
            sb.AppendLine("     ,C.Koudoubiko ")
            sb.AppendLine("     ,C.Syoken ")
            ' This schema check runs on each load; only this one column is optional in this query.
            If _DB.IsExistColumn("D_JIDO_INFO", "DotokuSyoken") Then
                sb.AppendLine("     ,C.DotokuSyoken ")
            Else
                sb.AppendLine("     ,'' AS DotokuSyoken ")
            End If
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_JIDO B ")
            sb.AppendLine(" ON ")
            ' D_JIDO_CLASS and D_JIDO are joined on two columns, so a student counts only where
            ' the D_JIDO ClassId equals the class row's ClassIdJido. D_JIDO_INFO then adds one
            ' result row for each of that student's records, so a student can appear once per
            ' Gaki.
            sb.AppendLine("     A.ClassIdJido = B.ClassId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_JIDO_INFO C ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     B.JidoId = C.JidoId ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            ' Single quotes in the id are doubled and the value is wrapped in quotes; for example,
            ' 3'B becomes '3''B', so the literal stays closed. The other lists use gfncNullCnvStr
            ' instead.
            sb.AppendLine("     A.ClassId = '" & Replace(prmClassId, "'", "''") & "'")
            dt = _DB.Fill(sb.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the first item matching both Gaki and JidoId, or Nothing. The parameters come in the
    ''' order Gaki, then JidoId, unlike the other lists' FindData.
    ''' </summary>
    Public Function FindData(ByVal prmGaki As Integer, _
                             ByVal prmJidoId As String) As JD_INFO
        For Each wk As JD_INFO In Me
            Dim rtn As Boolean = wk.Gaki = prmGaki AndAlso wk.JidoId = prmJidoId
            If rtn = True Then
                Return wk
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Eight members, numbered 1 to 8 in declaration order.
    ''' </summary>
    Public Enum 体力テスト項目
        握力 = 1
        上体起こし = 2
        長座体前屈 = 3
        反復横とび = 4
        二十メートルシャトルラン = 5
        五十メートル走 = 6
        立ち幅とび = 7
        ソフトボール投げ = 8
    End Enum

    ''' <summary>
    ''' Totals eleven counters over all loaded items for one student, skipping items whose Gaki is
    ''' 9, and returns the sums in a new JD_INFO.
    ''' </summary>
    Public Function GetNenkan(ByVal prmJidoId As String) As JD_INFO
        Dim wkJnichi As Integer = 0
        Dim wkTeishi As Integer = 0
        Dim wkKibiki As Integer = 0
        Dim wkByouki As Integer = 0
        Dim wkJiko As Integer = 0
        Dim wkChikoku As Integer = 0
        Dim wkSoutai As Integer = 0
        Dim wkTeiKib As Integer = 0
        Dim wkYou As Integer = 0
        Dim wkKesseki As Integer = 0
        Dim wkSyuseki As Integer = 0
        For Each wk As JD_INFO In Me
            ' Items of other students are skipped; matching on JidoId alone gathers every Gaki of
            ' this student.
            If prmJidoId <> wk.JidoId Then
                Continue For
            End If
            ' Items with Gaki 9 are left out of every total.
            If wk.Gaki = 9 Then
                Continue For
            End If
            ' For example, items with Gaki 1 and Jnichi 60, Gaki 2 and Jnichi 58, and Gaki 9 and
            ' Jnichi 118 give a Jnichi total of 60 + 58 = 118.
            wkJnichi += wk.Jnichi
            wkTeishi += wk.Teishi
            wkKibiki += wk.Kibiki
            wkByouki += wk.Byouki
            wkJiko += wk.Jiko
            ' Chikoku, Soutai, TeiKib, YouSyuseki, Kesseki and Syuseki are not assigned by
            ' SelectList, so these sums use whatever values the items hold for them.
            wkChikoku += wk.Chikoku
            wkSoutai += wk.Soutai
            wkTeiKib += wk.TeiKib
            wkYou += wk.YouSyuseki
            wkKesseki += wk.Kesseki
            wkSyuseki += wk.Syuseki
        Next

        ' The result is a new object and is not added to the list. Its JidoId, Gaki and text
        ' fields are not set here, so they keep whatever JD_INFO's constructor gives them.
        Dim wkJdoInfo As New JD_INFO
        wkJdoInfo.Jnichi = wkJnichi
        wkJdoInfo.Teishi = wkTeishi
        wkJdoInfo.Kibiki = wkKibiki
        wkJdoInfo.Byouki = wkByouki
        wkJdoInfo.Jiko = wkJiko
        wkJdoInfo.Chikoku = wkChikoku
        wkJdoInfo.Soutai = wkSoutai
        wkJdoInfo.TeiKib = wkTeiKib
        wkJdoInfo.YouSyuseki = wkYou
        wkJdoInfo.Kesseki = wkKesseki
        wkJdoInfo.Syuseki = wkSyuseki

        ' When no item matches the student, or all of the student's items have Gaki 9, every total
        ' is 0 and an object is still returned, never Nothing.
        Return wkJdoInfo
    End Function

End Class
