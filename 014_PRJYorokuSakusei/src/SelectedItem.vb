''' <summary>
''' 選択中のデータ
''' </summary>
''' <remarks></remarks>
Public Class SelectedItem
    ''' <summary>
    ''' 選択の対象になったOBJECT
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Entity As Entity = Nothing
    ''' <summary>
    ''' The selection kind decides how the coordinates are read. For 全体 all of them are ignored, for
    ''' 列 the row values are ignored, and for 行 the column values are ignored.
    ''' </summary>
    Public 選択種別 As SelectedCells.Enum選択種別 = SelectedCells.Enum選択種別.なし
    ''' <summary>
    ''' Only the SelectedCells constructor sets this, copying the same kind. The copy constructor
    ''' leaves it as なし.
    ''' </summary>
    Public 右クリック As SelectedCells.Enum選択種別 = SelectedCells.Enum選択種別.なし
    ''' <summary>
    ''' Row1/Col1 is the anchor corner and Row2/Col2 is the opposite corner, with -1 meaning unset.
    ''' Draw frames the cell at the anchor.
    ''' </summary>
    Public Row1 As Integer = -1
    Public Col1 As Integer = -1
    Public Row2 As Integer = -1
    Public Col2 As Integer = -1

    Public Sub New()

    End Sub

    Public Sub New(e As Entity)
        Me.Entity = e
    End Sub

    ''' <summary>
    ''' Both corners take the same cell. For example, Row=3 and Col=2 give MinRow=MaxRow=3 and
    ''' Rows=Cols=1.
    ''' </summary>
    Public Sub New(e As Entity, s As SelectedCells)
        Me.Entity = e
        Me.選択種別 = s.選択種別
        Me.右クリック = s.選択種別
        Row1 = s.Row
        Col1 = s.Col
        Row2 = s.Row
        Col2 = s.Col

    End Sub

    ''' <summary>
    ''' Copies the entity, kind and both corners, but not 右クリック.
    ''' </summary>
    Public Sub New(s As SelectedItem)
        Me.Entity = s.Entity
        Me.選択種別 = s.選択種別
        Row1 = s.Row1
        Col1 = s.Col1
        Row2 = s.Row2
        Col2 = s.Col2
    End Sub

    ''' <summary>
    ''' A 全体 or 列 selection covers every row, so Row1 and Row2 are ignored.
    ''' </summary>
    Public ReadOnly Property MinRow() As Integer
        Get
            If 選択種別 = SelectedCells.Enum選択種別.全体 OrElse 選択種別 = SelectedCells.Enum選択種別.列 Then
                Return 0
            End If
            Return Math.Min(Me.Row1, Me.Row2)
        End Get
    End Property
    ''' <summary>
    ''' For 全体 or 列 this reads Entity.Cells, so Entity must be set.
    ''' </summary>
    Public ReadOnly Property MaxRow() As Integer
        Get
            If 選択種別 = SelectedCells.Enum選択種別.全体 OrElse 選択種別 = SelectedCells.Enum選択種別.列 Then
                Return Entity.Cells.RowCount - 1
            End If
            Return Math.Max(Me.Row1, Me.Row2)
        End Get
    End Property
    Public ReadOnly Property MinCol() As Integer
        Get
            If 選択種別 = SelectedCells.Enum選択種別.全体 OrElse 選択種別 = SelectedCells.Enum選択種別.行 Then
                Return 0
            End If
            Return Math.Min(Me.Col1, Me.Col2)
        End Get
    End Property
    Public ReadOnly Property MaxCol() As Integer
        Get
            If 選択種別 = SelectedCells.Enum選択種別.全体 OrElse 選択種別 = SelectedCells.Enum選択種別.行 Then
                Return Entity.Cells.ColCount - 1
            End If
            Return Math.Max(Me.Col1, Me.Col2)
        End Get
    End Property

    ''' <summary>
    ''' For example, Row1=5 and Row2=2 give 5-2+1=4. Two unset corners (-1) give 1.
    ''' </summary>
    Public ReadOnly Property Rows() As Integer
        Get
            Return MaxRow - MinRow + 1
        End Get
    End Property
    Public ReadOnly Property Cols() As Integer
        Get
            Return MaxCol - MinCol + 1
        End Get
    End Property

    ''' <summary>
    ''' This is true only for a セル selection that spans exactly one row and one column.
    ''' </summary>
    Public ReadOnly Property SingleSelected() As Boolean
        Get
            If 選択種別 = SelectedCells.Enum選択種別.セル AndAlso Rows = 1 AndAlso Cols = 1 Then
                Return True
            End If

            Return False
        End Get
    End Property

    ''' <summary>
    ''' Only the values that matter for the kind are compared. 列 compares Col1 only and 行 compares
    ''' Row1 only, so two column ranges with the same anchor column count as equal. The other kinds
    ''' compare the normalized bounds.
    ''' </summary>
    Public Function Equals(s As SelectedItem) As Boolean
        If Me.選択種別 <> s.選択種別 Then Return False

        Select Case Me.選択種別
            Case SelectedCells.Enum選択種別.全体
                Return True
            Case SelectedCells.Enum選択種別.列
                If Me.Col1 = s.Col1 Then
                    Return True
                End If
            Case SelectedCells.Enum選択種別.行
                If Me.Row1 = s.Row1 Then
                    Return True
                End If
            Case Else
                If Me.MinRow = s.MinRow AndAlso Me.MaxRow = s.MaxRow AndAlso Me.MinCol = s.MinCol AndAlso Me.MaxCol = s.MaxCol Then
                    Return True
                End If
        End Select

        Return False
    End Function

    ''' <summary>
    ''' SeleectItemを図的に示す
    ''' </summary>
    ''' <param name="g">Graphics</param>
    ''' <param name="prmStyle">作図スタイル</param>
    ''' <param name="prmNormal">通常作図?</param>
    ''' <remarks></remarks>
    Public Sub Draw(
            ByVal g As Graphics,
            prmStyle As Entity.Enum作図スタイル,
            prmNormal As Boolean,
            prmInfo As YorokuMoveInfo
    )
        ' Entities other than tables and labels, and tables or labels with no cell selection, are
        ' drawn whole by the entity itself.
        If Entity Is Nothing Then Exit Sub
        If Me.Entity.Type <> PRJ_YorokuSakusei.Entity.Enum図形種別.表 AndAlso Me.Entity.Type <> PRJ_YorokuSakusei.Entity.Enum図形種別.ラベル Then
            Me.Entity.Draw(g, prmStyle, prmInfo)
            Exit Sub
        End If

        If Me.選択種別 = SelectedCells.Enum選択種別.なし Then
            Me.Entity.Draw(g, prmStyle, prmInfo)
            Exit Sub
        End If

        ' GetSelectedCells runs first because it may reset Row1/Col1, which moves the framed
        ' anchor to row 0 or column 0 before the comparison below.
        Dim cells As List(Of EntityCell) = GetSelectedCells()
        For Each c As EntityCell In cells
            Dim 枠表示 As Boolean
            If c.Row = Me.Row1 AndAlso c.Col = Me.Col1 Then
                枠表示 = True
            Else
                枠表示 = False
            End If
            c.Draw(g, prmStyle, prmNormal, True, 枠表示)
        Next
    End Sub

    ''' <summary>
    ''' SeleectItemが含有するセルコレクションを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSelectedCells() As List(Of EntityCell)

        Dim ret As New List(Of EntityCell)

        '選択範囲を取得する
        Dim r0, r1, c0, c1 As Integer
        ' The corners are normalized so the loops run upward whichever way the range was dragged.
        ' For example, Col1=4 and Col2=1 give 1 to 4.
        r0 = Math.Min(Me.Row1, Me.Row2)
        r1 = Math.Max(Me.Row1, Me.Row2)
        c0 = Math.Min(Me.Col1, Me.Col2)
        c1 = Math.Max(Me.Col1, Me.Col2)

        Select Case Me.選択種別
            Case SelectedCells.Enum選択種別.全体
                For i As Integer = 0 To Me.Entity.Cells.RowCount - 1
                    For j As Integer = 0 To Me.Entity.Cells.ColCount - 1
                        ret.Add(Me.Entity.Cells(i, j))
                    Next
                Next
                ' The anchor is moved to the top-left cell, which Draw then frames. A なし selection
                ' matches no case and returns an empty list.
                Me.Row1 = 0
                Me.Col1 = 0
            Case SelectedCells.Enum選択種別.列
                For i As Integer = 0 To Me.Entity.Cells.RowCount - 1
                    For j As Integer = c0 To c1
                        ret.Add(Me.Entity.Cells(i, j))
                    Next
                Next
                Me.Row1 = 0
            Case SelectedCells.Enum選択種別.行
                For i As Integer = r0 To r1
                    For j As Integer = 0 To Me.Entity.Cells.ColCount - 1
                        ret.Add(Me.Entity.Cells(i, j))
                    Next
                Next
                Me.Col1 = 0
            Case SelectedCells.Enum選択種別.セル
                For i As Integer = r0 To r1
                    For j As Integer = c0 To c1
                        ' A merged cell contributes its MergeCell, and the Contains check adds it
                        ' only once even when the range covers several of its cells.
                        If Not Me.Entity.Cells(i, j).IsMerged Then
                            ret.Add(Me.Entity.Cells(i, j))
                        Else
                            If Not ret.Contains(Me.Entity.Cells(i, j).MergeCell) Then
                                ret.Add(Me.Entity.Cells(i, j).MergeCell)
                            End If
                        End If
                    Next
                Next
        End Select


        Return ret
    End Function

End Class
