''' <summary>
''' 必須などの表示があり、スプレッドの列ヘッダーに使用する
''' </summary>
Public Class JidoLabel
    Inherits System.Windows.Forms.Label

#Region "プロパティ"

    ''' <summary>
    ''' When True, OnPaint draws a red-tinted ＊ right after the text.
    ''' </summary>
    Public Property 星印 As Boolean = True

#End Region

    Private _TextString As String = String.Empty
    Public Property TextString() As String
        Get
            Return Me._TextString
        End Get
        Set(value As String)
            Me._TextString = value
            ' Text carries three trailing spaces while OnPaint draws only the unpadded value, so
            ' any code reading Text sees the padding.
            Me.Text = value & "   "
        End Set
    End Property

    ''' <summary>描画処理</summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' MyBase.OnPaint is not called, so the label's own Text rendering never happens; only the
        ' drawing below appears over the painted background.
        Using sf As System.Drawing.StringFormat = New System.Drawing.StringFormat(), foreBrush As New System.Drawing.SolidBrush(Me.ForeColor), starBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(235, 105, 100))
            '文字の配置を指定
            sf.Alignment = System.Drawing.StringAlignment.Near
            sf.LineAlignment = System.Drawing.StringAlignment.Center

            e.Graphics.DrawString(Me._TextString,
                                  Me.Font,
                                  foreBrush,
                                  Me.ClientRectangle,
                                  sf)
            If (星印) Then
                Dim rect As System.Drawing.Rectangle
                Dim sizeBase As SizeF = e.Graphics.MeasureString(Me._TextString, Me.Font)
                Dim sizeStar As SizeF = e.Graphics.MeasureString("＊", Me.Font)
                ' The star starts at the measured text width, with the Single sizes rounded to
                ' Integer for the Rectangle; for example, text measuring 52.4 wide puts the star
                ' at x 52.
                rect = New System.Drawing.Rectangle(sizeBase.Width, 0,
                                                    sizeStar.Width, Me.ClientRectangle.Height)

                e.Graphics.DrawString("＊",
                                      Me.Font,
                                      starBrush,
                                      rect,
                                      sf)
            End If
        End Using
    End Sub

End Class
