' Describes a cell's border: one line style for each of the four sides and one for each of two
' diagonals. It draws the border onto a Graphics through an Entities object, which supplies
' coordinate scaling, draw scale, DPI and a print flag. The style-based Draw either fills for
' highlight or picks a colour through Entity.GetColor and hands off to the rectangle Draw. That
' method scales the corners and draws one rectangle when all sides match, otherwise side by side,
' then adds any diagonals. CreatePen turns a style into a pen and is shared, so the line-style
' button uses it too. SaveXML writes all six styles, and ToValue parses a style name.
Option Compare Text
''' <summary>
''' 罫線情報をクラスとして定義する
''' </summary>
Public Class YorokuKeisen
    ''' <summary>
    ''' Every side and diagonal defaults to なし, so a new instance draws nothing unless forced.
    ''' </summary>
    Public Property Left As Enum線種 = Enum線種.なし
    Public Property Top As Enum線種 = Enum線種.なし
    Public Property Right As Enum線種 = Enum線種.なし
    Public Property Bottom As Enum線種 = Enum線種.なし
    Public Property LeftTopToRightBottom As Enum線種 = Enum線種.なし '左上→右下
    Public Property RightTopToLeftBottom As Enum線種 = Enum線種.なし '右上→左下

    Public Enum Enum線種
        なし = 0
        実線 = 1
        点線 = 2
        破線 = 3
        太線 = 4
        細線 = 5
        二重線 = 6
        二重線Ａ = 7
        二重線Ｂ = 8
    End Enum

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets only the four sides; both diagonals keep their なし default.
    ''' </summary>
    Public Sub New(ByVal prmStyle As Enum線種)
        Left = prmStyle
        Top = prmStyle
        Right = prmStyle
        Bottom = prmStyle
    End Sub
    ''' <summary>
    ''' Copies all six styles, including both diagonals, so later changes to one instance do not
    ''' affect the other.
    ''' </summary>
    Public Sub New(ByVal prmKeisen As YorokuKeisen)
        Left = prmKeisen.Left
        Top = prmKeisen.Top
        Right = prmKeisen.Right
        Bottom = prmKeisen.Bottom
        LeftTopToRightBottom = prmKeisen.LeftTopToRightBottom
        RightTopToLeftBottom = prmKeisen.RightTopToLeftBottom
    End Sub

    ''' <summary>
    ''' Under Option Compare Text the names are compared as text rather than binary. Any name that
    ''' matches no case, including an empty one, falls through to なし.
    ''' </summary>
    Public Shared Function ToValue(ByVal strValue As String) As Enum線種
        Dim ET As Enum線種 = Enum線種.なし
        Select Case strValue
            Case "なし"
                ET = YorokuKeisen.Enum線種.なし
            Case "実線"
                ET = YorokuKeisen.Enum線種.実線
            Case "点線"
                ET = YorokuKeisen.Enum線種.点線
            Case "破線"
                ET = YorokuKeisen.Enum線種.破線
            Case "太線"
                ET = YorokuKeisen.Enum線種.太線
            Case "細線"
                ET = YorokuKeisen.Enum線種.細線
            Case "二重線"
                ET = YorokuKeisen.Enum線種.二重線
            Case "二重線Ａ"
                ET = YorokuKeisen.Enum線種.二重線Ａ
            Case "二重線Ｂ"
                ET = YorokuKeisen.Enum線種.二重線Ｂ
        End Select
        Return ET
    End Function

    ''' <summary>
    ''' Changes only the four sides; any diagonals already set are left as they are.
    ''' </summary>
    Public Sub SetAll(ByVal prmStyle As Enum線種)
        Left = prmStyle
        Top = prmStyle
        Right = prmStyle
        Bottom = prmStyle
    End Sub
    ''' <summary>
    ''' 指定されたサイズ内に罫線を描画する
    ''' </summary>
    ''' <param name="prmEntities">自分を所有するEntitiesクラス</param>
    ''' <param name="g">描画先グラフィック</param>
    ''' <param name="r">描画位置を示すサイズ</param>
    ''' <param name="prmStyle">描画スタイル</param>
    ''' <param name="prmFill">ハイライト時に塗りつぶしを行うかどうかのフラグ</param>
    ''' <param name="prmMain">主項目のフォント/文字色/塗りつぶし色を使うとき trueを指定する</param>
    Public Sub Draw(ByVal prmEntities As Entities, ByVal g As System.Drawing.Graphics, ByVal r As RectangleF, ByVal prmStyle As Entity.Enum作図スタイル, ByVal prmFill As Boolean, ByVal prmMain As Boolean)
        ' Dragging always asks GetColor for the main colour, whatever prmMain says, and draws
        ' without forcing, so sides set to なし are skipped.
        If prmStyle = Entity.Enum作図スタイル.ドラッグ Then
            Call Draw(prmEntities, g, r, Entity.GetColor(prmStyle, False, True), False)
        ElseIf prmStyle = Entity.Enum作図スタイル.ハイライト Then
            ' In highlight style no lines are drawn at all; the cell is only filled, and only when
            ' prmFill is set.
            If prmFill Then
                Using hlb = New SolidBrush(Entity.GetColor(prmStyle, True, prmMain))
                    g.FillRectangle(hlb, r)
                End Using
            End If
        Else
            ' When all four sides are なし, the method returns before the rectangle Draw runs, so
            ' diagonals are not drawn in this case either.
            If Me.Left = Me.Top AndAlso Me.Left = Me.Right AndAlso Me.Left = Me.Bottom Then
                If Me.Left = Enum線種.なし Then
                    Exit Sub
                End If
            End If
            Call Draw(prmEntities, g, r, Entity.GetColor(prmStyle, False, prmMain), False)
        End If
    End Sub
    ''' <summary>
    ''' 指定された座標間に線を描画する
    ''' </summary>
    ''' <param name="prmEntities">自分を所有するEntitiesクラス</param>
    ''' <param name="g">描画先グラフィック</param>
    ''' <param name="p1">始点座標</param>
    ''' <param name="p2">終点座標</param>
    ''' <param name="c">描画色</param>
    Public Sub Draw(ByVal prmEntities As Entities, ByVal g As System.Drawing.Graphics, ByVal p1 As PointF, ByVal p2 As PointF, ByVal c As Color)
        ' Uses only the Left style for the pen, and scales both end points before drawing.
        Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.Left, prmEntities.DpiX, prmEntities.Print)
            g.DrawLine(keisenPen, prmEntities.Scaling(p1), prmEntities.Scaling(p2))
        End Using
    End Sub
    ''' <summary>
    ''' pixelをdocumentに変換して作図する
    ''' </summary>
    ''' <param name="prmEntities">自分を所有するEntitiesクラス</param>
    ''' <param name="g">描画先グラフィック</param>
    ''' <param name="r">矩形</param>
    ''' <param name="c">色</param>
    Public Sub Draw(ByVal prmEntities As Entities, ByVal g As System.Drawing.Graphics, ByVal r As RectangleF, ByVal c As Color, ByVal blnForce As Boolean)
        ' Scales the corners first: p1 is the top-left and p2 the bottom-right, and every line
        ' below is drawn between these two points.
        Dim p1 As PointF = prmEntities.Scaling(New PointF(r.Left, r.Top))
        Dim p2 As PointF = prmEntities.Scaling(New PointF(r.Right, r.Bottom))
        Dim dr As RectangleF

        ' When all four sides share one style, a single DrawRectangle is used. With blnForce a なし
        ' border is still drawn, because CreatePen treats なし like 実線.
        If Me.Left = Me.Top AndAlso Me.Left = Me.Right AndAlso Me.Left = Me.Bottom Then
            If Me.Left = Enum線種.なし AndAlso Not blnForce Then
            Else
                dr = New RectangleF(p1, New SizeF(p2.X - p1.X, p2.Y - p1.Y))
                Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.Left, prmEntities.DpiX, prmEntities.Print)
                    g.DrawRectangle(keisenPen, dr.Left, dr.Top, dr.Width, dr.Height)
                End Using
            End If
        Else
            ' Otherwise each side gets its own pen, going clockwise from corner to corner: left
            ' goes bottom to top, top goes left to right, right goes top to bottom, and bottom
            ' goes right to left.
            If Me.Left = Enum線種.なし AndAlso Not blnForce Then
            Else
                Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.Left, prmEntities.DpiX, prmEntities.Print)
                    g.DrawLine(keisenPen, p1.X, p2.Y, p1.X, p1.Y)
                End Using
            End If
            If Me.Top = Enum線種.なし AndAlso Not blnForce Then
            Else
                Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.Top, prmEntities.DpiX, prmEntities.Print)
                    g.DrawLine(keisenPen, p1.X, p1.Y, p2.X, p1.Y)
                End Using
            End If
            If Me.Right = Enum線種.なし AndAlso Not blnForce Then
            Else
                Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.Right, prmEntities.DpiX, prmEntities.Print)
                    g.DrawLine(keisenPen, p2.X, p1.Y, p2.X, p2.Y)
                End Using
            End If
            If Me.Bottom = Enum線種.なし AndAlso Not blnForce Then
            Else
                Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.Bottom, prmEntities.DpiX, prmEntities.Print)
                    g.DrawLine(keisenPen, p2.X, p2.Y, p1.X, p2.Y)
                End Using
            End If
        End If
        ' Diagonals ignore blnForce and are drawn only when their style is not なし, from top-left
        ' to bottom-right and from top-right to bottom-left.
        If LeftTopToRightBottom <> Enum線種.なし Then
            Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.LeftTopToRightBottom, prmEntities.DpiX, prmEntities.Print)
                g.DrawLine(keisenPen, p1.X, p1.Y, p2.X, p2.Y)
            End Using
        End If
        If RightTopToLeftBottom <> Enum線種.なし Then
            Using keisenPen As Pen = CreatePen(prmEntities.DrawScale, c, Me.RightTopToLeftBottom, prmEntities.DpiX, prmEntities.Print)
                g.DrawLine(keisenPen, p2.X, p1.Y, p1.X, p2.Y)
            End Using
        End If
    End Sub
    ''' <summary>
    ''' 罫線描画用のペンを作る
    ''' </summary>
    ''' <param name="sc">縮尺</param>
    ''' <param name="c">色</param>
    ''' <param name="prmLineStyle">罫線の種別</param>
    ''' <returns>作ったペン</returns>
    Public Shared Function CreatePen(ByVal sc As Single, ByVal c As Color, ByVal prmLineStyle As Enum線種, ByVal prmDPI As Single, ByVal prmPrint As Boolean) As Pen
        ' Widths scale with sc, rounded by Math.Round and then held at a floor. For example, sc =
        ' 6 gives a solid width of Round(1.2) = 1, while sc = 2 gives Round(0.4) = 0, which is
        ' raised to the 0.2 floor.
        Dim p As Pen = Nothing
        Select Case prmLineStyle
            ' なし shares the solid pen, so forced drawing of a なし side looks like 実線.
            Case Enum線種.なし, Enum線種.実線
                Dim w As Single = Math.Round(sc * 0.2)
                If w < 0.2 Then w = 0.2
                p = New Pen(c, w)
            Case Enum線種.点線
                Dim w As Single = Math.Round(sc * 0.2)
                If w < 0.2 Then w = 0.2
                p = New Pen(c, w)
                ' When printing, dash and gap lengths are scaled by prmDPI / 96. For example, w =
                ' 1 at 600 DPI gives dashes and gaps of 3 × 600 / 96 = 18.75, instead of 3 on
                ' screen.
                If prmPrint = True Then
                    p.DashPattern = {w * 3 * prmDPI / 96, w * 3 * prmDPI / 96}
                Else
                    p.DashPattern = {w * 3, w * 3}
                End If
            Case Enum線種.破線
                Dim w As Single = Math.Round(sc * 0.2)
                If w < 0.2 Then w = 0.2
                p = New Pen(c, w)
                If prmPrint = True Then
                    p.DashPattern = {w * 15 * prmDPI / 96, w * 3 * prmDPI / 96}
                Else
                    p.DashPattern = {w * 15, w * 3}
                End If
            Case Enum線種.太線
                ' Thick lines use a larger factor and floor; sc = 6 gives Round(3.0) = 3.
                Dim w As Single = Math.Round(sc * 0.5)
                If w < 0.4 Then w = 0.4
                p = New Pen(c, w)
            Case Enum線種.細線
                ' Thin lines have a fixed width of 0.05, whatever the scale.
                p = New Pen(c, 0.05)
            Case Enum線種.二重線
                Dim w As Single = Math.Round(sc * 0.6)
                If w < 0.3 Then w = 0.3
                p = New Pen(c, w)
                ' CompoundArray splits the pen width into two equal bands, 0–0.25 and 0.75–1, with
                ' a gap between them. At sc = 6 the width is Round(3.6) = 4, so each band is 1 and
                ' the gap is 2.
                p.CompoundArray = {0.0F, 0.25F, 0.75F, 1.0F}
            Case Enum線種.二重線Ａ
                Dim w As Single = Math.Round(sc * 0.8)
                If w < 0.4 Then w = 0.4
                p = New Pen(c, w)
                ' This style has a thick band over the first half of the width and a thin band
                ' over the last quarter; sc = 6 gives a width of Round(4.8) = 5.
                p.CompoundArray = {0.0F, 0.5F, 0.75F, 1.0F}
            Case Enum線種.二重線Ｂ
                Dim w As Single = Math.Round(sc * 0.8)
                If w < 0.4 Then w = 0.4
                p = New Pen(c, w)
                ' Mirror of the previous style: a thin band over the first quarter and a thick
                ' band over the last half.
                p.CompoundArray = {0.0F, 0.25F, 0.5F, 1.0F}
            Case Else
                ' Any value outside the enum still gets a plain pen of width 0.1 rather than
                ' Nothing.
                p = New Pen(c, 0.1)
        End Select
        Return p
    End Function
    ''' <summary>
    ''' Writes a Keisen child under prmParent, holding all six styles as properties in a fixed
    ''' order.
    ''' </summary>
    Public Sub SaveXML(ByVal xml As YorokuXml, ByVal prmParent As Xml.XmlNode)
        Dim el As Xml.XmlNode = xml.WriteTag(prmParent, "Keisen", -1)

        xml.WriteProperty(el, "Left", Me.Left, -1)
        xml.WriteProperty(el, "Top", Me.Top, -1)
        xml.WriteProperty(el, "Right", Me.Right, -1)
        xml.WriteProperty(el, "Bottom", Me.Bottom, -1)
        xml.WriteProperty(el, "LeftTopToRightBottom", Me.LeftTopToRightBottom, -1)
        xml.WriteProperty(el, "RightTopToLeftBottom", Me.RightTopToLeftBottom, -1)
    End Sub
End Class
