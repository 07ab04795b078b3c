' Shows a list of ComYorokuDropDownItem values as a pop-up that is drawn entirely into one
' off-screen bitmap rather than built from strip items. ShowDropDown sizes the strip with SetSize,
' clips it to the GetPath outline, renders it with DrawImage and then shows it, and OnPaint only
' copies that bitmap to the screen. The keyboard and mouse handlers change shared state (the
' selected row, the first visible row _StartIndex, whether each scroll button is shown, and each
' button's state), then call DrawImage and Invalidate to refresh. A choice is reported through
' ItemSelected, and closing the strip frees the bitmap. On Mono, extra overrides route the keys
' and release the keyboard.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' 与録ドロップダウン
''' </summary>
Public Class ComYorokuDropDown
    Inherits ContextMenuStrip

    '◆定数宣言
    Private Const C_Interval As Integer = 2             'アイテム間のインターバル
    ''' <summary>
    ''' Each row's background is the font height plus this frame on both sides, so with a 12 px font
    ''' a row is 16 px tall and rows start 18 px apart once C_Interval is added.
    ''' </summary>
    Private Const C_FrameSize As Integer = 2            '枠のサイズ

    '◆変数宣言
    Private _Image As Image = Nothing                   'ドロップダウンとして表示するイメージ
    ''' <summary>
    ''' Holds the top Y of each row drawn by the last DrawImage, for visible rows only, so index 0
    ''' is the row at _StartIndex; OnMouseMove hit-tests against these.
    ''' </summary>
    Private _PosY As New List(Of Integer)               'アイテムのY座標リスト
    ''' <summary>
    ''' Index of the first row drawn; DrawImage draws at most DisplayItems rows from here, and the
    ''' arrow keys and scroll buttons move it.
    ''' </summary>
    Private _StartIndex As Integer = 0                  'スクロールする場合の表示開始インデックス
    ''' <summary>
    ''' Button state read by DrawImage to pick an image: 0 normal, 1 hover, 2 pressed. OnMouseMove
    ''' sets 0 or 1, OnMouseDown moves 1 to 2, and OnMouseUp acts on 2.
    ''' </summary>
    Private _StatusU As Integer = 0                     '上送り状態
    Private _StatusD As Integer = 0                     '下送り状態
    ''' <summary>
    ''' Only consulted when Items.Count exceeds DisplayItems, since the button strip is drawn only
    ''' then.
    ''' </summary>
    Private _VisibleU As Boolean = False                '上送りの表示
    Private _VisibleD As Boolean = False                '下送りの表示
    ''' <summary>
    ''' Type.GetType returns Nothing for this name except under the Mono runtime, so the flag is
    ''' computed once per process.
    ''' </summary>
    Private Shared ReadOnly _OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing    'Monoで実行中

    '◆イベント宣言
    Public Event ItemSelected(sender As Object, blnEnter As Boolean)

    '◆プロパティ
    ''' <summary>
    ''' リスト即時反映用
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' The style bit is cleared only after checking that it is set, because subtracting it
            ' when absent would alter other bits.
            Dim vCP As CreateParams = MyBase.CreateParams
            If (vCP.ClassStyle And &H20000) = &H20000 Then
                vCP.ClassStyle -= &H20000
            End If
            Return vCP
        End Get
    End Property
    ''' <summary>
    ''' 表示アイテム
    ''' </summary>
    Public Property Items As List(Of ComYorokuDropDownItem)
    ''' <summary>
    ''' 描画位置X
    ''' </summary>
    Public Property DrawX As Integer
    ''' <summary>
    ''' 描画幅
    ''' </summary>
    Public Property DrawWidth As Integer
    ''' <summary>
    ''' 横幅
    ''' </summary>
    Public Property ListWidth As Integer
    ''' <summary>
    ''' 半径
    ''' </summary>
    Public Property Radius As Integer = 10
    ''' <summary>
    ''' 表示項目
    ''' </summary>
    Public Property DisplayItems As Integer = 10
    ''' <summary>
    ''' 選択中のアイテム
    ''' </summary>
    Public Property SelectedItem As Integer = -1
    ''' <summary>
    ''' 枠線の幅
    ''' </summary>
    Public Property BorderWidth As Integer = 0
    ''' <summary>
    ''' 枠線の色
    ''' </summary>
    Public Property BorderColor As Color = Color.Empty
    ''' <summary>
    ''' 選択色
    ''' </summary>
    Public Property HoverBackColor As Color = Color.Empty
    ''' <summary>
    ''' アイテム色
    ''' </summary>
    Public Property ItemBackColor As Color = Color.Empty
    ''' <summary>
    ''' ポップアップの位置
    ''' </summary>
    Public Property Under As Boolean = True

    '◆コンストラクタ
    Public Sub New()
        ' AutoSize stays off so that the size SetSize computes from the item count is not replaced
        ' by the base strip's own layout.
        Me.AutoSize = False
        Me.ShowCheckMargin = False
        Me.ShowImageMargin = False
        ' Every refresh repaints the whole window from the bitmap, and double buffering keeps that
        ' copy from flickering.
        Me.DoubleBuffered = True
    End Sub

    '◆メソッド
    ''' <summary>
    ''' Mono's drop-down layout sizes the strip to its items even with AutoSize off (here one row
    ''' for the placeholder item), so the size SetSize gave is put back.
    ''' </summary>
    Protected Overrides Sub OnLayout(e As LayoutEventArgs)
        Dim vSize As Size = Me.Size
        MyBase.OnLayout(e)
        If Not Me.AutoSize Then Me.Size = vSize
    End Sub

    ''' <summary>
    ''' アイテム表示
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        'イメージの描画
        e.Graphics.DrawImage(_Image, 0, 0)
    End Sub

    ''' <summary>
    ''' キー操作判定処理
    ''' </summary>
    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        '上下キー
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            ' With nothing selected (SelectedItem -1), Up does nothing, while Down selects row 0.
            If e.KeyCode = Keys.Up Then
                If SelectedItem > 0 Then
                    SelectedItem -= 1
                    ' Moves the window up by one only when the selection leaves its top, so the
                    ' selected row stays visible.
                    If SelectedItem < _StartIndex Then
                        _StartIndex -= 1
                    End If
                    If _StartIndex <= 0 Then
                        _VisibleU = False
                    End If
                    ' For example, with 15 items, DisplayItems 10 and _StartIndex 4, the last
                    ' visible row is 13, which is below 14, so the down button is shown again.
                    If _StartIndex + DisplayItems - 1 < Items.Count - 1 Then
                        _VisibleD = True
                    End If
                    ' Both button states are set to hover here, so after a key press any visible
                    ' button is drawn in its hover image until the mouse moves.
                    _StatusU = 1
                    _StatusD = 1

                    DrawImage()
                    Me.Invalidate()
                End If
            Else
                If SelectedItem <> Items.Count - 1 Then
                    SelectedItem += 1
                    ' For example, with DisplayItems 10, _StartIndex 0 and the selection moving
                    ' from 9 to 10, 10 > 9 shifts the window to start at 1, and the up button then
                    ' appears.
                    If SelectedItem > _StartIndex + DisplayItems - 1 Then
                        _StartIndex += 1
                    End If
                    If _StartIndex <> 0 Then
                        _VisibleU = True
                    End If
                    If _StartIndex + DisplayItems - 1 >= Items.Count - 1 Then
                        _VisibleD = False
                    End If
                    _StatusU = 1
                    _StatusD = 1

                    DrawImage()
                    Me.Invalidate()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            'エンター押下
            RaiseEvent ItemSelected(Me, True)
            Me.Close()
        End If

        MyBase.OnKeyUp(e)
    End Sub

    ''' <summary>
    ''' Mono hands a shown drop-down's keys only to ProcessDialogKey and drops their key-up, so there
    ''' the keys OnKeyUp acts on are passed to it from here.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
        ' Only Up, Down and Enter are redirected, and only while the strip is shown; other keys
        ' keep the base handling.
        If _OnMono AndAlso Me.Visible AndAlso (keyData = Keys.Up OrElse keyData = Keys.Down OrElse keyData = Keys.Enter) Then
            OnKeyUp(New KeyEventArgs(keyData))
            ' Returning True marks the key as handled, so the base strip does not process it as
            ' well.
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    ''' <summary>
    ''' ドロップダウンアイテム表示処理
    ''' </summary>
    Public Sub ShowDropDown(Point As Point)
        'コンボボックスの下側に表示
        MyBase.Items.Add(New ToolStripMenuItem)
        ' Must run first: it fixes the window size that GetPath reads from ClientRectangle and
        ' creates the bitmap that DrawImage draws into.
        SetSize()               'サイズ設定
        ' Items here is this class's list, not the base strip's collection that received the blank
        ' item above. Only the down button starts visible, because _StartIndex is 0 at this point.
        If Me.Items.Count > Me.DisplayItems Then
            _VisibleD = True    '下送り表示
        End If
        ' The region clips the window itself to the outline, so with a nonzero Radius the bottom
        ' corners are cut round.
        Using regionPath = GetPath()
            Me.Region = New Region(regionPath)
        End Using
        DrawImage()             '描画

        ' When Under is False, the point is moved up by the full height, so the pop-up's bottom
        ' edge sits at the given point.
        If Not Under Then
            Point = New Drawing.Point(Point.X, Point.Y - Me.Size.Height)
        End If

        '表示
        Me.Show(Point)
        ' Gives the popup the focus so that the arrow and Enter keys reach OnKeyUp. Mono hands them
        ' to ProcessDialogKey unfocused, and there the shut popup would keep the focus and the keys.
        If Not _OnMono Then Me.Focus()
    End Sub

    ''' <summary>
    ''' GraphicsPath取得
    ''' </summary>
    Private Function GetPath() As GraphicsPath
        ' The outline has square top corners; when Radius is nonzero it has quarter-circle bottom
        ' corners of that radius, and otherwise it is the plain client rectangle.
        Dim vReturn As New GraphicsPath()

        vReturn.StartFigure()
        If Radius <> 0 Then
            vReturn.AddLine(0, Me.ClientRectangle.Top, Me.ClientRectangle.Right, Me.ClientRectangle.Top)
            vReturn.AddLine(Me.ClientRectangle.Right, Me.ClientRectangle.Top, Me.ClientRectangle.Right, Me.ClientRectangle.Bottom - Radius)
            vReturn.AddArc(Me.ClientRectangle.Right - (Radius * 2), Me.ClientRectangle.Bottom - (Radius * 2), Radius * 2, Radius * 2, 0, 90)
            vReturn.AddLine(Me.ClientRectangle.Right - Radius, Me.ClientRectangle.Bottom, Me.ClientRectangle.Left + Radius, Me.ClientRectangle.Bottom)
            vReturn.AddArc(Me.ClientRectangle.Left, Me.ClientRectangle.Bottom - (Radius * 2), Radius * 2, Radius * 2, 90, 90)
            vReturn.AddLine(Me.ClientRectangle.Left, Me.ClientRectangle.Bottom - Radius, Me.ClientRectangle.Left, Me.ClientRectangle.Top)
        Else
            vReturn.AddRectangle(Me.ClientRectangle)
        End If

        vReturn.CloseFigure()

        Return vReturn
    End Function

    Private Function GetPathEx() As GraphicsPath
        Dim vReturn As New GraphicsPath()
        Dim vRadius = Radius - BorderWidth
        Dim h As Integer

        vReturn.StartFigure()
        If Radius <> 0 Then
            vReturn.AddLine(BorderWidth, Me.ClientRectangle.Top, Me.ClientRectangle.Right - BorderWidth, Me.ClientRectangle.Top)

            If Items.Count <= DisplayItems Then
                vReturn.AddLine(Me.ClientRectangle.Right - BorderWidth - 1, Me.ClientRectangle.Top, Me.ClientRectangle.Right - BorderWidth - 1, Me.ClientRectangle.Bottom - vRadius - BorderWidth - 1)
                vReturn.AddArc(Me.ClientRectangle.Right - BorderWidth - (vRadius * 2) - 1, Me.ClientRectangle.Bottom - BorderWidth - (vRadius * 2) - 1, vRadius * 2, vRadius * 2, 0, 90)
                vReturn.AddLine(Me.ClientRectangle.Right - BorderWidth - vRadius, Me.ClientRectangle.Bottom - BorderWidth - 1, Me.ClientRectangle.Left + BorderWidth + vRadius, Me.ClientRectangle.Bottom - BorderWidth - 1)
                vReturn.AddArc(Me.ClientRectangle.Left + BorderWidth, Me.ClientRectangle.Bottom - BorderWidth - (vRadius * 2) - 1, vRadius * 2, vRadius * 2, 90, 90)
                vReturn.AddLine(Me.ClientRectangle.Left + BorderWidth, Me.ClientRectangle.Bottom - BorderWidth - vRadius - 1, Me.ClientRectangle.Left + BorderWidth, Me.ClientRectangle.Top)
            Else
                h = Me.ClientRectangle.Bottom - 26 + C_FrameSize - BorderWidth - 1
                vReturn.AddLine(Me.ClientRectangle.Right - BorderWidth - 1, Me.ClientRectangle.Top, Me.ClientRectangle.Right - BorderWidth - 1, h)
                vReturn.AddLine(Me.ClientRectangle.Right - BorderWidth - 1, h, Me.ClientRectangle.Left + BorderWidth, h)
                vReturn.AddLine(Me.ClientRectangle.Left + BorderWidth, h, Me.ClientRectangle.Left + BorderWidth, Me.ClientRectangle.Top)
            End If
        Else
            vReturn.AddRectangle(Me.ClientRectangle)
        End If

        vReturn.CloseFigure()

        Return vReturn
    End Function

    ''' <summary>
    ''' サイズ設定
    ''' </summary>
    Private Sub SetSize()
        ' Number of rows to fit, the smaller of Items.Count and DisplayItems.
        Dim blnDraw As Integer
        If Items.Count < DisplayItems Then
            blnDraw = Items.Count
        Else
            blnDraw = DisplayItems
        End If

        '表示可能なアイテム数から要素の大きさを設定
        Dim itemheight = CInt(Math.Ceiling(Font.GetHeight))
        Dim item = Me.Items(0)

        ' Height is the rows, the gaps between them, Radius for the rounded bottom and the border
        ' on both sides. With a 12 px font, 10 rows, Radius 10 and no border this gives 16*10 +
        ' 9*2 + 10 = 188.
        itemheight = (itemheight + 4) * blnDraw + (blnDraw - 1) * C_FrameSize + Radius + (2 * BorderWidth)

        ' When there are more items than fit, the Radius allowance is replaced by 28 px: 188
        ' becomes 206. Ten rows end at 180, which leaves the 26 px strip where DrawImage puts the
        ' scroll buttons and OnMouseMove looks for them.
        If Items.Count > DisplayItems Then
            itemheight += (28 - Radius)
        End If

        Me.Size = New Size(ListWidth, itemheight)
        ' A new bitmap the size of the window; DrawImage repaints it in full each time, and
        ' OnClosed disposes it.
        _Image = New Bitmap(Me.Size.Width, Me.Size.Height)
    End Sub

    ''' <summary>
    ''' イメージ作成
    ''' </summary>
    Private Sub DrawImage()
        ' Redraws the whole bitmap from the current state; callers must still Invalidate so that
        ' OnPaint copies it to the screen.
        Using g = Graphics.FromImage(_Image)
            Dim rec As New Rectangle(0, 0, Me.Size.Width, Me.Size.Height)

            '背景(枠線を含む)の色で塗りつぶし
            If BorderWidth = 0 Then
                Using brFill As New SolidBrush(Me.BackColor)
                    g.FillRectangle(brFill, New Rectangle(0, 0, Me.Size.Width, Me.Size.Height))
                End Using
            Else
                ' The path built with 0 is filled with BorderColor, then the path built with
                ' BorderWidth is filled with BackColor over it, so only the part not covered keeps
                ' the border color.
                Dim pathBorder As GraphicsPath = ComGraphics.GetControlPath(rec, Radius, 0, False, False)
                Dim path As GraphicsPath = ComGraphics.GetControlPath(rec, Radius, BorderWidth, False, False)
                Using brBorder As New SolidBrush(BorderColor), penBorder As New Pen(BorderColor, 1), brBack As New SolidBrush(Me.BackColor), penBack As New Pen(Me.BackColor, 1)
                    g.FillPath(brBorder, pathBorder)
                    g.DrawPath(penBorder, pathBorder)
                    g.FillPath(brBack, path)
                    g.DrawPath(penBack, path)
                End Using
                pathBorder.Dispose()
                path.Dispose()
            End If

            Dim itemHeight = CInt(Math.Ceiling(Font.GetHeight))                     'アイテムの高さ
            ' Rows start below the top border; this counter ends just below the last row, which is
            ' where the scroll buttons are drawn.
            Dim cntHeight = BorderWidth                                             '描画位置カウンタ

            'アイテムリストクリア
            _PosY.Clear()

            'リスト要素描画
            Dim bg As Color
            ' For example, with 15 items, _StartIndex 5 and DisplayItems 10, rows 5 to 14 are
            ' drawn; with 3 items only rows 0 to 2 are drawn.
            For i As Integer = _StartIndex To Math.Min(Items.Count - 1, _StartIndex + DisplayItems - 1)

                '背景描画
                Dim backRec = New Rectangle(BorderWidth, cntHeight, Me.Size.Width - (2 * BorderWidth), itemHeight + (2 * C_FrameSize))
                ' SelectedItem is an absolute index, so the highlight shows only if the selected
                ' row is within the visible window.
                If i = SelectedItem Then
                    bg = HoverBackColor
                Else
                    bg = ItemBackColor
                End If

                Using brBg As New SolidBrush(bg)
                    g.FillRectangle(brBg, backRec)                '背景描画
                End Using

                '文字列をピクセル単位で描画(表示領域をオーバーしているかで判別)
                _PosY.Add(cntHeight)
                Dim path As New GraphicsPath()
                path.StartFigure()
                ' Text is clipped to the DrawX/DrawWidth column, 2 px below the row top, so long
                ' text is cut off instead of spilling into the next row or the margin.
                path.AddRectangle(New Rectangle(DrawX, cntHeight + 2, DrawWidth, itemHeight))
                path.CloseFigure()
                g.SetClip(path)
                Dim textPos = DrawX

                '文字描画
                Dim txt = Items(i).ToString
                ' An item whose Value is Nothing gives an empty string and leaves only its
                ' background drawn.
                If Not String.IsNullOrEmpty(txt) Then
                    Using brText As New SolidBrush(ForeColor)
                        g.DrawString(Items(i).ToString, Font, brText, DrawX, cntHeight + 2)
                    End Using
                End If
                g.ResetClip()
                path.Dispose()

                '描画座標を進める
                cntHeight += itemHeight + (2 * C_FrameSize) + C_Interval
            Next

            '+ボタンがある場合は
            If Items.Count > DisplayItems Then
                '上送り
                If _VisibleU Then
                    ' The up button sits at the left edge and the down button 42 px in from the
                    ' right; these widths match the hit areas in OnMouseMove.
                    Select Case _StatusU
                        Case 0
                            '平常時
                            g.DrawImage(My.Resources.P_コンボボックス上送り_1, 0, cntHeight)
                        Case 1
                            'マウスが設定上で動いている時
                            g.DrawImage(My.Resources.P_コンボボックス上送り_2, 0, cntHeight)
                        Case 2
                            'マウスがクリックされた時
                            g.DrawImage(My.Resources.P_コンボボックス上送り_3, 0, cntHeight)
                    End Select
                End If

                '下送り
                If _VisibleD Then
                    Select Case _StatusD
                        Case 0
                            '平常時
                            g.DrawImage(My.Resources.P_コンボボックス下送り_1, Me.Size.Width - 42, cntHeight)
                        Case 1
                            'マウスが設定上で動いている時
                            g.DrawImage(My.Resources.P_コンボボックス下送り_2, Me.Size.Width - 42, cntHeight)
                        Case 2
                            'マウスがクリックされた時
                            g.DrawImage(My.Resources.P_コンボボックス下送り_3, Me.Size.Width - 42, cntHeight)
                    End Select
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' マウス移動判定処理
    ''' </summary>
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        '再描画の必要性の判定
        Dim blnRedraw As Boolean = False
        Dim itemHeight = CInt(Math.Ceiling(Font.GetHeight))
        Dim posX, posY As Integer

        ' posY first holds the previous selection and later the previous down-button state; posX
        ' holds the previous up-button state.
        posY = SelectedItem
        ' Cleared before the search, so a pointer over no row leaves nothing selected, and a
        ' release there does not raise ItemSelected.
        SelectedItem = -1

        For i = 0 To _PosY.Count - 1
            ' Each row's hit band reaches a quarter of the font height above and below it. With a
            ' 12 px font, the row at 0 covers -3 to 14 and the row at 18 covers 15 to 32, so the
            ' bands meet without gaps.
            If e.Location.Y >= _PosY(i) - (itemHeight / 4.0) AndAlso e.Location.Y <= _PosY(i) + itemHeight + (itemHeight / 4.0) - 1 Then
                ' _PosY covers only visible rows, so the start index is added back to get the
                ' item's index.
                SelectedItem = i + _StartIndex
                Exit For
            End If
        Next

        If posY <> SelectedItem Then
            blnRedraw = True
        End If

        '+ボタンがある場合は
        posX = _StatusU
        posY = _StatusD
        _StatusU = 0
        _StatusD = 0

        ' The bottom button strip: with height 206, no border and the 2 px frame, this starts at Y
        ' 178. The button state only becomes hover when that button is visible.
        If e.Location.Y >= Me.Size.Height - 26 - C_FrameSize - BorderWidth Then
            If _VisibleU Then
                '上送り
                If e.Location.X <= 42 Then
                    _StatusU = 1
                End If
            End If

            If _VisibleD Then
                '下送り
                If e.Location.X >= Me.Size.Width - 42 Then
                    _StatusD = 1
                End If
            End If
        End If

        ' Redraws only when the selection or a button state has changed, so moving within one row
        ' does no drawing.
        If posX <> _StatusU Then
            blnRedraw = True
        End If
        If posY <> _StatusD Then
            blnRedraw = True
        End If

        '必要なら再描画
        If blnRedraw Then
            DrawImage()
            Me.Invalidate()
        End If
        MyBase.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' マウスダウン判定処理(+ボタン対応)
    ''' </summary>
    Protected Overrides Sub OnMouseDown(mea As MouseEventArgs)
        '押された場合
        If _StatusU = 1 Then
            ' Only a button already in hover state becomes pressed, so a press elsewhere changes
            ' nothing here.
            _StatusU = 2
            DrawImage()
            Me.Invalidate()
        End If
        If _StatusD = 1 Then
            _StatusD = 2
            DrawImage()
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' マウスアップ判定処理
    ''' </summary>
    Protected Overrides Sub OnMouseUp(mea As MouseEventArgs)
        ' Scrolls by half a page. CInt rounds half to even, so DisplayItems 10 scrolls 5 rows but
        ' DisplayItems 5 scrolls 2 (2.5 rounds to 2).
        If _StatusU = 2 Then
            '上送り押下
            _StartIndex = _StartIndex - CInt(DisplayItems / 2)
            ' Clamped at 0, where the up button is hidden. Scrolling up always leaves rows below,
            ' so the down button is shown.
            If _StartIndex <= 0 Then
                _StartIndex = 0
                _VisibleU = False
            End If
            _VisibleD = True
            _StatusU = 1

            DrawImage()
            Me.Invalidate()
        ElseIf _StatusD = 2 Then
            '下送り押下
            _StartIndex = _StartIndex + CInt(DisplayItems / 2)
            ' For example, with 15 items, DisplayItems 10 and _StartIndex 0, scrolling moves to 5,
            ' whose last row is 14, so the window is pinned to start at 15 - 10 = 5 and the down
            ' button is hidden.
            If _StartIndex + DisplayItems - 1 >= Items.Count - 1 Then
                _StartIndex = Items.Count - DisplayItems
                _VisibleD = False
            End If
            _VisibleU = True
            _StatusD = 1

            DrawImage()
            Me.Invalidate()
        Else
            '通常アイテム押下
            If SelectedItem <> -1 Then
                ' A mouse pick passes False, while Enter and a close caused by an item click pass
                ' True; handlers read SelectedItem to learn which row was chosen.
                RaiseEvent ItemSelected(Me, False)
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' 要素が選択されていることを通知
    ''' </summary>
    Protected Overrides Sub OnClosed(e As ToolStripDropDownClosedEventArgs)
        ' The bitmap from SetSize is released on every close; the next ShowDropDown creates a new
        ' one.
        If _Image IsNot Nothing Then
            _Image.Dispose()
        End If

        ' A close caused by a click on an item of the base strip is reported like Enter.
        If e.CloseReason = ToolStripDropDownCloseReason.ItemClicked Then
            RaiseEvent ItemSelected(Me, True)
        End If
        MyBase.OnClosed(e)
        ' Mono leaves the keyboard with a drop-down shut by Close(), so every key went on reaching it;
        ' its own Escape handling lets the keyboard go.
        If _OnMono Then MyBase.ProcessDialogKey(Keys.Escape)
    End Sub
End Class

''' <summary>
''' 与録ドロップダウンアイテムクラス
''' </summary>
Public Class ComYorokuDropDownItem

    '◆プロパティ
    ''' <summary>
    ''' アイコンイメージファイル名
    ''' </summary>
    Public Property IconImage As String = String.Empty
    ''' <summary>
    ''' 値
    ''' </summary>
    Public Property Value As Object = Nothing

    '◆メソッド
    Public Overrides Function ToString() As String
        ' Nothing maps to an empty string, which DrawImage treats as a row with no text.
        If Value Is Nothing Then
            Return String.Empty
        Else
            Return Value.ToString
        End If
    End Function
End Class
