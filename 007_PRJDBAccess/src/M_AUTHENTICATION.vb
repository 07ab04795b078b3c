' Plain data holder for Nendo, Code and OkFlag; its Integer defaults are 0, not -1 as in sibling
' classes.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports ComLib
Imports ComLib.clsGlobal
Imports ComLib.clsUtility
Imports ComLib.clsException

Public Class M_AUTHENTICATION

#Region "プロパティー"
    Public Property Nendo() As Integer = 0
    Public Property Code() As String = String.Empty
    Public Property OkFlag() As Integer = 0
#End Region

End Class
