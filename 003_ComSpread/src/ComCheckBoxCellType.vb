' Paints a checkbox-style Spread cell by filling its back color, then drawing OnImage or OffImage
' centered according to the cell value.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class ComCheckBoxCellType : Inherits ImageCellType
    Public Property OffImage As Bitmap = Nothing
    Public Property OnImage As Bitmap = Nothing

    Public Sub New()

    End Sub
    Public Overrides Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, ByVal isSelected As Boolean, _
                                   ByVal isLocked As Boolean, ByVal zoomFactor As Single)

        Using BackBrush As New SolidBrush(appearance.BackColor)
            g.FillRectangle(BackBrush, r)
        End Using

        ' Both images are centered using OffImage's size; e.g. width 20 in a 25-wide cell at Left
        ' 0 gives X = Ceiling(2.5) = 3.
        Dim OffX As Integer = Math.Ceiling((r.Width - OffImage.Width) / 2) + r.Left
        Dim OffY As Integer = CInt(Math.Ceiling(CDec(r.Height - OffImage.Height) / CDec(2))) + r.Top
        ' Nothing or a False value draws OffImage; a value CBool reads as True draws OnImage.
        Dim Key As Integer = IIf(value Is Nothing OrElse Not CBool(value), 1, 0)
        Select Case Key
            Case 0 : g.DrawImage(OnImage, OffX, OffY)
            Case Else : g.DrawImage(OffImage, OffX, OffY)
        End Select

    End Sub

End Class
