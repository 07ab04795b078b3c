Option Strict On
Imports ComLib
Imports ComLib.ComFunction
Imports ComShare.GL
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports PRJ_DBAccess.clsFunction

Public Class ComSpreadPrintDialog
    Inherits ComControl.ComYorokuSubFormBase

    Private _LoadFlg As Boolean = False
    Private _PRINT_DEFAULT As New PRJ_DBAccess.M_PRINT_DEFAULT
    Private _Scale As Integer = -1
    Private _PrintDialogTitle As String = String.Empty
    Private Const PAPER_SIZE_A3 As String = "A3" ' 用紙サイズ(A3)
    Private Const PAPER_SIZE_A4 As String = "A4" ' 用紙サイズ(A4)
    Private Const PAPER_SIZE_B4 As String = "B4" ' 用紙サイズ(B4)
    Private Const PAPER_SIZE_B5 As String = "B5" ' 用紙サイズ(B5)
    ' @@@ 20140408　追加ここから 
    Public Const PAPER_SIZE_A3_H As Integer = 1654 ' 用紙高さ(A3)
    Public Const PAPER_SIZE_A3_W As Integer = 1169 ' 用紙幅(A3)
    Public Const PAPER_SIZE_A4_H As Integer = 1169 ' 用紙高さ(A4)
    Public Const PAPER_SIZE_A4_W As Integer = 827 ' 用紙幅(A4)
    Public Const PAPER_SIZE_B4_H As Integer = 1433 ' 用紙高さ(B4)
    Public Const PAPER_SIZE_B4_W As Integer = 1012 ' 用紙幅(B4)
    Public Const PAPER_SIZE_B5_H As Integer = 1012 ' 用紙高さ(B5)
    Public Const PAPER_SIZE_B5_W As Integer = 717 ' 用紙幅(B5)
    ' @@@ 20140408　追加ここまで 
    Private Const PRINT_LEFT_MARGIN As Integer = &H38 ' プリント左余白
    Private Const PRINT_TOP_MARGIN As Integer = &H28 ' プリント上余白


