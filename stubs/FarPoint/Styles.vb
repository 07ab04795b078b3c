' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' Cell padding, the appearance handed to cell painters, and the focus-frame renderers.

Namespace FarPoint.Win.Spread

    ''' <summary>Space between a cell's edges and its content, in pixels.</summary>
    Public Structure CellPadding
        Friend ReadOnly Left As Integer
        Friend ReadOnly Top As Integer
        Friend ReadOnly Right As Integer
        Friend ReadOnly Bottom As Integer

        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Structure

    ''' <summary>The resolved look of one cell, as PaintCell receives it.</summary>
    Public Class Appearance
        Friend Sub New(backColor As Color, foreColor As Color, font As Font,
                       hAlign As CellHorizontalAlignment, vAlign As CellVerticalAlignment)
            Me.BackColor = backColor
            Me.ForeColor = foreColor
            Me.Font = font
            Me.HorizontalAlignment = hAlign
            Me.VerticalAlignment = vAlign
        End Sub

        Public ReadOnly Property BackColor As Color
        Public ReadOnly Property ForeColor As Color
        Public ReadOnly Property Font As Font
        Public ReadOnly Property HorizontalAlignment As CellHorizontalAlignment
        Public ReadOnly Property VerticalAlignment As CellVerticalAlignment
    End Class

    ''' <summary>Common type of the objects that draw the active-cell frame.</summary>
    Public Interface IFocusIndicatorRenderer
    End Interface

    ''' <summary>A solid frame of one colour; thickness 0 draws nothing.</summary>
    Public Class SolidFocusIndicatorRenderer
        Implements IFocusIndicatorRenderer

        Friend ReadOnly Color As Color
        Friend ReadOnly Thickness As Integer

        Public Sub New(color As Color, thickness As Integer)
            Me.Color = color
            Me.Thickness = thickness
        End Sub
    End Class

    ''' <summary>The plain dark frame; thickness 0 hides it.</summary>
    Public Class DefaultFocusIndicatorRenderer
        Implements IFocusIndicatorRenderer

        Friend ReadOnly Thickness As Integer

        Public Sub New(thickness As Integer)
            Me.Thickness = thickness
        End Sub
    End Class

    Friend Module FocusPainter
        Friend Sub Paint(g As Graphics, renderer As IFocusIndicatorRenderer, r As Rectangle)
            Dim color = SystemColors.WindowText
            Dim t = 2
            If TypeOf renderer Is SolidFocusIndicatorRenderer Then
                color = DirectCast(renderer, SolidFocusIndicatorRenderer).Color
                t = DirectCast(renderer, SolidFocusIndicatorRenderer).Thickness
            ElseIf TypeOf renderer Is DefaultFocusIndicatorRenderer Then
                t = DirectCast(renderer, DefaultFocusIndicatorRenderer).Thickness
            End If
            If t <= 0 OrElse r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using b As New SolidBrush(color)
                g.FillRectangle(b, r.Left, r.Top, r.Width, t)
                g.FillRectangle(b, r.Left, r.Bottom - t, r.Width, t)
                g.FillRectangle(b, r.Left, r.Top, t, r.Height)
                g.FillRectangle(b, r.Right - t, r.Top, t, r.Height)
            End Using
        End Sub
    End Module

End Namespace
