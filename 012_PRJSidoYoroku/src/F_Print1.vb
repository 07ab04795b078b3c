' Lets the user choose grades, ruled or unruled output, two extra data items and which children to
' print, then previews and prints one page per child through the shared EntityPage. OnShown fills
' the controls from per-user defaults read from the database, and ExecuteSave writes the current
' choices back after the preview closes, so both must use the same string codes. btnPrint_Click
' builds the list of child Ids and opens a preview whose print button is rerouted to print_start.
' PrintDocument1_PrintPage renders lstJido(_Index) on each page, temporarily overriding the
' EntityPage drawing parameters and restoring them afterwards.
Imports ComLib.DB
Imports ComShare.GL
Imports ComLib
Imports ComControl

Public Class F_Print1

    '=====================================
    'プロパティ定義
    '=====================================
    Public Property L_JIDO As PRJ_DBAccess.LIST_D_JIDO = Nothing
    Public Property L_SIDO As PRJ_DBAccess.LIST_D_SIDO = Nothing
    ''' <summary>
    ''' Page shared with the caller; only element 0 is used, and its drawing parameters and current
    ''' child are changed while printing and then put back.
    ''' </summary>
    Public Property P_ENTITYPAGE As PRJ_YorokuSakusei.EntityPage = Nothing

    '=====================================
    '内部変数の定義
    '=====================================
    Dim prtDialog As PrintDialog = Nothing
    ''' <summary>
    ''' Child Ids to print, in page order; rebuilt on every print click.
    ''' </summary>
    Dim lstJido As New List(Of Integer)
    ''' <summary>
    ''' Ids for the selected-children option; handed to the selection dialog and read by
    ''' btnPrint_Click when option 3 is chosen.
    ''' </summary>
    Dim lstSelect As New List(Of Integer)
    ''' <summary>
    ''' Per-user saved settings: S01 to S06 are grades 1 to 6 ("1"/"0"), S07 ruled lines ("1" with,
    ''' "2" without), S08 graduation data and S09 register data ("1"/"0"), S10 target children ("1"
    ''' current, "2" all, "3" selected).
    ''' </summary>
    Dim _PRINT_DEFAULT As New PRJ_DBAccess.M_PRINT_DEFAULT
    ''' <summary>
    ''' Position in lstJido of the page being rendered; reset to 0 after the last page so a later
    ''' run starts again from the first child.
    ''' </summary>
    Dim _Index As Integer = 0
    ''' <summary>
    ''' True from the print click until the last page of a run has been rendered; PrintPage turns it
    ''' into EntityPage.Print.
    ''' </summary>
    Dim _Preview As Boolean = False

#Region " OnShown"
    '=====================================
    'OnShown時の処理
    '=====================================
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)

        MyBase.OnShown(e)

        'ユーザーのデフォルト値を設定する
        Dim db As New ComLib.DB.clsDB
        ' The connection is closed in Finally whether or not loading succeeds; the Catch only
        ' rethrows.
        db.Connect()

        Try
            _PRINT_DEFAULT.LoadData(db, G_LOGINUSER.Id, "F_Print1")
        Catch ex As Exception
            Throw
        Finally
            db.DisConnect(True)
        End Try

        '学年
        If _PRINT_DEFAULT.S01 = "1" Then
            chkGakunen1.Checked = True
        Else
            chkGakunen1.Checked = False
        End If
        If _PRINT_DEFAULT.S02 = "1" Then
            chkGakunen2.Checked = True
        Else
            chkGakunen2.Checked = False
        End If
        If _PRINT_DEFAULT.S03 = "1" Then
            chkGakunen3.Checked = True
        Else
            chkGakunen3.Checked = False
        End If
        If _PRINT_DEFAULT.S04 = "1" Then
            chkGakunen4.Checked = True
        Else
            chkGakunen4.Checked = False
        End If
        If _PRINT_DEFAULT.S05 = "1" Then
            chkGakunen5.Checked = True
        Else
            chkGakunen5.Checked = False
        End If
        If _PRINT_DEFAULT.S06 = "1" Then
            chkGakunen6.Checked = True
        Else
            chkGakunen6.Checked = False
        End If

        '罫線
        If _PRINT_DEFAULT.S07 <> "2" Then
            rdbKeisen1.Checked = True
            rdbKeisen2.Checked = False
        Else
            rdbKeisen1.Checked = False
            rdbKeisen2.Checked = True
        End If

        '表示項目
        If _PRINT_DEFAULT.S08 = "0" Then
            chkKomoku1.Checked = False
        Else
            chkKomoku1.Checked = True
        End If
        If _PRINT_DEFAULT.S09 = "0" Then
            chkKomoku2.Checked = False
        Else
            chkKomoku2.Checked = True
        End If

        '対象児童
        Select Case _PRINT_DEFAULT.S10
            Case "2"
                rdbJido1.Checked = False
                rdbJido2.Checked = True
                rdbJido3.Checked = False
                btnSelect.Visible = False
            Case "3"
                rdbJido1.Checked = False
                rdbJido2.Checked = False
                rdbJido3.Checked = True
                btnSelect.Visible = True
            Case Else
                rdbJido1.Checked = True
                rdbJido2.Checked = False
                rdbJido3.Checked = False
                btnSelect.Visible = False
        End Select

        ' With a maximum grade other than 6, Panel9 to Panel11 are hidden; Find(...)(0) throws if
        ' any of them does not exist.
        If G_MaxGakunen <> 6 Then
            Dim pnl As Panel
            For i As Integer = 9 To 11
                pnl = CType(Controls.Find("Panel" & i.ToString, True)(0), Panel)
                pnl.Visible = False
            Next
        End If

    End Sub
