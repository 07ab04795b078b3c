' Represents one cell of a drawn entity: its position, span, font, alignment, border lines, text
' and optional link key. ToString writes the cell as one tab-separated record and Parse reads such
' a record back, while Copy moves formatting from another cell and keeps spans inside the grid.
' Draw paints the fill, frame or border lines. DrawText resolves the text, through ValueManager
' for linked cells, and renders it directly, through an offscreen bitmap when zoomed out, through
' DrawKintoWarituke (line splitting by DivideString) for justified text, or through KinsokuPrint
' for kinsoku-listed link items. MyCells, MyEntity and MyEntities all go through the parent
' collection passed to the constructor, and Option Compare Text makes every = and Select Case
' string comparison in the file text-mode.
Option Compare Text
Imports System.Drawing.Drawing2D
Public Class EntityCell
    ''' <summary>
    ''' 均等割付 is also the fallback Parse gives any unrecognised horizontal name, and choosing it on
    ''' either axis sends DrawText through DrawKintoWarituke.
    ''' </summary>
    Enum Enum水平文字位置
        左
        中央
        右
        均等割付
    End Enum
    ''' <summary>
    ''' As with the horizontal enum, 均等割付 is Parse's fallback for unrecognised names and selects the
    ''' justified drawing path in DrawText.
    ''' </summary>
    Enum Enum垂直文字位置
        上
        中央
        下
        均等割付
    End Enum

    ''' <summary>このセルが属するセルコレクション</summary>
    Private _Parent As EntityCells
    ''' <summary>このセルが属するセルコレクション</summary>
    Public ReadOnly Property MyCells As EntityCells
        Get
            ' Set only by the constructor; Draw and Copy index neighbouring cells and read
            ' ColCount and RowCount through it.
            Return _Parent
        End Get
    End Property

    ''' <summary>このセルが属するエンティティ</summary>
    Public ReadOnly Property MyEntity As Entity
        Get
            ' MyEntity and MyEntities dereference _Parent, so a cell built with a Nothing parent
            ' throws here, and Copy, Draw and DrawText all reach these properties.
            Return _Parent.MyEntity
        End Get
    End Property
    ''' <summary>このセルが属するエンティティコレクション</summary>
    Public ReadOnly Property MyEntities As Entities
        Get
            Return _Parent.MyEntities
        End Get
    End Property

    ''' <summary>行インデックス</summary>
    Public Property Row As Integer = -1
    ''' <summary>列インデックス</summary>
    Public Property Col As Integer = -1
    ''' <summary>フォント名</summary>
    Public Property FontName As String = "ＭＳ 明朝"
    ''' <summary>フォントサイズ</summary>
    Public Property FontSize As Single = 10
    ''' <summary>横の比率(%)</summary>
    Public Property FontScale As Single = 100
    ''' <summary>縦文字表示</summary>
    Public Property Vertical As Boolean = False
    ''' <summary>太字表示</summary>
    Public Property Bold As Boolean = False
    ''' <summary>イタリック(斜体)表示</summary>
    Public Property Italic As Boolean = False
    ''' <summary>下線付き</summary>
    Public Property UnderLine As Boolean = False
    ''' <summary>罫線</summary>
    Public Property Keisen As YorokuKeisen = New YorokuKeisen(YorokuKeisen.Enum線種.実線)
    ''' <summary>内容文字列</summary>
    Public Property Text As String = String.Empty
    ''' <summary>描画対象矩形範囲(論理座標値 mm)</summary>
    Public Property DrawRect As RectangleF = New RectangleF(0, 0, 0, 0)
    ''' <summary>矩形範囲(論理座標値 mm)</summary>
    Public Property Rectangle As RectangleF = New RectangleF(0, 0, 0, 0)
    ''' <summary>余白(描画対象矩形範囲と矩形範囲の差分)</summary>
    Public Property Padding As PaddingF = New PaddingF(0.5)
    ''' <summary>水平文字位置</summary>
    Public Property HAlignment As Enum水平文字位置 = Enum水平文字位置.左
    ''' <summary>垂直文字位置</summary>
    Public Property VAlignment As Enum垂直文字位置 = Enum垂直文字位置.上
    ''' <summary>水平字下げ数</summary>
    Public Property HIndent As Integer = 0
    ''' <summary>垂直字下げ数</summary>
    Public Property VIndent As Integer = 0
    ''' <summary>縦行伸張値</summary>
    Public Property RowSpan As Integer = 1
    ''' <summary>横列伸張値</summary>
    Public Property ColSpan As Integer = 1
    ''' <summary>結合セル表示</summary>
    Public Property IsMerged As Boolean = False
    ''' <summary>結合元セル</summary>
    Public Property MergeCell As EntityCell = Nothing
    ''' <summary>リンクキー</summary>
    Public Property LinkId As String = String.Empty
    ''' <summary>入学日表示 true:表示 false:非表示</summary>
    Public Property NyugakuDisplay As Boolean = True
    ''' <summary>編入学日表示 true:表示 false:非表示</summary>
    Public Property HennyugakuDisplay As Boolean = True


    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal prmParent As EntityCells, ByVal prmRow As Integer, ByVal prmCol As Integer)
        ' Row and Col are fixed here; Parse skips the first two record fields, so parsing a record
        ' never moves a cell.
        _Parent = prmParent
        Row = prmRow
        Col = prmCol
    End Sub

    ''' <summary>文字列変換</summary>
    Public Overrides Function ToString() As String
        ' Field order, by index: 0 Row, 1 Col, 2 Text, 3-8 font settings, 9-10 alignment names,
        ' 11-12 indents, 13-14 spans, 15-20 the six border lines, 21 LinkId, 22 FontScale, 23-24
        ' the two display flags, for 25 fields in total. Line feeds in Text become "<@>" so that
        ' the whole cell stays on one line; Parse turns them back.
        Dim s As String = String.Empty

        s &= Row.ToString & vbTab
        s &= Col.ToString & vbTab
        s &= Text.Replace(vbLf, "<@>") & vbTab
        s &= FontName & vbTab
        s &= FontSize.ToString & vbTab
        s &= Vertical.ToString & vbTab
        s &= Bold.ToString & vbTab
        s &= Italic.ToString & vbTab
        s &= UnderLine.ToString & vbTab
        s &= HAlignment.ToString & vbTab
        s &= VAlignment.ToString & vbTab
        s &= HIndent.ToString & vbTab
        s &= VIndent.ToString & vbTab
        s &= RowSpan.ToString & vbTab
        s &= ColSpan.ToString & vbTab
        s &= Keisen.Left.ToString & vbTab
        s &= Keisen.Top.ToString & vbTab
        s &= Keisen.Right.ToString & vbTab
        s &= Keisen.Bottom.ToString & vbTab
        s &= Keisen.LeftTopToRightBottom.ToString & vbTab
        s &= Keisen.RightTopToLeftBottom.ToString & vbTab
        s &= LinkId & vbTab
        s &= FontScale.ToString & vbTab
        ' The two display flags are written as "1" or "0" rather than True/False, and Parse tests
        ' them only against "1".
        If NyugakuDisplay = True Then
            s &= "1" & vbTab
        Else
            s &= "0" & vbTab
        End If
        If HennyugakuDisplay = True Then
            s &= "1"
        Else
            s &= "0"
        End If

        Return s
    End Function

    ''' <summary>捜査項目データ解析(文字列→オブジェクト) 図形(エンティティ)変換処理で使用する</summary>
    ''' <param name="strData">捜査項目データ</param>
    Public Sub Parse(ByVal strData As String)
        ' The constants are the record indexes of FontScale (22) and of the first display flag
        ' (23), the fields that optional tails may omit.
        Const LINK_ID_SCALE As Integer = 22
        Const LINK_ID_NYUGAKU_HENNYUGAKU_DISPLAY As Integer = 23
        ' Fields 0 through 21 are read unconditionally, so a record with fewer than 22
        ' tab-separated fields throws IndexOutOfRangeException.
        Dim p() As String = strData.Split(vbTab)

        ' Restores the line feeds that ToString replaced with "<@>".
        Text = p(2).Replace("<@>", vbLf)
        FontName = p(3)
        ' The string fields are converted implicitly to Single, Boolean and Integer, so a
        ' non-numeric size or a boolean other than "True"/"False" throws InvalidCastException.
        FontSize = p(4)
        Vertical = p(5)
        Bold = p(6)
        Italic = p(7)
        UnderLine = p(8)
        ' Matches the enum member names that ToString writes; any other value, including an empty
        ' one, becomes 均等割付.
        Select Case p(9)
            Case "左" : HAlignment = Enum水平文字位置.左
            Case "中央" : HAlignment = Enum水平文字位置.中央
            Case "右" : HAlignment = Enum水平文字位置.右
            Case Else : HAlignment = Enum水平文字位置.均等割付
        End Select
        Select Case p(10)
            Case "上" : VAlignment = Enum垂直文字位置.上
            Case "中央" : VAlignment = Enum垂直文字位置.中央
            Case "下" : VAlignment = Enum垂直文字位置.下
            Case Else : VAlignment = Enum垂直文字位置.均等割付
        End Select
        HIndent = p(11)
        VIndent = p(12)
        RowSpan = p(13)
        ColSpan = p(14)
        ' Sets the members of the YorokuKeisen object the cell already holds instead of assigning
        ' a new one.
        Keisen.Left = YorokuKeisen.ToValue(p(15))
        Keisen.Top = YorokuKeisen.ToValue(p(16))
        Keisen.Right = YorokuKeisen.ToValue(p(17))
        Keisen.Bottom = YorokuKeisen.ToValue(p(18))
        Keisen.LeftTopToRightBottom = YorokuKeisen.ToValue(p(19))
        Keisen.RightTopToLeftBottom = YorokuKeisen.ToValue(p(20))
        LinkId = p(21)
        ' Only records of 23 or more fields carry a scale; shorter records keep the current
        ' FontScale, which starts at 100.
        If p.Length >= LINK_ID_SCALE + 1 Then
            FontScale = p(LINK_ID_SCALE)
        End If
        ' The flags are read only when the record has exactly 25 fields, the count ToString
        ' writes; 24 fields or more than 25 leave both flags at their current values, which start
        ' as True.
        If p.Length = LINK_ID_NYUGAKU_HENNYUGAKU_DISPLAY + 2 Then
            If p(LINK_ID_NYUGAKU_HENNYUGAKU_DISPLAY) = "1" Then
                NyugakuDisplay = True

            Else
                NyugakuDisplay = False
            End If
            If p(LINK_ID_NYUGAKU_HENNYUGAKU_DISPLAY + 1) = "1" Then
                HennyugakuDisplay = True

            Else
                HennyugakuDisplay = False
            End If
        End If

    End Sub

    ''' <summary>セルコピー</summary>
    Public Sub Copy(ByVal prmCell As EntityCell)
        ' Copies text and formatting only; Row, Col, Rectangle, DrawRect, Padding, IsMerged and
        ' MergeCell of this cell are not touched.
        Me.Text = prmCell.Text
        Me.FontName = prmCell.FontName
        Me.FontSize = prmCell.FontSize
        Me.FontScale = prmCell.FontScale
        Me.Vertical = prmCell.Vertical
        Me.Bold = prmCell.Bold
        Me.Italic = prmCell.Italic
        Me.UnderLine = prmCell.UnderLine
        Me.HAlignment = prmCell.HAlignment
        Me.VAlignment = prmCell.VAlignment
        Me.HIndent = prmCell.HIndent
        Me.VIndent = prmCell.VIndent
        ' Spans are taken over only in a table entity, and only when this cell does not span yet
        ' while the source does. The span is clamped to the grid: with ColCount 5, Me.Col 3 and a
        ' source ColSpan of 4, 3+4-1=6 exceeds 4, so ColSpan becomes 5-3=2 and covers columns 3
        ' and 4.
        If MyEntity.Type = Entity.Enum図形種別.表 _
                AndAlso Me.ColSpan = 1 AndAlso prmCell.ColSpan <> 1 Then
            ' The span is clamped so the last covered column index, Col+span-1, stays at most
            ' ColCount-1.
            If Me.Col + prmCell.ColSpan - 1 > MyCells.ColCount - 1 Then
                Me.ColSpan = MyCells.ColCount - Me.Col
            Else
                Me.ColSpan = prmCell.ColSpan
            End If
        End If
        ' Same rule for rows: taken over only in a table entity when this cell has RowSpan 1 and
        ' the source does not, and clamped so Row+RowSpan-1 stays at most RowCount-1.
        If MyEntity.Type = Entity.Enum図形種別.表 _
                AndAlso Me.RowSpan = 1 AndAlso prmCell.RowSpan <> 1 Then
            If Me.Row + prmCell.RowSpan - 1 > MyCells.RowCount - 1 Then
                Me.RowSpan = MyCells.RowCount - Me.Row
            Else
                Me.RowSpan = prmCell.RowSpan
            End If
        End If
        ' 08.09.05
        Me.Keisen = New YorokuKeisen(prmCell.Keisen)
        ' The link key and both display flags travel with the formatting, so a copied linked cell
        ' shows the same linked value.
        Me.LinkId = prmCell.LinkId
        Me.NyugakuDisplay = prmCell.NyugakuDisplay
        Me.HennyugakuDisplay = prmCell.HennyugakuDisplay
    End Sub

    ''' <summary>エンティティを描画する(DrawRectを使用)</summary>
    Public Sub Draw(ByVal g As System.Drawing.Graphics, _
        ByVal prmStyle As Entity.Enum作図スタイル, _
        ByVal prmNormal As Boolean, ByVal prmFill As Boolean, ByVal prmMain As Boolean)
        ' prmNormal selects DrawRect; otherwise the full Rectangle is used. Both are in mm
        ' relative to the entity.
        Dim r As RectangleF
        If prmNormal Then
            r = DrawRect
        Else
            r = Rectangle
        End If
        ' RectangleF is a value type, so offsetting r by the entity origin P1 leaves DrawRect and
        ' Rectangle unchanged.
        r.Offset(MyEntity.P1)

        '' セル内変更のセルに色を塗る ''
        If (prmStyle = Entity.Enum作図スタイル.ハイライト OrElse prmStyle = Entity.Enum作図スタイル.選択) AndAlso prmFill Then
            ' The fill is drawn only for the highlight or select style and only when prmFill is
            ' set; MyEntities.Scaling maps the rectangle before filling.
            Using b As New SolidBrush(Entity.GetColor(prmStyle, True, prmMain))
                Dim w As RectangleF = MyEntities.Scaling(r)
                g.FillRectangle(b, w)
            End Using
        End If

        ' All border edits below, for merges and shared edges, are made on k, not on Keisen.
        Dim k As New YorokuKeisen(Keisen)
        If RowSpan <> 1 Then
            ' A cell spanning rows borrows its bottom line from the last covered row in the same
            ' column; for example Row 2 with RowSpan 3 reads cell (4, Col). The right line comes
            ' likewise from the last covered column.
            k.Bottom = MyCells(Row + RowSpan - 1, Col).Keisen.Bottom
        End If
        If ColSpan <> 1 Then
            k.Right = MyCells(Row, Col + ColSpan - 1).Keisen.Right
        End If

        '' セル選択状態の場合、または、ラベルは枠を表示 ''
        Dim isSelect As Boolean = ((prmStyle = Entity.Enum作図スタイル.選択 AndAlso MyEntity.Type = Entity.Enum図形種別.ラベル) _
            OrElse prmStyle = Entity.Enum作図スタイル.ドラッグ _
            OrElse prmStyle = Entity.Enum作図スタイル.ハイライト)

        ' For drag and highlight styles, and for a selected label entity, one frame rectangle with
        ' a 0.1 pen replaces the four border lines.
        If isSelect Then
            Dim w As RectangleF = MyEntities.Scaling(r)
            Using p As New Pen(Entity.GetColor(prmStyle, False, True), 0.1)
                g.DrawRectangle(p, w.Left, w.Top, w.Width, w.Height)
            End Using
        Else
            '' 上セルまたは左セルが存在する場合 ''
            If Row <> 0 Then
                ' When the cell above has a bottom line of the same type as this top line, the top
                ' line is set to none, so the shared edge is drawn only from the upper cell's
                ' side. Row 0 has no upper neighbour.
                Dim cellUp As EntityCell = MyCells(Row - 1, Col)
                ' 上セルの下罫線と同じ線種の場合 非表示にする
                If cellUp.Keisen.Bottom = k.Top Then
                    k.Top = YorokuKeisen.Enum線種.なし
                End If
            End If
            If Col <> 0 Then
                Dim cellLeft As EntityCell = MyCells(Row, Col - 1)
                ' Same rule for the left edge against the left neighbour's right line; column 0
                ' has no left neighbour.
                If cellLeft.Keisen.Right = k.Left Then
                    k.Left = YorokuKeisen.Enum線種.なし
                End If
            End If
            ' 08.09.04
            If prmStyle = Entity.Enum作図スタイル.選択 AndAlso prmFill = False Then
                ' The final argument of k.Draw is True only for the select style without fill.
                k.Draw(MyEntities, g, r, Entity.GetColor(prmStyle, False, True), True)
            Else
                k.Draw(MyEntities, g, r, Entity.GetColor(prmStyle, False, True), False)
            End If
        End If
    End Sub

    ''' <summary>エンティティのテキストを描画(DrawRectを使用)</summary>
    Public Sub DrawText(ByVal g As System.Drawing.Graphics)
        '' 描画範囲を相対座標に変換(拡張属性を含まない) ''
        Dim rt As RectangleF = DrawRect
        ' Example: DrawRect (10,5,20,8) at P1 (100,50) gives rt (110,55,20,8). With the default
        ' padding 0.5 on all sides, the text area r becomes (110.5,55.5,19,7).
        rt.Offset(MyEntity.P1)
        '' パディングを考慮してテキスト描画範囲を求める ''
        Dim p1 As New PointF(rt.Left + Padding.Left, rt.Top + Padding.Top)
        Dim p2 As New PointF(rt.Right - Padding.Right, rt.Bottom - Padding.Bottom)
        Dim r As New RectangleF(p1.X, p1.Y, p2.X - p1.X, p2.Y - p1.Y)
        DrawText(g, r)
    End Sub

    ''' <summary>エンティティのテキストを描画</summary>
    Private Sub DrawText(ByVal g As System.Drawing.Graphics, ByVal r As RectangleF)
        Dim txt As String = Text
        ' True while printing with border printing off, for a cell with no link key. Such
        ' fixed-text cells draw nothing; linked cells still print their values.
        Dim 入学日非表示 As Boolean = (MyEntities.ValueManager.Print = True AndAlso _
                        MyEntities.ValueManager.罫線 = False AndAlso _
                        String.IsNullOrEmpty(LinkId) = True)
        If 入学日非表示 Then
            '' 印刷中である、かつ、罫線を印刷しない場合、かつ、リンク項目でない場合、何もしない
        Else
            ' A linked cell shows the value ValueManager returns for its key, not its own Text.
            If String.IsNullOrEmpty(LinkId) = False Then
                '' リンク項目を設定している場合、値を取得
                txt = MyEntities.ValueManager.GetValue(LinkId, Me)
            End If
            ' An empty text, stored or linked, draws nothing and no StringFormat is built.
            If String.IsNullOrEmpty(txt) Then
                '' テキストが設定されていない場合、処理を終了
                Return
            End If

            ' For horizontal text, HAlignment maps to Alignment and VAlignment to LineAlignment.
            ' 均等割付 maps to Center here, but that case is drawn by DrawKintoWarituke, which reads
            ' fm.LineAlignment only on the non-justified axis.
            Dim fm As New StringFormat
            If Vertical = False Then
                '' 縦文字ではない場合 ''
                Select Case HAlignment
                    Case Enum水平文字位置.左 : fm.Alignment = StringAlignment.Near
                    Case Enum水平文字位置.中央 : fm.Alignment = StringAlignment.Center
                    Case Enum水平文字位置.右 : fm.Alignment = StringAlignment.Far
                    Case Else : fm.Alignment = StringAlignment.Center
                End Select
                Select Case VAlignment
                    Case Enum垂直文字位置.上 : fm.LineAlignment = StringAlignment.Near
                    Case Enum垂直文字位置.中央 : fm.LineAlignment = StringAlignment.Center
                    Case Enum垂直文字位置.下 : fm.LineAlignment = StringAlignment.Far
                    Case Else : fm.LineAlignment = StringAlignment.Center
                End Select
            Else
                '' 縦文字設定の場合 ''
                Select Case HAlignment
                    ' In vertical text the axes swap: LineAlignment now runs across the columns.
                    ' Because columns go right to left, Near is the right edge, so 左 maps to Far
                    ' and 右 to Near.
                    Case Enum水平文字位置.左 : fm.LineAlignment = StringAlignment.Far
                    Case Enum水平文字位置.中央 : fm.LineAlignment = StringAlignment.Center
                    Case Enum水平文字位置.右 : fm.LineAlignment = StringAlignment.Near
                    Case Else : fm.LineAlignment = StringAlignment.Center
                End Select
                Select Case VAlignment
                    Case Enum垂直文字位置.上 : fm.Alignment = StringAlignment.Near
                    Case Enum垂直文字位置.中央 : fm.Alignment = StringAlignment.Center
                    Case Enum垂直文字位置.下 : fm.Alignment = StringAlignment.Far
                    Case Else : fm.Alignment = StringAlignment.Center
                End Select
                ' Vertical layout with right-to-left columns; DrawKintoWarituke overwrites
                ' FormatFlags when it takes this format.
                fm.FormatFlags = StringFormatFlags.DirectionVertical Or StringFormatFlags.DirectionRightToLeft
            End If

            ' The style flags are distinct bits, each added at most once, so += acts as Or; Bold
            ' (1) plus Underline (4) gives 5.
            Dim fs As FontStyle = FontStyle.Regular
            If Bold Then
                fs += FontStyle.Bold
            End If
            If Italic Then
                fs += FontStyle.Italic
            End If
            If UnderLine Then
                fs += FontStyle.Underline
            End If

            Dim clr As Color = Color.Black
            ' Linked cells are brown only in 書式設定 mode and only on screen; otherwise text is
            ' black.
            If String.IsNullOrEmpty(LinkId) = False AndAlso _
                        MyEntities.ValueManager.Mode = YorokuValueManager.Enumモード.書式設定 _
                        AndAlso MyEntities.ValueManager.Print = False Then
                clr = Color.Brown
            End If

            ' When zoomed out, the text is laid out at scale 1 in a bitmap the size of rPx
            ' (ScalingPx with scale 1) and then stretched into rPx2, the rectangle at the current
            ' scale, with bicubic interpolation.
            If MyEntities.DrawScale < 1 Then
                '' 縮小表示中の場合
                '' 縮小後の描画対象矩形範囲(px)
                Dim rPx As Rectangle = MyEntities.ScalingPx(r, 1)
                '' 指定倍率の大きさに復元
                Dim rPx2 As Rectangle = MyEntities.ScalingPx(r)

                ' The font here is unscaled FontSize in points because the bitmap is drawn at
                ' scale 1.
                Dim f As New Font(FontName, FontSize, fs, GraphicsUnit.Point, 1, Vertical)
                ' The bitmap is sized from the scale-1 pixel rectangle; a zero width or height
                ' makes the Bitmap constructor throw.
                Using bmp As New Bitmap(rPx.Width, rPx.Height)
                    Using g2 As Graphics = Graphics.FromImage(bmp)
                        g2.FillRectangle(Brushes.White, New Rectangle(0, 0, rPx.Width, rPx.Height))
                        If HAlignment = Enum水平文字位置.均等割付 OrElse VAlignment = Enum垂直文字位置.均等割付 Then
                            '' 均等割付
                            DrawKintoWarituke(g2, f, txt, clr, FontScale / 100, New Rectangle(0, 0, rPx.Width, rPx.Height), _
                            fm, HAlignment, HIndent, VAlignment, VIndent)
                        Else
                            If String.IsNullOrEmpty(LinkId) = False AndAlso _
                                        YorokuGlobal.S_LINKITEM.IsKinsoku(LinkId) Then
                                '' 禁則対象の項目の場合 ''
                                KinsokuPrint(g2, f, 1, New Rectangle(0, 0, rPx.Width, rPx.Height), New Rectangle(0, 0, rPx.Width, rPx.Height), _
                                            fm, txt, clr)
                            Else

                                g2.ResetTransform()
                                ' Squeezes glyphs horizontally by FontScale/100. The layout width
                                ' is divided by the same factor so that after the transform it
                                ' still spans rPx: with FontScale 80, 200 px becomes 250 units,
                                ' which draw as 200 px.
                                g2.ScaleTransform(FontScale / 100, 1)

                                Using br As New SolidBrush(clr)
                                    g2.DrawString(txt, f, br, New Rectangle(0, 0, rPx.Width / (FontScale / 100), rPx.Height), fm)
                                End Using
                                g2.ResetTransform()
                            End If
                        End If
                    End Using
                    ' The white background painted above becomes transparent so that only the text
                    ' covers what is already drawn.
                    bmp.MakeTransparent(Color.White)
                    ' DrawImage works in pixels. The unit is then set to Millimeter, whatever it
                    ' was on entry.
                    g.PageUnit = GraphicsUnit.Pixel
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    g.DrawImage(bmp, rPx2.Left + 1, rPx2.Top + 1, rPx2.Width, rPx2.Height)
                    g.PageUnit = GraphicsUnit.Millimeter
                End Using
                f.Dispose()

            Else
                ' libgdiplus lays out a Mono print job's text right only in Point units, and draws a
                ' point-sized font there 4/3 too large: there the text is set in points (the print
                ' handlers count its pixels at 72 dpi) and sized in pixels.
                Dim monoPrint As Boolean = MyEntities.Print AndAlso Type.GetType("Mono.Runtime") IsNot Nothing
                ' f is scaled by DrawScale for drawing at the current zoom; f2 keeps the unscaled
                ' size because KinsokuPrint lays out at scale 1 and applies DrawScale itself.
                Dim f As New Font(FontName, FontSize * MyEntities.DrawScale, fs, If(monoPrint, GraphicsUnit.Pixel, GraphicsUnit.Point), 1, Vertical)
                Dim f2 As New Font(FontName, FontSize, fs, If(monoPrint, GraphicsUnit.Pixel, GraphicsUnit.Point), 1, Vertical)

                ' rPx is the rectangle at the current zoom and rPx2 the one at scale 1;
                ' KinsokuPrint wraps within rPx2 and draws into rPx, so line breaks do not shift
                ' with zoom.
                Dim rPx As Rectangle = MyEntities.ScalingPx(r)
                Dim rPx2 As Rectangle = MyEntities.ScalingPx(r, 1)

                ' This unit switch is undone at the end of the branch by setting Millimeter again.
                g.PageUnit = If(monoPrint, GraphicsUnit.Point, GraphicsUnit.Pixel)

                If HAlignment = Enum水平文字位置.均等割付 OrElse VAlignment = Enum垂直文字位置.均等割付 Then
                    '' 均等割付
                    g.SetClip(rPx, CombineMode.Intersect)
                    DrawKintoWarituke(g, f, txt, clr, FontScale / 100, rPx, _
                                fm, HAlignment, HIndent, VAlignment, VIndent)
                    ' The intersection with rPx keeps manually placed characters inside the cell;
                    ' ResetClip clears the whole clip, including any the caller had set.
                    g.ResetClip()
                Else
                    ' Link items that S_LINKITEM reports as kinsoku items are wrapped by
                    ' KinsokuPrint instead of DrawString's own wrapping.
                    If String.IsNullOrEmpty(LinkId) = False AndAlso _
                                YorokuGlobal.S_LINKITEM.IsKinsoku(LinkId) Then
                        '' 禁則対象の項目の場合 ''
                        KinsokuPrint(g, f2, MyEntities.DrawScale, rPx2, rPx, _
                                    fm, txt, clr)
                    Else

                        ' As in the bitmap path, glyphs are squeezed by FontScale/100. Here the
                        ' left edge is divided too, because the transform also scales the x
                        ' origin: Left 100 at scale 0.8 is passed as 125 and lands at 100.
                        g.ResetTransform()
                        g.ScaleTransform(FontScale / 100, 1)

                        Using br As New SolidBrush(clr)
                            g.DrawString(txt, f, br, New Rectangle(rPx.Left / (FontScale / 100), rPx.Top, rPx.Width / (FontScale / 100), rPx.Height), fm)
                        End Using
                        g.ResetTransform()
                    End If
                End If
                ' Millimeter is restored for the caller's following drawing.
                g.PageUnit = GraphicsUnit.Millimeter
                f.Dispose()
                f2.Dispose()
            End If
        End If
    End Sub

    ''' <summary>均等割付印刷</summary>
    Public Shared Sub DrawKintoWarituke(ByVal g As Graphics, ByVal prmFont As System.Drawing.Font, _
                    ByVal prmText As String, ByVal c As Color, ByVal prmScale As Single, _
                    ByVal prmRect As RectangleF, ByVal fm As StringFormat, _
                    ByVal prmHAlignment As Enum水平文字位置, ByVal prmHIndent As Integer, _
                    ByVal prmVAlinment As Enum垂直文字位置, ByVal prmVIndent As Integer)
        ' Nothing is drawn for empty text; the font's vertical flag then selects horizontal or
        ' vertical layout.
        If String.IsNullOrEmpty(prmText) Then
            Return
        End If
        ' GdiVerticalFont is the vertical flag the font was built with, so this follows the cell's
        ' Vertical setting.
        If prmFont.GdiVerticalFont = False Then
            '' 横書き ''

            '' 文字列を横幅に収まるよう分割 ''
            fm.FormatFlags = StringFormatFlags.NoWrap
            ' The caller's StringFormat is changed to NoWrap just above. A single character is
            ' drawn straight into the whole rectangle with no spacing work.
            If prmText.Length = 1 Then
                g.ScaleTransform(prmScale, 1)
                Using br As New SolidBrush(c)
                    g.DrawString(prmText, prmFont, br, New Rectangle(prmRect.Left / prmScale, prmRect.Top, prmRect.Width / prmScale, prmRect.Height), fm)
                End Using
                g.ResetTransform()

                Return
            End If

            ' 07.12.17

            Dim cr() As CharacterRange = {New CharacterRange(0, 1)}
            ' One full-width reference character is measured to size the indent. With a width of
            ' 13.3 and scale 0.8, ceil(10.64)=11, so HIndent 2 gives w=22 pixels on each side.
            Dim fmt As New StringFormat
            fmt.SetMeasurableCharacterRanges(cr)
            Dim rgs() As Region = g.MeasureCharacterRanges("国", prmFont, prmRect, fmt)
            Dim r As RectangleF = rgs(0).GetBounds(g)
            ' The indent applies only under horizontal justification and is zero otherwise.
            Dim w As Integer = prmHIndent * Math.Ceiling(r.Width * prmScale)
            If prmHAlignment <> Enum水平文字位置.均等割付 Then
                w = 0
            End If

            ' 07.12.17

            prmText = prmText.Replace(vbCr, "")
            ' Carriage returns are removed first, so a CRLF pair breaks once at its LF inside
            ' DivideString.
            Dim str As List(Of String) = DivideString(g, prmFont, prmText, prmRect, w)
            ' iRowSpc, the line height, is the measured height of the reference character rounded
            ' up.
            Dim size As SizeF = g.MeasureString("国", prmFont)
            '' 行間 ''
            Dim iRowSpc As Integer = Math.Ceiling(size.Height)
            '' 文字間 ''
            Dim iColSpc As Integer = 0

            ' iColSpc is the extra gap added between lines; it stays 0 except under vertical
            ' justification.
            Dim y As Integer = 0
            If prmVAlinment = Enum垂直文字位置.均等割付 Then
                ' Under vertical justification, one line is centred. Several lines start at the
                ' top with gap (Height-2-n*rowSpc)/(n-1): Height 100, 3 lines, rowSpc 20 gives
                ' (100-2-60)/2=19, so lines sit at top, top+39 and top+78.
                If str.Count = 1 Then
                    '' 行が1行の場合（短い場合） ''
                    y = prmRect.Top + (prmRect.Height - (str.Count * iRowSpc + (str.Count - 1) * iColSpc)) / 2
                Else
                    '' 行間を調整 ''
                    iColSpc = (prmRect.Height - 2 - str.Count * iRowSpc) / (str.Count - 1)
                    y = prmRect.Top
                End If
            Else
                ' Otherwise the block of lines is placed by fm.LineAlignment; Far puts its bottom
                ' 2 pixels above the rectangle bottom.
                Select Case fm.LineAlignment
                    Case StringAlignment.Near : y = prmRect.Top
                    Case StringAlignment.Center : y = prmRect.Top + (prmRect.Height - (str.Count * iRowSpc + (str.Count - 1) * iColSpc)) / 2
                    Case Else : y = prmRect.Bottom - (str.Count * iRowSpc + (str.Count - 1) * iColSpc) - 2
                End Select
            End If
            Dim iMargin As Integer
            iMargin = 0
            Dim intTotalWidth, Left空白, RightSpace As Integer

            ' DivideString always returns at least one line, possibly empty.
            For Each s As String In str
                ' Empty lines from consecutive line feeds draw nothing but still advance y at the
                ' bottom of the loop.
                If String.IsNullOrEmpty(s) = False Then
                    ' Without horizontal justification, each line is drawn in its own row band of
                    ' height iRowSpc and aligned by fm.
                    If prmHAlignment <> Enum水平文字位置.均等割付 Then
                        Dim r2 As New Rectangle(prmRect.Left / prmScale, y, prmRect.Width / prmScale, iRowSpc)
                        g.ResetTransform()
                        g.ScaleTransform(prmScale, 1)
                        Using br As New SolidBrush(c)
                            g.DrawString(s, prmFont, br, r2, fm)
                        End Using
                        g.ResetTransform()
                    Else
                        ' 07.12.17
                        Dim myRect As New List(Of RectangleF)
                        ' Each character's ink box is measured alone in a rectangle at the origin,
                        ' so myRect(k).Left is its offset within its layout box.
                        For myCnt As Integer = 0 To s.Length - 1
                            Dim myRgs() As Region = g.MeasureCharacterRanges(s.Substring(myCnt, 1), prmFont, New Rectangle(0, 0, prmRect.Width, prmRect.Height), fmt)
                            myRect.Add(myRgs(0).GetBounds(g))
                        Next

                        ' The total is the sum of each character width, scaled and rounded up,
                        ' matching the widths the placement loop advances by.
                        intTotalWidth = 0
                        For myCnt As Integer = 0 To myRect.Count - 1
                            intTotalWidth += Math.Ceiling(myRect(myCnt).Width * prmScale)
                        Next

                        '均等割付時の余白を計算
                        If s.Length = 1 Then
                            ' A single character gets half the leftover width, which centres it.
                            Left空白 = Math.Floor(prmRect.Width - iMargin * 2 - w * 2 - intTotalWidth) / 2
                        Else
                            ' Several characters share the leftover width in s.Length-1 gaps,
                            ' rounded down: width 100, no indent, total 60 and 4 characters give
                            ' 40/3, so the gap is 13.
                            Left空白 = Math.Floor((prmRect.Width - iMargin * 2 - w * 2 - intTotalWidth) / (s.Length - 1))
                        End If
                        ' The pixels lost to rounding are handed out one per step from the left:
                        ' 100-60-13*3 leaves 1, so the first gap gets 14.
                        RightSpace = prmRect.Width - iMargin * 2 - w * 2 - intTotalWidth - Left空白 * (s.Length - 1)

                        '' 文字間を調整 ''
                        Dim x As Integer = w + prmRect.Left + iMargin
                        ' x starts after the left indent and iMargin, which is 0 in horizontal
                        ' layout.
                        For k As Integer = 0 To s.Length - 1
                            ' Subtracting the scaled ink offset makes the character's ink, not its
                            ' layout box, start at x; the position is divided by prmScale because
                            ' the transform scales it back.
                            Dim xFix As Integer = x - myRect(k).Left * prmScale
                            If s.Length = 1 Then
                                xFix = xFix + Left空白
                            End If
                            g.ResetTransform()
                            g.ScaleTransform(prmScale, 1)
                            Using br As New SolidBrush(c)
                                g.DrawString(s.Substring(k, 1), prmFont, br, xFix / prmScale, y)
                            End Using
                            g.ResetTransform()
                            ' The advance adds the gap and the scaled ink width, plus one of the
                            ' leftover pixels while any remain.
                            x += Left空白 + myRect(k).Width * prmScale
                            If RightSpace > 0 Then
                                x += 1
                                RightSpace -= 1
                            End If
                        Next
                    End If
                End If
                ' The line pitch is the line height plus the justification gap.
                y += iRowSpc + iColSpc

            Next
        Else
            '' 縦書き ''

            '' 文字列を横幅に収まるよう分割 ''
            fm.FormatFlags = StringFormatFlags.NoWrap
            ' FormatFlags was just replaced by NoWrap, removing the vertical flags DrawText set. A
            ' single character is drawn directly.
            If prmText.Length = 1 Then
                g.ScaleTransform(prmScale, 1)
                Using br As New SolidBrush(c)
                    g.DrawString(prmText, prmFont, br, New Rectangle(prmRect.Left / prmScale, prmRect.Top, prmRect.Width / prmScale, prmRect.Height), fm)
                End Using
                g.ResetTransform()
                Return
            End If

            ' 07.12.17

            Dim cr() As CharacterRange = {New CharacterRange(0, 1)}
            Dim fmt As New StringFormat
            fmt.SetMeasurableCharacterRanges(cr)
            Dim rgs() As Region = g.MeasureCharacterRanges("国", prmFont, prmRect, fmt)
            Dim r As RectangleF = rgs(0).GetBounds(g)
            ' h is the vertical indent in reference-character heights and w the column width, the
            ' reference width scaled and rounded up.
            Dim h As Integer = prmVIndent * Math.Ceiling(r.Height)
            Dim w As Integer = Math.Ceiling(r.Width * prmScale)

            '縦書きの場合は高さを決める(均等割付の場合自動的に決まる)
            If prmVAlinment <> Enum垂直文字位置.均等割付 Then
                ' Like the horizontal indent, h is used only under vertical justification.
                h = 0
            End If

            ' 07.12.17

            prmText = prmText.Replace(vbCr, "")
            ' The column-break rule in DivideString leaves room for h at both ends of each column.
            Dim str As List(Of String) = DivideString(g, prmFont, prmText, prmRect, h)
            ' Columns are placed from left to right with growing x, so reversing the list puts the
            ' first text column at the right, as right-to-left vertical writing needs.
            str.Reverse()
            '' 文字間 ''
            Dim iColSpc As Integer = 0

            Dim x As Integer = 0
            Dim iMargin As Integer

            ' Under horizontal justification, one column is centred; several start at the left
            ' edge with the free width spread between them, mirroring the row logic of horizontal
            ' layout.
            If prmHAlignment = Enum水平文字位置.均等割付 Then
                If str.Count = 1 Then
                    '' 行が1行の場合（短い場合） ''
                    x = prmRect.Left + (prmRect.Width - (str.Count * w + (str.Count - 1) * iColSpc)) / 2
                Else
                    '' 行間を調整 ''
                    iColSpc = (prmRect.Width - 2 - str.Count * w) / (str.Count - 1)
                    x = prmRect.Left
                End If
            Else
                ' The mapping is reversed relative to horizontal text: Far starts at the left
                ' edge, and Near puts the block's right side 2 pixels inside the rectangle,
                ' matching DrawText's 左→Far swap.
                Select Case fm.LineAlignment
                    Case StringAlignment.Far : x = prmRect.Left
                    Case StringAlignment.Center : x = prmRect.Left + (prmRect.Width - (str.Count * w + (str.Count - 1) * iColSpc)) / 2
                    Case Else : x = prmRect.Right - (str.Count * w + (str.Count - 1) * iColSpc) - 2
                End Select
            End If

            ' Vertical justification keeps a 2-pixel margin at top and bottom, unlike the 0 margin
            ' of horizontal layout.
            iMargin = 2
            Dim intTotalHeight, Left空白 As Integer
            Dim RightSpace As Integer

            For Each s As String In str
                If String.IsNullOrEmpty(s) = False Then
                    ' Without vertical justification, each column is drawn as one string in a
                    ' column-wide band.
                    If prmVAlinment <> Enum垂直文字位置.均等割付 Then
                        Dim r2 As New Rectangle(x / prmScale, prmRect.Top, w / prmScale, prmRect.Height)
                        g.ScaleTransform(prmScale, 1)
                        Using br As New SolidBrush(c)
                            g.DrawString(s, prmFont, br, r2, fm)
                        End Using
                        g.ResetTransform()
                    Else
                        '' 均等割付設定の場合 '' 07.12.17
                        Dim myRgs() As Region
                        Dim myRect() As RectangleF
                        Dim myHeight() As Integer

                        ' Each character's ink box is measured inside prmRect itself, so the
                        ' offsets below are taken relative to prmRect.Top and prmRect.Left.
                        ReDim myHeight(s.Length - 1)
                        For myCnt As Integer = 0 To myHeight.Length - 1
                            myRgs = g.MeasureCharacterRanges(s.Substring(myCnt, 1), prmFont, prmRect, fmt)
                            ReDim Preserve myRect(myCnt)
                            myRect(myCnt) = myRgs(0).GetBounds(g)
                            myHeight(myCnt) = Math.Ceiling(myRect(myCnt).Height)
                        Next

                        ' Heights are rounded up one by one before summing.
                        intTotalHeight = 0
                        For myCnt As Integer = 0 To myHeight.Length - 1
                            intTotalHeight += myHeight(myCnt)
                        Next

                        '均等割付時の余白を計算
                        If s.Length = 1 Then
                            ' Same gap rule as horizontal layout, over the height minus 2*iMargin
                            ' and 2*h: one character is centred, several share the leftover in
                            ' s.Length-1 gaps, rounded down.
                            Left空白 = Math.Floor(prmRect.Height - iMargin * 2 - h * 2 - intTotalHeight) / 2
                        Else
                            Left空白 = Math.Floor((prmRect.Height - iMargin * 2 - h * 2 - intTotalHeight) / (s.Length - 1))
                        End If
                        ' The pixels left after rounding are handed out one per step from the top.
                        RightSpace = prmRect.Height - iMargin * 2 - h * 2 - intTotalHeight - Left空白 * (s.Length - 1)

                        '' 文字間を調整 ''
                        Dim y As Integer = h + prmRect.Top + iMargin
                        ' y starts below the top indent and the 2-pixel margin.
                        For k As Integer = 0 To s.Length - 1
                            ' Subtracting the ink top relative to prmRect.Top aligns the ink, not
                            ' the layout box, with y.
                            Dim yFix As Integer = y - (myRect(k).Top - prmRect.Top)
                            If s.Length = 1 Then
                                yFix = yFix + Left空白
                            End If
                            Dim sSize As SizeF = g.MeasureString(s.Substring(k, 1), prmFont)

                            ' Each character gets its own centred vertical format; the parameter
                            ' is reassigned, so the caller's StringFormat object is not changed by
                            ' this step.
                            fm = New StringFormat
                            fm.LineAlignment = StringAlignment.Center
                            fm.Alignment = StringAlignment.Center
                            fm.FormatFlags = StringFormatFlags.DirectionVertical

                            g.ScaleTransform(prmScale, 1)
                            Using br As New SolidBrush(c)
                                ' The cell is the character's measured size, shifted left by its
                                ' ink offset and divided by prmScale for the horizontal transform.
                                g.DrawString(s.Substring(k, 1), prmFont, br, New Rectangle((x - (myRect(k).Left - prmRect.Left)) / prmScale, yFix, sSize.Width / prmScale, sSize.Height), fm)
                            End Using
                            g.ResetTransform()

                            ' The advance adds the gap and the unrounded ink height, plus one
                            ' leftover pixel while any remain.
                            y += Left空白 + myRect(k).Height
                            If RightSpace > 0 Then
                                y += 1
                                RightSpace -= 1
                            End If
                        Next
                    End If
                End If
                ' The next column sits w plus the justification gap to the right.
                x += w + iColSpc

            Next

        End If

    End Sub

    ''' <summary>
    ''' 文字列を横幅に収まるよう分割
    ''' </summary>
    ''' <param name="g">Graphics</param>
    ''' <param name="prmFont">使用するフォント</param>
    ''' <param name="prmText">分割する文字列</param>
    ''' <param name="prmRect">描画する範囲</param>
    ''' <param name="intS">字下げ数</param>
    Private Shared Function DivideString(ByVal g As Graphics, ByVal prmFont As Font, ByVal prmText As String, _
                ByVal prmRect As RectangleF, ByVal intS As Integer) As List(Of String)
        ' The result is filled greedily one character at a time. Each line feed closes a line, and
        ' the text still pending at the end is always added, so empty text yields one empty line.
        Dim result As New List(Of String)

        If prmFont.GdiVerticalFont = False Then
            Dim tmp As String = String.Empty
            For i As Integer = 0 To prmText.Length - 1
                ' A line feed ends the current line, even an empty one, so blank lines are kept as
                ' empty entries.
                If prmText.Chars(i) = vbLf Then
                    result.Add(tmp)
                    tmp = String.Empty
                Else
                    Dim size As SizeF = g.MeasureString(tmp & prmText.Substring(i, 1), prmFont)
                    ' The limit is the rectangle width less the indent on both sides. If adding
                    ' this character overflows, the current line is closed and the character
                    ' starts the next; an overflowing first character therefore leaves an empty
                    ' line before it.
                    If Math.Ceiling(size.Width) > prmRect.Width - intS * 2 Then
                        result.Add(tmp)
                        tmp = prmText.Chars(i)
                    Else
                        tmp += prmText.Chars(i)
                    End If
                End If
            Next
            result.Add(tmp)
        Else

            Dim fmt As New StringFormat

            ' Vertical text is measured with a vertical, right-to-left format so the measured
            ' height is the column length.
            fmt.FormatFlags = StringFormatFlags.DirectionVertical Or StringFormatFlags.DirectionRightToLeft

            Dim tmp As String = String.Empty
            For i As Integer = 0 To prmText.Length - 1
                If prmText.Chars(i) = vbLf Then
                    result.Add(tmp)
                    tmp = String.Empty
                Else
                    ' A layout bound of twice the rectangle height is passed so the measurement
                    ' can run past the limit being tested.
                    Dim size As SizeF = g.MeasureString(tmp & prmText.Substring(i, 1), prmFont, prmRect.Height * 2, fmt)
                    ' Columns break when the rounded height exceeds the height less the indent at
                    ' both ends.
                    If Math.Ceiling(size.Height) > prmRect.Height - intS * 2 Then
                        result.Add(tmp)
                        tmp = prmText.Chars(i)
                    Else
                        tmp += prmText.Chars(i)
                    End If
                End If
            Next
            result.Add(tmp)

        End If

        ' Lines are in reading order; DrawKintoWarituke reverses them for vertical layout.
        Return result
    End Function

    ''' <summary>禁則対象のエンティティの印刷処理</summary>
    ''' <param name="objFont">フォント</param>
    ''' <param name="sc">表示倍率</param>
    ''' <param name="r1">論理座標(mm) 矩形</param>
    ''' <param name="r2">実座標(ピクセル) 矩形</param>
    ''' <param name="Fm">StringFormat</param>
    ''' <param name="prmText">表示する文字列</param>
    Private Shared Sub KinsokuPrint(ByVal g As Graphics, ByVal objFont As Font, ByVal sc As Single, ByVal r1 As Rectangle, _
                        ByVal r2 As Rectangle, ByVal Fm As StringFormat, ByVal prmText As String, ByVal c As Color)
        ' When a character from this list would overflow the line, it is kept at the end of the
        ' current line instead of starting the next one.
        Dim strKinsoku As String = """,)]｝、）〕〉》」』】〙〗〟’｠»ゝゞ‐゠–?!‼⁇⁈⁉:;/。.，,）)」]】’:;。.、"
        Dim c改行 As Boolean
        Dim sTemp2 As String

        '右端の余白を文字幅の20%にする
        Dim dblSpaceScale As Single = 0.2
        ' The caller's font is kept so it is not disposed here; each font created below replaces
        ' the previous one, which is disposed unless it is this original.
        Dim objOrgFont As Font = objFont

        '文字列の幅に応じてフォントの大きさを決定
        Do
            ' 20% of the width of one reference character is held back at the right edge, and the
            ' text is measured wrapped at the narrower width.
            Dim sf1 As SizeF = g.MeasureString("あ", objFont, r1.Width, Fm)
            Dim r3 As New Rectangle(r1.Left, r1.Top, r1.Width - (sf1.Width * dblSpaceScale), r1.Height)
            Dim sf2 As SizeF = g.MeasureString(prmText, objFont, r3.Width, Fm)
            ' The loop ends as soon as the wrapped text fits the height of r1.
            If sf2.Height <= r1.Height Then
                Exit Do
            ElseIf sf2.Height > r1.Height Then
                ' Otherwise the size drops by 0.5 pt and the loop measures again; 10 pt text that
                ' never fits goes 9.5, 9.0 and so on down to 4 pt.
                Dim dblFontSize As Single = objFont.SizeInPoints - 0.5!
                Dim objPrevFont As Font = objFont
                ' Below 4 pt the font is pinned at 4 pt and the loop ends even if the text still
                ' does not fit.
                If dblFontSize < 4 Then
                    objFont = New Font(objFont.Name, 4, objFont.Style, GraphicsUnit.Point, objFont.GdiCharSet, objFont.GdiVerticalFont)
                    If objPrevFont IsNot objOrgFont Then objPrevFont.Dispose()
                    Exit Do
                Else
                    objFont = New Font(objFont.Name, dblFontSize, objFont.Style, GraphicsUnit.Point, objFont.GdiCharSet, objFont.GdiVerticalFont)
                    If objPrevFont IsNot objOrgFont Then objPrevFont.Dispose()
                End If
            End If
        Loop

        '文字列を改行(CR)で分割し、禁則処理対象なら改行を追加
        Fm.FormatFlags = StringFormatFlags.NoWrap
        ' The caller's format is switched to NoWrap with no trimming so that only the line breaks
        ' inserted below take effect.
        Fm.Trimming = StringTrimming.None
        ' The right reserve is measured again with the final fitted font.
        Dim sf As SizeF = g.MeasureString("あ", objFont, r1.Width, Fm)
        Dim sTemp As String = String.Empty
        sTemp2 = String.Empty
        c改行 = False
        ' r3_2 is the wrap width: r1 less the reserve.
        Dim r3_2 As New Rectangle(r1.Left, r1.Top, r1.Width - (sf.Width * dblSpaceScale), r1.Height)
        Dim i As Integer = 0
        ' Builds sTemp2, the whole text with explicit CRLF breaks; sTemp holds the line in
        ' progress.
        Do While i < prmText.Length()
            Select Case prmText.Substring(i, 1)
                ' Line feeds are skipped, so a CRLF pair breaks only once, at its CR.
                Case vbLf
                    i += 1
                ' A CR flushes the line, but if the previous character already forced a kinsoku
                ' break, no second break is added.
                Case vbCr
                    sTemp2 = sTemp2 + sTemp
                    If c改行 = False Then
                        sTemp2 = sTemp2 + vbCrLf
                    End If
                    c改行 = False
                    sTemp = ""
                    i += 1
                Case Else
                    ' Measures the line in progress with the next character appended.
                    Dim sf1 As SizeF = g.MeasureString(sTemp + prmText.Substring(i, 1), objFont, r1.Width, Fm)
                    ' On overflow, the character either stays on this line or begins the next one.
                    If Math.Ceiling(sf1.Width) > r3_2.Width Then
                        ' A character found in strKinsoku, or whose Asc code equals &H8168, is
                        ' appended to the full line before the break, and c改行 records that the
                        ' break has been made.
                        If InStr(strKinsoku, prmText.Substring(i, 1), CompareMethod.Text) > 0 OrElse Asc(prmText.Substring(i, 1)) = &H8168S Then
                            sTemp2 = sTemp2 + sTemp + prmText.Substring(i, 1) + vbCrLf
                            sTemp = ""
                            i += 1
                            c改行 = True
                        Else
                            ' Any other overflowing character begins the next line.
                            sTemp2 = sTemp2 + sTemp + vbCrLf
                            sTemp = prmText.Substring(i, 1)
                            i += 1
                            c改行 = False
                        End If
                    Else
                        sTemp = sTemp + prmText.Substring(i, 1)
                        i += 1
                        c改行 = False
                    End If
            End Select
        Loop
        ' The last partial line is appended.
        sTemp2 = sTemp2 + sTemp
        Dim objLastFont As Font = objFont
        ' The fitted size is multiplied by sc for drawing into r2, the rectangle at the current
        ' zoom; a 9 pt fit at scale 1.5 draws at 13.5 pt with the same line breaks.
        objFont = New Font(objFont.FontFamily, objFont.SizeInPoints * sc, objFont.Style, GraphicsUnit.Point, 1, objFont.GdiVerticalFont)
        Using br As New SolidBrush(c)
            ' r2 is the pixel rectangle at the current zoom, while all breaks above were found
            ' against r1.
            g.DrawString(sTemp2, objFont, br, r2, Fm)
        End Using
        ' The drawing font is disposed, and so is the fitted font unless it is still the caller's.
        objFont.Dispose()
        If objLastFont IsNot objOrgFont Then objLastFont.Dispose()

    End Sub
End Class
