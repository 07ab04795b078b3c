' Extends the spread combo box cell type with lookups over its Items list: checking whether a
' string is one of the items, and mapping a displayed item to the ItemData entry at the same
' index.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class ComComboBoxCellType
    Inherits ComboBoxCellType

    Public Function IsValidValue(strValue As String) As Boolean
        For Each strItem As String In MyBase.Items
            If strItem = strValue Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function Convert(strValue As String) As String
        For i As Integer = 0 To MyBase.Items.Length - 1
            If (MyBase.Items(i) = strValue) Then
                ' The first match wins, so a duplicated item maps to its earliest ItemData entry.
                Return MyBase.ItemData(i)
            End If
        Next
        Return String.Empty
    End Function

End Class
