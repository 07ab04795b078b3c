' Stand-in for the GrapeCity ActiveReports report renderer, written from this project's callers.
' The pieces a section report is made of: page settings, sections, controls and fields.
'
' Units: all positions and sizes are in inches (Left/Top/Width/Height, Location/Size, Line X1..Y2,
' section Height, paper size, margins). Font sizes and line weights are in points.
' Control positions are relative to their section's top-left corner; the section's left edge is
' the page's left margin.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Namespace Global.GrapeCity.ActiveReports.SectionReportModel

#Region "Page settings"
    ''' <summary>Page margins in inches (0.5 each by default).</summary>
    Public Class Margins
        Public Property Top As Single = 0.5F
        Public Property Bottom As Single = 0.5F
        Public Property Left As Single = 0.5F
        Public Property Right As Single = 0.5F

        Public Sub New()
        End Sub

        Public Sub New(left As Single, right As Single, top As Single, bottom As Single)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
    End Class

    ''' <summary>
    ''' Paper and orientation. PaperWidth/PaperHeight are the portrait size in inches; setting
    ''' PaperKind sets them for the common kinds (A3, A4, A5, B4, B5, Letter, Legal).
    ''' Orientation Landscape swaps them on the page. Default: A4 portrait.
    ''' </summary>
    Public Class PageSettings
        Private _paperKind As PaperKind = PaperKind.A4

        Public Property PaperWidth As Single = 8.27F
        Public Property PaperHeight As Single = 11.69F
        Public Property Orientation As PageOrientation = PageOrientation.Default
        Public Property Margins As New Margins()

        Public Property PaperKind As PaperKind
            Get
                Return _paperKind
            End Get
            Set(value As PaperKind)
                _paperKind = value
                Dim mm As SizeF
                Select Case value
                    Case PaperKind.A3 : mm = New SizeF(297, 420)
                    Case PaperKind.A4 : mm = New SizeF(210, 297)
                    Case PaperKind.A5 : mm = New SizeF(148, 210)
                    Case PaperKind.B4 : mm = New SizeF(250, 353)
                    Case PaperKind.B5 : mm = New SizeF(182, 257)
                    Case PaperKind.Letter : mm = New SizeF(215.9F, 279.4F)
                    Case PaperKind.Legal : mm = New SizeF(215.9F, 355.6F)
                    Case Else : Return
                End Select
                PaperWidth = mm.Width / 25.4F
                PaperHeight = mm.Height / 25.4F
            End Set
        End Property
    End Class
#End Region

