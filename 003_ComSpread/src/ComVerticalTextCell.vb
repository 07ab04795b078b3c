Option Strict On
Option Explicit On

''' --------------------------------------------------------------------
''' <content text>
''' 
''' ã¸ÇØÇÌÇ¡Ç±ï∂éöÉZÉã
''' 
''' </content>
''' --------------------------------------------------------------------
Public Class ComVerticalTextCell
    Inherits ComTextCellType
    '''*********************************************************************************
    ''' <summary>
    ''' ÉZÉãÇÃï`âÊÇçséÇ∑ÇÈ
    ''' </summary>
    ''' 
    ''' <param name="g">ÉOÉâÉtÉBÉbÉNÉ}ÉNÉç</param>
    ''' <param name="r">èàóùÇ∑ÇÈflesÇÃãÈå`óÃàÊílí˘</param>
    ''' <param name="appearance">Appearance</param>
    ''' <param name="value">Ç»ÇÈflÇÃkeynamenÇÃíl˘</param>
    ''' <param name="isSelected">flécãÈå`ÇÃÇ›é›ÇÃçÃÇÃÇæÇ¢ÇÕÇ¿É|ÅgÇÿíløÕ</param>
    ''' <param name="isLocked">kotei  </param>
    ''' <param name="zoomFactor">ãÿÇÈÉ{ÅgÇÿíløÇÃÇØÇÇÃçÃóô</param>
    ''' 
    ''' <remarks>
    ''' </remarks>
    '''*********************************************************************************
    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics,
                                   ByVal r As System.Drawing.Rectangle,
                                   ByVal appearance As FarPoint.Win.Spread.Appearance,
                                   ByVal value As Object,
                                   ByVal isSelected As Boolean,
                                   ByVal isLocked As Boolean,
                                   ByVal zoomFactor As Single)

        ' The base painter is not called, so the background must be filled here or old pixels
        ' stay visible.
        Using bb As New System.Drawing.SolidBrush(appearance.BackColor)
            g.FillRectangle(bb, r)
        End Using

        Dim sf As New System.Drawing.StringFormat
        sf.FormatFlags = Drawing.StringFormatFlags.DirectionVertical

        Dim rtl As Boolean = Not (appearance.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left OrElse
                                  appearance.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General)
        If rtl Then
            ' Every alignment other than Left and General also sets right-to-left, so vertical lines are
            ' laid out from the right edge of the layout rectangle.
            sf.FormatFlags = sf.FormatFlags Or Drawing.StringFormatFlags.DirectionRightToLeft
        End If

        ' A Nothing value leaves only the filled background.
        If Not value Is Nothing Then
            ' The font size follows the grid zoom: size 10 at zoom 1.5 draws at 15.
            Dim font As System.Drawing.Font = New System.Drawing.Font _
                (appearance.Font.FontFamily, appearance.Font.Size * zoomFactor)

            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                ' libgdiplus draws vertical text as nothing: under Mono the characters are set one
                ' per line in columns as high as the cell, right to left unless aligned left or general.
                Dim t = value.ToString(), n = Math.Max(1, CInt(Math.Floor(r.Height / g.MeasureString(t, font).Height)))
                ' Character i goes to line i Mod n of column i \ n; a later column stands left of it when rtl.
                Dim lines(Math.Min(n, t.Length) - 1) As String
                For i = 0 To t.Length - 1
                    lines(i Mod n) = If(rtl, t(i) & lines(i Mod n), lines(i Mod n) & t(i))
                Next
                sf.Dispose()
                sf = New System.Drawing.StringFormat With {.Alignment = If(rtl, Drawing.StringAlignment.Far, Drawing.StringAlignment.Near)}
                value = String.Join(vbLf, lines)
            End If

            ' Measuring within r.Size makes sizeF the wrapped text block bounded by the cell,
            ' which the offsets below centre.
            Dim sizeF As System.Drawing.SizeF = _
                g.MeasureString(value.ToString(), font, r.Size, sf)

            ' Right alignment keeps these values, so the layout width shrinks by 7 at zoom 1.0
            ' (14 at zoom 2.0). A 50 wide cell then draws within 43.
            Dim H_ As Single = 7 * zoomFactor
            Dim V_ As Single = 0

            If Not (appearance.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right) Then

                If appearance.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center Then
                    '--> Center
                    V_ = 0.0F
                    ' Width 60 and text 20 give H_ 20, a 40 wide rectangle, and right-to-left
                    ' text occupying 20 to 40.
                    H_ = (r.Width - sizeF.Width) / 2
                Else
                    '--> Left / General
                    V_ = (r.Width - sizeF.Width) / 2
                    ' With V_ computed above, width 60 and text 20 start the rectangle at X+20
                    ' with full width. Left-to-right text then also occupies 20 to 40.
                    H_ = 0.0F

                End If

            End If

            Using b As New System.Drawing.SolidBrush(appearance.ForeColor)
                g.DrawString(value.ToString(), font, b,
                             New System.Drawing.RectangleF(r.Location.X + V_, r.Location.Y, r.Width - H_, r.Height),
                             sf)
            End Using
            font.Dispose()
        End If
        sf.Dispose()


    End Sub


End Class
