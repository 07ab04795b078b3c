' Lets the user pick up to three pages of a page entity, preview them and send them to a printer.
' The print button collects the checked page indexes, sets up an A4 portrait document with zero
' margins and opens a preview whose print button is rerouted to print_start. print_start shows a
' printer dialog and prints the same document. PrintDocument1_PrintPage draws one selected page
' per call, walking _lstPage with _Index, and switches that page into print mode only while
' drawing it. _Preview is true for the preview pass and false once that pass ends, so later passes
' mark pages as real printing.
Option Compare Text
Option Strict On
Option Explicit On

Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports ComLib
Imports System.Math
Imports PRJ_YorokuSakusei.Entity
Imports PRJ_YorokuSakusei.Entities
Imports ComShare.MS.clsMsg

Public Class F_Print


    ''' <summary>
    ''' Created by the form's Load call to print_start and reused; it is only shown on later calls.
    ''' </summary>
    Dim prtDialog As PrintDialog = Nothing
    ''' <summary>
    ''' Indexes (0 to 2) into P_ENTITYPAGE of the checked pages, in checkbox order.
    ''' </summary>
    Dim _lstPage As New List(Of Integer)
    ''' <summary>
    ''' Position in _lstPage of the next page PrintPage will draw; reset to 0 after each complete
    ''' pass.
    ''' </summary>
    Dim _Index As Integer = 0
    Dim _Preview As Boolean = True


    Public Property P_ENTITYPAGE As EntityPage

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        _lstPage.Clear()
        If chkPage1.Checked = True Then
            _lstPage.Add(0)
        End If
        If chkPage2.Checked = True Then
            _lstPage.Add(1)
        End If
        If chkPage3.Checked = True Then
            _lstPage.Add(2)
        End If

        ' With nothing checked, warn, focus the first checkbox and open no preview.
        If _lstPage.Count = 0 Then
            ShowMessage(Me, ComShare.MS.メッセージID.M020)
            Me.chkPage1.Focus()
            Exit Sub
        End If

        ' Start a fresh pass; the first render feeds the preview, so pages are not flagged as
        ' printed.
        _Index = 0
        _Preview = True

        Using pdoc As New PrintPreviewDialog()
            'プレビュー画面の 印刷(&P)Ctrl+Pボタンに機能を追加
            'デフォルトの機能を外す（追加した機能で機能で実行）
            'ToolStrip取得
            Dim tools As ToolStrip = TryCast(pdoc.Controls(1), ToolStrip)
            ' Mono's preview dialog has a ToolBar there instead, whose own print button does not
            ' print; its first button is joined to print_start below, after the standard print
            ' controller is put back (Mono's preview leaves its own on the document).
            If tools IsNot Nothing Then
                '印刷ボタンのイメージ確保
                Dim img As System.Drawing.Image = tools.Items(0).Image


                '印刷ボタンのイメージを使いまわし
                Dim btn As ToolStripButton = New ToolStripButton()
                btn.DisplayStyle = ToolStripItemDisplayStyle.Image
                btn.Image = tools.Items(0).Image
                btn.ImageTransparentColor = Color.Magenta
                btn.Name = "印刷"
                btn.Size = New System.Drawing.Size(23, 22)
                btn.Text = "印刷"

                '印刷(&P)Ctrl+Pボタンは機能を外す
                tools.Items.RemoveAt(0)
                ' The replacement button sits in the same slot but has no built-in print action,
                ' so clicks go only through print_start and its printer dialog.
                tools.Items.Insert(0, btn)
                '印刷(&P)Ctrl+Pボタンのクリックイベント
                AddHandler btn.Click, AddressOf print_start
            Else
                Dim tb As ToolBar = pdoc.Controls.OfType(Of ToolBar)().First()
                AddHandler tb.ButtonClick, Sub(s, ev) If ev.Button Is tb.Buttons(0) Then PrintDocument1.PrintController = New StandardPrintController() : print_start(s, ev)
            End If

            pdoc.StartPosition = FormStartPosition.CenterScreen
            pdoc.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            pdoc.WindowState = FormWindowState.Maximized
            pdoc.PrintPreviewControl.AutoZoom = True
            pdoc.ShowIcon = False


            ' If several entries are A4, the last one wins; with none, the printer's default size
            ' stays.
            For Each p As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                If p.Kind = PaperKind.A4 Then
                    PrintDocument1.DefaultPageSettings.PaperSize = p
                End If
            Next

            PrintDocument1.DefaultPageSettings.Landscape = False

            ' Zero margins let drawing start at the paper's corner; PrintPage offsets by the
            ' printer's hard margins when printing for real.
            PrintDocument1.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)

            '印刷プレビューに表示
            pdoc.Document = PrintDocument1
            pdoc.ShowDialog(Me)

        End Using
        ' Closes after the preview is dismissed, whether or not anything was printed.
        Me.Close()

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim topMergin As Single = 0
        Dim leftMergin As Single = 0
        ' Hard margins are in hundredths of an inch, and times 0.254 gives millimetres to match
        ' the Millimeter page unit set below. For example, HardMarginX 25 gives -6.35, stored in
        ' Origin as -6 mm, shifting the drawing so it lines up with the paper edge. In preview the
        ' offset stays 0.
        If PrintDocument1.PrintController.IsPreview = False Then
            leftMergin = CSng(-e.PageSettings.HardMarginX * 0.254)
            topMergin = CSng(-e.PageSettings.HardMarginY * 0.254)
        End If

        ' Save the page's drawing state so it can be put back afterwards, leaving the on-screen
        ' page as it was.
        Dim _DrawScale As Single = P_ENTITYPAGE.Item(_lstPage(_Index)).DrawScale
        Dim _ZoomType As Enumスケール種類 = P_ENTITYPAGE.Item(_lstPage(_Index)).ZoomType
        Dim _Origin As PointF = P_ENTITYPAGE.Item(_lstPage(_Index)).Origin
        Dim _DrawPosition As Point = P_ENTITYPAGE.Item(_lstPage(_Index)).DrawPosition
        Dim _PaperSize As Size = P_ENTITYPAGE.Item(_lstPage(_Index)).PaperSize
        Dim _DpiX As Single = P_ENTITYPAGE.Item(_lstPage(_Index)).DpiX
        Dim _DpiY As Single = P_ENTITYPAGE.Item(_lstPage(_Index)).DpiY

        P_ENTITYPAGE.Item(_lstPage(_Index)).ValueManager.Print = True
        P_ENTITYPAGE.Item(_lstPage(_Index)).DrawScale = 1
        P_ENTITYPAGE.Item(_lstPage(_Index)).Origin = New Point(CInt(leftMergin), CInt(topMergin))
        P_ENTITYPAGE.Item(_lstPage(_Index)).DpiX = e.Graphics.DpiX
        P_ENTITYPAGE.Item(_lstPage(_Index)).DpiY = e.Graphics.DpiY
        ' A Mono print job sets its text in points (see EntityCell.DrawText): its pixels are 1/72 inch.
        If System.Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not PrintDocument1.PrintController.IsPreview Then P_ENTITYPAGE.Item(_lstPage(_Index)).DpiX = 72 : P_ENTITYPAGE.Item(_lstPage(_Index)).DpiY = 72
        P_ENTITYPAGE.Item(_lstPage(_Index)).ValueManager.NOVALUE = chkLayout.Checked
        ' False during the preview pass, true on later passes such as the printer job.
        P_ENTITYPAGE.Item(_lstPage(_Index)).Print = Not _Preview

        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        P_ENTITYPAGE.Item(_lstPage(_Index)).Draw(e.Graphics, Enum作図スタイル.通常)
        P_ENTITYPAGE.Item(_lstPage(_Index)).DrawText(e.Graphics)
        e.Graphics.PageUnit = GraphicsUnit.Pixel


        P_ENTITYPAGE.Item(_lstPage(_Index)).ZoomType = _ZoomType
        P_ENTITYPAGE.Item(_lstPage(_Index))._DrawScale = _DrawScale
        P_ENTITYPAGE.Item(_lstPage(_Index)).Origin = _Origin
        P_ENTITYPAGE.Item(_lstPage(_Index)).DrawPosition = _DrawPosition
        P_ENTITYPAGE.Item(_lstPage(_Index)).PaperSize = _PaperSize
        P_ENTITYPAGE.Item(_lstPage(_Index)).DpiX = _DpiX
        P_ENTITYPAGE.Item(_lstPage(_Index)).DpiY = _DpiY
        P_ENTITYPAGE.Item(_lstPage(_Index)).ValueManager.NOVALUE = False
        P_ENTITYPAGE.Item(_lstPage(_Index)).ValueManager.Print = False
        P_ENTITYPAGE.Item(_lstPage(_Index)).Print = False

        ' Example: pages 1 and 3 checked give _lstPage {0, 2}. The first call draws item 0 and
        ' asks for more. The second draws item 2, and _Index becomes 2, greater than 1, so the job
        ' ends and state resets for the next pass.
        _Index += 1
        If _Index > _lstPage.Count - 1 Then
            e.HasMorePages = False
            _Index = 0
            _Preview = False

        Else
            e.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Also handles Load: the first call only creates the dialog bound to PrintDocument1. Later
    ''' calls, from the preview's print button, show it and print on OK, which raises PrintPage
    ''' again from the first selected page.
    ''' </summary>
    Private Sub print_start(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If prtDialog Is Nothing Then
            prtDialog = New PrintDialog
            prtDialog.PrinterSettings = PrintDocument1.PrinterSettings
            prtDialog.Document = PrintDocument1
        Else
            ' Rebound on each call so the dialog works on the document's current settings.
            prtDialog.PrinterSettings = PrintDocument1.PrinterSettings
            prtDialog.Document = PrintDocument1

            If prtDialog.ShowDialog(Me) = DialogResult.OK Then
                PrintDocument1.Print()
            End If
        End If
    End Sub

End Class