#Region "公開プロパティ"

    ''' <summary>
    ''' 用紙サイズ固定フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Property PAPER_FIX As Boolean = False

    ''' <summary>
    ''' タイトル
    ''' </summary>
    ''' <remarks></remarks>
    WriteOnly Property Title() As String
        Set(ByVal value As String)
            ' Title feeds both the printed header and the preview window caption.
            _Title = value
            _PrintDialogTitle = value
        End Set
    End Property
    Private _Title As String = Nothing

    ''' <summary>
    ''' 印刷スプレッドの総数を表示
    ''' </summary>
    ''' <remarks></remarks>
    Property TotalWidth() As Integer = Nothing

    ''' <summary>
    ''' 印刷スプレッドの行数を表示
    ''' </summary>
    ''' <remarks></remarks>
    Property TotalHeight() As Integer = Nothing

    ''' <summary>
    ''' トップマージン
    ''' </summary>
    ''' <remarks></remarks>
    Property TopMargin() As Integer = PRINT_TOP_MARGIN

    ''' <summary>
    ''' レフトマージン
    ''' </summary>
    ''' <remarks></remarks>
    Property LeftMargin() As Integer = 0

    ''' <summary>
    ''' フォーム名
    ''' </summary>
    ''' <remarks></remarks>
    Property FormName() As String = ""

    ''' <summary>
    ''' 出力の向き
    ''' </summary>
    ''' <remarks></remarks>
    Property Orientation() As PrintOrientation = PrintOrientation.Landscape

    ''' <summary>
    ''' 用紙サイズ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property PaperName() As String
        Get
            Return Me.cmbPaperSize.Text
        End Get
    End Property

    ''' <summary>
    ''' 出力用紙の幅 (単位：1/100インチ)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property PaperWidth() As Integer
        Get
            Dim iPaperWidth As Integer
            Dim strPaperSize As String = Me.cmbPaperSize.Text
            ' Sizes are in 1/100 inch; a paper name not in the list gives 0.
            If strPaperSize = PAPER_SIZE_A3 Then
                iPaperWidth = PAPER_SIZE_A3_W
            ElseIf strPaperSize = PAPER_SIZE_A4 Then
                iPaperWidth = PAPER_SIZE_A4_W
            ElseIf strPaperSize = PAPER_SIZE_B4 Then
                iPaperWidth = PAPER_SIZE_B4_W
            ElseIf strPaperSize = PAPER_SIZE_B5 Then
                iPaperWidth = PAPER_SIZE_B5_W
            End If
            Return iPaperWidth
        End Get
    End Property

    ''' <summary>
    ''' 出力用紙の高さ (単位：1/100インチ)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property PaperHeight() As Integer
        Get
            Dim iPaperHeight As Integer
            Dim strPaperSize As String = Me.cmbPaperSize.Text
            If strPaperSize = PAPER_SIZE_A3 Then
                iPaperHeight = PAPER_SIZE_A3_H
            ElseIf strPaperSize = PAPER_SIZE_A4 Then
                iPaperHeight = PAPER_SIZE_A4_H
            ElseIf strPaperSize = PAPER_SIZE_B4 Then
                iPaperHeight = PAPER_SIZE_B4_H
            ElseIf strPaperSize = PAPER_SIZE_B5 Then
                iPaperHeight = PAPER_SIZE_B5_H
            End If
            Return iPaperHeight
        End Get
    End Property

    ''' <summary>
    ''' 印刷に使用する用紙の種類
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property PaperKind() As Integer
        Get
            Dim iPaperKind As Integer
            Dim strPaperSize As String = Me.cmbPaperSize.Text
            If strPaperSize = PAPER_SIZE_A3 Then
                ' These values match System.Drawing.Printing.PaperKind: A3 8, A4 9, B4 12, B5 13.
                ' Any other text returns 0.
                iPaperKind = 8
            ElseIf strPaperSize = PAPER_SIZE_A4 Then
                iPaperKind = 9
            ElseIf strPaperSize = PAPER_SIZE_B4 Then
                iPaperKind = 12
            ElseIf strPaperSize = PAPER_SIZE_B5 Then
                iPaperKind = 13
            End If
            Return iPaperKind
        End Get
    End Property

    ''' <summary>
    ''' １ページに収めるフラグの取得
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property IsOnePage() As Boolean
        Get
            Return Me.rdbBairitsu2.Checked
        End Get
    End Property

    ''' <summary>
    ''' 印刷倍率(%)の取得
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ReadOnly Property PrintScale() As Double
        Get
            Dim dblWidth As Double
            Dim dblHeight As Double

            If Me.rdbBairitsu1.Checked Then
                Return CDbl(Me.numScale.Value)
            Else
                ' _Scale stays -1 until PrintSpread sets it. Until then a rough fit is used that
                ' always measures paper height against TotalWidth, as for landscape, and Fix drops
                ' the fraction. Example: A3, LeftMargin 0, TopMargin 40, 2000 by 1000 pixels gives
                ' 1654/2000 = 0.827 and 1089/1000 = 1.089, so the result is 82.
                If _Scale = -1 Then
                    dblWidth = (Me.PaperHeight - (Me.LeftMargin * 2)) / Me.TotalWidth
                    dblHeight = (Me.PaperWidth - (Me.TopMargin * 2)) / Me.TotalHeight
                    If dblWidth < dblHeight Then
                        Return Fix(dblWidth * 100)
                    Else
                        Return Fix(dblHeight * 100)
                    End If
                Else
                    Return _Scale
                End If
            End If
        End Get
    End Property

    Private WithEvents _FpSpread As ComPrintSpread = Nothing
    ''' <summary>
    ''' FarPoint.Win.Spread
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FpSpread() As ComPrintSpread
        Get
            Return Me._FpSpread
        End Get
        Set(ByVal Value As ComPrintSpread)
            Me._FpSpread = Value
        End Set
    End Property
    Public WriteOnly Property SetBreakCol() As Integer()
        Set(ByVal value As Integer())
            _SetBreakCol = value
        End Set
    End Property
    Private _SetBreakCol As Integer() = Nothing

#End Region


