' Plain data holder with three String properties, ClassId, TeacherId and Kumi, each starting as
' String.Empty rather than Nothing.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports ComLib
Imports ComLib.clsGlobal
Imports ComLib.clsUtility
Imports ComLib.clsException

Public Class M_CLASS

#Region "プロパティー"
    Public Property ClassId() As String = String.Empty
    Public Property TeacherId() As String = String.Empty
    Public Property Kumi() As String = String.Empty
#End Region

End Class
