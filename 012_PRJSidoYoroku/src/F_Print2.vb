Imports ComControl
Imports ComLib.DB
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess
Imports PRJ_YorokuSakusei

Public Class F_Print2

#Region "クラス定義"
  ''' <summary>
  ''' One page to render: Id is the pupil id and PageNo is the P_ENTITYPAGE index, 1 or 2.
  ''' </summary>
  Public Class PRINT_ITEM
    Public Property Id As Integer = -1
    Public Property PageNo As Integer = -1
    Public Sub New(intId As Integer, intPageNo As Integer)
      Id = intId
      PageNo = intPageNo
    End Sub
  End Class
#End Region

#Region "フィールド"
  Public Property L_JIDO As LIST_D_JIDO = Nothing
  Public Property L_SIDO As LIST_D_SIDO = Nothing
  Public Property P_ENTITYPAGE As EntityPage = Nothing
#End Region

#Region "プライベート変数"
  Dim prtDialog As PrintDialog = Nothing
    Dim lstItem As New List(Of PRINT_ITEM)
  Dim lstSelect As New List(Of Integer)
  Dim _PRINT_DEFAULT As New M_PRINT_DEFAULT

    Dim _Index As Integer = 0
    Dim _Preview As Boolean = False
#End Region

#Region "イベント"
  ' ロード
  Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
    MyBase.OnShown(e)

    Dim db As New clsDB
    db.Connect()
    Try
      _PRINT_DEFAULT.LoadData(db, G_LOGINUSER.Id, "F_Print2")
    Catch ex As Exception
      Throw
    Finally
      db.DisConnect(True)
    End Try

    ' 学年
        If (_PRINT_DEFAULT.S01 = "1") Then
            chkGakunen1.Checked = True
        Else
            chkGakunen1.Checked = False
        End If

        If (_PRINT_DEFAULT.S02 = "1") Then
            chkGakunen2.Checked = True
        Else
            chkGakunen2.Checked = False
        End If

        If (_PRINT_DEFAULT.S03 = "1") Then
            chkGakunen3.Checked = True
        Else
            chkGakunen3.Checked = False
        End If

        If (_PRINT_DEFAULT.S04 = "1") Then
            chkGakunen4.Checked = True
        Else
            chkGakunen4.Checked = False
        End If

        If (_PRINT_DEFAULT.S05 = "1") Then
            chkGakunen5.Checked = True
        Else
            chkGakunen5.Checked = False
        End If

        If (_PRINT_DEFAULT.S06 = "1") Then
            chkGakunen6.Checked = True
        Else
            chkGakunen6.Checked = False
        End If

    ' 罫線
        If (_PRINT_DEFAULT.S07 <> "2") Then
            rdbKeisen1.Checked = True

            rdbKeisen2.Checked = False
        Else
            rdbKeisen1.Checked = False

            rdbKeisen2.Checked = True
        End If

    ' 項目
        If (_PRINT_DEFAULT.S08 = "0") Then
            chkKomoku.Checked = False
        Else
            chkKomoku.Checked = True
        End If

    ' 印刷するページ１
        If (_PRINT_DEFAULT.S09 = "0") Then
            chkPage1.Checked = False
        Else
            chkPage1.Checked = True
        End If

    ' 印刷するページ２
        If (_PRINT_DEFAULT.S10 = "0") Then
            chkPage2.Checked = False
        Else
            chkPage2.Checked = True
        End If

    ' 表示範囲
    Select Case _PRINT_DEFAULT.S11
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

        ' Panels 9 to 11 hold grades 4 to 6, and they are hidden unless G_MaxGakunen is 6. The
        ' lookup by name throws if one of these panels is renamed.
        If (G_MaxGakunen <> 6) Then
            Dim i As Integer

            For i = 9 To 11

                Dim pnl As Panel = CType(Me.Controls.Find("Panel" + i.ToString, True)(0), Panel)

                pnl.Visible = False

            Next

        End If
  End Sub

  ' チェック
  Private Sub rdbKeisen_CheckedChanged(sender As Object, e As EventArgs) Handles rdbKeisen1.CheckedChanged, rdbKeisen2.CheckedChanged
    ' The boxes are kept exclusive here. Checking one clears the other, but clearing a box never
    ' checks the other.
    If (sender Is rdbKeisen1) Then
      If (rdbKeisen1.Checked) Then
        rdbKeisen2.Checked = False
      End If
    Else
      If (rdbKeisen2.Checked) Then
        rdbKeisen1.Checked = False
      End If
    End If
  End Sub

  ' チェック
  Private Sub rdbJido_CheckedChanged(sender As Object, e As EventArgs) Handles rdbJido1.CheckedChanged, rdbJido2.CheckedChanged, rdbJido3.CheckedChanged
    If (sender Is rdbJido1) Then
      If (rdbJido1.Checked) Then
        rdbJido2.Checked = False
        rdbJido3.Checked = False
        btnSelect.Visible = False
      End If
    ElseIf (sender Is rdbJido2) Then
      If (rdbJido2.Checked) Then
        rdbJido1.Checked = False
        rdbJido3.Checked = False
        btnSelect.Visible = False
      End If
    Else
      If (rdbJido3.Checked) Then
        rdbJido1.Checked = False
        rdbJido2.Checked = False
        btnSelect.Visible = True
      End If
    End If
  End Sub

  ' 選択
  Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
    Using F As New F_SelectJido
      F.P_MODE = "印刷"
      F.L_JIDO = Me.L_JIDO
      ' No result is read back from the dialog, so the selection reaches this form only through
      ' the lstSelect list handed over here.
      F.L_SELECT = Me.lstSelect
      If (F.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel) Then
        Return
      End If
    End Using
  End Sub

  Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

    If (chkPage1.Checked = False AndAlso chkPage2.Checked = False) Then
      ComYorokuMessageA.ShowMessage(Me, Me.TitleString, "{0}が選択されていません。", "印刷するページ")
      chkPage1.Focus()
      Return
    End If

    Dim lstChk As New List(Of Boolean)
    Dim chk As ComYorokuCheckBox
    For i As Integer = 1 To 6
      ' Controls.Find searches nested panels. It throws if no control has this name, so renaming
      ' chkGakunen1 to chkGakunen6 breaks printing.
      chk = CType(Me.Controls.Find("chkGakunen" & i.ToString, True)(0), ComYorokuCheckBox)
      If (chk.Checked) Then
        lstChk.Add(True)
      Else
        lstChk.Add(False)
      End If
    Next

    If (rdbKeisen2.Checked) Then
      ' Without gridlines, a run with no grade and no name/school has nothing to print.
      If (lstChk.Contains(True) = False AndAlso chkKomoku.Checked = False) Then
        ComYorokuMessageA.ShowMessage(Me, Me.TitleString, "{0}", "印刷する項目がありません。")
        Return
      End If
    End If

      ' Kept because PrintPage swaps D_JIDO for each item.
      Dim objJidoBck As D_JIDO = Me.P_ENTITYPAGE(1).ValueManager.D_JIDO

      Me._Index = 0
      Me._Preview = True
      lstItem.Clear()

      ' The items are built per pupil, with page 1 before page 2.
      If (rdbJido1.Checked) Then
          If (Me.chkPage1.Checked) Then
              lstItem.Add(New PRINT_ITEM(P_ENTITYPAGE(1).ValueManager.D_JIDO.Id, 1))
          End If
          If (Me.chkPage2.Checked) Then
              lstItem.Add(New PRINT_ITEM(P_ENTITYPAGE(1).ValueManager.D_JIDO.Id, 2))
          End If
      ElseIf (rdbJido2.Checked) Then

          For Each JIDO As D_JIDO In Me.L_JIDO
              If (Me.chkPage1.Checked) Then
                  lstItem.Add(New PRINT_ITEM(JIDO.Id, 1))
              End If
              If (Me.chkPage2.Checked) Then
                  lstItem.Add(New PRINT_ITEM(JIDO.Id, 2))
              End If
          Next

      Else
          ' 「選択する」の場合
          If (lstSelect.Count = 0) Then
              ComYorokuMessageA.ShowMessage(Me, Me.TitleString, "{0}が選択されていません。", "児童")
              Return
          End If
          For Each JIDO_ID In lstSelect

              If (Me.chkPage1.Checked) Then
                  lstItem.Add(New PRINT_ITEM(JIDO_ID, 1))
              End If
              If (Me.chkPage2.Checked) Then
                  lstItem.Add(New PRINT_ITEM(JIDO_ID, 2))
              End If
          Next
      End If

    If (rdbKeisen2.Checked) Then
      Dim buttonResult As DialogResult = ComYorokuMessageB.ShowMessage(Me, Me.TitleString, "既に印刷された紙に上書き印刷する場合" & vbNewLine &
                                                                                           "プリンタによりずれる可能性があります。" & vbNewLine &
                                                                                           "よろしいですか？")
      If buttonResult = Windows.Forms.DialogResult.No Then
        Return
      End If
    End If

    Me.P_ENTITYPAGE(1).ValueManager.P_GAKUNEN = lstChk
    ' Both are always True for this form.
    Me.P_ENTITYPAGE(1).ValueManager.P_GAKUSEKI = True
    Me.P_ENTITYPAGE(1).ValueManager.P_SOTUGYO = True
    Me.P_ENTITYPAGE(1).ValueManager.P_JIDOGAKO = Me.chkKomoku.Checked

      Using dlg As New PrintPreviewDialog

        ' This relies on the PrintPreviewDialog's toolbar being a ToolStrip with the print button
        ' first; Mono's dialog has a ToolBar instead, whose first button is joined to print_start
        ' after the standard print controller is put back (Mono's preview leaves its own on the
        ' document). The button is replaced so that printing goes through print_start and shows
        ' the printer dialog.
        Dim tlstrip As ToolStrip = dlg.Controls.OfType(Of ToolStrip)().FirstOrDefault()
        If tlstrip IsNot Nothing Then
          Dim img As Image = tlstrip.Items(0).Image
          Dim tl_print As New ToolStripButton()
          tl_print.DisplayStyle = ToolStripItemDisplayStyle.Image
          tl_print.Image = tlstrip.Items(0).Image
          tl_print.ImageTransparentColor = Color.Magenta
          tl_print.Name = "印刷"
          tl_print.Size = New Size(23, 22)
          tl_print.Text = "印刷"
          tlstrip.Items.RemoveAt(0)
          tlstrip.Items.Insert(0, tl_print)
          AddHandler tl_print.Click, AddressOf print_start
        Else
          Dim tb As ToolBar = dlg.Controls.OfType(Of ToolBar)().First()
          AddHandler tb.ButtonClick, Sub(s, ev) If ev.Button Is tb.Buttons(0) Then PrintDocument1.PrintController = New StandardPrintController() : print_start(s, ev)
        End If
        dlg.StartPosition = FormStartPosition.CenterScreen
        dlg.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        dlg.WindowState = FormWindowState.Maximized
        dlg.PrintPreviewControl.AutoZoom = True
        dlg.ShowIcon = False

            ' でふぉると　Aよん
      For Each pr As System.Drawing.Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
          If (pr.Kind = Drawing.Printing.PaperKind.A4) Then
              PrintDocument1.DefaultPageSettings.PaperSize = pr
          End If
      Next
            PrintDocument1.DefaultPageSettings.Landscape = False
      PrintDocument1.DefaultPageSettings.Margins = New Drawing.Printing.Margins(0, 0, 0, 0)


        dlg.Document = PrintDocument1


        dlg.ShowDialog(Me)
        End Using

        ' The settings are saved whenever the preview closes, whether or not anything was printed.
        ExecuteSave()

        Me.P_ENTITYPAGE(1).ValueManager.Print = False
        Me.P_ENTITYPAGE(1).ValueManager.D_JIDO = objJidoBck
        Me.P_ENTITYPAGE(1).ValueManager.SetSidoData()

        Me.Close()

      End Sub

  ' 閉じる
  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    Me.Close()
  End Sub

  Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

    Dim dblMarginX As Single = 0.0F
    Dim dblMarginY As Single = 0.0F
    If Not PrintDocument1.PrintController.IsPreview Then
      ' HardMarginX is in hundredths of an inch, and 1/100 inch is 0.254 mm. For example, a margin
      ' of 25 gives -6.35 mm, which shifts the origin so drawing is measured from the paper edge
      ' and not from the printable area. A preview has no hard margin, so this is skipped there.
      dblMarginX = CSng(-e.PageSettings.HardMarginX * 0.254)
      dblMarginY = CSng(-e.PageSettings.HardMarginY * 0.254)
    End If

    Dim objItem As PRINT_ITEM = lstItem(Me._Index)

    ' The page's on-screen view settings are saved here and restored after drawing, so the editor
    ' view is unchanged by printing.
    Dim enumZoom As Entities.Enumスケール種類 = Me.P_ENTITYPAGE(objItem.PageNo).ZoomType
      Dim dblScale As Single = Me.P_ENTITYPAGE(objItem.PageNo).DrawScale
      Dim poiOrigin As PointF = Me.P_ENTITYPAGE(objItem.PageNo).Origin
      Dim poiPosition As Point = Me.P_ENTITYPAGE(objItem.PageNo).DrawPosition
    Dim szPapaerSize As Size = Me.P_ENTITYPAGE(objItem.PageNo).PaperSize
    Dim sngDpiX As Single = Me.P_ENTITYPAGE(objItem.PageNo).DpiX
    Dim sngDpiY As Single = Me.P_ENTITYPAGE(objItem.PageNo).DpiY

    ' 描画
    Me.P_ENTITYPAGE(objItem.PageNo).ValueManager.Print = True
    Me.P_ENTITYPAGE(objItem.PageNo).ValueManager.罫線 = rdbKeisen1.Checked

    Me.P_ENTITYPAGE(objItem.PageNo).DrawScale = 1
    Me.P_ENTITYPAGE(objItem.PageNo).Origin = New PointF(dblMarginX, dblMarginY)
    Me.P_ENTITYPAGE(objItem.PageNo).DpiX = e.Graphics.DpiX
    Me.P_ENTITYPAGE(objItem.PageNo).DpiY = e.Graphics.DpiY
    ' A Mono print job sets its text in points (see EntityCell.DrawText): its pixels are 1/72 inch.
    If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Not PrintDocument1.PrintController.IsPreview Then Me.P_ENTITYPAGE(objItem.PageNo).DpiX = 72 : Me.P_ENTITYPAGE(objItem.PageNo).DpiY = 72
    Me.P_ENTITYPAGE(objItem.PageNo).Print = Not Me._Preview

    ' Origin and the drawing code work in millimetres, so PageUnit must be Millimeter before Draw
    ' and DrawText.
    e.Graphics.PageUnit = Drawing.GraphicsUnit.Millimeter

    ' This replaces the displayed pupil on the page. btnPrint_Click puts it back from objJidoBck
    ' once the preview closes.
    Me.P_ENTITYPAGE(objItem.PageNo).ValueManager.D_JIDO = Me.L_JIDO.FindData(objItem.Id)
    Me.P_ENTITYPAGE(objItem.PageNo).ValueManager.SetSidoData()

    ' The frame is drawn only when gridlines are on. Without them only text is printed, to go onto
    ' paper that already has a form.
    If (rdbKeisen1.Checked) Then
      Me.P_ENTITYPAGE(objItem.PageNo).Draw(e.Graphics, Entity.Enum作図スタイル.通常)
    End If
    Me.P_ENTITYPAGE(objItem.PageNo).DrawText(e.Graphics)

    e.Graphics.PageUnit = Drawing.GraphicsUnit.Pixel

    Me.P_ENTITYPAGE(objItem.PageNo).ZoomType = enumZoom

    Me.P_ENTITYPAGE(objItem.PageNo).ValueManager.Print = False
    Me.P_ENTITYPAGE(objItem.PageNo).ValueManager.罫線 = True

    Me.P_ENTITYPAGE(objItem.PageNo).DrawScale = dblScale
    Me.P_ENTITYPAGE(objItem.PageNo).Origin = poiOrigin
    Me.P_ENTITYPAGE(objItem.PageNo).DrawPosition = poiPosition

    Me.P_ENTITYPAGE(objItem.PageNo).PaperSize = szPapaerSize
    Me.P_ENTITYPAGE(objItem.PageNo).DpiX = sngDpiX
    Me.P_ENTITYPAGE(objItem.PageNo).DpiY = sngDpiY

    Me.P_ENTITYPAGE(objItem.PageNo).ValueManager.Print = False
    Me.P_ENTITYPAGE(objItem.PageNo).Print = False

    ' Each PrintPage call renders one PRINT_ITEM in the order of lstItem.
    Me._Index += 1
    If (Me._Index > lstItem.Count - 1) Then
      e.HasMorePages = False
      Me._Index = 0
      ' After the preview pass, _Preview is False, so a following PrintDocument1.Print() renders
      ' pages with Print set to True and starts again at index 0.
      Me._Preview = False
    Else
      e.HasMorePages = True
    End If

  End Sub

  ''' <summary>
  ''' Wired to Load so the first call only creates the dialog and binds it to PrintDocument1 without
  ''' printing. Later calls come from the preview toolbar button and show the dialog before
  ''' printing.
  ''' </summary>
  Private Sub print_start(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    If (prtDialog Is Nothing) Then
      prtDialog = New PrintDialog
      'ダイアログをPrinterSettingsに関連づける
      prtDialog.PrinterSettings = PrintDocument1.PrinterSettings
      '印刷ドキュメントを指定する
      prtDialog.Document = PrintDocument1
    Else
      'ダイアログをPrinterSettingsに関連づける
      prtDialog.PrinterSettings = PrintDocument1.PrinterSettings
      '印刷ドキュメントを指定する
      prtDialog.Document = PrintDocument1
      If prtDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
        PrintDocument1.Print()
      End If
    End If

  End Sub
#End Region

#Region "実行処理"
  ' 保存
  Private Sub ExecuteSave()

    ' 学年
    If (chkGakunen1.Checked) Then
      _PRINT_DEFAULT.S01 = "1"
    Else
      _PRINT_DEFAULT.S01 = "0"
    End If

    If (chkGakunen2.Checked) Then
      _PRINT_DEFAULT.S02 = "1"
    Else
      _PRINT_DEFAULT.S02 = "0"
    End If

    If (chkGakunen3.Checked) Then
      _PRINT_DEFAULT.S03 = "1"
    Else
      _PRINT_DEFAULT.S03 = "0"
    End If

    If (chkGakunen4.Checked) Then
      _PRINT_DEFAULT.S04 = "1"
    Else
      _PRINT_DEFAULT.S04 = "0"
    End If

    If (chkGakunen5.Checked) Then
      _PRINT_DEFAULT.S05 = "1"
    Else
      _PRINT_DEFAULT.S05 = "0"
    End If

    If (chkGakunen6.Checked) Then
      _PRINT_DEFAULT.S06 = "1"
    Else
      _PRINT_DEFAULT.S06 = "0"
    End If

    ' 罫線
      If (rdbKeisen1.Checked) Then
          _PRINT_DEFAULT.S07 = "1"
      Else
          _PRINT_DEFAULT.S07 = "2"
      End If

    ' 項目
    If (chkKomoku.Checked) Then
      _PRINT_DEFAULT.S08 = "1"
    Else
      _PRINT_DEFAULT.S08 = "0"
    End If

    ' 印刷するページ
    If (chkPage1.Checked) Then
      _PRINT_DEFAULT.S09 = "1"
    Else
      _PRINT_DEFAULT.S09 = "0"
    End If

    ' 印刷するページ
    If (chkPage2.Checked) Then
      _PRINT_DEFAULT.S10 = "1"
    Else
      _PRINT_DEFAULT.S10 = "0"
    End If

    ' 印刷範囲
    If (rdbJido1.Checked) Then
      _PRINT_DEFAULT.S11 = "1"
    ElseIf (rdbJido2.Checked) Then
      _PRINT_DEFAULT.S11 = "2"
    Else
      _PRINT_DEFAULT.S11 = "3"
    End If

    ' データベース処理
    Dim db As New clsDB
    db.Connect()
    Try
      db.BeginTransaction()
      _PRINT_DEFAULT.Update(db)
      db.Commit()
    Catch ex As Exception
      ' The defaults are written in a transaction, so a failed update leaves the stored row
      ' unchanged before the error is rethrown.
      db.RollBack()
      Throw
    Finally
      db.DisConnect(True)
    End Try

  End Sub
#End Region


End Class