#Region "イベントの定義"

    Public Event RequestHeaderFooterString(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ColumnWidthHosei()

#End Region


#Region "データ構造の定義"

    ''' <summary>
    ''' セル枠線の情報格納用構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure BORDER_POS
        ''' <summary>
        ''' intPos 0 marks a right line and 1 a bottom line, as in EraseLine.
        ''' </summary>
        Dim intRow As Integer
        Dim intCol As Integer
        Dim intPos As Integer
    End Structure

#End Region


#Region "基本ダイアログメソッド"

    Public Overloads Function ShowDialog(ByVal Parent As Form) As System.Windows.Forms.DialogResult

        Using doc As New System.Drawing.Printing.PrintDocument()
            ' Checked before showing, so a missing or invalid printer cancels without opening the
            ' dialog.
            If doc.PrinterSettings Is Nothing Then
                ComControl.ComYorokuMessageA.ShowMessage(Parent, "用紙の指定", "プリンタドライバがインストールされていません。")
                Me.Close()
                Return System.Windows.Forms.DialogResult.Cancel
            End If
            If Not doc.PrinterSettings.IsValid Then
                ComControl.ComYorokuMessageA.ShowMessage(Parent, "用紙の指定", "プリンタドライバがインストールされていません。")
                Me.Close()
                Return System.Windows.Forms.DialogResult.Cancel
            End If
        End Using

        Dim Ret As DialogResult = MyBase.ShowDialog(Parent)
        If Ret = System.Windows.Forms.DialogResult.OK Then
            If Not _FpSpread Is Nothing Then
                ' PrintSpread runs before ProcExecute so that, in fit-to-page mode, the zoom saved
                ' as S03 is the one the fitting loop settled on.
                PrintSpread()
                ProcExecute()
            End If
        End If

        Return Ret
    End Function

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' True only while ProcInit runs.
            _LoadFlg = True
            _PrintDialogTitle = _Title
            Call ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

#End Region


#Region "コントロールイベント"

    Private Sub numScale_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles numScale.Validating
        ' The control accepts 0 to 999, but the zoom is held to 1 to 400 on validation, on spin
        ' and on Enter.
        If CInt(Me.numScale.Value) > 400 Then
            Me.numScale.Value = 400
        ElseIf CInt(Me.numScale.Value) < 1 Then
            Me.numScale.Value = 1
        End If
    End Sub

    Private Sub numScale_SpinUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles numScale.SpinUp
        If CInt(Me.numScale.Value) > 400 Then Me.numScale.Value = 400
    End Sub

    Private Sub numScale_SpinDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles numScale.SpinDown
        If CInt(Me.numScale.Value) < 1 Then Me.numScale.Value = 1
    End Sub

    ''' <summary>
    ''' KeyPress処理
    ''' </summary>
    Private Sub numScale_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles numScale.PreviewKeyDown
        If (e.KeyCode = Keys.Return) AndAlso (Not e.Control) AndAlso (Not e.Shift) Then
            If CInt(Me.numScale.Value) > 400 Then
                Me.numScale.Value = 400
            ElseIf CInt(Me.numScale.Value) < 1 Then
                Me.numScale.Value = 1
            End If
            ' Marks Enter as input for this control so it is not handled as a dialog key.
            e.IsInputKey = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With no spread attached the settings are saved here; with a spread, ShowDialog saves
        ' them after printing.
        If Me._FpSpread Is Nothing Then
            If Not ProcExecute() Then
                Exit Sub
            End If
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub rbtBairitsu1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbBairitsu1.CheckedChanged
        If Me.rdbBairitsu1.Checked = True Then
            Me.numScale.Enabled = True
        Else
            Me.numScale.Enabled = False
        End If
    End Sub
#End Region


    Private Sub FpSpread_PrintPreviewShowing(ByVal sender As Object, ByVal e As PrintPreviewShowingEventArgs) Handles _FpSpread.PrintPreviewShowing
        ' The preview takes this dialog's size.
        e.PreviewDialog.Height = Me.Height
        e.PreviewDialog.Width = Me.Width
        e.PreviewControl.AutoZoom = True
    End Sub


#Region "プライベートメソッド"
    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()
        Me.cmbPaperSize.Items.Add(PAPER_SIZE_A3)
        Me.cmbPaperSize.Items.Add(PAPER_SIZE_A4)
        Me.cmbPaperSize.Items.Add(PAPER_SIZE_B4)
        Me.cmbPaperSize.Items.Add(PAPER_SIZE_B5)
        ' Index 1 is A4, the default when nothing is saved.
        Me.cmbPaperSize.SelectedIndex = 1

        ' Saved settings are keyed by login user and FormName, so FormName must be set before the
        ' dialog loads.
        Dim db As New ComLib.DB.clsDB
        db.Connect()
        Try
            ' PRINT_DEFAULTを取得
            _PRINT_DEFAULT.LoadData(db, clsGlobal.G_LOGINUSER.Id, FormName)
        Catch ex As Exception
            Throw
        Finally
            db.DisConnect(True)
        End Try

        ' UI編集
        If Not String.IsNullOrEmpty(_PRINT_DEFAULT.S01) Then
            Me.cmbPaperSize.Text = _PRINT_DEFAULT.S01
        End If
        ' Any value other than "2", including empty on first use, selects the zoom option.
        If _PRINT_DEFAULT.S02 <> "2" Then ' 倍率指定
            Me.rdbBairitsu1.Checked = True
            Me.numScale.Enabled = True
        Else
            Me.rdbBairitsu2.Checked = True
            Me.numScale.Enabled = False
        End If
        If Not String.IsNullOrEmpty(_PRINT_DEFAULT.S03) Then
            ' S03 holds the PrintScale text written by ProcExecute; non-numeric text makes
            ' Decimal.Parse throw.
            Me.numScale.Value = Decimal.Parse(_PRINT_DEFAULT.S03)
        Else
            Me.numScale.Value = 100
        End If
    End Sub


    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean

        ' 入力情報設定
        _PRINT_DEFAULT.S01 = Me.cmbPaperSize.Text
        _PRINT_DEFAULT.S03 = Me.PrintScale.ToString
        If Me.rdbBairitsu1.Checked Then
            _PRINT_DEFAULT.S02 = "1"
        Else
            _PRINT_DEFAULT.S02 = "2"
        End If

        Dim db As New ComLib.DB.clsDB
        db.Connect()
        Try
            ' Settings are written in one transaction; any failure rolls back and rethrows, so the
            ' method either returns True or throws.
            db.BeginTransaction()
            ' UPDATE/INSERT
            _PRINT_DEFAULT.Update(db)
            db.Commit()
            Return True
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

    End Function

    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintSpread()
        Dim doc As New System.Drawing.Printing.PrintDocument()
        ' 印刷オプションを設定する。
        Dim Pi As New PrintInfo()

        Pi.PaperSize = New System.Drawing.Printing.PaperSize(PaperName, PaperWidth, PaperHeight)
        ' RawKind lets the driver match the standard sheet rather than treating it as a custom
        ' size.
        Pi.PaperSize.RawKind = PaperKind
        Pi.Printer = doc.PrinterSettings.PrinterName

        '　ヘッダー　作成
        Dim sPrintHeader As New System.Text.StringBuilder()

        ' ヘッダ設定イベント実施
        RaiseEvent RequestHeaderFooterString(Me, System.EventArgs.Empty)

        Dim iWidth As Integer
        Dim iHeight As Integer
        Dim iCount As Integer
        Dim i As Integer

        iWidth = 0
        iHeight = 0
        iCount = 0

        For i = 0 To _FpSpread.ActiveSheet.RowCount - 1
            If _FpSpread.ActiveSheet.Rows(i).Visible = True Then
                ' Only visible rows and columns are summed; visible zero-width columns are counted
                ' in iCount instead.
                iHeight = iHeight + CInt(_FpSpread.ActiveSheet.Rows(i).Height)
            End If
        Next
        For i = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
            Dim iTempWidth As Integer
            If _FpSpread.ActiveSheet.Columns(i).Visible = True Then
                iTempWidth = CInt(_FpSpread.ActiveSheet.Columns(i).Width)
                If iTempWidth <> 0 Then
                    iWidth = iWidth + iTempWidth
                Else
                    iCount = iCount + 1
                End If
            End If
        Next

        Dim iAfterWidth As Integer
        Dim iQ As Integer
        Dim iR As Integer
        If Me.PAPER_FIX AndAlso iCount > 0 Then
            ' Only when PAPER_FIX is set, the visible zero-width columns share what is left of an
            ' A4 landscape print width. 1113 is 1169 minus the 56 left margin, less the printer's
            ' hard margin, and times 0.96 turns 1/100 inch into 96-dpi pixels. Example: with hard
            ' margin 0 and 900 pixels already used, CInt(1068.48 - 900) = 168; with 5 such columns
            ' iQ is 33 and iR is 3, so the first three get 34 and the rest get 33.
            iAfterWidth = CInt((1113 - doc.DefaultPageSettings.HardMarginX) * 0.96 - iWidth)
            iQ = CInt(Math.Floor(iAfterWidth / iCount))
            iR = iAfterWidth - (iQ * iCount)

            For i = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
                If _FpSpread.ActiveSheet.Columns(i).Visible = True Then
                    If CInt(_FpSpread.ActiveSheet.Columns(i).Width) = 0 Then
                        _FpSpread.ActiveSheet.Columns(i).Width = iQ
                        iWidth = iWidth + iQ
                        If iR > 0 Then
                            _FpSpread.ActiveSheet.Columns(i).Width += 1
                            iWidth = iWidth + 1
                            iR -= 1
                        End If
                    End If
                End If
            Next
            ' Raised after zero-width columns get their widths and before the totals are taken.
            RaiseEvent ColumnWidthHosei()
        End If

        ' ページ幅、ページ高さのreselt
        _FpSpread.RowResize()


        ' These pixel totals are the divisors in GetScale and PrintScale.
        TotalWidth = iWidth
        TotalHeight = iHeight


        ' 印刷倍率の初期値を取得する。
        _Scale = GetScale(doc)
        If IsOnePage Then
            ' One-page mode starts 5 points above the computed fit and lets the loop below step
            ' down until the sheet prints on one page.
            _Scale = _Scale + 5
        End If

        Pi.ZoomFactor = CSng(Me.PrintScale / 100)
        Pi.Orientation = Me.Orientation
        Pi.ShowPrintDialog = True
        Pi.Preview = True
        Pi.Colors = New System.Drawing.Color() {Color.Black, Color.Red, Color.Green}

        ' FarPoint header codes: /fn font, /fz size, /fb bold on or off, /cl colour index into
        ' Pi.Colors, /l /c /r left, centre and right sections, /p and /pc page and page count, /ds
        ' the date.
        sPrintHeader.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb1/fu0/fi0")
        sPrintHeader.Append(" /l" & _Title & " ")
        sPrintHeader.Append("/fn""ＭＳ ゴシック""/fz""12""/cl""0""/fb0/fu0/fi0")
        sPrintHeader.Append("/c(/p///pc)")
        sPrintHeader.Append("/r出力日：/ds       ")
        Pi.Header = sPrintHeader.ToString()
        Pi.Footer = String.Empty

        Pi.Margin.Top = Me.TopMargin
        Pi.Margin.Left = PRINT_LEFT_MARGIN

        ' Right and bottom margins follow the printer's hard margins; the left margin is fixed at
        ' 56 and the top comes from TopMargin.
        Pi.Margin.Right = CInt(doc.DefaultPageSettings.HardMarginX)
        Pi.Margin.Bottom = CInt(doc.DefaultPageSettings.HardMarginY)

        '印刷プレビュー作成
        ' Dialogの最小・最大設定
        Dim prePop As New PrintPreviewDialog
        prePop.Text = _PrintDialogTitle
        prePop.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        prePop.MinimizeBox = False
        prePop.MaximizeBox = False
        prePop.FormBorderStyle = FormBorderStyle.FixedSingle
        prePop.WindowState = FormWindowState.Maximized
        prePop.ShowIcon = False
        ' The toolbar is found among the dialog's controls. Items 3 to 7 of a ToolStrip toolbar
        ' are the print, page setup and zoom items; Mono's dialog has no ToolStrip and keeps its
        ' own toolbar, whose print button the grid's PrintSheet joins to the print.
        Dim stp As ToolStrip = prePop.Controls.OfType(Of ToolStrip)().FirstOrDefault()
        If stp IsNot Nothing Then
            stp.Items(3).Visible = False ' 印刷ボタン
            stp.Items(4).Visible = False ' 印刷直接ボタン
            stp.Items(5).Visible = False ' セパレータ
            stp.Items(6).Visible = False ' ページ設定ボタン
            stp.Items(7).Visible = False ' 拡大率コンボボックス
        End If
        _FpSpread.SetPrintPreview(prePop)

        ' 印刷の印刷情報設定
        _FpSpread.ActiveSheet.PrintInfo = Pi
        ' 印刷出力回、および印刷シートを取得

        ' 印刷用カラム
        Dim intMCol As Integer() = _FpSpread.GetColumnPageBreaks(0)
        ' 印刷用行
        Dim intMRow As Integer() = _FpSpread.GetRowPageBreaks(0)

        ' 印刷用カラム
        Dim lstBreakPos As List(Of Integer) = Nothing

        If Not IsOnePage Then
            ' At exactly 100% the automatic column breaks are cleared and replaced. The caller's
            ' SetBreakCol columns are used when given. Otherwise breaks are placed on row-0 span
            ' boundaries and then read back from the spread after PrintInfo is reassigned. At any
            ' other zoom the automatic breaks are kept.
            If Me.PrintScale = 100 Then
                If intMCol.Length > 0 Then
                    For i = 0 To intMCol.Length - 1
                        _FpSpread.ActiveSheet.SetColumnPageBreak(intMCol(i), False)
                    Next

                    If _SetBreakCol Is Nothing Then
                        lstBreakPos = PageBreakSet(intMCol(0))

                        _FpSpread.ActiveSheet.PrintInfo = Pi
                        intMCol = _FpSpread.GetColumnPageBreaks(0)

                        lstBreakPos = New List(Of Integer)

                        For j As Integer = 0 To intMCol.Length - 1
                            lstBreakPos.Add(intMCol(j))
                        Next
                    Else
                        lstBreakPos = New List(Of Integer)
                        For Each KeepItm As Integer In _SetBreakCol
                            _FpSpread.ActiveSheet.SetColumnPageBreak(KeepItm, True)
                            lstBreakPos.Add(KeepItm)
                        Next
                    End If

                Else
                    lstBreakPos = New List(Of Integer)
                End If
            Else
                lstBreakPos = New List(Of Integer)
                For Each itmPageBreak As Integer In intMCol
                    lstBreakPos.Add(itmPageBreak)
                Next
            End If
        Else
            ' Each step lowers _Scale by 1 and reassigns PrintInfo so the page count is worked out
            ' again at the new zoom. PrintScale reads _Scale here because the fit-to-page option
            ' is checked.
            While (_FpSpread.GetPrintPageCount(0) > 1)
                _Scale = _Scale - 1
                Pi.ZoomFactor = CSng(Me.PrintScale / 100)
                _FpSpread.ActiveSheet.PrintInfo = Pi
            End While
        End If

        ' 罫線の設定
        If _FpSpread.RightLinePos Is Nothing = False Then
            For intRowCtr As Integer = 0 To _FpSpread.ActiveSheet.FrozenRowCount - 1
                For intColCtr As Integer = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
                    If lstBreakPos Is Nothing = False Then
                        ' A break value is the first column of the next page, so a cell ends a
                        ' page when the column after it, or after its span, is in the list. Such
                        ' cells, and cells reaching the last column, get no right line.
                        If lstBreakPos.Contains(intColCtr + 1) OrElse lstBreakPos.Contains(intColCtr + _FpSpread.ActiveSheet.Cells(intRowCtr, intColCtr).ColumnSpan) OrElse intColCtr + _FpSpread.ActiveSheet.Cells(intRowCtr, intColCtr).ColumnSpan - 1 = _FpSpread.ActiveSheet.ColumnCount - 1 Then
                            ' LineBorder arguments are colour, thickness, then left, top, right,
                            ' bottom.
                            _FpSpread.ActiveSheet.Cells(intRowCtr, intColCtr).Border = New LineBorder(Color.Black, 1, False, True, False, True)
                        Else
                            _FpSpread.ActiveSheet.Cells(intRowCtr, intColCtr).Border = New LineBorder(Color.Black, 1, False, True, True, True)
                        End If
                    Else
                        If intColCtr + _FpSpread.ActiveSheet.Cells(intRowCtr, intColCtr).ColumnSpan - 1 = _FpSpread.ActiveSheet.ColumnCount - 1 Then
                            _FpSpread.ActiveSheet.Cells(intRowCtr, intColCtr).Border = New LineBorder(Color.Black, 1, False, True, False, True)
                        Else
                            _FpSpread.ActiveSheet.Cells(intRowCtr, intColCtr).Border = New LineBorder(Color.Black, 1, False, True, True, True)
                        End If
                    End If
                Next
            Next

            For Each PrintSpread_Col_Loop As Integer In _FpSpread.RightLinePos
                If PrintSpread_Col_Loop = _FpSpread.ActiveSheet.ColumnCount - 1 Then
                    Continue For
                Else
                    If lstBreakPos Is Nothing = False Then
                        ' No right line where the column is the last on a page.
                        If lstBreakPos.Contains(PrintSpread_Col_Loop + 1) Then Continue For
                    End If

                    ' Assigning a border to this range replaces whatever border those body cells
                    ' had with a right line only.
                    _FpSpread.ActiveSheet.Cells(_FpSpread.ActiveSheet.FrozenRowCount, PrintSpread_Col_Loop, _FpSpread.ActiveSheet.RowCount - 1, PrintSpread_Col_Loop).Border = New LineBorder(Color.Black, 1, False, False, True, False)
                End If
            Next
        End If

        _FpSpread.PrintSheet(_FpSpread.ActiveSheet)
    End Sub


    ''' <summary>
    ''' ページ分割位置を設定する処理
    ''' </summary>
    ''' <param name="intMaxCols">列の最大位置</param>
    ''' <remarks></remarks>
    Private Function PageBreakSet(ByVal intMaxCols As Integer) As List(Of Integer)
        Dim intRowsCtr As Integer
        Dim intColsCtr As Integer


        Dim lstBreakPos As New List(Of Integer)

        intRowsCtr = _FpSpread.ActiveSheet.FrozenColumnCount
        intColsCtr = _FpSpread.ActiveSheet.FrozenColumnCount

        ' intRowsCtr walks columns by row-0 span, and intColsCtr counts columns on the current
        ' page, frozen columns included. A break goes before the span that would reach intMaxCols.
        ' Example: 2 frozen columns, intMaxCols 6 and spans of 2 from column 2 give breaks at 4
        ' and 6. The loop only advances if every ColumnSpan is at least 1.
        While (intRowsCtr < _FpSpread.ActiveSheet.ColumnCount)
            If intColsCtr + _FpSpread.ActiveSheet.Cells(0, intRowsCtr).ColumnSpan >= intMaxCols Then
                _FpSpread.ActiveSheet.SetColumnPageBreak(intRowsCtr, True)
                lstBreakPos.Add(intRowsCtr)
                intColsCtr = _FpSpread.ActiveSheet.FrozenColumnCount + _FpSpread.ActiveSheet.Cells(0, intRowsCtr).ColumnSpan
            Else
                intColsCtr = intColsCtr + _FpSpread.ActiveSheet.Cells(0, intRowsCtr).ColumnSpan
            End If
            intRowsCtr = intRowsCtr + _FpSpread.ActiveSheet.Cells(0, intRowsCtr).ColumnSpan
        End While

        Return lstBreakPos
    End Function

    ''' <summary>
    ''' 印刷倍率を取得する
    ''' </summary>
    ''' <param name="printDoc">ドキュメント</param>
    ''' <returns>倍率</returns>
    ''' <remarks></remarks>
    Public Function GetScale(ByVal printDoc As System.Drawing.Printing.PrintDocument) As Integer
        Dim dWidth As Double
        Dim dHeight As Double
        If Me.Orientation = PrintOrientation.Landscape Then
            ' Paper sizes are in 1/100 inch and TotalWidth/TotalHeight are in 96-dpi pixels, so
            ' the factor 96/100 turns the printable length into pixels before dividing. Landscape
            ' swaps paper height and width. Example: A4 landscape with hard margin 0 and a
            ' 1000-pixel sheet gives (1169 - 56) * 96 / 100000 = 1.068, which is 106 after Floor.
            dWidth = (Me.PaperHeight - PRINT_LEFT_MARGIN - printDoc.DefaultPageSettings.HardMarginX) * 96 / (Me.TotalWidth * 100)
            dHeight = (Me.PaperWidth - Me.TopMargin - printDoc.DefaultPageSettings.HardMarginY) * 96 / (Me.TotalHeight * 100)
        Else
            dWidth = (Me.PaperWidth - PRINT_LEFT_MARGIN - printDoc.DefaultPageSettings.HardMarginX) * 96 / (Me.TotalWidth * 100)
            dHeight = (Me.PaperHeight - Me.TopMargin - printDoc.DefaultPageSettings.HardMarginY) * 96 / (Me.TotalHeight * 100)
        End If
        If dWidth < dHeight Then
            Return CInt(Math.Floor(dWidth * 100))
        Else
            Return CInt(Math.Floor(dHeight * 100))
        End If
    End Function


    ''' <summary>
    ''' 指定位置の右端の罫線を消す
    ''' </summary>
    ''' <param name="lstBreakPos">分割位置リスト</param>
    ''' <remarks></remarks>
    Private Sub EraseRightLine(ByVal lstBreakPos As List(Of Integer), _
                               ByVal lstBorderPos As List(Of BORDER_POS))
        Dim intRow As Integer
        Dim intCol As Integer
        Dim spanc As CellRange

        ' For a merged cell the border lives on its anchor, so the span's start column is used. At
        ' zooms other than 100, a row is skipped when the span does not end at the break column.
        For Each itmBreakPos As Integer In lstBreakPos
            For intRow = 0 To _FpSpread.ActiveSheet.RowCount - 1
                spanc = _FpSpread.ActiveSheet.GetSpanCell(intRow, itmBreakPos - 1)
                ' マージされているセルか？
                intCol = itmBreakPos - 1
                If (spanc IsNot Nothing) Then
                    ' マージセル ( Column, ColumnCount )
                    ' マージセルの列末端が分割列でなければコンテニュー
                    If (PrintScale <> 100) Then
                        If (Not (spanc.Column + spanc.ColumnCount - 1 = itmBreakPos - 1)) Then Continue For
                    End If

                    ' マージセルの開始列が分割列と異なるなら開始列を設定
                    If (Not (spanc.Column = itmBreakPos - 1)) Then intCol = spanc.Column
                End If

                ' 寄せる
                EraseLine(intRow, intCol, lstBorderPos, 0)
            Next intRow
        Next itmBreakPos
    End Sub

    ''' <summary>
    ''' 最終列の右端の罫線を消す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EraseRightLine(ByVal lstBorderPos As List(Of BORDER_POS))
        Dim intRow As Integer
        Dim intCol As Integer
        Dim intColIdx As Integer
        Dim spanc As CellRange

        ' 分割列を取得
        intCol = _FpSpread.ActiveSheet.ColumnCount - 1
        ' Finds the last visible column; falls back to ColumnCount - 1 when none is visible.
        For intColIdx = _FpSpread.ActiveSheet.ColumnCount - 1 To 0 Step -1
            If _FpSpread.ActiveSheet.Columns(intColIdx).Visible = True Then
                intCol = intColIdx
                Exit For
            End If
        Next intColIdx

        For intRow = 0 To _FpSpread.ActiveSheet.RowCount - 1
            spanc = _FpSpread.ActiveSheet.GetSpanCell(intRow, intCol)
            ' マージされているセルか？
            Dim intCalcCol As Integer = intCol
            If (spanc IsNot Nothing) Then If (Not (spanc.Column = intCol)) Then intCalcCol = spanc.Column

            ' 寄せる
            EraseLine(intRow, intCalcCol, lstBorderPos, 0)

        Next intRow
    End Sub

    ''' <summary>
    ''' 指定セルの線を消す
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <param name="intCol">列</param>
    ''' <param name="intPos">ポジション  0=右 : 1=下</param>
    ''' <remarks></remarks>
    Private Sub EraseLine(ByVal intRow As Integer, _
                          ByVal intCol As Integer, _
                          ByVal lstBorderPos As List(Of BORDER_POS), _
                          ByVal intPos As Integer)
        Dim leftborder As LineBorder
        Dim posinfo As BORDER_POS

        ' 枠が無ければ抜ける
        If (_FpSpread.ActiveSheet.Cells(intRow, intCol).Border Is Nothing) Then Exit Sub
        ' 線枠でなければ抜ける
        If (Not (TypeOf _FpSpread.ActiveSheet.Cells(intRow, intCol).Border Is LineBorder)) Then Exit Sub
        leftborder = DirectCast(_FpSpread.ActiveSheet.Cells(intRow, intCol).Border, LineBorder)

        If (intPos = 0) Then
            If Not leftborder.Right Then Exit Sub
            _FpSpread.ActiveSheet.Cells(intRow, intCol).Border = New LineBorder(leftborder.Color, leftborder.Thickness, leftborder.Left, leftborder.Top, False, leftborder.Bottom)
        Else
            If Not leftborder.Bottom Then Exit Sub
            _FpSpread.ActiveSheet.Cells(intRow, intCol).Border = New LineBorder(leftborder.Color, leftborder.Thickness, leftborder.Left, leftborder.Top, leftborder.Right, False)
        End If

        ' Records each cell whose line was removed so RewriteLine can restore it; cells without a
        ' LineBorder or without that line are not recorded.
        posinfo = New BORDER_POS()
        posinfo.intRow = intRow
        posinfo.intCol = intCol
        posinfo.intPos = intPos
        lstBorderPos.Add(posinfo)

    End Sub

    ''' <summary>
    ''' 指定位置の下端の罫線を消す
    ''' </summary>
    ''' <param name="lstBreakPos">分割位置リスト</param>
    ''' <remarks></remarks>
    Private Sub EraseBottomLine(ByVal lstBreakPos As Integer(), _
                                ByVal lstBorderPos As List(Of BORDER_POS))
        Dim intRow As Integer
        Dim intCol As Integer
        Dim spanc As CellRange

        For Each itmBreakPos As Integer In lstBreakPos
            For intCol = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
                spanc = _FpSpread.ActiveSheet.GetSpanCell(itmBreakPos - 1, intCol)
                ' マージされているセルか？
                intRow = itmBreakPos - 1
                If (spanc IsNot Nothing) Then
                    ' マージセル ( Row, RowCount )
                    ' マージセルの開始行が分割行と異なるなら開始行を設定
                    If (Not (spanc.Row = itmBreakPos - 1)) Then intRow = spanc.Row
                End If

                ' 寄せる
                EraseLine(intRow, intCol, lstBorderPos, 1)
            Next intCol
        Next itmBreakPos
    End Sub

    ''' <summary>
    ''' 最終行の下端の罫線を消す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EraseBottomLine(ByVal lstBorderPos As List(Of BORDER_POS))
        Dim intRow As Integer
        Dim intCol As Integer
        Dim spanc As CellRange

        For intCol = 0 To _FpSpread.ActiveSheet.ColumnCount - 1
            spanc = _FpSpread.ActiveSheet.GetSpanCell(_FpSpread.ActiveSheet.RowCount - 1, intCol)
            ' マージされているセルか？
            intRow = _FpSpread.ActiveSheet.RowCount - 1
            If (spanc IsNot Nothing) Then
                ' マージセル ( Row, RowCount )
                ' マージセルの開始行が最終行と異なるなら開始行を設定
                If (Not (spanc.Row = _FpSpread.ActiveSheet.RowCount - 1)) Then intRow = spanc.Row
            End If

            ' 寄せる
            EraseLine(intRow, intCol, lstBorderPos, 1)
        Next intCol
    End Sub

    ''' <summary>
    ''' 罫線を削除したセル枠を再設定する
    ''' </summary>
    ''' <param name="lstBorderPos">再設定するセル枠のリスト</param>
    ''' <remarks></remarks>
    Private Sub RewriteLine(ByVal lstBorderPos As List(Of BORDER_POS))
        Dim leftborder As LineBorder

        For Each itmBorderPos As BORDER_POS In lstBorderPos
            ' Expects each recorded cell to still carry a LineBorder; DirectCast throws otherwise.
            leftborder = DirectCast(_FpSpread.ActiveSheet.Cells(itmBorderPos.intRow, itmBorderPos.intCol).Border, LineBorder)

            If (itmBorderPos.intPos = 0) Then
                _FpSpread.ActiveSheet.Cells(itmBorderPos.intRow, itmBorderPos.intCol).Border = New LineBorder(leftborder.Color, leftborder.Thickness, leftborder.Left, leftborder.Top, True, leftborder.Bottom)
            Else
                _FpSpread.ActiveSheet.Cells(itmBorderPos.intRow, itmBorderPos.intCol).Border = New LineBorder(leftborder.Color, leftborder.Thickness, leftborder.Left, leftborder.Top, leftborder.Right, True)
            End If
        Next
    End Sub

#End Region

End Class
