' Record for one KantenId under a SubjectNm, carrying a Visible switch and six UseFlagN integers.
' Its default indexer, used as obj(n), combines Visible with the flag picked by n; both must equal
' 1 for True.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports ComLib
Imports ComLib.clsGlobal
Imports ComLib.clsUtility
Imports ComLib.clsException

Public Class M_GAKUSYU_HYOKA

#Region "プロパティー"
    Public Property Id() As Integer = -1
    Public Property SubjectNm() As String = String.Empty
    Public Property KantenId() As Integer = -1
    Public Property KantenNm() As String = String.Empty
    Public Property KantenDef() As String = String.Empty
    Public Property Visible() As Integer = -1
    Public Property UseFlag1() As Integer = -1
    Public Property UseFlag2() As Integer = -1
    Public Property UseFlag3() As Integer = -1
    Public Property UseFlag4() As Integer = -1
    Public Property UseFlag5() As Integer = -1
    Public Property UseFlag6() As Integer = -1
#End Region

    Default Public ReadOnly Property UseFlag(ByVal intGakunen As Integer) As Boolean
        Get
            ' Visible is checked first, so a hidden record returns False without reflection, even
            ' for a number with no matching UseFlag property.
            If Visible <> 1 Then Return False
            ' The property name is built from the number, e.g. 2 gives UseFlag2.
            Dim intExcuteRtn As Integer = DirectCast(Me.GetType().InvokeMember("UseFlag" + intGakunen.ToString, Reflection.BindingFlags.GetProperty, Nothing, Me, Nothing), Integer)
            If intExcuteRtn = 1 Then Return True
            Return False
        End Get
    End Property

End Class
