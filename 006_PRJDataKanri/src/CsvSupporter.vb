' Writes a list of objects to a UTF-8 CSV file. Each SetHeader call, made before Output, adds one
' column in call order, pairing a header title with a property name that Output reads from every
' item by reflection.
Imports System.Text
Imports PRJ_DBAccess

Public Class CsvSupporter
    ''' <summary>
    ''' _Header and _Member are parallel lists, so index i of each describes column i.
    ''' </summary>
    Private _Header As New List(Of String)
    Private _Member As New List(Of String)

    Public Sub SetHeader(strHeader As String, strMember As String)
        _Header.Add(strHeader)
        _Member.Add(strMember)

    End Sub

    Public Sub Output(strFileName As String, lstData As LIST_BASE)
        Dim writer As New System.IO.StreamWriter(strFileName, False, Encoding.UTF8)

        '1行目にヘッダをつける
        For intIdx As Integer = 0 To _Header.Count - 1
            If intIdx <> 0 Then writer.Write(","c)
            writer.Write("""" & _Header(intIdx) & """")
        Next
        writer.Write(vbCrLf)

        'データ書き込み
        For Each objData As Object In lstData
            For intIdx As Integer = 0 To _Header.Count - 1
                Dim str As String = String.Empty
                ' An empty member name gives a column that is blank in every row.
                If Not String.IsNullOrEmpty(_Member(intIdx)) Then
                    Dim objProperty = objData.GetType.GetProperty(_Member(intIdx))
                    Dim objValue = objData.GetType.InvokeMember(_Member(intIdx), Reflection.BindingFlags.GetProperty, Nothing, objData, Nothing)
                    If objValue IsNot Nothing Then
                        If objProperty.PropertyType Is GetType(Integer) Then
                            ' Integer properties holding -1 are written as an empty field, so -1
                            ' gives "" while 5 gives "5".
                            If Not CInt(objValue) = -1 Then
                                str = objValue.ToString
                            End If
                        Else
                            str = objValue.ToString
                        End If
                    End If
                End If
                If intIdx <> 0 Then writer.Write(","c)
                ' Embedded quotes are doubled, so a"b is written as "a""b".
                writer.Write("""" & str.Replace("""", """""") & """")
            Next
            writer.Write(vbCrLf)
        Next

        writer.Close()

    End Sub
End Class
