' Shows the roster report in a preview window. On load it picks one of three section report
' classes from the module-wide m_PrintSyurui, binds that report to DT_JIDO, runs it, and hands the
' finished document to the rvwJidoKihon viewer. The caller must set DT_JIDO before the form loads,
' because the Load handler builds the preview at once. The viewer toolbar is then trimmed by fixed
' item positions, so the code depends on the viewer's default toolbar layout. If running the
' report raises a ReportException, the form closes itself instead of showing a preview.
Option Explicit On
Option Strict On

Imports PRJ_MeiboPrint.mdlMeibo

''' <summary>
''' プレビュー画面の表示
''' </summary>
''' <remarks></remarks>
Public Class F_Viewer

    ''' <summary>
    ''' Rows bound as the report's DataSource; subPreview reads them once, during Load.
    ''' </summary>
    Public Property DT_JIDO As DataTable

    ''' <summary>
    ''' 画面load時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub F_Viewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            subPreview()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' プレビュー表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subPreview()
        Try
            Dim rptMeibo As GrapeCity.ActiveReports.SectionReport = Nothing
            Dim intPageNum As Integer = 0
            Dim ToolStripSeparator_last As ToolStripItem

            ' The viewer stays hidden while the report runs and the toolbar is rebuilt, and it is
            ' made visible only after setup finishes, so the early Close path never shows it.
            Me.rvwJidoKihon.Visible = False

            Try
                Dim rptWk As Object = Nothing
                ' Each report type gets its own report class and A4 page setup: the plain roster
                ' prints landscape and both template variants print portrait. Every member of
                ' Enum帳票種類 has a case here.
                Select Case m_PrintSyurui
                    Case Enum帳票種類.児童名簿
                        rptWk = New R_JidoMeibo()
                        rptMeibo = CType(rptWk, GrapeCity.ActiveReports.SectionReport)
                        rptMeibo.PageSettings.PaperKind = Printing.PaperKind.A4
                        rptMeibo.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
                    Case Enum帳票種類.名簿テンプレート9列
                        rptWk = New R_JidoMeibo9()
                        rptMeibo = CType(rptWk, GrapeCity.ActiveReports.SectionReport)
                        rptMeibo.PageSettings.PaperKind = Printing.PaperKind.A4
                        rptMeibo.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
                    Case Enum帳票種類.名簿テンプレート1列
                        rptWk = New R_JidoMeibo1()
                        rptMeibo = CType(rptWk, GrapeCity.ActiveReports.SectionReport)
                        rptMeibo.PageSettings.PaperKind = Printing.PaperKind.A4
                        rptMeibo.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
                End Select

                ' The report reads its rows from DT_JIDO, and Run generates the document now, so
                ' the Document handed to the viewer below is already built.
                rptMeibo.DataSource = DT_JIDO

                'データを設定
                rptMeibo.Run()

            Catch ex As GrapeCity.ActiveReports.ReportException
                '印刷対象なしのエラー
                '閉じる
                Me.Close()
                ' Return skips all viewer setup, since a failed run leaves no document to show.
                Return
            Catch ex As Exception
                Throw ex
            End Try

            ' Only the generated document goes to the viewer; the report object itself is disposed
            ' at the end of this method.
            Me.rvwJidoKihon.Document = rptMeibo.Document

            'ビューアー設定
            Me.rvwJidoKihon.ReportViewer.Zoom = -2
            ' Item 10 is cast to a combo box and set to index 9; the cast throws if the toolbar
            ' item at that position is a different type.
            CType(Me.rvwJidoKihon.Toolbar.ToolStrip.Items(10), ToolStripComboBox).SelectedIndex = 9
            ' Items are removed from the highest index down, so each removal leaves the lower
            ' indexes still pointing at their original items. Removing in ascending order would
            ' shift the positions and delete the wrong buttons.
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(37)                'スタンプメニュー
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(36)                'サインメニュー
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(35)                'デマンド
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(34)                'セパレーター
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(33)                '一行取り消し
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(32)                '一行入れる
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(31)                '水平セル分
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(30)                '垂直セル分割
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(29)                '行列の編集
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(28)                '印刷範囲
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(27)                '防御
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(26)                'ピボットテーブル
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(25)                'フレームからデータをインポート
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(24)                'データをExcelに編集
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(23)                'セパレーター
            ' Item 21 is saved before removal so it can be reinserted later; items 20 and 22 stay
            ' where they are.
            ToolStripSeparator_last = Me.rvwJidoKihon.Toolbar.ToolStrip.Items(21)
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(21)                'フレームからデータをインポート
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(19)                'セパレーター
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(18)                'エンドオブレポートノートの移動
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(17)                'フッターの移動
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(16)                'ヘッダーの移動
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(15)                'レポートノートの移動
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(14)                'セパレーター
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(13)                '単一ページ表示
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(12)                '見開きページ表示
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(11)                '両方見開きページ表示
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(7)
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(6)                 'セパレーター削除
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(5)                 '面ごと削除
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(4)                 'クイック設定パネルボタン
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(1)                 'ドキュメント構造ボタン削除
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(0)                 'ツリービュー削除
            Dim ToolStripSeparator_Add As New ToolStripSeparator
            ' The surviving original items 2, 3, 8, 9, 10, 20 and 22 now sit at positions 0 to 6,
            ' so inserting at 7 and 8 appends the saved item and then a new separator after them.
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.Insert(7, ToolStripSeparator_last)
            Me.rvwJidoKihon.Toolbar.ToolStrip.Items.Insert(8, ToolStripSeparator_Add)
            Me.rvwJidoKihon.TouchModeButtonVisibility = GrapeCity.Viewer.Common.Model.TouchModeButtonVisibility.Auto

            Me.rvwJidoKihon.Visible = True

            If Not rptMeibo Is Nothing Then
                rptMeibo.Dispose()
                rptMeibo = Nothing
            End If
            ' The new separator is disposed only when no ToolStrip owns it; after the Insert above
            ' the toolbar owns it, so normally it is kept.
            If Not ToolStripSeparator_Add Is Nothing AndAlso ToolStripSeparator_Add.Owner Is Nothing Then
                ToolStripSeparator_Add.Dispose()
                ToolStripSeparator_Add = Nothing
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


End Class
