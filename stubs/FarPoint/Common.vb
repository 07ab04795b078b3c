' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' Borders, visual-style switch and the drop-down event arguments of FarPoint.Win.

Namespace FarPoint.Win

    ''' <summary>Common type of the border objects a cell or an editor can carry.</summary>
    Public Interface IBorder
    End Interface

    ''' <summary>A solid line of one colour and thickness on the chosen sides.</summary>
    Public Class LineBorder
        Implements IBorder

        Public Sub New(color As Color, thickness As Integer)
            Me.New(color, thickness, True, True, True, True)
        End Sub

        Public Sub New(color As Color, thickness As Integer, left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Me.Color = color
            Me.Thickness = thickness
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public ReadOnly Property Color As Color
        Public ReadOnly Property Thickness As Integer
        Public ReadOnly Property Left As Boolean
        Public ReadOnly Property Top As Boolean
        Public ReadOnly Property Right As Boolean
        Public ReadOnly Property Bottom As Boolean
    End Class

    ''' <summary>One side of a ComplexBorder: a 1-pixel line of one colour.</summary>
    Public Class ComplexBorderSide
        Public Sub New(color As Color)
            Me.Color = color
        End Sub

        Friend ReadOnly Property Color As Color
    End Class

    ''' <summary>A border whose four sides are set one by one; Nothing leaves a side undrawn.</summary>
    Public Class ComplexBorder
        Implements IBorder

        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public ReadOnly Property Left As ComplexBorderSide
        Public ReadOnly Property Top As ComplexBorderSide
        Friend ReadOnly Property Right As ComplexBorderSide
        Public ReadOnly Property Bottom As ComplexBorderSide
    End Class

    ''' <summary>Visual style switch of the grid; the stand-in always draws flat.</summary>
    Public Enum VisualStyles
        [On]
    End Enum

    ''' <summary>Raised before a combo editor opens its list; Cancel keeps it closed.</summary>
    Public Class DropDownEventArgs
        Inherits EventArgs
        Public Property Cancel As Boolean
    End Class

    ''' <summary>Draws the border objects (screen and print share it).</summary>
    Friend Module BorderPainter
        ''' <param name="unit">Size of one sheet pixel in the units of g (1 on screen).</param>
        Friend Sub DrawBorder(g As Graphics, border As IBorder, r As RectangleF, unit As Single)
            If border Is Nothing Then Return
            If TypeOf border Is LineBorder Then
                Dim lb = DirectCast(border, LineBorder)
                Dim t As Single = Math.Max(1, lb.Thickness) * unit
                Using b As New SolidBrush(lb.Color)
                    If lb.Left Then g.FillRectangle(b, r.Left, r.Top, t, r.Height)
                    If lb.Top Then g.FillRectangle(b, r.Left, r.Top, r.Width, t)
                    If lb.Right Then g.FillRectangle(b, r.Right - t, r.Top, t, r.Height)
                    If lb.Bottom Then g.FillRectangle(b, r.Left, r.Bottom - t, r.Width, t)
                End Using
            ElseIf TypeOf border Is ComplexBorder Then
                Dim cb = DirectCast(border, ComplexBorder)
                Side(g, cb.Left, r.Left, r.Top, unit, r.Height)
                Side(g, cb.Top, r.Left, r.Top, r.Width, unit)
                Side(g, cb.Right, r.Right - unit, r.Top, unit, r.Height)
                Side(g, cb.Bottom, r.Left, r.Bottom - unit, r.Width, unit)
            End If
        End Sub

        Private Sub Side(g As Graphics, s As ComplexBorderSide, x As Single, y As Single, w As Single, h As Single)
            If s Is Nothing OrElse s.Color.IsEmpty Then Return
            Using b As New SolidBrush(s.Color)
                g.FillRectangle(b, x, y, w, h)
            End Using
        End Sub

        ''' <summary>Widest line the border puts on the given edges, in sheet pixels.</summary>
        Friend Function Inset(border As IBorder) As Integer
            If TypeOf border Is LineBorder Then Return Math.Max(1, DirectCast(border, LineBorder).Thickness)
            If TypeOf border Is ComplexBorder Then Return 1
            Return 0
        End Function
    End Module

End Namespace