#End Region

#Region " rdbKeisen_CheckedChanged"
    '------------------------------------------------------------
    '罫線選択を切り替えた時の処理
    '------------------------------------------------------------
    Private Sub rdbKeisen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbKeisen1.CheckedChanged, rdbKeisen2.CheckedChanged

        ' Only the button that became checked acts; clearing its partner raises this handler
        ' again, which then does nothing because that partner is unchecked, so exactly one of the
        ' pair stays checked.
        If sender Is rdbKeisen1 Then
            If rdbKeisen1.Checked = True Then
                rdbKeisen2.Checked = False
            End If
        Else
            If rdbKeisen2.Checked = True Then
                rdbKeisen1.Checked = False
            End If
        End If

    End Sub
#End Region

#Region " rdbJido_CheckedChanged"
    '------------------------------------------------------------
    '印刷対象児童選択を切り替えた時の処理
    '------------------------------------------------------------
    Private Sub rdbJido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbJido3.CheckedChanged, rdbJido2.CheckedChanged, rdbJido1.CheckedChanged

        ' Same pattern as the ruled-line pair, and it also keeps the child selection button
        ' visible only while option 3 is checked.
        If sender Is rdbJido1 Then
            If rdbJido1.Checked = True Then
                rdbJido2.Checked = False
                rdbJido3.Checked = False
                Me.btnSelect.Visible = False
            End If
        ElseIf sender Is rdbJido2 Then
            If rdbJido2.Checked = True Then
                rdbJido1.Checked = False
                rdbJido3.Checked = False
                Me.btnSelect.Visible = False
            End If
        Else
            If rdbJido3.Checked = True Then
                rdbJido1.Checked = False
                rdbJido2.Checked = False
                Me.btnSelect.Visible = True
            End If
        End If

    End Sub
#End Region

#Region " btnSelect_Click"
    '------------------------------------------------------------
    '児童選択ボタンをクリックした時の処理
    '------------------------------------------------------------
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        ' The dialog gets the full child list and lstSelect; whether it returns Cancel or not,
        ' this form does nothing more here.
        Using sbf As New F_SelectJido
            sbf.P_MODE = "印刷"
            sbf.L_JIDO = Me.L_JIDO
            sbf.L_SELECT = Me.lstSelect
            If sbf.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End Using

    End Sub

#End Region

