''' <summary>
''' Holds a Name and an ErrMsg string for one record. Construction sets both to String.Empty
''' whatever the four arguments are, so values arrive only through the property setters.
''' </summary>
Public Class JD_IMP_ERR

    Sub New(ByVal prmName As String, ByVal prmNyuNen As String, ByVal prmGakunen As Integer, ByVal prmKumi As String)
        _Name = String.Empty
        _ErrMsg = String.Empty

    End Sub
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(value As String)
            If _Name <> value Then
                _Name = value
            End If
        End Set
    End Property
    Private _Name As String

    Public Property ErrMsg As String
        Get
            Return _ErrMsg
        End Get
        Set(value As String)
            If _ErrMsg <> value Then
                _ErrMsg = value
            End If
        End Set
    End Property
    Private _ErrMsg As String

End Class
