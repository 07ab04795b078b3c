' Stand-in for Microsoft Excel's automation object model (Microsoft.Office.Interop.Excel) as far as
' ComExcel.CloseBook uses it: CreateObject("Excel.Application") gives ApplicationClass (found by its
' ProgId), Workbooks.Open reads a book and _Workbook.SaveAs writes it again, converting between
' .xls and .xlsx as the FileFormat asks. There is no Excel window: Visible is only remembered.

Imports System.Runtime.InteropServices
Imports NpoiStandIn
Imports NPOI.SS.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>File formats SaveAs understands.</summary>
    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
        xlExcel8 = 56
        xlOpenXMLWorkbook = 51
        xlOpenXMLWorkbookMacroEnabled = 52
        xlWorkbookDefault = 51
    End Enum

    Public Interface Application
        Property DisplayAlerts As Boolean
        Property Visible As Boolean
        ReadOnly Property Workbooks As Workbooks
        Sub Quit()
    End Interface

    Public Interface Workbooks
        Function Open(Filename As String) As Workbook
        ReadOnly Property Count As Integer
    End Interface

    Public Interface _Workbook
        ''' <summary>Writes the book to Filename. FileFormat 51/52 = .xlsx, 56 or -4143 = .xls;
        ''' omitted = the format the book has.</summary>
        Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
        Sub Close(Optional SaveChanges As Object = Nothing)
        ReadOnly Property FullName As String
    End Interface

    Public Interface Workbook
        Inherits _Workbook
    End Interface

    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class ApplicationClass
        Implements Application

        Private ReadOnly _books As New WorkbooksClass()

        ''' <summary>
        ''' DisplayAlerts is only stored and nothing in this stub reads it, so SaveAs overwrites an
        ''' existing file without asking, where real Excel prompts while it is True.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True Implements Application.DisplayAlerts
        Public Property Visible As Boolean Implements Application.Visible

        Public ReadOnly Property Workbooks As Workbooks Implements Application.Workbooks
            Get
                Return _books
            End Get
        End Property

        ''' <summary>Closes every open book without saving.</summary>
        Public Sub Quit() Implements Application.Quit
            _books.CloseAll()
        End Sub
    End Class

    Public Class WorkbooksClass
        Implements Workbooks

        Private ReadOnly _open As New List(Of WorkbookClass)

        Public Function Open(Filename As String) As Workbook Implements Workbooks.Open
            If String.IsNullOrEmpty(Filename) Then Throw New ArgumentException("No file name given.", NameOf(Filename))
            ' A missing file raises FileNotFoundException here, whereas real Excel reports a
            ' COMException.
            If Not IO.File.Exists(Filename) Then Throw New IO.FileNotFoundException("Book not found.", Filename)
            Dim wb As New WorkbookClass(NpoiBook.Load(Filename), IO.Path.GetFullPath(Filename), Me)
            _open.Add(wb)
            Return wb
        End Function

        Public ReadOnly Property Count As Integer Implements Workbooks.Count
            Get
                Return _open.Count
            End Get
        End Property

        Friend Sub Remove(wb As WorkbookClass)
            _open.Remove(wb)
        End Sub

        Friend Sub CloseAll()
            For Each wb As WorkbookClass In _open.ToArray()
                wb.Close()
            Next
        End Sub
    End Class

    Public Class WorkbookClass
        Implements Workbook

        Private _book As IWorkbook
        Private _path As String
        Private ReadOnly _owner As WorkbooksClass

        Friend Sub New(book As IWorkbook, path As String, owner As WorkbooksClass)
            _book = book
            _path = path
            _owner = owner
        End Sub

        Public ReadOnly Property FullName As String Implements _Workbook.FullName
            Get
                Return _path
            End Get
        End Property

        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing) Implements _Workbook.SaveAs
            If _book Is Nothing Then Throw New InvalidOperationException("The book is closed.")
            Dim target As String = CStr(Filename)
            If String.IsNullOrEmpty(target) Then Throw New ArgumentException("No file name given.", NameOf(Filename))
            Dim xlsx As Boolean
            If FileFormat Is Nothing OrElse TypeOf FileFormat Is Global.System.Reflection.Missing Then
                xlsx = NpoiBook.IsXlsx(_book)
            Else
                Select Case CInt(FileFormat)
                    Case XlFileFormat.xlOpenXMLWorkbook, XlFileFormat.xlOpenXMLWorkbookMacroEnabled : xlsx = True
                    Case XlFileFormat.xlExcel8, XlFileFormat.xlWorkbookNormal : xlsx = False
                    ' Any other format, CSV for instance, throws here, while real Excel can save
                    ' in many more formats.
                    Case Else : Throw New NotSupportedException("FileFormat " & CInt(FileFormat) & " is not supported.")
                End Select
            End If
            _book = NpoiBook.ConvertTo(_book, xlsx)
            NpoiBook.Save(_book, target)
            _path = IO.Path.GetFullPath(target)
        End Sub

        ''' <summary>Closes the book; SaveChanges True writes it back to where it came from first.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing) Implements _Workbook.Close
            If _book Is Nothing Then Return
            If SaveChanges IsNot Nothing AndAlso Not TypeOf SaveChanges Is Global.System.Reflection.Missing AndAlso CBool(SaveChanges) Then
                NpoiBook.Save(_book, _path)
            End If
            _book = Nothing
            _owner.Remove(Me)
        End Sub
    End Class

End Namespace
