<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Viewer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XlsExport1 = New GrapeCity.ActiveReports.Export.Excel.Section.XlsExport()
        Me.btnClose = New ComControl.ComButton()
        Me.rvwJidoKihon = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
        Me.SuspendLayout()
        '
        'XlsExport1
        '
        Me.XlsExport1.Pagination = True
        Me.XlsExport1.Tweak = 0
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(305, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(103, 22)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'rvwJidoKihon
        '
        Me.rvwJidoKihon.AllowSplitter = False
        Me.rvwJidoKihon.CurrentPage = 0
        Me.rvwJidoKihon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rvwJidoKihon.GalleyMode = False
        Me.rvwJidoKihon.Location = New System.Drawing.Point(0, 0)
        Me.rvwJidoKihon.Name = "rvwJidoKihon"
        Me.rvwJidoKihon.PreviewPages = 0
        Me.rvwJidoKihon.Sidebar.ParametersPanel.ContextMenu = Nothing
        Me.rvwJidoKihon.Sidebar.ParametersPanel.Width = 200
        Me.rvwJidoKihon.Sidebar.SearchPanel.ContextMenu = Nothing
        Me.rvwJidoKihon.Sidebar.SearchPanel.Width = 200
        Me.rvwJidoKihon.Sidebar.ThumbnailsPanel.ContextMenu = Nothing
        Me.rvwJidoKihon.Sidebar.ThumbnailsPanel.Width = 200
        Me.rvwJidoKihon.Sidebar.TocPanel.ContextMenu = Nothing
        Me.rvwJidoKihon.Sidebar.TocPanel.Width = 200
        Me.rvwJidoKihon.Sidebar.Width = 200
        Me.rvwJidoKihon.Size = New System.Drawing.Size(1012, 696)
        Me.rvwJidoKihon.TabIndex = 3
        '
        'F_Viewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 696)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.rvwJidoKihon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Viewer"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基本情報"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XlsExport1 As GrapeCity.ActiveReports.Export.Excel.Section.XlsExport
    Friend WithEvents btnClose As ComControl.ComButton
    Friend WithEvents rvwJidoKihon As GrapeCity.ActiveReports.Viewer.Win.Viewer
End Class
