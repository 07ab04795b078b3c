''' <summary>
''' 列ヘッダーに星印がある場合
''' </summary>
Public Class JidoLabelHeader
    Inherits System.Windows.Forms.Label

    ''' <summary>描画処理</summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Using sf As System.Drawing.StringFormat = New System.Drawing.StringFormat(),
              foreBrush As New System.Drawing.SolidBrush(Me.ForeColor),
              starBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(235, 105, 100))
            '文字の配置を指定
            sf.Alignment = System.Drawing.StringAlignment.Near
            sf.LineAlignment = System.Drawing.StringAlignment.Center
            ' Text must contain ＊, because without it IndexOf gives -1 and Substring(0, -1) throws
            ' ArgumentOutOfRangeException; only the first ＊ is treated as the marker.
            Dim positionStar As Integer = Me.Text.IndexOf("＊")
            ' The part before the star is drawn in the fore color, left-aligned and vertically
            ' centred across the whole client area.
            e.Graphics.DrawString(Me.Text.Substring(0, positionStar),
                                  Me.Font,
                                  foreBrush,
                                  Me.ClientRectangle,
                                  sf)
            Dim rect As System.Drawing.Rectangle
            Dim size1 As SizeF = e.Graphics.MeasureString(Me.Text.Substring(0, positionStar), Me.Font)
            Dim sizeStar As SizeF = e.Graphics.MeasureString("＊", Me.Font)
            ' The star is drawn 6 pixels left of the measured prefix width; for example, a prefix
            ' 40 wide puts the star at x 34.
            rect = New System.Drawing.Rectangle(size1.Width - 6, 0,
                                                sizeStar.Width, Me.ClientRectangle.Height)

            e.Graphics.DrawString("＊",
                                  Me.Font,
                                  starBrush,
                                  rect,
                                  sf)

            Dim rect2 As System.Drawing.Rectangle
            ' The remainder starts 8 pixels before the prefix width plus the star width, so with
            ' widths of 40 and 12 it starts at x 44; its rectangle spans the full client width, so
            ' any text past the right edge is clipped.
            rect2 = New System.Drawing.Rectangle(size1.Width + sizeStar.Width - 8, 0,
                                                Me.ClientRectangle.Width, Me.ClientRectangle.Height)
            e.Graphics.DrawString(Me.Text.Substring(positionStar + 1),
                                  Me.Font,
                                  foreBrush,
                                  rect2,
                                  sf)
        End Using
    End Sub
End Class