#Region " btnPrint_Click 印刷確認処理"
    '------------------------------------------------------------
    '印刷確認クリックイベント
    '------------------------------------------------------------
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        '初期化
        Dim bk As PRJ_DBAccess.D_JIDO = P_ENTITYPAGE(0).ValueManager.D_JIDO
        ' Paging restarts at the first child; bk above keeps the child shown before printing so it
        ' can be put back after PrintPage has cycled through the printed ones.
        _Index = 0
        Dim lstGakunen As New List(Of Boolean)
        Dim chk As ComControl.ComYorokuCheckBox
        ' lstGakunen(0) is grade 1 and lstGakunen(5) grade 6; each checkbox is found by name, so
        ' chkGakunen1 to chkGakunen6 must exist.
        For i As Integer = 1 To 6 Step 1
            chk = CType(Controls.Find("chkGakunen" & i.ToString, True)(0), ComControl.ComYorokuCheckBox)
            If chk.Checked = True Then
                lstGakunen.Add(True)
            Else
                lstGakunen.Add(False)
            End If
        Next

        '罫線の確認
        If rdbKeisen2.Checked = True Then
            ' This check applies only to the unruled option: with no grade and neither item
            ' checked it refuses to print.
            If lstGakunen.Contains(True) = False AndAlso chkKomoku1.Checked = False AndAlso chkKomoku2.Checked = False Then
                ComYorokuMessageA.ShowMessage(Me, TitleString, "{0}", "印刷する項目がありません。")
                Exit Sub
            End If
        End If

        '対象児童の選択
        lstJido.Clear()
        ' Option 1 prints the child currently on the page, option 2 every child in L_JIDO in list
        ' order, option 3 the Ids in lstSelect; only option 3 is checked for emptiness.
        If rdbJido1.Checked = True Then
            lstJido.Add(P_ENTITYPAGE(0).ValueManager.D_JIDO.Id)
        ElseIf rdbJido2.Checked = True Then

            For Each dtmp As PRJ_DBAccess.D_JIDO In L_JIDO
                lstJido.Add(dtmp.Id)
            Next

        Else

            If lstSelect.Count = 0 Then
                ComYorokuMessageA.ShowMessage(Me, TitleString, "{0}が選択されていません。", "児童")
                Exit Sub
            End If

            For Each dtmp As Integer In lstSelect
                lstJido.Add(dtmp)
            Next

        End If

        '罫線なしチェック
        If rdbKeisen2.Checked = True Then

            '罫線なし選択時は上書き印刷の確認をします。
            Dim ans As DialogResult = ComYorokuMessageB.ShowMessage(Me, TitleString, "既に印刷された紙に上書き印刷する場合" & vbNewLine & _
                                                                                     "プリンタによりずれる可能性があります。" & vbNewLine & _
                                                                                     "よろしいですか？")

            ' Answering No leaves the form open with nothing saved.
            If ans = Windows.Forms.DialogResult.No Then Exit Sub

        End If

        ' Marks the coming pages as preview pages; PrintPage clears this after the last page, so
        ' pages printed from the preview afterwards count as real output.
        _Preview = True

        '値の設定
        P_ENTITYPAGE(0).ValueManager.P_GAKUNEN = lstGakunen                  '表示学年
        ' The control numbers cross over here: chkKomoku2 drives the register data flag and
        ' chkKomoku1 the graduation data flag.
        P_ENTITYPAGE(0).ValueManager.P_GAKUSEKI = chkKomoku2.Checked         '学籍データ
        P_ENTITYPAGE(0).ValueManager.P_SOTUGYO = chkKomoku1.Checked          '卒業データ
        P_ENTITYPAGE(0).ValueManager.P_JIDOGAKO = True

        '印刷処理開始
        Using Prt As New PrintPreviewDialog

            ' The preview's built-in print button prints straight away. It is swapped for a
            ' look-alike button at the same position so that a click goes through print_start and
            ' the printer dialog. This relies on the toolbar being a ToolStrip whose Items(0) is
            ' the print button; Mono's dialog has a ToolBar instead, whose first button is joined
            ' to print_start after the standard print controller is put back (Mono's preview leaves
            ' its own on the document).
            Dim ts As ToolStrip = Prt.Controls.OfType(Of ToolStrip)().FirstOrDefault()
            If ts IsNot Nothing Then
                Dim PrintToolStripOld As Image = ts.Items(0).Image
                Dim PrintToolStripNew As New ToolStripButton()

                PrintToolStripNew.DisplayStyle = ToolStripItemDisplayStyle.Image
                PrintToolStripNew.Image = ts.Items(0).Image
                PrintToolStripNew.ImageTransparentColor = Color.Magenta
                PrintToolStripNew.Name = "印刷"
                PrintToolStripNew.Size = New Size(23, 22)
                PrintToolStripNew.Text = "印刷"
                ts.Items.RemoveAt(0)
                ts.Items.Insert(0, PrintToolStripNew)
                AddHandler PrintToolStripNew.Click, AddressOf Me.print_start
            Else
                Dim tb As ToolBar = Prt.Controls.OfType(Of ToolBar)().First()
                AddHandler tb.ButtonClick, Sub(s, ev) If ev.Button Is tb.Buttons(0) Then PrintDocument1.PrintController = New StandardPrintController() : print_start(s, ev)
            End If

            Prt.StartPosition = FormStartPosition.CenterScreen
            Prt.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            Prt.WindowState = Windows.Forms.FormWindowState.Maximized
            Prt.PrintPreviewControl.AutoZoom = True
            Prt.ShowIcon = False

            ' The last A4 size the printer reports wins; if it reports none, the default paper
            ' size is kept.
            For Each ps As PaperSize In PrintDocument1.PrinterSettings.PaperSizes

                If ps.Kind = PaperKind.A4 Then

                    PrintDocument1.DefaultPageSettings.PaperSize = ps

                End If

            Next

            PrintDocument1.DefaultPageSettings.Landscape = False
            ' With zero margins the preview draws from the paper edge; PrintPage offsets by the
            ' hard margin when the output goes to a printer.
            PrintDocument1.DefaultPageSettings.Margins = New Drawing.Printing.Margins(0, 0, 0, 0)
            Prt.Document = PrintDocument1

            ' Blocks until the preview is closed; its pages are rendered through
            ' PrintDocument1_PrintPage.
            Prt.ShowDialog(Me)

        End Using

        ' Settings are saved whenever the preview closes, whether or not anything was sent to the
        ' printer; a database error propagates out of this click.
        ExecuteSave()

        ' Puts back the child that was showing before printing and reloads its data, since
        ' PrintPage left the last printed child on the page.
        P_ENTITYPAGE(0).ValueManager.Print = False
        P_ENTITYPAGE(0).ValueManager.D_JIDO = bk
        P_ENTITYPAGE(0).ValueManager.SetSidoData()

        Me.Close()


    End Sub
