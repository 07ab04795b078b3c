Imports ComSpread

''' <summary>
''' Grid base of the record-book sections. Every section starts with the same five locked columns
''' (year, grade, class, number, name), shown in sheet columns 1 to 5 and frozen with padding
''' column 0, so a section's own columns start at sheet column 6.
''' </summary>
Public Class SidoYorokuSpread
    Inherits ComSpread.ComSpread

    ''' <summary>
    ''' Starts a new column list with the common columns. RightLintPos is emptied for the section
    ''' that follows.
    ''' </summary>
    Public Sub DefineCommonColumn()
        DefineColumn(New ComColumnType("年度", "Nendo", 50, 0, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), True)
        DefineColumn(New ComColumnType("年", "Gakunen", 36, 1, 6, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
        DefineColumn(New ComColumnType("組", "Kumi", 50, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 20, False), False)
        DefineColumn(New ComColumnType("番", "Syuseki", 36, 1, 99, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
        DefineColumn(New ComColumnType("児童氏名", "Name", 138, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Disable, False, 40, False), False)
        RightLintPos = New List(Of Integer)
        ActiveSheet.FrozenColumnCount = ColumnList.Count + 1
    End Sub

End Class
