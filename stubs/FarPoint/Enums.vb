' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' The enumerations the project names, plus the cell range of the selection model. A member that
' no caller names exists only where a property needs a default other than the named ones.

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    ''' <summary>General draws at the bottom, as the project's own painters assume.</summary>
    Public Enum CellVerticalAlignment
        General
        Top
        Center
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum SplitBoxPolicy
        Never
    End Enum

    Public Enum BorderCollapse
        Collapse
    End Enum

    ''' <summary>CurrentCell shows a combo button on the active cell only.</summary>
    Public Enum ButtonDrawModes
        CurrentCell
        AlwaysSecondaryButton
    End Enum

    ''' <summary>Both tints selected cells; ColorSelection paints them with SelectionBackColor.</summary>
    Public Enum SelectionStyles
        Both
        ColorSelection
    End Enum

    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum

    Public Enum OperationMode
        Normal
    End Enum

    ''' <summary>Auto keeps the paper's own orientation (portrait).</summary>
    Public Enum PrintOrientation
        Auto
        Landscape
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum SelectionUnit
        Cell
        Row
    End Enum

    Public Enum SelectionPolicy
        Range
        [Single]
    End Enum

    ''' <summary>A block of cells. Column and ColumnCount are -1 for whole rows.</summary>
    Public Class CellRange
        Friend Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer

        Friend Function Contains(r As Integer, c As Integer) As Boolean
            Dim inRows = Row < 0 OrElse (r >= Row AndAlso r < Row + RowCount)
            Dim inCols = Column < 0 OrElse (c >= Column AndAlso c < Column + ColumnCount)
            Return inRows AndAlso inCols
        End Function
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Where the caret goes when an editor opens: at the end, or all text selected.</summary>
    Public Enum EditorFocusCursorPosition
        [End]
        SelectSmart
    End Enum

    ''' <summary>What a combo cell stores (see ComboBoxCellType).</summary>
    Public Enum EditorValue
        Auto
        Index
    End Enum

End Namespace
