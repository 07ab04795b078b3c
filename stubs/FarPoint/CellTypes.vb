' Stand-in for FarPoint Spread, written from the project's callers only (not from the product).
' Cell types: how a value is drawn, shown as text, parsed back and edited.

Imports System.Globalization

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>Common base of the cell types; PaintCell draws one cell.</summary>
    Public MustInherit Class BaseCellType
        ''' <summary>Used for cells that have no cell type of their own.</summary>
        Friend Shared ReadOnly DefaultType As BaseCellType = New TextCellType()

        ''' <param name="r">The cell's content rectangle (inside its padding), in the units of g.</param>
        ''' <param name="zoomFactor">Scale of the drawing; fonts are drawn at their size times it.</param>
        Public Overridable Sub PaintCell(g As Graphics, r As Rectangle, appearance As Appearance, value As Object,
                                         isSelected As Boolean, isLocked As Boolean, zoomFactor As Single)
            TextPainter.Draw(g, r, appearance, FormatText(value), False, zoomFactor, StringAlignment.Near)
        End Sub

        Friend Overridable Function FormatText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return String.Empty
            Return value.ToString()
        End Function

        Friend Overridable Function ParseText(text As String) As Object
            Return If(String.IsNullOrEmpty(text), Nothing, text)
        End Function

        ''' <summary>A new editor control for the cell, or Nothing when the type has none.</summary>
        Friend Overridable Function CreateEditor() As Control
            Return Nothing
        End Function

        Friend Overridable Sub LoadEditor(ctl As Control, value As Object)
            ctl.Text = FormatText(value)
        End Sub

        Friend Overridable Function ReadEditor(ctl As Control) As Object
            Return ParseText(ctl.Text)
        End Function

        ''' <summary>True puts the caret after the text when editing starts; False selects it all.</summary>
        Friend Overridable ReadOnly Property FocusAtEnd As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Where General horizontal alignment puts the content.</summary>
        Friend Overridable ReadOnly Property GeneralAlignment As StringAlignment
            Get
                Return StringAlignment.Near
            End Get
        End Property
    End Class

    Public Class TextCellType
        Inherits BaseCellType

        Public Property MaxLength As Integer = 255
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
        Public Property ScrollBars As ScrollBars = ScrollBars.None
        Public Property FocusPosition As EditorFocusCursorPosition = EditorFocusCursorPosition.SelectSmart

        Public Overrides Sub PaintCell(g As Graphics, r As Rectangle, appearance As Appearance, value As Object,
                                       isSelected As Boolean, isLocked As Boolean, zoomFactor As Single)
            TextPainter.Draw(g, r, appearance, FormatText(value), WordWrap, zoomFactor, StringAlignment.Near)
        End Sub

        Friend Overrides Function CreateEditor() As Control
            Dim ed As New GeneralEditor()
            ed.Multiline = Multiline
            ed.WordWrap = WordWrap
            ed.ScrollBars = If(Multiline, ScrollBars, ScrollBars.None)
            If MaxLength > 0 Then ed.MaxLength = MaxLength
            Return ed
        End Function

        Friend Overrides ReadOnly Property FocusAtEnd As Boolean
            Get
                Return FocusPosition = EditorFocusCursorPosition.End
            End Get
        End Property
    End Class

    ''' <summary>Numbers: shown with DecimalPlaces decimals, edited as plain digits.</summary>
    Public Class NumberCellType
        Inherits BaseCellType

        Public Property DecimalPlaces As Integer = 2
        Public Property DropDownButton As Boolean
        Public Property SpinButton As Boolean
        Public Property EnableSubEditor As Boolean = True
        Public Property FocusPosition As EditorFocusCursorPosition = EditorFocusCursorPosition.SelectSmart

        Public Overrides Sub PaintCell(g As Graphics, r As Rectangle, appearance As Appearance, value As Object,
                                       isSelected As Boolean, isLocked As Boolean, zoomFactor As Single)
            TextPainter.Draw(g, r, appearance, FormatText(value), False, zoomFactor, StringAlignment.Far)
        End Sub

        Friend Overrides Function FormatText(value As Object) As String
            Dim d As Double
            If value Is Nothing Then Return String.Empty
            If TryNumber(value, d) Then Return d.ToString("F" & Math.Max(0, Math.Min(15, DecimalPlaces)))
            Return value.ToString()
        End Function

        ''' <summary>Whole numbers come back as Integer, others as Double; text that is no number gives Nothing.</summary>
        Friend Overrides Function ParseText(text As String) As Object
            Dim d As Double
            If String.IsNullOrWhiteSpace(text) OrElse Not Double.TryParse(text.Trim(), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then
                Return Nothing
            End If
            If d = Math.Truncate(d) AndAlso Math.Abs(d) <= Integer.MaxValue Then Return CInt(d)
            Return d
        End Function

        Friend Overrides Function CreateEditor() As Control
            Return New GeneralEditor() With {.NumericOnly = True}
        End Function

        Friend Overrides Sub LoadEditor(ctl As Control, value As Object)
            ctl.Text = If(value Is Nothing, String.Empty, value.ToString())
        End Sub

        Friend Overrides ReadOnly Property FocusAtEnd As Boolean
            Get
                Return FocusPosition = EditorFocusCursorPosition.End
            End Get
        End Property

        Friend Overrides ReadOnly Property GeneralAlignment As StringAlignment
            Get
                Return StringAlignment.Far
            End Get
        End Property

        Friend Shared Function TryNumber(value As Object, ByRef d As Double) As Boolean
            If TypeOf value Is String Then Return Double.TryParse(DirectCast(value, String), NumberStyles.Any, CultureInfo.CurrentCulture, d)
            If TypeOf value Is IConvertible AndAlso Not TypeOf value Is Boolean AndAlso Not TypeOf value Is Date AndAlso Not TypeOf value Is Char Then
                Try
                    d = Convert.ToDouble(value, CultureInfo.CurrentCulture)
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End If
            Return False
        End Function
    End Class

    ''' <summary>
    ''' A choice from Items. When ItemData is set the cell stores the ItemData entry of the chosen
    ''' item and shows its Items text; without ItemData, Index stores the position and Auto the text.
    ''' </summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType

        Public Property Items As String() = New String() {}
        Public Property ItemData As String()
        Public Property EditorValue As EditorValue = EditorValue.Auto
        Public Property Editable As Boolean
        Public Property MaxLength As Integer

        Private ReadOnly Property ItemsSafe As String()
            Get
                Return If(Items, New String() {})
            End Get
        End Property

        Friend Function IndexOfValue(value As Object) As Integer
            If value Is Nothing Then Return -1
            Dim s = value.ToString()
            If ItemData IsNot Nothing Then
                Dim i = Array.IndexOf(ItemData, s)
                If i >= 0 AndAlso i < ItemsSafe.Length Then Return i
            ElseIf EditorValue = EditorValue.Index AndAlso (TypeOf value Is Integer OrElse TypeOf value Is Short OrElse TypeOf value Is Long) Then
                Dim i = CInt(value)
                If i >= 0 AndAlso i < ItemsSafe.Length Then Return i
            End If
            Return Array.IndexOf(ItemsSafe, s)
        End Function

        Friend Function ValueAt(index As Integer) As Object
            If ItemData IsNot Nothing AndAlso index < ItemData.Length Then Return ItemData(index)
            If EditorValue = EditorValue.Index Then Return index
            Return ItemsSafe(index)
        End Function

        Friend Overrides Function FormatText(value As Object) As String
            Dim i = IndexOfValue(value)
            If i >= 0 Then Return ItemsSafe(i)
            Return MyBase.FormatText(value)
        End Function

        Friend Overrides Function ParseText(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim i = Array.IndexOf(ItemsSafe, text)
            If i >= 0 Then Return ValueAt(i)
            Return text
        End Function

        Friend Overrides Function CreateEditor() As Control
            Dim ed As New FpCombo()
            ed.Setup(ItemsSafe, Editable, MaxLength)
            Return ed
        End Function

        Friend Overrides Sub LoadEditor(ctl As Control, value As Object)
            DirectCast(ctl, FpCombo).LoadValue(IndexOfValue(value), FormatText(value))
        End Sub

        Friend Overrides Function ReadEditor(ctl As Control) As Object
            Dim combo = DirectCast(ctl, FpCombo)
            Dim i = combo.SelectedIndex
            If i >= 0 AndAlso i < ItemsSafe.Length AndAlso (Not Editable OrElse combo.Text = ItemsSafe(i)) Then Return ValueAt(i)
            Return ParseText(combo.Text)
        End Function

        Friend Overrides ReadOnly Property FocusAtEnd As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>A check box; a click or Space on the cell flips its Boolean value.</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType

        Public Overrides Sub PaintCell(g As Graphics, r As Rectangle, appearance As Appearance, value As Object,
                                       isSelected As Boolean, isLocked As Boolean, zoomFactor As Single)
            Dim size = CInt(13 * If(zoomFactor > 0, zoomFactor, 1))
            size = Math.Max(4, Math.Min(size, Math.Min(r.Width, r.Height)))
            Dim x = r.X + (r.Width - size) \ 2
            Select Case appearance.HorizontalAlignment
                Case CellHorizontalAlignment.Left : x = r.X
                Case CellHorizontalAlignment.Right : x = r.Right - size
            End Select
            Dim y = r.Y + (r.Height - size) \ 2
            If appearance.VerticalAlignment = CellVerticalAlignment.Top Then y = r.Y
            Dim box As New Rectangle(x, y, size, size)
            Using back As New SolidBrush(SystemColors.Window), pen As New Pen(appearance.ForeColor, Math.Max(1.0F, size / 13.0F))
                g.FillRectangle(back, box)
                g.DrawRectangle(pen, box)
                If IsTrue(value) Then
                    pen.Width = Math.Max(1.5F, size / 7.0F)
                    g.DrawLines(pen, New PointF() {
                        New PointF(box.X + size * 0.2F, box.Y + size * 0.5F),
                        New PointF(box.X + size * 0.42F, box.Y + size * 0.75F),
                        New PointF(box.X + size * 0.8F, box.Y + size * 0.25F)})
                End If
            End Using
        End Sub

        Friend Overrides Function FormatText(value As Object) As String
            Return If(IsTrue(value), "True", "False")
        End Function

        Friend Overrides Function ParseText(text As String) As Object
            Return IsTrue(text)
        End Function

        Friend Shared Function IsTrue(value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s = value.ToString().Trim()
            If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
            Dim d As Double
            Return Double.TryParse(s, d) AndAlso d <> 0
        End Function
    End Class

    ''' <summary>Shows an Image value centred in the cell.</summary>
    Public Class ImageCellType
        Inherits BaseCellType

        Public Overrides Sub PaintCell(g As Graphics, r As Rectangle, appearance As Appearance, value As Object,
                                       isSelected As Boolean, isLocked As Boolean, zoomFactor As Single)
            Dim img = TryCast(value, Image)
            If img Is Nothing Then Return
            Dim z = If(zoomFactor > 0, zoomFactor, 1)
            Dim w = img.Width * z, h = img.Height * z
            g.DrawImage(img, r.X + (r.Width - w) / 2, r.Y + (r.Height - h) / 2, w, h)
        End Sub

        Friend Overrides Function FormatText(value As Object) As String
            If TypeOf value Is Image Then Return String.Empty
            Return MyBase.FormatText(value)
        End Function
    End Class

    ''' <summary>Plain text drawing shared by the cell types.</summary>
    Friend Module TextPainter
        Friend Sub Draw(g As Graphics, r As Rectangle, app As Appearance, text As String, wrap As Boolean,
                        zoom As Single, generalAlign As StringAlignment)
            If String.IsNullOrEmpty(text) OrElse r.Width <= 0 OrElse r.Height <= 0 OrElse app.Font Is Nothing Then Return
            Dim font = app.Font
            Dim scaled As Font = Nothing
            If zoom > 0 AndAlso Math.Abs(zoom - 1) > 0.001 Then
                scaled = New Font(font.FontFamily, font.Size * zoom, font.Style, font.Unit)
                font = scaled
            End If
            Try
                Using sf As New StringFormat(), b As New SolidBrush(app.ForeColor)
                    Select Case app.HorizontalAlignment
                        Case CellHorizontalAlignment.Left : sf.Alignment = StringAlignment.Near
                        Case CellHorizontalAlignment.Center : sf.Alignment = StringAlignment.Center
                        Case CellHorizontalAlignment.Right : sf.Alignment = StringAlignment.Far
                        Case Else : sf.Alignment = generalAlign
                    End Select
                    Select Case app.VerticalAlignment
                        Case CellVerticalAlignment.Top : sf.LineAlignment = StringAlignment.Near
                        Case CellVerticalAlignment.Center : sf.LineAlignment = StringAlignment.Center
                        Case Else : sf.LineAlignment = StringAlignment.Far
                    End Select
                    If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                    g.DrawString(text, font, b, New RectangleF(r.X, r.Y, r.Width, r.Height), sf)
                End Using
            Finally
                If scaled IsNot Nothing Then scaled.Dispose()
            End Try
        End Sub
    End Module

End Namespace
