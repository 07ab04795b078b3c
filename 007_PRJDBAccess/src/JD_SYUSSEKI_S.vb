' Plain data holder: a JidoId string and ten Integer properties with no logic.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports ComLib
Imports ComLib.clsGlobal
Imports ComLib.clsUtility
Imports ComLib.clsException

Public Class JD_SYUSSEKI_S

#Region "プロパティー"
    Public Property JidoId() As String = String.Empty
    ''' <summary>
    ''' Every Integer property here starts at -1, so a value never assigned can be told apart from a
    ''' stored 0.
    ''' </summary>
    Public Property Gaki() As Integer = -1
    Public Property Jnichi() As Integer = -1
    Public Property Teishi() As Integer = -1
    Public Property Kibiki() As Integer = -1
    Public Property YouSyuseki() As Integer = -1
    Public Property Byouki() As Integer = -1
    Public Property Jiko() As Integer = -1
    Public Property Syuseki() As Integer = -1
    Public Property Chikoku() As Integer = -1
    Public Property Soutai() As Integer = -1
#End Region

End Class
