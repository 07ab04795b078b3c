' Stand-in for the GrapeCity ActiveReports report renderer, written from this project's callers.
' The preview control: a toolbar, a sidebar of page thumbnails (as a page list) and a page view
' that draws one page of a SectionDocument at a time.
'
' Units: the document is in inches; the view draws it at (screen DPI x zoom) pixels per inch.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports.Document

Namespace Global.GrapeCity.ActiveReports.Viewer.Win

    ''' <summary>
    ''' Shows a SectionDocument. Set Document after SectionReport.Run. CurrentPage is the 0-based
    ''' index of the page shown.
    ''' </summary>
    Public Class Viewer
        Inherits UserControl

        Private ReadOnly _toolbar As ViewerToolbar
        Private ReadOnly _sidebar As ViewerSidebar
        Private ReadOnly _pane As ReportViewerPane
        Private _document As SectionDocument
        Private _currentPage As Integer

        Public Sub New()
            _pane = New ReportViewerPane(Me) With {.Dock = DockStyle.Fill}
            _sidebar = New ViewerSidebar(Me) With {.Dock = DockStyle.Left, .Width = 200, .Visible = False}
            _toolbar = New ViewerToolbar(Me)
            ' Docking runs from the last-added control: the toolbar takes the top, the sidebar the
            ' left, and the page view the rest.
            Controls.Add(_pane)
            Controls.Add(_sidebar)
            Controls.Add(_toolbar.ToolStrip)
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Document As SectionDocument
            Get
                Return _document
            End Get
            Set(value As SectionDocument)
                _document = value
                _currentPage = 0
                _sidebar.Reload()
                PageChanged()
            End Set
        End Property

        Public Property CurrentPage As Integer
            Get
                Return _currentPage
            End Get
            Set(value As Integer)
                Dim count = If(_document Is Nothing, 0, _document.Pages.Count)
                _currentPage = Math.Max(0, Math.Min(value, count - 1))
                PageChanged()
            End Set
        End Property

        ''' <summary>Kept for the designer; the sidebar has no splitter here.</summary>
        Public Property AllowSplitter As Boolean = True
        ''' <summary>Kept for the designer; pages are always shown one at a time.</summary>
        Public Property GalleyMode As Boolean
        ''' <summary>Kept for the designer; has no effect.</summary>
        Public Property PreviewPages As Integer
        ''' <summary>Kept for the callers; has no effect.</summary>
        Public Property TouchModeButtonVisibility As Global.GrapeCity.Viewer.Common.Model.TouchModeButtonVisibility

        Public ReadOnly Property Toolbar As ViewerToolbar
            Get
                Return _toolbar
            End Get
        End Property

        Public ReadOnly Property Sidebar As ViewerSidebar
            Get
                Return _sidebar
            End Get
        End Property

        Public ReadOnly Property ReportViewer As ReportViewerPane
            Get
                Return _pane
            End Get
        End Property

        ''' <summary>Prints the document, with the print dialog.</summary>
        Public Sub Print()
            If _document IsNot Nothing Then _document.Print(True, True)
        End Sub

        Friend ReadOnly Property ShownPage As Page
            Get
                If _document Is Nothing OrElse _document.Pages.Count = 0 Then Return Nothing
                Return _document.Pages(_currentPage)
            End Get
        End Property

        Friend ReadOnly Property PageCount As Integer
            Get
                Return If(_document Is Nothing, 0, _document.Pages.Count)
            End Get
        End Property

        Private Sub PageChanged()
            _pane.Reflow(True)
            _toolbar.ShowPage(If(PageCount = 0, 0, _currentPage + 1), PageCount)
            _sidebar.SelectPage(_currentPage)
        End Sub
    End Class

    ''' <summary>
    ''' The page view. Zoom: a positive value is a scale (1 = 100 %); -1 fits the page width;
    ''' -2 fits the whole page.
    ''' </summary>
    Public Class ReportViewerPane
        Inherits Panel

        Private Const Gap As Integer = 12
        Private ReadOnly _owner As Viewer
        Private ReadOnly _canvas As New PageCanvas()
        Private _zoom As Single = -2
        Private _dpi As Single

        Friend Sub New(owner As Viewer)
            _owner = owner
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
            _canvas.Owner = Me
            Controls.Add(_canvas)
        End Sub

        Public Property Zoom As Single
            Get
                Return _zoom
            End Get
            Set(value As Single)
                If value = 0 Then value = 1
                _zoom = value
                _owner.Toolbar.ShowZoom(value)
                Reflow(False)
            End Set
        End Property

        ''' <summary>Pixels per inch at which the page is drawn now.</summary>
        Friend Property PixelsPerInch As Single

        Friend ReadOnly Property Page As Page
            Get
                Return _owner.ShownPage
            End Get
        End Property

        Friend Sub StepZoom(direction As Integer)
            Dim scale = PixelsPerInch / ScreenDpi()
            Dim steps = ViewerToolbar.ZoomValues.Where(Function(z) z > 0).ToArray()
            Dim nextZoom = If(direction > 0, steps.Where(Function(z) z > scale + 0.01F).DefaultIfEmpty(steps.Last()).First(),
                                              steps.Where(Function(z) z < scale - 0.01F).DefaultIfEmpty(steps.First()).Last())
            Zoom = nextZoom
        End Sub

        Private Function ScreenDpi() As Single
            If _dpi = 0 Then
                Using g = CreateGraphics()
                    _dpi = g.DpiX
                End Using
            End If
            Return _dpi
        End Function

        Friend Sub Reflow(toTop As Boolean)
            Dim pg = Page
            _canvas.Visible = pg IsNot Nothing
            If pg Is Nothing Then Return
            Dim dpi = ScreenDpi()
            Dim availW = Math.Max(50, ClientSize.Width - 2 * Gap)
            Dim availH = Math.Max(50, ClientSize.Height - 2 * Gap)
            Select Case _zoom
                Case -1 : PixelsPerInch = (availW - SystemInformation.VerticalScrollBarWidth) / pg.Width
                Case -2 : PixelsPerInch = Math.Min(availW / pg.Width, availH / pg.Height)
                Case Else : PixelsPerInch = dpi * _zoom
            End Select
            PixelsPerInch = Math.Max(5, PixelsPerInch)
            If toTop Then AutoScrollPosition = Point.Empty
            Dim w = CInt(pg.Width * PixelsPerInch), h = CInt(pg.Height * PixelsPerInch)
            Dim x = Math.Max(Gap, (ClientSize.Width - w) \ 2)
            _canvas.Bounds = New Rectangle(x + AutoScrollPosition.X, Gap + AutoScrollPosition.Y, w, h)
            AutoScrollMinSize = New Size(w + 2 * Gap, h + 2 * Gap)
            _canvas.Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Reflow(False)
        End Sub

        ' Without a vertical scroll bar the wheel turns pages.
        Friend Sub Wheel(e As MouseEventArgs)
            If VerticalScroll.Visible Then
                MyBase.OnMouseWheel(e)
            Else
                _owner.CurrentPage += If(e.Delta < 0, 1, -1)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            Wheel(e)
        End Sub

        Friend Sub KeyNavigate(key As Keys)
            Select Case key
                Case Keys.PageDown, Keys.Right : _owner.CurrentPage += 1
                Case Keys.PageUp, Keys.Left : _owner.CurrentPage -= 1
                Case Keys.Home : _owner.CurrentPage = 0
                Case Keys.End : _owner.CurrentPage = _owner.PageCount - 1
            End Select
        End Sub

        Private Class PageCanvas
            Inherits Control
            Friend Owner As ReportViewerPane

            Public Sub New()
                SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
                BackColor = Color.White
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                MyBase.OnPaint(e)
                Dim pg = Owner.Page
                If pg Is Nothing Then Return
                e.Graphics.PageUnit = GraphicsUnit.Pixel
                pg.Draw(e.Graphics, 0, 0, Owner.PixelsPerInch)
                e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
            End Sub

            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                MyBase.OnMouseDown(e)
                Focus()
            End Sub

            Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
                Owner.Wheel(e)
            End Sub

            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return keyData = Keys.Left OrElse keyData = Keys.Right OrElse MyBase.IsInputKey(keyData)
            End Function

            Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
                MyBase.OnKeyDown(e)
                Owner.KeyNavigate(e.KeyCode)
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' The viewer's toolbar. ToolStrip.Items has a fixed layout of 38 items, which callers trim by
    ''' index (they keep 2, 3, 8, 9, 10, 20, 21, 22):
    '''  0 sidebar   1-* 2 print   3 separator   4-7-*   8 zoom out   9 zoom in
    '''  10 zoom ToolStripComboBox (index 9 = whole page)   11-14-*   15 first page   16-17-*
    '''  18 last page   19 separator   20 previous page   21 page label "n / N"   22 next page
    '''  23-37-*
    ''' (* = placeholders for features this stand-in lacks; present but hidden.)
    ''' </summary>
    Public Class ViewerToolbar
        Friend Shared ReadOnly ZoomValues As Single() = {0.25F, 0.5F, 0.75F, 1.0F, 1.25F, 1.5F, 2.0F, 4.0F, -1.0F, -2.0F}
        Private Shared ReadOnly ZoomNames As String() = {"25%", "50%", "75%", "100%", "125%", "150%", "200%", "400%", "ページ幅", "ページ全体"}

        Private ReadOnly _zoomBox As New ToolStripComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList, .AutoSize = False, .Width = 90, .ToolTipText = "ズーム"}
        Private ReadOnly _pageLabel As New ToolStripLabel("0 / 0")
        Private _updating As Boolean

        Public ReadOnly Property ToolStrip As New ToolStrip() With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}

        Friend Sub New(owner As Viewer)
            _zoomBox.Items.AddRange(ZoomNames)
            AddHandler _zoomBox.SelectedIndexChanged,
                Sub()
                    If Not _updating AndAlso _zoomBox.SelectedIndex >= 0 Then owner.ReportViewer.Zoom = ZoomValues(_zoomBox.SelectedIndex)
                End Sub
            Dim items As New List(Of ToolStripItem) From {
                Button("≡", "サイドバー", Sub() owner.Sidebar.Visible = Not owner.Sidebar.Visible),
                Placeholder(),
                Button("印刷", "印刷", Sub() owner.Print()),
                New ToolStripSeparator(),
                Placeholder(), Placeholder(), Placeholder(), Placeholder(),
                Button("－", "縮小", Sub() owner.ReportViewer.StepZoom(-1)),
                Button("＋", "拡大", Sub() owner.ReportViewer.StepZoom(1)),
                _zoomBox,
                Placeholder(), Placeholder(), Placeholder(), Placeholder(),
                Button("|◀", "最初のページ", Sub() owner.CurrentPage = 0),
                Placeholder(), Placeholder(),
                Button("▶|", "最後のページ", Sub() owner.CurrentPage = owner.PageCount - 1),
                New ToolStripSeparator(),
                Button("◀", "前のページ", Sub() owner.CurrentPage -= 1),
                _pageLabel,
                Button("▶", "次のページ", Sub() owner.CurrentPage += 1)}
            While items.Count < 38
                items.Add(Placeholder())
            End While
            ToolStrip.Items.AddRange(items.ToArray())
            ShowZoom(-2)
        End Sub

        Private Shared Function Button(text As String, tip As String, action As Action) As ToolStripButton
            Dim b As New ToolStripButton(text) With {.ToolTipText = tip, .DisplayStyle = ToolStripItemDisplayStyle.Text}
            AddHandler b.Click, Sub() action()
            Return b
        End Function

        Private Shared Function Placeholder() As ToolStripItem
            Return New ToolStripButton() With {.Available = False, .Enabled = False}
        End Function

        Friend Sub ShowZoom(zoom As Single)
            _updating = True
            _zoomBox.SelectedIndex = Array.IndexOf(ZoomValues, zoom)
            _updating = False
        End Sub

        Friend Sub ShowPage(number As Integer, count As Integer)
            _pageLabel.Text = number & " / " & count
        End Sub
    End Class

    ''' <summary>The sidebar: ThumbnailsPanel lists the pages (click to go to one); the other panels are empty.</summary>
    Public Class ViewerSidebar
        Inherits Panel

        Private ReadOnly _owner As Viewer
        Private ReadOnly _pageList As New ListBox() With {.Dock = DockStyle.Fill, .IntegralHeight = False}

        Public ReadOnly Property ThumbnailsPanel As New SidebarPanel() With {.Dock = DockStyle.Fill}
        Public ReadOnly Property TocPanel As New SidebarPanel() With {.Visible = False}
        Public ReadOnly Property SearchPanel As New SidebarPanel() With {.Visible = False}
        Public ReadOnly Property ParametersPanel As New SidebarPanel() With {.Visible = False}

        Friend Sub New(owner As Viewer)
            _owner = owner
            ' In this stub the thumbnails panel holds only a list box of text entries, one per
            ' page, rather than the drawn page images that the ActiveReports viewer shows there.
            ' Picking an entry moves the viewer to that page.
            ThumbnailsPanel.Controls.Add(_pageList)
            Controls.AddRange(New Control() {ThumbnailsPanel, TocPanel, SearchPanel, ParametersPanel})
            AddHandler _pageList.SelectedIndexChanged,
                Sub()
                    If _pageList.SelectedIndex >= 0 AndAlso _pageList.SelectedIndex <> _owner.CurrentPage Then _owner.CurrentPage = _pageList.SelectedIndex
                End Sub
        End Sub

        Friend Sub Reload()
            _pageList.Items.Clear()
            For i = 1 To _owner.PageCount
                _pageList.Items.Add("ページ " & i)
            Next
        End Sub

        Friend Sub SelectPage(index As Integer)
            If index < _pageList.Items.Count AndAlso _pageList.SelectedIndex <> index Then _pageList.SelectedIndex = index
        End Sub
    End Class

    ''' <summary>A panel of the sidebar.</summary>
    Public Class SidebarPanel
        Inherits Panel
    End Class
End Namespace

Namespace Global.GrapeCity.Viewer.Common.Model
    ''' <summary>Whether the viewer shows a touch-mode button (the stand-in has none).</summary>
    Public Enum TouchModeButtonVisibility
        Auto
        Always
        Never
    End Enum
End Namespace
