''' <summary>
''' Holds an integer value plus optional prefix and suffix text for display. ToString shows -1 as
''' the fixed text "全学年" and -2 as empty text; any other value is shown as prefix, number and suffix
''' joined, e.g. 3 with suffix "年" gives "3年". Equals compares by integer value only and ignores
''' prefix and suffix. It also accepts any object that converts to Integer, and returns False when
''' that conversion fails or overflows.
''' </summary>
Public Class ComYorokuIntegerItem
    Inherits ComYorokuDropDownItem

    Public Property Prefix As String = String.Empty
    Public Property Suffix As String = String.Empty

    Public Sub New(ByVal intValue As Integer, _
                   Optional ByVal strPrefix As String = "", _
                   Optional ByVal strSuffix As String = "")
        Value = intValue
        Prefix = strPrefix
        Suffix = strSuffix
    End Sub

    Public Overrides Function ToString() As String
        If Value = -1 Then
            Return "全学年"
        ElseIf Value = -2 Then
            Return String.Empty
        End If
        Return Prefix & Value.ToString & Suffix
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If TypeOf (obj) Is ComYorokuIntegerItem Then
            Dim itm = CType(obj, ComYorokuIntegerItem)
            If itm.Value = CInt(Value) Then
                Return True
            End If
        Else
            Try
                If CInt(obj) = CInt(Value) Then
                    Return True
                End If
            Catch ex As InvalidCastException
                Return False
            Catch ex As OverflowException
                Return False
            End Try
        End If
        Return False
    End Function

End Class
