' Row-selecting spreadsheet that lists D_JIDO records in four columns. SetData defines the columns
' and initialises the base grid only on its first call, then loads the list and selects the top
' row. GetSelectedJido returns the record behind that row.
Imports PRJ_DBAccess
Public Class ComJidoList
    Inherits ComSpread

    Public Sub New()
    End Sub

    Public Sub SetData(ByVal L_D_JIDO As LIST_D_JIDO)

        Me.ActiveSheet.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row

        ' Columns are defined only while ColumnList is empty, so later calls reuse the existing
        ' layout and only reload the data.
        If MyBase.ColumnList.Count = 0 Then
            MyBase.DefineColumn(New ComColumnType("年", "Gakunen", 40, 1, 6, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
            MyBase.DefineColumn(New ComColumnType("組", "Kumi", 70, FarPoint.Win.Spread.CellHorizontalAlignment.Center, System.Windows.Forms.ImeMode.Disable, False, 20, False, False), False)
            MyBase.DefineColumn(New ComColumnType("番", "Syuseki", 40, 1, 99, FarPoint.Win.Spread.CellHorizontalAlignment.Center, False), False)
            MyBase.DefineColumn(New ComColumnType("氏名", "Name", 130, FarPoint.Win.Spread.CellHorizontalAlignment.Left, System.Windows.Forms.ImeMode.Disable, False, 40, False, False), False)
            MyBase.Initialize(True, 2, 32)

            _ContextMenu = Nothing
        End If

        Me.SetSelectionUnitRow()

        '児童リスト列数調整
        MyBase.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never

        MyBase.SetData(L_D_JIDO)

        '先頭行の選択
        MyBase.SelectTopRow()

    End Sub

    Public Function GetSelectedJido() As D_JIDO

        ' Returns Nothing when no row is selected; otherwise the row data must be a D_JIDO, or the
        ' cast throws.
        If MyBase.GetSelectedRowData Is Nothing Then

            Return Nothing
        Else
            Return CType(MyBase.GetSelectedRowData, D_JIDO)
        End If

    End Function
End Class
