' Builds a print-only spreadsheet from a ComSpread. Initialize must run first: it copies the row
' count, frozen rows and columns, column widths, alignments, spans, cell types and values, and it
' stores the row-resize flag. During the copy, combo box cells become wrapping text cells, check
' box cells become plain check boxes, and text cells become new wrapping text cells. If the flag
' was set, RowResize then grows each data row to fit the tallest text that GetTextSize measures.
' GetTextSize also rewrites each measured cell's value with the line feeds it inserted.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

''' <summary>
''' Print copy of a ComSpread. Copy columns are filled from source columns 1 onwards, skipping image
''' columns, so source column 0 never appears.
''' </summary>
Public Class ComPrintSpread
    Inherits FpSpread

    ''' <summary>
    ''' Shared reference to the source's ColumnList; its entries are read by print column index to
    ''' get PrintWidth.
    ''' </summary>
    Private _ColumnList As List(Of ComColumnType)
    ''' <summary>
    ''' Set only at the end of Initialize; until then, RowResize returns without making any change.
    ''' </summary>
    Private _RowResize As Boolean = False

    ''' <summary>設定情報リスト（列[Left]の右側に線を引く）</summary>
    Public Property RightLinePos As List(Of Integer) = Nothing

    ''' <summary>初期処理</summary>
    ''' <remarks>印刷用のスプレッドを設定する</remarks>
    Public Sub Initialize(ByVal prmSpread As ComSpread, ByVal intHeight As Integer, ByVal blnRowResize As Boolean)

        Dim intColCount As Integer
        Dim intRowHeight As Integer
        Dim intWidth As Integer
        Dim objCellTypeText As ComTextCellType
        Dim objCellTypeCheckBox As CellType.CheckBoxCellType
        Dim objCellTypeTextIK As ComTextCellType
        Dim objCellTypeTextM As ComTextCellType
        Dim intFlg As Integer
        Dim intSrcCol As Integer

        '基本設定
        If intHeight = -1 Then intHeight = 24 '高さに指定が無ければ、24とする

        _ColumnList = prmSpread.ColumnList
        RightLinePos = prmSpread.RightLintPos

        ' Reset returns the control to its default settings before the copy is built.
        Reset()

        '編集モードPermanentをFalseにする
        EditModePermanent = False

        '印刷の場合、VisualStylesをコピー元に関わらず、Onにしておく。
        VisualStyles = VisualStyles.On

        ActiveSheet.RowHeaderVisible = False
        ActiveSheet.ColumnHeaderVisible = False

        intColCount = 0
        BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse

        '列数の算出（非表示列を除く）

        For intCol = 1 To prmSpread.ActiveSheet.ColumnCount - 2
            ' Counts the non-image columns among source columns 2 to the last, judging each column
            ' by its cell type in the first row after the frozen rows. With six source columns and
            ' column 3 an image, columns 2, 4 and 5 give three print columns.
            If TypeOf prmSpread.ActiveSheet.Cells(prmSpread.ActiveSheet.FrozenRowCount, intCol + 1).CellType Is ComImageCellType Then

            Else
                intColCount += 1
            End If

        Next

        ActiveSheet.RowCount = prmSpread.ActiveSheet.RowCount
        ActiveSheet.ColumnCount = intColCount

        '固定列
        ActiveSheet.FrozenRowCount = prmSpread.ActiveSheet.FrozenRowCount
        If prmSpread.ActiveSheet.FrozenColumnCount <> 0 Then
            ' Uses one fewer frozen column than the source, matching the source column 0 that is
            ' never copied.
            ActiveSheet.FrozenColumnCount = prmSpread.ActiveSheet.FrozenColumnCount - 1
        End If

        '固定行のみ background色を変える
        ActiveSheet.Cells(0, 0, ActiveSheet.FrozenRowCount - 1, ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(245, 240, 220)

        'font設定
        ActiveSheet.Cells(0, 0, ActiveSheet.RowCount - 1, ActiveSheet.ColumnCount - 1).Font = New Font("ＭＳ ゴシック", 9)
        '背景色設定
        If ActiveSheet.FrozenRowCount Mod 2 = 0 Then
            ' With two alternating styles, the tint falls on every second data row, starting with
            ' the second. Two header rows tint odd rows 3, 5 and so on; one header row tints data
            ' rows 2, 4 and so on.
            ActiveSheet.AlternatingRows(1).BackColor = Color.FromArgb(247, 247, 240)
        Else
            ActiveSheet.AlternatingRows(0).BackColor = Color.FromArgb(247, 247, 240)
        End If

        '高さ単位の算出
        intRowHeight = CInt(Math.Ceiling(ActiveSheet.Cells(0, 0).Font.GetHeight()) + 6)

        '行ループ
        For intRow = 0 To ActiveSheet.RowCount - 1
            '高さ決定
            If intRow < ActiveSheet.FrozenRowCount Then
                '見出し部
                ActiveSheet.Rows(intRow).Height = intRowHeight
            Else
                '入力部
                ActiveSheet.Rows(intRow).Height = (intHeight * intRowHeight)
            End If

            ' Row-level alignment is copied from the source row with the same index; data-row
            ' cells later override it cell by cell.
            ActiveSheet.Rows(intRow).HorizontalAlignment = prmSpread.ActiveSheet.Rows(intRow).HorizontalAlignment
            ActiveSheet.Rows(intRow).VerticalAlignment = prmSpread.ActiveSheet.Rows(intRow).VerticalAlignment

            '列ループ
            intSrcCol = 0
            For intCol = 0 To ActiveSheet.ColumnCount - 1
                '列がイメージ型なら飛ばす
                intSrcCol += 1
                Do While TypeOf prmSpread.ActiveSheet.Cells(prmSpread.ActiveSheet.FrozenRowCount, intSrcCol).CellType Is ComImageCellType
                    ' Image columns are skipped by the same test as the count, so later columns
                    ' shift left.
                    intSrcCol += 1
                Loop

                '幅決定
                intWidth = _ColumnList(intCol).PrintWidth

                ' A PrintWidth of -1 means 80 percent of the source column's width, so a 100-pixel
                ' column prints 80 pixels wide.
                If intWidth = -1 Then intWidth = CInt(prmSpread.ActiveSheet.Columns(intSrcCol).Width * 0.8)

                '配置
                If intRow >= ActiveSheet.FrozenRowCount Then
                    ' Cell alignments are copied only for data rows; header cells keep the
                    ' row-level alignment set above.
                    ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).HorizontalAlignment
                    ActiveSheet.Cells(intRow, intCol).VerticalAlignment = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).VerticalAlignment
                End If

                ActiveSheet.Columns(intCol).Width = intWidth

                ' Combo box cells print as new multi-line, word-wrapping text cells with Print
                ' set, holding the same raw value.
                If TypeOf prmSpread.ActiveSheet.Cells(intRow, intSrcCol).CellType Is ComComboBoxCellType Then
                    '連想型に関しては改行を有効にしてセルタイプを設定

                    objCellTypeText = New ComTextCellType
                    objCellTypeText.Multiline = True
                    objCellTypeText.WordWrap = True
                    objCellTypeText.Print = True

                    ActiveSheet.Cells(intRow, intCol).CellType = objCellTypeText
                    ActiveSheet.Cells(intRow, intCol).Value = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).Value

                ElseIf TypeOf prmSpread.ActiveSheet.Cells(intRow, intSrcCol).CellType Is ComCheckBoxCellType Then
                    ' Check box cells become plain FarPoint check boxes, centred both ways,
                    ' holding the source value.
                    objCellTypeCheckBox = New FarPoint.Win.Spread.CellType.CheckBoxCellType()

                    ActiveSheet.Cells(intRow, intCol).CellType = objCellTypeCheckBox
                    ActiveSheet.Cells(intRow, intCol).HorizontalAlignment = CellHorizontalAlignment.Center
                    ActiveSheet.Cells(intRow, intCol).VerticalAlignment = CellVerticalAlignment.Center
                    ActiveSheet.Cells(intRow, intCol).Value = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).Value

                ElseIf TypeOf prmSpread.ActiveSheet.Cells(intRow, intSrcCol).CellType Is ComVerticalTextCell Then
                    '縦書きのテキストタイプが設定されていれば、縦書きを設定する
                    ActiveSheet.Cells(intRow, intCol).CellType = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).CellType
                    ActiveSheet.Cells(intRow, intCol).Value = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).Value
                Else

                    ' Other cell types are assigned from the source. Text cells are then swapped
                    ' for a new ComTextCellType that keeps Multiline but always wraps and has no
                    ' scroll bars, so the source's cell type object is left unchanged.
                    ActiveSheet.Cells(intRow, intCol).CellType = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).CellType
                    If TypeOf prmSpread.ActiveSheet.Cells(intRow, intSrcCol).CellType Is ComTextCellType Then

                        objCellTypeTextM = New ComTextCellType
                        objCellTypeTextIK = CType(prmSpread.ActiveSheet.Cells(intRow, intSrcCol).CellType, ComTextCellType)

                        objCellTypeTextM.Multiline = objCellTypeTextIK.Multiline
                        objCellTypeTextM.WordWrap = True
                        objCellTypeTextM.ScrollBars = ScrollBars.None

                        ActiveSheet.Cells(intRow, intCol).CellType = objCellTypeTextM
                    End If
                    ActiveSheet.Cells(intRow, intCol).Value = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).Value
                End If

                ' Spans keep their source row and column counts, and every cell gets a padding of
                ' 2 on each side.
                ActiveSheet.Cells(intRow, intCol).RowSpan = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).RowSpan
                ActiveSheet.Cells(intRow, intCol).ColumnSpan = prmSpread.ActiveSheet.Cells(intRow, intSrcCol).ColumnSpan
                ActiveSheet.Cells(intRow, intCol).CellPadding = New CellPadding(2, 2, 2, 2)

            Next intCol
        Next intRow

        ' Stored last, so RowResize can act only after the copy is complete.
        _RowResize = blnRowResize

    End Sub

    ''' <summary>行幅調整</summary>
    Public Sub RowResize()
        Dim intRowHeight As Integer
        Dim sizeText As Drawing.SizeF

        ' Does nothing unless Initialize was called with blnRowResize set to True.
        If _RowResize = False Then
            Exit Sub
        End If

        For intRow As Integer = ActiveSheet.FrozenRowCount To ActiveSheet.RowCount - 1
            ' Header rows are skipped, and each data row starts from its current height, so rows
            ' only grow: a 38-pixel row whose tallest text measures 52.3 becomes 53.
            intRowHeight = CInt(ActiveSheet.Rows(intRow).Height)

            For intCol As Integer = 0 To ActiveSheet.ColumnCount - 1
                '行高さ調整
                sizeText = GetTextSize(intRow, intCol)

                If Math.Ceiling(sizeText.Height) > intRowHeight Then
                    intRowHeight = CInt(Math.Ceiling(sizeText.Height))
                End If
            Next intCol
            '行高さ設定
            ActiveSheet.Rows(intRow).Height = intRowHeight
        Next intRow

    End Sub

    ''' <summary>スプレッドに描画された場合の文字列サイズを返す</summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="intCol">列番号</param>
    Public Function GetTextSize(ByVal intRow As Integer, ByVal intCol As Integer) As Drawing.SizeF
        Dim stFormat As StringFormat

        'セルの描画処理
        stFormat = New StringFormat()

        Select Case ActiveSheet.Cells(intRow, intCol).HorizontalAlignment
            Case Is = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                stFormat.Alignment = StringAlignment.Near
            Case Is = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                stFormat.Alignment = StringAlignment.Center
            Case Else
                stFormat.Alignment = StringAlignment.Far
        End Select

        Select Case ActiveSheet.Cells(intRow, intCol).VerticalAlignment
            Case Is = FarPoint.Win.Spread.CellVerticalAlignment.Top
                stFormat.LineAlignment = StringAlignment.Near
            Case Is = FarPoint.Win.Spread.CellVerticalAlignment.Center
                stFormat.LineAlignment = StringAlignment.Center
            Case Else
                stFormat.LineAlignment = StringAlignment.Far
        End Select

        Dim strDisp As String
        Dim strDispWork As String
        Dim sizeText As New Drawing.SizeF(0, 0)

        ' Empty or missing values measure as zero size and leave the cell value untouched.
        If ActiveSheet.Cells(intRow, intCol).Value Is Nothing Then
            Return sizeText
        End If

        strDisp = ActiveSheet.Cells(intRow, intCol).Value.ToString
        If String.IsNullOrEmpty(strDisp) = True Then
            Return sizeText
        End If

        strDispWork = String.Empty

        Using objG As Graphics = Me.CreateGraphics

            ' Line breaking is simulated one character at a time. strWord holds the current line,
            ' starting with the first character, and each following character is either appended
            ' to it or starts a new line.
            Dim strWord As String = strDisp.Substring(0, 1)
            Dim intSpace As Integer = 4
            Dim objCellType As ComTextCellType

            If TypeOf ActiveSheet.Cells(intRow, intCol).CellType Is ComTextCellType Then
                objCellType = CType(ActiveSheet.Cells(intRow, intCol).CellType, ComTextCellType)
            End If

            For intIdx As Integer = 1 To strDisp.Length - 1
                ' A line-feed character ends the current line without being measured.
                If strDisp.Substring(intIdx, 1) = Chr(10) OrElse strDisp.Substring(intIdx, 1) = vbCrLf Then

                    strDispWork &= strWord & Chr(10)
                    strWord = String.Empty

                Else
                    ' Measuring with the column width plus 20 lets the reported width exceed the
                    ' column instead of wrapping at it, so the test below can detect the overflow.
                    sizeText = objG.MeasureString(strWord + strDisp.Substring(intIdx, 1),
                                    ActiveSheet.Cells(intRow, intCol).Font,
                                    CInt(ActiveSheet.Columns(intCol).Width + 20))

                    ' A line breaks when its width plus 4 percent would exceed the column width
                    ' less 4. For an 80-pixel column the limit is 76, so a measured width of 74
                    ' (74 × 1.04 = 76.96) causes a break.
                    If sizeText.Width * 1.04 > ActiveSheet.Columns(intCol).Width - intSpace Then

                        strDispWork &= strWord & Chr(10)
                        strWord = strDisp.Substring(intIdx, 1)

                    Else
                        strWord &= strDisp.Substring(intIdx, 1)
                    End If
                End If
            Next

            ' The final partial line is added before the whole text is measured at the column
            ' width.
            strDispWork &= strWord

            sizeText = objG.MeasureString(strDispWork, ActiveSheet.Cells(intRow, intCol).Font, CInt(ActiveSheet.Columns(intCol).Width))
        End Using

        ' The cell value is overwritten with the broken text, so a later call measures text that
        ' is already broken. Only the height, plus a margin of 6, is returned, with the width set
        ' to 0.
        ActiveSheet.Cells(intRow, intCol).Value = strDispWork

        '多少余裕
        Return New Drawing.SizeF(0, sizeText.Height + 6)
    End Function

End Class