#End Region

#Region " btnCancel_Click"
    '------------------------------------------------------------
    'キャンセルボタンをクリックした時の処理
    '------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Closes without saving the settings; only the print flow calls ExecuteSave.
        Me.Close()

    End Sub
#End Region

#Region " PrintDocument1_PrintPage 印刷処理"
    '------------------------------------------------------------
    '印刷処理
    '------------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        'プレビューでない時の補正
        Dim R As New Point(0, 0)
        Dim p As New PointF(0, 0)
        Dim Sz As New Size(0, 0)
        Dim margin_x As Single = 0
        Dim Dx As Single
        Dim margin_y As Single = 0
        Dim Dy As Single
        Dim S As Single
        Dim Z As PRJ_YorokuSakusei.Entities.Enumスケール種類

        ' HardMarginX/Y are in hundredths of an inch; multiplying by 0.254 gives millimetres to
        ' match the page unit set below, and the minus sign moves the origin back to the paper
        ' edge, e.g. a hard margin of 25 gives an origin of -6.35 mm.
        If Me.PrintDocument1.PrintController.IsPreview = False Then
            'プレビューでなかったらハードマージンを補正
            margin_x = CSng(-e.PageSettings.HardMarginX * 0.254)
            margin_y = CSng(-e.PageSettings.HardMarginY * 0.254)
        End If

        'パラメータの取得
        S = P_ENTITYPAGE(0).DrawScale
        Z = P_ENTITYPAGE(0).ZoomType
        p = P_ENTITYPAGE(0).Origin
        R = P_ENTITYPAGE(0).DrawPosition
        Sz = P_ENTITYPAGE(0).PaperSize
        Dx = P_ENTITYPAGE(0).DpiX
        Dy = P_ENTITYPAGE(0).DpiY

        '印刷する要素を設定します
        P_ENTITYPAGE(0).ValueManager.Print = True '（空欄設定用）

        P_ENTITYPAGE(0).ValueManager.罫線 = rdbKeisen1.Checked             '罫線
        P_ENTITYPAGE(0).DrawScale = 1                                      '縮小率を１にする
        P_ENTITYPAGE(0).Origin = New PointF(margin_x, margin_y)            '原点の設定
        P_ENTITYPAGE(0).DpiX = e.Graphics.DpiX                             'グラフィックの解像度を設定する
        P_ENTITYPAGE(0).DpiY = e.Graphics.DpiY                             'グラフィックの解像度を設定する
        ' A Mono print job sets its text in points (see EntityCell.DrawText): its pixels are 1/72 inch.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not Me.PrintDocument1.PrintController.IsPreview Then P_ENTITYPAGE(0).DpiX = 72 : P_ENTITYPAGE(0).DpiY = 72
        ' False while the preview renders; True only once the last preview page has cleared
        ' _Preview.
        P_ENTITYPAGE(0).Print = Not _Preview

        ' Origin and margins are in millimetres, so the page unit is switched before drawing and
        ' set back to Pixel afterwards.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        '表示する児童を切り替える
        P_ENTITYPAGE(0).ValueManager.D_JIDO = L_JIDO.FindData(lstJido(_Index))
        P_ENTITYPAGE(0).ValueManager.SetSidoData()

        '描画
        If rdbKeisen1.Checked = True Then
            P_ENTITYPAGE(0).Draw(e.Graphics, PRJ_YorokuSakusei.Entity.Enum作図スタイル.通常)
        Else
            P_ENTITYPAGE(0).DrawNoKeisen(e.Graphics, PRJ_YorokuSakusei.Entity.Enum作図スタイル.通常)
        End If
        P_ENTITYPAGE(0).DrawText(e.Graphics)


        e.Graphics.PageUnit = GraphicsUnit.Pixel
        P_ENTITYPAGE(0).ZoomType = Z
        P_ENTITYPAGE(0).ValueManager.Print = False

        'パラメータの切替
        P_ENTITYPAGE(0).ValueManager.罫線 = True
        P_ENTITYPAGE(0).DrawScale = S
        P_ENTITYPAGE(0).Origin = p
        P_ENTITYPAGE(0).DrawPosition = R
        P_ENTITYPAGE(0).PaperSize = Sz
        P_ENTITYPAGE(0).DpiX = Dx
        P_ENTITYPAGE(0).DpiY = Dy
        P_ENTITYPAGE(0).Print = False


        '改ページ
        _Index = _Index + 1

        '最後まで印刷した?
        If _Index > lstJido.Count - 1 Then
            e.HasMorePages = False
            _Index = 0
            _Preview = False
        Else
            e.HasMorePages = True
        End If

    End Sub
