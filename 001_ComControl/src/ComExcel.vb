' Builds a book from a template into a per-user work file, then reopens it through Excel
' automation so handlers can change it before it is saved under the requested name. OpenBook
' records both paths and has the base class create the work file. CloseBook must follow: it closes
' the base book, opens the work file in a hidden Excel instance, and raises UpdateWorkbook with
' AppParams. It then saves, releases the COM objects and deletes the work file. The remaining
' members write cell values, turning numeric strings into numbers.
Imports ComShare

Public Class ComExcel
    Inherits AdvanceSoftware.ExcelCreator.Xls.XlsCreator

    ''' <summary>
    ''' Raised inside CloseBook while the workbook is open in Excel; AppParams must be set before
    ''' CloseBook to reach the handlers.
    ''' </summary>
    Public Event UpdateWorkbook(xlsBook As Microsoft.Office.Interop.Excel.Workbook, ByVal AppParams() As Object)
    Private _SaveFileName As String
    Private _WorkFileName As String

    Public Property AppParams() As Object() = Nothing

    ''' <summary>
    ''' 既定のコンストラクタ
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    '''指定されたコンポーネントの IContainer を使用する新しいインスタンス
    ''' （<see cref="System.ComponentModel.Container"/> クラス）を初期化します
    ''' </summary>
    Public Sub New(ByVal components As System.ComponentModel.IContainer)
        MyBase.New(components)

    End Sub

    ''' <summary>
    ''' テンプレートExcelファイルを開きます
    ''' </summary>
    ''' <param name="strFileName">作業中Excelファイル名</param>
    ''' <param name="strOverlay">テンプレート名</param>
    ''' <remarks></remarks>
    Public Overloads Sub OpenBook(ByVal strFileName As String, ByVal strOverlay As String)
        ' The work file is the temporary path plus the login user's Id and .xls, so two books
        ' opened at once under the same user share one work path.
        _WorkFileName = System.IO.Path.Combine(GL.Path.P_TemporaryPath, GL.clsGlobal.G_LOGINUSER.Id.ToString & ".xls")
        _SaveFileName = strFileName

        MyBase.OpenBook(_WorkFileName, strOverlay)
    End Sub

    ''' <summary>
    ''' Excelファイルを閉じます
    ''' </summary>
    ''' <param name="blnMode">保存確認メッセージを表示する場合は true </param>
    ''' <remarks></remarks>
    Public Overloads Sub CloseBook(ByVal blnMode As Boolean)
        MyBase.CloseBook(blnMode)
        ' Any existing file at the target name is removed before the SaveAs below writes it.
        If IO.File.Exists(_SaveFileName) Then IO.File.Delete(_SaveFileName)

        Dim appWk As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim appWks As Microsoft.Office.Interop.Excel.Workbooks = Nothing
        Dim objBk As Microsoft.Office.Interop.Excel.Workbook = Nothing

        appWk = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        ' Alerts are off so the hidden Excel instance raises no prompts.
        appWk.DisplayAlerts = False
        appWk.Visible = False '/* Excelが動くところを見せたいときは、Trueにしてください */
        appWks = appWk.Workbooks
        objBk = appWks.Open(_WorkFileName)

        'タグ解析処理のイベントを発行する
        RaiseEvent UpdateWorkbook(objBk, AppParams)

        ' With G_ExcelVersion 12 or higher, SaveAs is given file format code 51; otherwise no
        ' format argument is passed.
        If GL.clsGlobal.G_ExcelVersion >= 12 Then
            CType(objBk, Microsoft.Office.Interop.Excel._Workbook).SaveAs(_SaveFileName, 51)
        Else
            CType(objBk, Microsoft.Office.Interop.Excel._Workbook).SaveAs(_SaveFileName)
        End If
        CType(objBk, Microsoft.Office.Interop.Excel._Workbook).Close()
        appWk.Quit()
        ' Each COM object was kept in its own variable so that all three can be released,
        ' workbook first. Without this the Excel process can stay running after Quit. Objects
        ' that are not COM (as under Mono) are skipped, since releasing them would throw.
        If Runtime.InteropServices.Marshal.IsComObject(objBk) Then Runtime.InteropServices.Marshal.ReleaseComObject(objBk)
        If Runtime.InteropServices.Marshal.IsComObject(appWks) Then Runtime.InteropServices.Marshal.ReleaseComObject(appWks)
        If Runtime.InteropServices.Marshal.IsComObject(appWk) Then Runtime.InteropServices.Marshal.ReleaseComObject(appWk)

        ' The work file is deleted only after Excel has closed the book and been released.
        IO.File.Delete(_WorkFileName)
    End Sub

#Region "Excelセルへの出力、初期化を汎用化"
    Public Sub SetNumValueInt(ByVal Address As String, ByVal Value As String)
        If IsNumeric(Value) Then
            ' CInt rounds halves to the even number, so "2.5" writes 2 and "3.5" writes 4; text
            ' that is not numeric is written unchanged.
            Me.Cell(Address).Value = CInt(Value)
        Else
            Me.Cell(Address).Value = Value
        End If
    End Sub
    Public Sub SetNumValueDec(ByVal Address As String, ByVal Value As String)
        If IsNumeric(Value) Then
            ' CDec keeps the fractional digits, so "2.5" writes 2.5.
            Me.Cell(Address).Value = CDec(Value)
        Else
            Me.Cell(Address).Value = Value
        End If
    End Sub

    ''' <summary>
    ''' Default property, used as excel(address) = value. Examples: Nothing or "-1" writes an empty
    ''' string and "12" writes 12. "1.5" and "2147483648", which is too large for Integer, are
    ''' written as doubles. "abc" stays text, and any non-string value is written as given.
    ''' </summary>
    Default Public WriteOnly Property IntValue(ByVal Address As String) As Object
        Set(value As Object)
            If value Is Nothing Then
                Me.Cell(Address).Value = String.Empty
            Else
                If TypeOf (value) Is String Then     '数値文字列として入力された場合、入れる値は数値として扱う
                    Dim strInValue As String = CType(value, String)
                    If IsNumeric(strInValue) Then
                        Dim intValue As Integer
                        If Integer.TryParse(value, intValue) Then '整数型に変換出来れば、整数型に変換して入れる
                            If intValue <> -1 Then
                                Me.Cell(Address).Value = intValue
                            Else
                                Me.Cell(Address).Value = String.Empty
                            End If
                        Else '小数入りの場合 
                            Me.Cell(Address).Value = CDbl(strInValue)
                        End If
                    Else '数値でない文字列の場合、そのまま文字列で入れる
                        Me.Cell(Address).Value = strInValue
                    End If
                    '   その他の場合、値をそのまま入れる
                Else
                    Me.Cell(Address).Value = value
                End If
            End If
        End Set
    End Property

#End Region

End Class
