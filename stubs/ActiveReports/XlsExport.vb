' Stand-in for the GrapeCity ActiveReports report renderer, written from this project's callers.
' Excel export of a run report. The stand-in writes an Excel 2003 XML workbook (SpreadsheetML),
' whatever the file's extension: Excel opens it (with a format warning for a .xls name).
'
' Units: text positions on the page (inches) only decide cell order: texts with the same top
' share a row, texts with the same left share a column.
Imports System.ComponentModel
Imports System.IO
Imports System.Text
Imports System.Xml
Imports GrapeCity.ActiveReports.Document

Namespace Global.GrapeCity.ActiveReports.Export.Excel.Section

    Public Class XlsExport
        Inherits Component

        ''' <summary>True: one worksheet per page. False: all pages one under another on one sheet.</summary>
        Public Property Pagination As Boolean = True
        ''' <summary>Kept for the designer; has no effect.</summary>
        Public Property Tweak As Integer

        Public Sub Export(document As SectionDocument, filePath As String)
            Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
                Export(document, fs)
            End Using
        End Sub

        Public Sub Export(document As SectionDocument, stream As Stream)
            If document Is Nothing Then Throw New ArgumentNullException(NameOf(document))
            Const ss = "urn:schemas-microsoft-com:office:spreadsheet"
            ' Each sheet: the text items of its pages, with page offsets when pages are stacked.
            Dim sheets As New List(Of List(Of Tuple(Of Single, Single, String)))
            Dim offset = 0.0F
            For Each pg In document.Pages
                If Pagination OrElse sheets.Count = 0 Then
                    sheets.Add(New List(Of Tuple(Of Single, Single, String)))
                    offset = 0
                End If
                For Each t In pg.Items.OfType(Of TextItem)()
                    If t.Text <> "" Then sheets.Last().Add(Tuple.Create(CSng(Math.Round(t.Bounds.Top + offset, 2)), CSng(Math.Round(t.Bounds.Left, 2)), t.Text))
                Next
                offset += pg.Height
            Next
            If sheets.Count = 0 Then sheets.Add(New List(Of Tuple(Of Single, Single, String)))

            Using w = XmlWriter.Create(stream, New XmlWriterSettings With {.Indent = True, .Encoding = New UTF8Encoding(False), .CloseOutput = False})
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, ss)
                For i = 0 To sheets.Count - 1
                    Dim cells = sheets(i)
                    Dim columns = cells.Select(Function(c) c.Item2).Distinct().OrderBy(Function(x) x).ToList()
                    w.WriteStartElement("Worksheet", ss)
                    w.WriteAttributeString("Name", ss, If(Pagination, "Page" & (i + 1), "Sheet1"))
                    w.WriteStartElement("Table", ss)
                    For Each row In cells.GroupBy(Function(c) c.Item1).OrderBy(Function(g) g.Key)
                        w.WriteStartElement("Row", ss)
                        Dim lastColumn = 0
                        For Each col In row.GroupBy(Function(c) c.Item2).OrderBy(Function(g) g.Key)
                            Dim index = columns.IndexOf(col.Key) + 1
                            w.WriteStartElement("Cell", ss)
                            If index <> lastColumn + 1 Then w.WriteAttributeString("Index", ss, index.ToString())
                            w.WriteStartElement("Data", ss)
                            w.WriteAttributeString("Type", ss, "String")
                            w.WriteString(String.Join(" ", col.Select(Function(c) c.Item3)))
                            w.WriteEndElement()
                            w.WriteEndElement()
                            lastColumn = index
                        Next
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
        End Sub
    End Class
End Namespace
