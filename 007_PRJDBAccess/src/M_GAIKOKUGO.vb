' Record with a Visible switch and six UseFlagN integers, plus a default indexer telling whether
' the record applies for a number 1 to 6. The indexer gives True only when Visible is 1 and the
' matching flag is 1, so -1 defaults read as False.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports ComLib
Imports ComLib.clsGlobal
Imports ComLib.clsUtility
Imports ComLib.clsException

Public Class M_GAIKOKUGO

#Region "プロパティー"
    Public Property Id() As Integer = -1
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
            If Visible <> 1 Then Return False
            ' For 3 this reads UseFlag3 by reflection; 0, 7 or any other number names no property,
            ' so InvokeMember throws.
            Dim intExcuteRtn As Integer = DirectCast(Me.GetType().InvokeMember("UseFlag" + intGakunen.ToString, Reflection.BindingFlags.GetProperty, Nothing, Me, Nothing), Integer)
            If intExcuteRtn = 1 Then Return True
            Return False
        End Get
    End Property

End Class
