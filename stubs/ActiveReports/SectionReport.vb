' Stand-in for the GrapeCity ActiveReports report renderer, written from this project's callers
' (F_Viewer in 008_PRJJidoInfo and 011_PRJMeiboPrint). It is not the real product: it lays a
' report's sections out once per row of its DataSource and previews/prints the pages through
' System.Drawing.Printing.
'
' Units: every position and size (control Left/Top/Width/Height, Line X1..Y2, section Height,
' paper size, margins, PrintWidth) is in inches, as in the real renderer. Font sizes and line
' weights are in points.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace Global.GrapeCity.ActiveReports

    ''' <summary>
    ''' A report made of sections. A subclass builds its sections and controls in its constructor
    ''' (designer style: InitializeComponent), the caller sets DataSource and PageSettings, calls Run,
    ''' and hands Document to a Viewer or prints it.
    ''' Layout: page 1 starts with the ReportHeader; every page starts with the PageHeader (bound to
    ''' the first row on that page) and ends with the PageFooter (bound to the last row placed on it);
    ''' each GroupHeader prints when its DataField's value changes, and its GroupFooter before that;
    ''' the Detail prints once per row; the ReportFooter ends the report. A section that does not fit
    ''' above the page footer moves to a new page. In any text, {PageNumber} and {PageCount} are
    ''' replaced once all pages are laid out.
    ''' </summary>
    Public Class SectionReport
        Inherits Component
        Implements ISupportInitialize

        ''' <summary>A DataTable, DataView, DataSet (with DataMember) or list of objects. Nothing prints the sections once, unbound (TextBoxes keep their Text).</summary>
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property Name As String = ""
        Public Property PageSettings As New SectionReportModel.PageSettings()
        ''' <summary>Width of the sections in inches; 0 means paper width less the side margins.</summary>
        Public Property PrintWidth As Single
        Public ReadOnly Property Sections As New SectionCollection()
        ''' <summary>The current row's values while Run is going (readable in Format and FetchData handlers).</summary>
        Public ReadOnly Property Fields As New FieldCollection()
        ''' <summary>The pages made by the last Run. It stays usable after the report is disposed.</summary>
        Public ReadOnly Property Document As SectionDocument = New SectionDocument(8.27F, 11.69F, PaperKind.A4, False)
        ''' <summary>The page being laid out (1-based) while Run is going.</summary>
        Public ReadOnly Property PageNumber As Integer

        Public Event ReportStart As EventHandler
        ''' <summary>Raised once per data row, after Fields holds the row; handlers may change or add fields.</summary>
        Public Event FetchData As EventHandler
        Public Event ReportEnd As EventHandler

        ' Layout state, used only while Run is going.
        Private _doc As SectionDocument
        Private _page As Page
        Private _y As Single
        Private _pageBottom As Single
        Private _bodyOnPage As Boolean
        Private _breakPending As Boolean
        Private _lastRow As Dictionary(Of String, Object)
        Private _pageHeader As SectionReportModel.Section
        Private _pageFooter As SectionReportModel.Section
        Private Shared ReadOnly Measurer As Graphics = Graphics.FromImage(New Bitmap(1, 1))

        ''' <summary>
        ''' Lays the report out into Document. Throws ReportException when DataSource is set but holds
        ''' no rows (the callers close their viewer then: nothing to print).
        ''' </summary>
        Public Sub Run()
            Dim rows = ReadRows()
            If DataSource IsNot Nothing AndAlso rows.Count = 0 Then
                Throw New ReportException("Nothing to print: the report's DataSource has no rows.")
            End If
            If rows.Count = 0 Then rows.Add(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase))
            RaiseEvent ReportStart(Me, EventArgs.Empty)

            Dim ps = PageSettings
            Dim landscape = ps.Orientation = PageOrientation.Landscape
            _doc = New SectionDocument(ps.PaperWidth, ps.PaperHeight, ps.PaperKind, landscape) With {.Name = Name}
            _pageHeader = Sections.OfType(Of PageHeader)().FirstOrDefault()
            _pageFooter = Sections.OfType(Of PageFooter)().FirstOrDefault()
            Dim footerHeight = If(_pageFooter IsNot Nothing AndAlso _pageFooter.Visible, _pageFooter.Height, 0.0F)
            _pageBottom = _doc.PageHeight - ps.Margins.Bottom - footerHeight
            _page = Nothing
            _breakPending = False
            Dim headers = Sections.OfType(Of GroupHeader)().ToList()
            Dim footers = Sections.OfType(Of GroupFooter)().ToList() ' innermost first, as they follow the Detail

            ' FetchData may change a row, so each row is read back from Fields after it.
            Dim fetched As New List(Of Dictionary(Of String, Object))
            For Each raw In rows
                SetRow(raw)
                RaiseEvent FetchData(Me, EventArgs.Empty)
                fetched.Add(Fields.Snapshot())
            Next

            _lastRow = fetched(0)
            StartPage(fetched(0))
            Emit(Sections.OfType(Of ReportHeader)().FirstOrDefault(), fetched(0))
            Dim keys(headers.Count - 1) As String
            Dim prev As Dictionary(Of String, Object) = Nothing
            For Each row In fetched
                SetRow(row)
                Dim level = headers.Count
                For k = 0 To headers.Count - 1
                    Dim key = If(DataSource Is Nothing OrElse String.IsNullOrEmpty(headers(k).DataField), "", FormatValue(FieldOf(headers(k).DataField, headers(k).Name).Value, ""))
                    If prev Is Nothing OrElse key <> keys(k) Then level = Math.Min(level, k)
                    keys(k) = key
                Next
                If prev IsNot Nothing Then
                    For k = headers.Count - 1 To level Step -1
                        Emit(FooterFor(k, headers.Count, footers), prev)
                    Next
                End If
                For k = level To headers.Count - 1
                    Emit(headers(k), row)
                Next
                Emit(Sections.OfType(Of Detail)().FirstOrDefault(), row)
                prev = row
            Next
            For k = headers.Count - 1 To 0 Step -1
                Emit(FooterFor(k, headers.Count, footers), prev)
            Next
            Emit(Sections.OfType(Of ReportFooter)().FirstOrDefault(), prev)
            FinishPage()
            _doc.ReplacePageTokens()
            _Document = _doc
            _doc = Nothing
            _page = Nothing
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        ' Group footer j (in Sections order, innermost first) closes group header n-1-j.
        Private Shared Function FooterFor(k As Integer, n As Integer, footers As List(Of GroupFooter)) As SectionReportModel.Section
            Dim j = n - 1 - k
            Return If(j < footers.Count, footers(j), Nothing)
        End Function

        Private Function ReadRows() As List(Of Dictionary(Of String, Object))
            Dim result As New List(Of Dictionary(Of String, Object))
            Dim src = DataSource
            If src Is Nothing Then Return result
            If TypeOf src Is DataSet Then
                Dim ds = DirectCast(src, DataSet)
                src = If(String.IsNullOrEmpty(DataMember), If(ds.Tables.Count > 0, ds.Tables(0), Nothing), ds.Tables(DataMember))
                If src Is Nothing Then Return result
            End If
            If TypeOf src Is DataTable Then src = DirectCast(src, DataTable).DefaultView
            If TypeOf src Is IListSource Then src = DirectCast(src, IListSource).GetList()
            Dim items = TryCast(src, IEnumerable)
            If items Is Nothing Then Throw New ArgumentException("SectionReport.DataSource must be a DataTable, DataView, DataSet or list.")
            For Each item In items
                Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(item)
                    row(p.Name) = p.GetValue(item)
                Next
                result.Add(row)
            Next
            Return result
        End Function

        Private Sub SetRow(row As Dictionary(Of String, Object))
            For Each kv In row
                Fields.SetValue(kv.Key, kv.Value)
            Next
        End Sub

        Friend Shared Function FormatValue(value As Object, format As String) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If Not String.IsNullOrEmpty(format) AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(format, Globalization.CultureInfo.CurrentCulture)
            End If
            Return value.ToString()
        End Function

        ' A DataField that names no field is a report bug: fail loudly (not as ReportException,
        ' which the callers take for "nothing to print").
        Private Function FieldOf(dataField As String, owner As String) As Field
            Dim f = Fields.Find(dataField)
            If f Is Nothing Then Throw New ArgumentException(String.Format("'{0}': DataField '{1}' is not a field of the report's DataSource.", owner, dataField))
            Return f
        End Function

        ' Binds the section's TextBoxes to the current Fields, then raises its Format event.
        Private Sub Prepare(sec As SectionReportModel.Section, row As Dictionary(Of String, Object))
            SetRow(row)
            For Each tb In sec.Controls.OfType(Of SectionReportModel.TextBox)()
                If DataSource Is Nothing OrElse String.IsNullOrEmpty(tb.DataField) Then Continue For ' unbound: Text as set
                Dim f = FieldOf(tb.DataField, tb.Name)
                tb.Value = f.Value
                tb.Text = FormatValue(f.Value, tb.OutputFormat)
            Next
            sec.RaiseFormat()
        End Sub

        ' Places a body section (not the page header or footer) at the current position.
        Private Sub Emit(sec As SectionReportModel.Section, row As Dictionary(Of String, Object))
            If sec Is Nothing Then Return
            Prepare(sec, row)
            If Not sec.Visible Then Return
            Dim heights As Dictionary(Of ARControl, Single) = Nothing
            Dim h = Measure(sec, heights)
            Dim wantsBreak = _breakPending OrElse sec.NewPage = NewPage.Before OrElse sec.NewPage = NewPage.BeforeAfter
            If _bodyOnPage AndAlso (wantsBreak OrElse _y + h > _pageBottom + 0.001F) Then
                FinishPage()
                StartPage(row)
                SetRow(row)
            End If
            _breakPending = False
            Place(sec, _y, h, heights)
            _y += h
            _bodyOnPage = True
            _lastRow = row
            If sec.NewPage = NewPage.After OrElse sec.NewPage = NewPage.BeforeAfter Then _breakPending = True
        End Sub

        Private Sub StartPage(row As Dictionary(Of String, Object))
            _page = New Page(_doc.PageWidth, _doc.PageHeight)
            _doc.Pages.Add(_page)
            _PageNumber = _doc.Pages.Count
            _y = PageSettings.Margins.Top
            _bodyOnPage = False
            If _pageHeader Is Nothing Then Return
            Prepare(_pageHeader, row)
            If Not _pageHeader.Visible Then Return
            Dim heights As Dictionary(Of ARControl, Single) = Nothing
            Dim h = Measure(_pageHeader, heights)
            Place(_pageHeader, _y, h, heights)
            _y += h
        End Sub

        Private Sub FinishPage()
            If _page Is Nothing OrElse _pageFooter Is Nothing Then Return
            Prepare(_pageFooter, _lastRow)
            If Not _pageFooter.Visible Then Return
            Dim heights As Dictionary(Of ARControl, Single) = Nothing
            Measure(_pageFooter, heights)
            Place(_pageFooter, _pageBottom, _pageFooter.Height, heights)
        End Sub

        ' Height of the section for this row: its Height, plus the growth of the most-grown CanGrow
        ' text control. Controls below a grown control are not pushed down.
        Private Function Measure(sec As SectionReportModel.Section, ByRef heights As Dictionary(Of ARControl, Single)) As Single
            heights = New Dictionary(Of ARControl, Single)
            Dim h = sec.Height
            For Each c In sec.Controls
                Dim ch = c.Height
                Dim tc = TryCast(c, TextControl)
                If tc IsNot Nothing AndAlso tc.CanGrow AndAlso sec.CanGrow AndAlso tc.Visible AndAlso tc.Text <> "" Then
                    Dim dpi = Measurer.DpiX
                    Using f As New Font(tc.Font.FontFamily, tc.Font.SizeInPoints * dpi / 72.0F, tc.Font.Style, GraphicsUnit.Pixel)
                        Dim need = Measurer.MeasureString(tc.Text, f, CInt(Math.Max(1, tc.Width * dpi))).Height / dpi
                        ch = Math.Max(ch, need)
                    End Using
                    h = Math.Max(h, sec.Height + ch - c.Height)
                End If
                heights(c) = ch
            Next
            Return h
        End Function

        Private Sub Place(sec As SectionReportModel.Section, top As Single, height As Single, heights As Dictionary(Of ARControl, Single))
            Dim left = PageSettings.Margins.Left
            Dim width = If(PrintWidth > 0, PrintWidth, _doc.PageWidth - PageSettings.Margins.Left - PageSettings.Margins.Right)
            If sec.BackColor.A > 0 Then
                _page.Items.Add(New ShapeItem With {.Bounds = New RectangleF(left, top, width, height), .Fill = sec.BackColor, .LineColor = Color.Transparent})
            End If
            For Each c In sec.Controls
                If Not c.Visible Then Continue For
                Dim item = c.ToPageItem(left, top, heights(c))
                If item IsNot Nothing Then _page.Items.Add(item)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Raised by SectionReport.Run when there is nothing to print.</summary>
    Public Class ReportException
        Inherits Exception

        Public Sub New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class
End Namespace

Namespace Global.GrapeCity.ActiveReports.Document.Section
    ''' <summary>Page orientation of PageSettings.Orientation. Default prints as Portrait.</summary>
    Public Enum PageOrientation
        [Default] = 0
        Portrait = 1
        Landscape = 2
    End Enum
End Namespace
