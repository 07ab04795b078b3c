' Loads S_LINKITEM rows in SortNo order into a list of S_LINKITEM items and then links them into a
' tree. LoadData builds every item first, turning empty numeric columns into 0, and only
' afterwards resolves each ParentId with FindData, so a parent may come after its child in SortNo
' order. IsKinsoku is a lookup by Id that defers to the found item's IsKindoku.
Imports System.Text

''' <summary>
''' Inherits List(Of S_LINKITEM) directly instead of LIST_BASE, so items are already typed and no
''' indexer is redeclared.
''' </summary>
Public Class LIST_S_LINKITEM
    Inherits List(Of S_LINKITEM)
    Public Sub LoadData(ByVal DB As ComLib.DB.clsDB)
        Clear()
        Using DT = SelectData(DB)
            For Each DR As DataRow In DT.Rows
                Try
                    Dim D As New S_LINKITEM()
                    D.Id = DR("ID").ToString()
                    D.ParentId = DR("ParentId").ToString()
                    D.DisplayName = DR("DisplayName").ToString()
                    D.LinkItem = DR("LinkItem").ToString()
                    D.Sample = DR("Sample").ToString()
                    D.Format = DR("Format").ToString()
                    ' A NULL column reads as DBNull, whose ToString is empty, so NULL and empty
                    ' text both become 0 for these five columns; the text columns above keep an
                    ' empty string instead.
                    If String.IsNullOrEmpty(DR("DataType").ToString()) Then
                        D.DataType = 0
                    Else
                        D.DataType = DR("DataType").ToString()
                    End If
                    If String.IsNullOrEmpty(DR("SubjectId").ToString()) Then
                        D.SubjectId = 0
                    Else
                        D.SubjectId = DR("SubjectId").ToString()
                    End If
                    If String.IsNullOrEmpty(DR("KantenId").ToString()) Then
                        D.KantenId = 0
                    Else
                        D.KantenId = DR("KantenId").ToString()
                    End If
                    If String.IsNullOrEmpty(DR("Gakunen").ToString()) Then
                        D.Gakunen = 0
                    Else
                        D.Gakunen = DR("Gakunen").ToString()
                    End If
                    If String.IsNullOrEmpty(DR("Wareki").ToString()) Then
                        D.Wareki = 0
                    Else
                        D.Wareki = DR("Wareki").ToString()
                    End If
                    Add(D)
                Catch ex As Exception
                    Throw
                End Try

            Next
        End Using
        ' Second pass: each item with a ParentId is added to its parent's Children, created on
        ' first use, and gets a back reference; children are added in SortNo order, and an item
        ' whose ParentId matches no Id stays unlinked.
        For Each Obj As S_LINKITEM In Me
            If Not String.IsNullOrEmpty(Obj.ParentId) Then
                Dim ParentItem = FindData(Obj.ParentId)
                If ParentItem IsNot Nothing Then
                    If ParentItem.Children Is Nothing Then
                        ParentItem.Children = New List(Of S_LINKITEM)
                    End If
                    ParentItem.Children.Add(Obj)
                    Obj.ParentItem = ParentItem
                End If
            End If
        Next
    End Sub



    Private Function SelectData(ByVal DB As ComLib.DB.clsDB) As DataTable
        Dim Sql As New System.Text.StringBuilder
        With Sql
            .AppendLine(" SELECT")
            .AppendLine("   ID")
            .AppendLine("  ,ParentId")
            .AppendLine("  ,DisplayName")
            .AppendLine("  ,DataType")
            .AppendLine("  ,SubjectId")
            .AppendLine("  ,KantenId")
            .AppendLine("  ,LinkItem")
            .AppendLine("  ,Gakunen")
            .AppendLine("  ,Sample")
            .AppendLine("  ,Wareki")
            .AppendLine("  ,Format")
            .AppendLine(" FROM")
            .AppendLine("   S_LINKITEM")
            .AppendLine(" ORDER BY")
            .AppendLine("   SortNo")
        End With
        Dim ret As DataTable = Nothing
        Try
            ret = DB.Fill(Sql.ToString())
        Catch ex As Exception
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Linear search by Id; the first match wins, so duplicate Ids resolve to the earliest in
    ''' SortNo order.
    ''' </summary>
    Public Function FindData(ByVal strId As String) As S_LINKITEM
        For Each Obj As S_LINKITEM In Me
            If Obj.Id = strId Then
                Return Obj
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' An unknown Id returns False rather than raising an error.
    ''' </summary>
    Public Function IsKinsoku(ByVal strId As String) As Boolean
        Dim Obj = FindData(strId)
        If Obj Is Nothing Then Return False
        Return Obj.IsKindoku()
    End Function
End Class
