' Record for one SubjectNm with its SubjectDef, a Visible switch and six UseFlagN integers. The
' default indexer reports True only if Visible is 1 and the flag named by the argument is 1; any
' other stored value, including the -1 default, gives False.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports ComLib
Imports ComLib.clsGlobal
Imports ComLib.clsUtility
Imports ComLib.clsException

Public Class M_GAKUSYU_HYOTEI

#Region "プロパティー"
    Public Property Id() As Integer = -1
    Public Property SubjectNm() As String = String.Empty
    Public Property SubjectDef() As String = String.Empty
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
            If Visible <> 1 Then Return False
            ' Reflection looks up "UseFlag" plus the number; a number without a property of that
            ' name makes InvokeMember throw.
            Dim intExcuteRtn As Integer = DirectCast(Me.GetType().InvokeMember("UseFlag" + intGakunen.ToString, Reflection.BindingFlags.GetProperty, Nothing, Me, Nothing), Integer)
            If intExcuteRtn = 1 Then Return True
            Return False
        End Get
    End Property

End Class
