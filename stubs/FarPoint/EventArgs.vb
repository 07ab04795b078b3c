' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' The view object and the event arguments the grid passes to its handlers.

Namespace FarPoint.Win.Spread

    ''' <summary>A view of a grid; GetSheetView gives the sheet it shows.</summary>
    Public Class SpreadView
        Friend ReadOnly Owner As FpSpread

        Public Sub New(spread As FpSpread)
            Owner = spread
        End Sub

        Public Function GetSheetView() As SheetView
            Return If(Owner Is Nothing, Nothing, Owner.ActiveSheet)
        End Function
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs

        Friend Sub New(view As SpreadView, row As Integer, column As Integer, x As Integer, y As Integer, button As MouseButtons)
            Me.Row = row
            Me.Column = column
            Me.X = x
            Me.Y = y
            Me.Button = button
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        ''' <summary>Mouse position in the grid's client coordinates.</summary>
        Public ReadOnly Property X As Integer
        Public ReadOnly Property Y As Integer
        Public ReadOnly Property Button As MouseButtons
    End Class

    Public Class EnterCellEventArgs
        Inherits EventArgs

        Public Sub New(view As SpreadView, row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    ''' <summary>Raised before the active cell moves; Cancel keeps it where it is.</summary>
    Public Class LeaveCellEventArgs
        Inherits EventArgs

        Public Sub New(view As SpreadView, row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            Me.Row = row
            Me.Column = column
            Me.NewRow = newRow
            Me.NewColumn = newColumn
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
    End Class

    Public Class SelectionChangedEventArgs
        Inherits EventArgs

        Friend Sub New(view As SpreadView)
        End Sub
    End Class

    ''' <summary>Raised before a paste; Handled stops the grid's own paste.</summary>
    Public Class ClipboardPastingEventArgs
        Inherits EventArgs

        Public Sub New()
        End Sub

        Public Property Handled As Boolean
    End Class

    ''' <summary>Names the editor (Nothing for buttons without one) and the cell it belongs to.</summary>
    Public Class EditorNotifyEventArgs
        Inherits EventArgs

        Friend Sub New(view As SpreadView, editingControl As Control, row As Integer, column As Integer)
            Me.View = view
            Me.EditingControl = editingControl
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property View As SpreadView
        Public ReadOnly Property EditingControl As Control
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    ''' <summary>Raised before the print preview window opens, so that it can be adjusted.</summary>
    Public Class PrintPreviewShowingEventArgs
        Inherits EventArgs

        Friend Sub New(dialog As PrintPreviewDialog, control As PrintPreviewControl)
            PreviewDialog = dialog
            PreviewControl = control
        End Sub

        Public ReadOnly Property PreviewDialog As PrintPreviewDialog
        Public ReadOnly Property PreviewControl As PrintPreviewControl
    End Class

End Namespace
