' Image cell type that paints a fixed Bitmap, centred in the cell, only when the cell value's text
' is "1"; any other value leaves just the background. Image must be assigned before such a cell is
' painted.
Imports FarPoint.Win.Spread.CellType

Imports System.Drawing.Printing

Public Class ComImageCellType
    Inherits ImageCellType
    ''' <summary>表示する画像</summary>
    Public Property Image As Bitmap = Nothing
    ''' <summary>
    ''' セルの描画処理
    ''' </summary>
    ''' <param name="g">グラフィック ソース。</param>
    ''' <param name="r">セル範囲を指定するゾーン。</param>
    ''' <param name="appearance">セル ボーダー。</param>
    ''' <param name="value">セルの値。</param>
    ''' <param name="isSelected">選択している場合 true。それ以外の場合は false。</param>
    ''' <param name="isLocked">ロックされている場合 true。それ以外の場合は false。</param>
    ''' <param name="zoomFactor">目盛り係数。</param>
    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)

        Using backBrush As New SolidBrush(appearance.BackColor)
            g.FillRectangle(backBrush, r)
        End Using

        If (value Is Nothing OrElse Not value.ToString.Equals("1")) Then Exit Sub

        Dim X As Integer = CInt(Math.Ceiling((r.Width - Image.Width) / 2)) + r.Left
        ' Y rounds differently from X: with r.Height 25 and an image height of 16, 9 / 2 = 4.5 and
        ' Convert.ToInt32 rounds to even, giving 4, whereas X's Math.Ceiling would turn 4.5 into
        ' 5.
        Dim Y As Integer = Convert.ToInt32(Decimal.Divide(Math.Ceiling(New Decimal(r.Height - Image.Height)), 2)) + r.Top

        g.DrawImage(Image, X, Y)

    End Sub
End Class
