' Shows a print preview of the DataTable in DT_JIDO. On Load, subPreview builds one of two section
' reports chosen by m_PrintSyurui, binds the table to it, runs it and hands the resulting document
' to the viewer control rvwJidoKihon. It then rebuilds the viewer's toolbar by position: it sets
' one combo box, removes most items, and reinserts one saved item plus a new separator. A
' ReportException while the report runs closes the form instead of showing the preview.
Imports ComShare
Imports ComShare.clsCom
Imports ComShare.clsMessage
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export
Imports GrapeCity.ActiveReports.Export.Excel.Section
Imports System.Windows.Forms

Public Class F_Viewer
#Region "プロパティ"
    ''' <summary>
    ''' Bound as the data source of whichever report subPreview builds; it must be filled before the
    ''' form loads, because the preview runs from the Load handler.
    ''' </summary>
    Property DT_JIDO As DataTable
#End Region

#Region "イベント処理"
    Private Sub F_Viewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' プレビュー処理
            subPreview()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "プレビュー処理"
    Private Sub subPreview()
        Dim rpt As SectionReport = Nothing
        Dim intGakunen As Integer = 0
        Try
            Me.rvwJidoKihon.Visible = False

            Try
                Dim objReport As Object = Nothing

                ' 児童一覧 gives R_Ichiran on A4 landscape and 基本情報 gives R_KihonInfo on A4 portrait;
                ' any other value leaves rpt Nothing.
                Select Case m_PrintSyurui
                    Case Enum印刷種類.児童一覧
                        objReport = New R_Ichiran()
                        rpt = DirectCast(objReport, SectionReport)
                        rpt.PageSettings.PaperKind = Printing.PaperKind.A4
                        rpt.PageSettings.Orientation = Document.Section.PageOrientation.Landscape

                    Case Enum印刷種類.基本情報
                        objReport = New R_KihonInfo()
                        rpt = DirectCast(objReport, SectionReport)
                        rpt.PageSettings.PaperKind = Printing.PaperKind.A4
                        rpt.PageSettings.Orientation = Document.Section.PageOrientation.Portrait
                End Select

                rpt.DataSource = DT_JIDO
                rpt.Run()
            Catch exC As ReportException
                Me.Close()
                Return
            Catch ex As Exception
                Throw ex
            End Try

            ' The viewer is given the finished document, and the report object itself is disposed
            ' at the end of this method.
            Me.rvwJidoKihon.Document = rpt.Document
            Me.rvwJidoKihon.ReportViewer.Zoom = -2

            Dim toolStripSeparator1No As ToolStripSeparator
            ' Index 10 refers to the toolbar's original layout, so this must run before the
            ' removals below shift the items.
            CType(rvwJidoKihon.Toolbar.ToolStrip.Items(10), ToolStripComboBox).SelectedIndex = 9

            ' Removals go from the highest index down so that each RemoveAt leaves the lower
            ' indices still pointing at the original items; of original positions 0 to 37, only 2,
            ' 3, 8, 9, 10, 20 and 22 survive, becoming 0 to 6.
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(37)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(36)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(35)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(34)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(33)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(32)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(31)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(30)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(29)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(28)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(27)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(26)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(25)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(24)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(23)
            ' Item 21 is held in a variable before its removal so it can be put back later at a
            ' new position.
            Dim testItemsSeparator As ToolStripItem = rvwJidoKihon.Toolbar.ToolStrip.Items(21)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(21)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(19)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(18)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(17)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(16)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(15)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(14)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(13)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(12)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(11)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(7)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(6)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(5)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(4)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(1)
            rvwJidoKihon.Toolbar.ToolStrip.Items.RemoveAt(0)

            toolStripSeparator1No = New ToolStripSeparator()


            ' With the seven survivors at 0 to 6, index 7 places the saved item right after
            ' original item 22, and the new separator follows it at 8.
            rvwJidoKihon.Toolbar.ToolStrip.Items.Insert(7, testItemsSeparator)
            rvwJidoKihon.Toolbar.ToolStrip.Items.Insert(8, toolStripSeparator1No)

            rvwJidoKihon.TouchModeButtonVisibility = GrapeCity.Viewer.Common.Model.TouchModeButtonVisibility.Never


            Me.rvwJidoKihon.Visible = True

            If rpt IsNot Nothing Then
                rpt.Dispose()
                rpt = Nothing
            End If

            ' The separator is disposed only if it never got an owner; after the Insert above it
            ' belongs to the tool strip and stays.
            If toolStripSeparator1No IsNot Nothing AndAlso toolStripSeparator1No.Owner Is Nothing Then
                toolStripSeparator1No.Dispose()
                toolStripSeparator1No = Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
