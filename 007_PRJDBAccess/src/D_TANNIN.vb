Imports ComLib.DB
''' <summary>
''' 担任(D_PASSWORD2 の学級に割り当てた教諭)。様式のリンク項目から名前で読む。
''' </summary>
Public Class D_TANNIN

    ''' <summary>担任名(複数は「、」で区切る)</summary>
    Public Property strTannin As String = String.Empty

    ''' <summary>
    ''' The result is the strUser of each D_PASSWORD row joined to a D_PASSWORD2 row for this year,
    ''' grade and class, in IntId order and joined with "、"; two users X and Y give "X、Y", and no
    ''' match gives an empty string.
    ''' </summary>
    Public Sub LoadData(ByVal DB As clsDB, ByVal intNendo As Integer, ByVal intGakunen As Integer, ByVal strKumi As String)
        Dim names As New List(Of String)
        Using dt As DataTable = DB.Fill("SELECT P.strUser FROM D_PASSWORD2 K INNER JOIN D_PASSWORD P ON P.IntId = K.IntId WHERE K.intNendo = @p0 AND K.bytNen = @p1 AND K.strKumi = @p2 ORDER BY P.IntId",
                                        intNendo, intGakunen, strKumi)
            For Each dr As DataRow In dt.Rows
                names.Add(dr("strUser").ToString)
            Next
        End Using
        Me.strTannin = String.Join("、", names)
    End Sub

End Class
