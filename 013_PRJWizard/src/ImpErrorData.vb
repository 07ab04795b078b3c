' Holds the error report for one imported row, copying identifying fields from an ExcelData record
' and pairing them with a message.
Imports Microsoft.VisualBasic
Imports System
Public Class ImpErrorData
    Public Property Name As String = String.Empty
    Public Property NyuNen As String = String.Empty
    Public Property Gakunen As String = String.Empty
    Public Property Kumi As String = String.Empty
    Public Property Syuseki As String = String.Empty
    Public Property ErrorMsg As String = String.Empty

    Public Sub New(prmDAT As ExcelData, prmMsg As String)
        ' Gakunen -1 means no grade, so Gakunen and Syuseki stay empty instead of indexing
        ' SyusekiNo with -1.
        If prmDAT.Gakunen <> -1 Then
            Me.Gakunen = prmDAT.Gakunen.ToString()
            Me.Syuseki = prmDAT.SyusekiNo(prmDAT.Gakunen)
        End If
        Me.Name = prmDAT.Name
        Me.NyuNen = prmDAT.NyugakuNendo
        Me.Kumi = prmDAT.Kumi
        Me.ErrorMsg = prmMsg

    End Sub

End Class
