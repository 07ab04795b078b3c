' Number cell type whose IsValidValue accepts only whole numbers within the inclusive range
' CustomMinValue to CustomMaxValue, 0 to 9999 by default. Its PaintCell draws the value text
' itself, aligned like the cell and scaled by the zoom factor.
Imports FarPoint.Win.Spread.CellType

Public Class ComNumberCellType
    Inherits NumberCellType

    ''' <summary>入力可能な値（最小）</summary>
    Public Property CustomMinValue As Integer = 0
    ''' <summary>入力可能な値（最大）</summary>
    Public Property CustomMaxValue As Integer = 9999

    Public Sub New()
        Me.FocusPosition = FarPoint.Win.Spread.CellType.EditorFocusCursorPosition.SelectSmart
        EnableSubEditor = False
    End Sub

    ''' <summary>入力チェック</summary>
    ''' <param name="strValue">設定値</param>
    ''' <returns>TRUE:OK/FALSE:NG</returns>
    Public Function IsValidValue(ByVal strValue As String) As Boolean
        Dim ret As Integer = 0

        ' Int32.TryParse rejects decimals such as "1.5", empty text and values beyond the Int32
        ' range. The bounds are inclusive, so by default "9999" passes and "10000" fails.
        If Int32.TryParse(strValue, ret) = False Then
            Return False
        ElseIf ret < CustomMinValue OrElse CustomMaxValue < ret Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>セルの描画処理</summary>
    ''' <param name="g">グラフィックソース</param>
    ''' <param name="r">セル範囲</param>
    ''' <param name="appearance">セルの外観</param>
    ''' <param name="value">セルの値</param>
    ''' <param name="isSelected">選択フラグ</param>
    ''' <param name="isLocked">セルのロックフラグ</param>
    ''' <param name="zoomFactor">拡大率（0以下にならない）</param>
    Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
        Dim stFormat As StringFormat

        Using brush As New System.Drawing.SolidBrush(appearance.BackColor)
            g.FillRectangle(brush, r)
        End Using

        If value Is Nothing Then
            Exit Sub
        End If

        'セルの描画処理
        stFormat = New StringFormat()

        ' Left maps to Near and Center maps to Center; every other alignment, Right included, is
        ' drawn Far.
        Select Case appearance.HorizontalAlignment
            Case Is = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                stFormat.Alignment = StringAlignment.Near
            Case Is = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                stFormat.Alignment = StringAlignment.Center
            Case Else
                stFormat.Alignment = StringAlignment.Far
        End Select

        Select Case appearance.VerticalAlignment
            Case Is = FarPoint.Win.Spread.CellVerticalAlignment.Top
                stFormat.LineAlignment = StringAlignment.Near
            Case Is = FarPoint.Win.Spread.CellVerticalAlignment.Center
                stFormat.LineAlignment = StringAlignment.Center
            Case Else
                stFormat.LineAlignment = StringAlignment.Far
        End Select

        ' The layout rectangle is divided by zoomFactor because ScaleTransform multiplies it back:
        ' at zoom 2, an r.Left of 100 becomes 50 and is drawn at 100, while the font is doubled.
        ' zoomFactor must therefore be above 0.
        g.ScaleTransform(zoomFactor, zoomFactor)
        Using foreBrush As New System.Drawing.SolidBrush(appearance.ForeColor)
            g.DrawString(value.ToString(), appearance.Font, foreBrush, New Rectangle((CInt(r.Left / zoomFactor)), CInt(r.Top / zoomFactor), CInt(r.Width / zoomFactor), CInt(r.Height / zoomFactor)), stFormat)
        End Using
        stFormat.Dispose()

        ' Resets the Graphics to identity so that painting after this cell is not scaled.
        g.ResetTransform()

    End Sub

End Class