#Region "Sections"
    ''' <summary>Page breaks around a section (Detail, GroupHeader, GroupFooter, ReportHeader/Footer).</summary>
    Public Enum NewPage
        None
        Before
        After
        BeforeAfter
    End Enum

    ''' <summary>
    ''' A band of the report. Height in inches. Format is raised each time the section is about to
    ''' be placed, after its TextBoxes are bound; a handler may change control Text/Visible or the
    ''' section's Visible (False skips this one occurrence; the next Format may set it back).
    ''' </summary>
    Public MustInherit Class Section
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property Height As Single = 0.25F
        Public Property Visible As Boolean = True
        ''' <summary>Lets CanGrow text controls make the section taller.</summary>
        Public Property CanGrow As Boolean = True
        Public Property NewPage As NewPage = NewPage.None
        Public Property BackColor As Color = Color.Transparent
        Public ReadOnly Property Controls As New ControlCollection()

        Public Event Format As EventHandler

        Friend Sub RaiseFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Printed once per data row.</summary>
    Public Class Detail
        Inherits Section
    End Class

    ''' <summary>Printed at the top of every page.</summary>
    Public Class PageHeader
        Inherits Section
    End Class

    ''' <summary>Printed at the bottom of every page (its space is kept free on every page).</summary>
    Public Class PageFooter
        Inherits Section
    End Class

    ''' <summary>Printed once, at the start of the report.</summary>
    Public Class ReportHeader
        Inherits Section
    End Class

    ''' <summary>Printed once, at the end of the report.</summary>
    Public Class ReportFooter
        Inherits Section
    End Class

    ''' <summary>Printed before the first row and whenever the value of DataField changes.</summary>
    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String = ""
    End Class

    ''' <summary>Closes the group header that it mirrors (Sections order: GH1, GH2, Detail, GF2, GF1).</summary>
    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class SectionCollection
        Inherits Collection(Of Section)

        Public Sub AddRange(sections As Section())
            For Each s In sections
                Add(s)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Section
            Get
                Return Me.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class ControlCollection
        Inherits Collection(Of ARControl)

        Public Sub AddRange(controls As ARControl())
            For Each c In controls
                Add(c)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As ARControl
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class
#End Region

#Region "Controls"
    ''' <summary>Base of every report control. Position and size in inches, relative to the section.</summary>
    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Overridable Property Left As Single
        Public Overridable Property Top As Single
        Public Overridable Property Width As Single = 1.0F
        Public Overridable Property Height As Single = 0.2F
        Public Property Visible As Boolean = True
        Public Property Tag As Object

        Public Property Location As PointF
            Get
                Return New PointF(Left, Top)
            End Get
            Set(value As PointF)
                Left = value.X : Top = value.Y
            End Set
        End Property

        Public Property Size As SizeF
            Get
                Return New SizeF(Width, Height)
            End Get
            Set(value As SizeF)
                Width = value.Width : Height = value.Height
            End Set
        End Property

        ''' <summary>What the control puts on the page, at the section's origin (inches).</summary>
        Friend MustOverride Function ToPageItem(originX As Single, originY As Single, height As Single) As PageItem

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum TextAlignment
        Left
        Center
        Right
        Justify
    End Enum

    Public Enum VerticalTextAlignment
        Top
        Middle
        Bottom
    End Enum

    Public Enum BorderLineStyle
        None
        Solid
        Dash
        Dot
        DashDot
        ThickSolid
    End Enum

    ''' <summary>Border of a text control: one style per side, one colour. Style sets all four sides.</summary>
    Public Class Border
        Public Property LeftStyle As BorderLineStyle
        Public Property TopStyle As BorderLineStyle
        Public Property RightStyle As BorderLineStyle
        Public Property BottomStyle As BorderLineStyle
        Public Property Color As Color = Color.Black

        Public Property Style As BorderLineStyle
            Get
                Return LeftStyle
            End Get
            Set(value As BorderLineStyle)
                LeftStyle = value : TopStyle = value : RightStyle = value : BottomStyle = value
            End Set
        End Property

        Friend Function Clone() As Border
            Return DirectCast(MemberwiseClone(), Border)
        End Function
    End Class

    ''' <summary>Common part of TextBox and Label.</summary>
    Public MustInherit Class TextControl
        Inherits ARControl

        Friend Shared ReadOnly DefaultFont As New Font(FontFamily.GenericSansSerif, 10.0F)

        Public Property Text As String = ""
        Public Property Font As Font = DefaultFont
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property Alignment As TextAlignment = TextAlignment.Left
        Public Property VerticalAlignment As VerticalTextAlignment = VerticalTextAlignment.Top
        Public Property WordWrap As Boolean = True
        ''' <summary>Grow taller (and the section with it) when the text needs more room. Off by default.</summary>
        Public Property CanGrow As Boolean
        Public Property Border As New Border()

        Friend Overrides Function ToPageItem(originX As Single, originY As Single, height As Single) As PageItem
            Return New TextItem With {
                .Bounds = New RectangleF(originX + Left, originY + Top, Width, height),
                .Text = If(Text, ""), .Font = Font, .ForeColor = ForeColor, .BackColor = BackColor,
                .Alignment = Alignment, .VerticalAlignment = VerticalAlignment, .WordWrap = WordWrap,
                .Border = Border.Clone()}
        End Function
    End Class

    ''' <summary>
    ''' Text bound to a field: when DataField is set, Run puts the row's value into Value and its
    ''' text (formatted with OutputFormat, a .NET format string, when given) into Text.
    ''' </summary>
    Public Class TextBox
        Inherits TextControl
        Public Property DataField As String = ""
        Public Property OutputFormat As String = ""
        Public Property Value As Object
    End Class

    ''' <summary>Fixed text.</summary>
    Public Class Label
        Inherits TextControl
    End Class

    Public Enum LineStyle
        Solid
        Dash
        Dot
        DashDot
    End Enum

    ''' <summary>
    ''' A straight line from (X1, Y1) to (X2, Y2), in inches relative to the section. Left/Top move
    ''' the line; Width/Height stretch it from (X1, Y1).
    ''' </summary>
    Public Class Line
        Inherits ARControl

        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property LineColor As Color = Color.Black
        ''' <summary>Points.</summary>
        Public Property LineWeight As Single = 1.0F
        Public Property LineStyle As LineStyle = LineStyle.Solid

        Public Overrides Property Left As Single
            Get
                Return Math.Min(X1, X2)
            End Get
            Set(value As Single)
                Dim d = value - Math.Min(X1, X2)
                X1 += d : X2 += d
            End Set
        End Property

        Public Overrides Property Top As Single
            Get
                Return Math.Min(Y1, Y2)
            End Get
            Set(value As Single)
                Dim d = value - Math.Min(Y1, Y2)
                Y1 += d : Y2 += d
            End Set
        End Property

        Public Overrides Property Width As Single
            Get
                Return Math.Abs(X2 - X1)
            End Get
            Set(value As Single)
                X2 = X1 + If(X2 < X1, -value, value)
            End Set
        End Property

        Public Overrides Property Height As Single
            Get
                Return Math.Abs(Y2 - Y1)
            End Get
            Set(value As Single)
                Y2 = Y1 + If(Y2 < Y1, -value, value)
            End Set
        End Property

        Friend Overrides Function ToPageItem(originX As Single, originY As Single, height As Single) As PageItem
            Return New LineItem With {
                .P1 = New PointF(originX + X1, originY + Y1), .P2 = New PointF(originX + X2, originY + Y2),
                .Color = LineColor, .Weight = LineWeight, .Dash = ToDash(LineStyle)}
        End Function

        Friend Shared Function ToDash(style As LineStyle) As DashStyle
            Select Case style
                Case LineStyle.Dash : Return DashStyle.Dash
                Case LineStyle.Dot : Return DashStyle.Dot
                Case LineStyle.DashDot : Return DashStyle.DashDot
                Case Else : Return DashStyle.Solid
            End Select
        End Function
    End Class

    Public Enum ShapeType
        Rectangle
        Ellipse
        RoundRect
    End Enum

    ''' <summary>A rectangle, ellipse or rounded rectangle filling its bounds.</summary>
    Public Class Shape
        Inherits ARControl

        Public Property Style As ShapeType = ShapeType.Rectangle
        Public Property LineColor As Color = Color.Black
        ''' <summary>Points.</summary>
        Public Property LineWeight As Single = 1.0F
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property BackColor As Color = Color.Transparent
        ''' <summary>Corner radius of RoundRect, inches.</summary>
        Public Property RoundingRadius As Single = 0.1F

        Friend Overrides Function ToPageItem(originX As Single, originY As Single, height As Single) As PageItem
            Return New ShapeItem With {
                .Bounds = New RectangleF(originX + Left, originY + Top, Width, height), .Kind = Style,
                .LineColor = LineColor, .Weight = LineWeight, .Dash = Line.ToDash(LineStyle),
                .Fill = BackColor, .Radius = RoundingRadius}
        End Function
    End Class
#End Region

#Region "Fields"
    ''' <summary>A value of the current row (or one added by the report's own code).</summary>
    Public Class Field
        Public ReadOnly Property Name As String
        Public Property Value As Object

        Friend Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    ''' <summary>The current row's fields, by column name (case-insensitive).</summary>
    Public Class FieldCollection
        Implements IEnumerable(Of Field)

        Private ReadOnly _fields As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(name As String) As Field
            Get
                Dim f = Find(name)
                If f Is Nothing Then Throw New KeyNotFoundException("The report has no field named '" & name & "'.")
                Return f
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _fields.Count
            End Get
        End Property

        ''' <summary>Adds a field of the report's own (e.g. filled in FetchData); returns the existing one if there is one.</summary>
        Public Function Add(name As String) As Field
            Dim f = Find(name)
            If f Is Nothing Then
                f = New Field(name)
                _fields(name) = f
            End If
            Return f
        End Function

        Public Function Contains(name As String) As Boolean
            Return _fields.ContainsKey(name)
        End Function

        Friend Function Find(name As String) As Field
            Dim f As Field = Nothing
            _fields.TryGetValue(name, f)
            Return f
        End Function

        Friend Sub SetValue(name As String, value As Object)
            Add(name).Value = value
        End Sub

        Friend Function Snapshot() As Dictionary(Of String, Object)
            Return _fields.Values.ToDictionary(Function(f) f.Name, Function(f) f.Value, StringComparer.OrdinalIgnoreCase)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Field) Implements IEnumerable(Of Field).GetEnumerator
            Return _fields.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
#End Region
End Namespace
