''' <summary>
''' Radio button shown as a push button that previews a border style by drawing a sample line across
''' its middle with YorokuKeisen.CreatePen.
''' </summary>
Public Class YorokuLineStyleButton
    Inherits ComControl.ComRadioButton

    Private _LineStyle As YorokuKeisen.Enum線種 = YorokuKeisen.Enum線種.なし
    Public Property LineStyle As YorokuKeisen.Enum線種
        Get
            Return _LineStyle
        End Get
        Set(ByVal value As YorokuKeisen.Enum線種)
            _LineStyle = value
            ' Forces a repaint so the preview follows the new style at once.
            Me.Invalidate()
        End Set
    End Property

    Public Sub New()

        Me.Appearance = Appearance.Button
        Me.AutoSize = False
        Me.Text = String.Empty
    End Sub
    Protected Overrides Sub OnPaint(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pevent)
        ' なし leaves the button blank, with no sample line.
        If _LineStyle = YorokuKeisen.Enum線種.なし Then
            Exit Sub
        End If
        Dim p1 As New Point(Me.ClientRectangle.Left + 4, Me.ClientRectangle.Height / 2)
        Dim p2 As New Point(Me.ClientRectangle.Right - 4, Me.ClientRectangle.Height / 2)
        Dim c As Color = Color.Black
        ' Thin lines are drawn in grey instead of black.
        If _LineStyle = YorokuKeisen.Enum線種.細線 Then
            c = Color.DarkGray
        End If
        Using linePen As Pen = YorokuKeisen.CreatePen(6, c, _LineStyle, 96, False)
            pevent.Graphics.DrawLine(linePen, p1, p2)
        End Using
    End Sub
End Class
