' Describes one node of the link-item tree stored in S_LINKITEM, with slots for its TreeNode and
' child list. Two checks classify an item by the table.column names in its LinkItem.
Option Explicit On

Imports System.Windows.Forms

Public Class S_LINKITEM

    Public Property Id As String = String.Empty
    Public Property ParentId As String = String.Empty
    Public Property ParentItem As S_LINKITEM = Nothing
    Public Property DisplayName As String = String.Empty
    Public Property DataType As Integer = -1
    Public Property SubjectId As Integer = -1
    Public Property KantenId As Integer = -1
    Public Property Format As String = String.Empty
    Public Property LinkItem As String = String.Empty
    Public Property Gakunen As Integer = -1
    Public Property Sample As String = String.Empty
    Public Property Wareki As Integer = 0

    Public Property Children As List(Of S_LINKITEM) = Nothing
    Public Property Node As TreeNode = Nothing 'ツリーでの参照設定用

    ''' <summary>
    ''' Splits LinkItem on commas, then splits each entry on the period into table and column,
    ''' returning True on the first listed pair. Column tests are exact except for the strEkanten
    ''' prefix, so D_SIDO.strKyokaSyoken3 does not match. An empty LinkItem yields one empty entry
    ''' whose table matches nothing, so the result is False.
    ''' </summary>
    Public Function IsKindoku() As Boolean
        For Each kndItem In Me.LinkItem.Split(","c)
            Dim item As String() = kndItem.Split("."c)
            If (item(0) = "D_SIDO") Then
                If (item(1) = "strSyoken") Then Return True
                If (item(1) = "strDotoku") Then Return True
                If (item(1) = "strKyokaSyoken") Then Return True
                If (item(1).StartsWith("strEkanten")) Then Return True
                If (item(1) = "strSgkatsudou" OrElse item(1) = "strSkanten" OrElse item(1) = "strShyouka") Then Return True
                If (item(1) = "strKoudouSyoken") Then Return True
                If (item(1) = "strBikon") Then Return True
            ElseIf (item(0) = "D_JIDO") Then
                If (item(1) = "strMemo") Then Return True
                If (item(1) = "strNyuJyotai") Then Return True
            ElseIf (item(0) = "M_KANRI") Then
                If (item(1) = "strTokatsu") Then Return True
            End If
        Next
        Return False
    End Function

    Public Function NyugakuHennyugaku() As Boolean
        ' Compares the whole LinkItem, so a comma list that contains one of these three names
        ' returns False.
        For Each kndItem In {"D_JIDO.intNyunen", "D_JIDO.intNyugakuTuki", "D_JIDO.intNyugakuHi"}
            If (kndItem = Me.LinkItem) Then Return True
        Next
        Return False
    End Function

End Class