#End Region

#Region " print_start プリントダイアログの呼出し"
    '---------------------------------------------
    'プリンタ設定確認処理
    '---------------------------------------------
    Private Sub print_start(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        '----------------------------------------------
        'プリンターの設定ダイアログをセット
        '----------------------------------------------

        '２回目以降は設定が反映されたPrinterSettingsオブジェクトを使用する
        '２回目以降はPrinterSettingsを作成し直さないと用紙設定の設定がリセットされてしまう

        If prtDialog Is Nothing Then
            prtDialog = New PrintDialog
            prtDialog.PrinterSettings = PrintDocument1.PrinterSettings
            prtDialog.Document = PrintDocument1
        Else
            prtDialog.PrinterSettings = PrintDocument1.PrinterSettings
            prtDialog.Document = PrintDocument1
            '表示されるプリントダイアログで「印刷」ボタンが押されたら印刷開始
            If prtDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Print renders every page again through PrintPage; _Preview is already False by
                ' then, so EntityPage.Print is True.
                PrintDocument1.Print()
            End If
        End If

    End Sub
#End Region

#Region " ExecuteSave"
    '============================================================================
    '更新処理
    '============================================================================
    Private Sub ExecuteSave()

        '学年
        If chkGakunen1.Checked = True Then
            _PRINT_DEFAULT.S01 = "1"
        Else
            _PRINT_DEFAULT.S01 = "0"
        End If
        If chkGakunen2.Checked = True Then
            _PRINT_DEFAULT.S02 = "1"
        Else
            _PRINT_DEFAULT.S02 = "0"
        End If
        If chkGakunen3.Checked = True Then
            _PRINT_DEFAULT.S03 = "1"
        Else
            _PRINT_DEFAULT.S03 = "0"
        End If
        If chkGakunen4.Checked = True Then
            _PRINT_DEFAULT.S04 = "1"
        Else
            _PRINT_DEFAULT.S04 = "0"
        End If
        If chkGakunen5.Checked = True Then
            _PRINT_DEFAULT.S05 = "1"
        Else
            _PRINT_DEFAULT.S05 = "0"
        End If
        If chkGakunen6.Checked = True Then
            _PRINT_DEFAULT.S06 = "1"
        Else
            _PRINT_DEFAULT.S06 = "0"
        End If

        '罫線
        If rdbKeisen1.Checked = True Then
            _PRINT_DEFAULT.S07 = "1"
        Else
            _PRINT_DEFAULT.S07 = "2"
        End If

        '表示項目
        If chkKomoku1.Checked = True Then
            _PRINT_DEFAULT.S08 = "1"
        Else
            _PRINT_DEFAULT.S08 = "0"
        End If
        If chkKomoku2.Checked = True Then
            _PRINT_DEFAULT.S09 = "1"
        Else
            _PRINT_DEFAULT.S09 = "0"
        End If

        '対象児童
        If rdbJido1.Checked = True Then
            _PRINT_DEFAULT.S10 = "1"
        Else
            If rdbJido2.Checked = True Then
                _PRINT_DEFAULT.S10 = "2"
            Else
                _PRINT_DEFAULT.S10 = "3"
            End If
        End If

        Dim db As New clsDB
        db.Connect()

        ' The update runs in a transaction that is rolled back on failure before the error is
        ' rethrown; the connection is closed in every case.
        Try
            db.BeginTransaction()
            _PRINT_DEFAULT.Update(db)
            db.Commit()
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

    End Sub
#End Region

End Class
