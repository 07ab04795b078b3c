' Spread sheet of children that, after the base class loads the rows, gives each data row's class
' column a combo box of the classes for its grade and year. It also keeps the allowed number range
' of the SeiNen column in step with the row's grade. SetData must run first, since the range
' setting relies on the loaded rows, their Gakunen values and their row Tags. The range is reset
' through SetMinMaxValue whenever a cell is left or the control validates, and frozen header rows
' are skipped.
Imports ComShare
Imports ComShare.clsCom
Imports ComShare.clsMessage
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess
Imports ComLib.DB
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class JidoInfoSpread
    Inherits ComSpread.ComSpread

    ''' <summary>印刷対象の児童を取得</summary>
    Public Overloads Sub SetData(intNendo As Integer, prmList As LIST_BASE)

        MyBase.SetData(prmList)

        Dim db As New clsDB()
        db.Connect()
        Try
            '//クラスのコンボボックスを設定する
            Dim M_KANRI As M_KANRI = G_M_KANRI.FindData(intNendo)
            ' The combo goes one column right of the column found for the Kumi property.
            Dim ColumnClass As Integer = Me.FindByPropery("Kumi") + 1
            For g = 1 To G_MaxGakunen
                ' The class list is fetched once per grade and shared by every row of that grade;
                ' rows whose Gakunen is outside 1 to G_MaxGakunen get no combo.
                Dim items As List(Of String) = LIST_D_SIDO.GetKumi(db, intNendo, g, M_KANRI.Tensyutsu)
                For row = Me.ActiveSheet.FrozenRowCount To Me.ActiveSheet.RowCount - 1
                    If GetIntegerValue(row, "Gakunen") = g Then
                        ' Each row gets its own cell type instance; the items serve as both
                        ' display text and data, and Editable lets a value not in the list be
                        ' typed.
                        Dim combo As New ComSpread.ComComboBoxCellType()
                        combo.Items = items.ToArray
                        combo.ItemData = items.ToArray
                        combo.Editable = True
                        Me.ActiveSheet.Cells(row, ColumnClass).CellType = combo
                    End If
                Next
            Next

        Catch ex As Exception
            Throw
        Finally
            ' The connection is closed here whether the combo setup succeeds or throws.
            db.DisConnect(True)
        End Try

    End Sub

    Protected Overrides Sub OnLeaveCell(e As FarPoint.Win.Spread.LeaveCellEventArgs)
        ' Frozen rows hold headers, so they go straight to the base handler with no range change.
        If e.Row < Me.ActiveSheet.FrozenRowCount Then
            MyBase.OnLeaveCell(e)
            Return
        End If

        ' Column 0 is never given a range.
        If e.Column >= 1 Then
            '学年にあわせた修正可能範囲をセット
            SetMinMaxValue(e.Row, e.Column)
        End If
        MyBase.OnLeaveCell(e)
    End Sub

    ''' <summary>学年にあわせた修正可能範囲をセット</summary>
    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        Dim intRow As Integer = Me.ActiveSheet.ActiveRowIndex
        Dim intCol As Integer = Me.ActiveSheet.ActiveColumnIndex

        If intRow < Me.ActiveSheet.FrozenRowCount Then
            MyBase.OnValidating(e)
            Return
        End If

        If intCol >= 1 Then
            '学年にあわせた修正可能範囲をセット
            SetMinMaxValue(intRow, intCol)
        End If
        MyBase.OnValidating(e)
    End Sub

    ''' <summary>学年にあわせた修正可能範囲をセット</summary>
    Private Sub SetMinMaxValue(intRow As Integer, intCol As Integer)

        ' Only the SeiNen column is limited, and GetActiveProperty reads the active column rather
        ' than intCol; for example, a grade-3 row of year N gets limits from GetSeinenNendoMin(N,
        ' 3) and GetSeinenNendoMax(N, 3).
        If GetActiveProperty() = "SeiNen" Then
            Dim intGakunen As Integer = GetIntegerValue(intRow, "Gakunen")

            ' The row Tag must hold a D_JIDO and the cell must be a ComNumberCellType, or
            ' DirectCast throws InvalidCastException.
            Dim data As D_JIDO = DirectCast(Me.ActiveSheet.Rows(intRow).Tag, D_JIDO)
            Dim cell As ComSpread.ComNumberCellType = DirectCast(Me.ActiveSheet.Cells(intRow, intCol).CellType, ComSpread.ComNumberCellType)
            cell.CustomMinValue = clsUtil.GetSeinenNendoMin(data.Nendo, intGakunen)
            cell.CustomMaxValue = clsUtil.GetSeinenNendoMax(data.Nendo, intGakunen)
        End If
    End Sub

End Class
