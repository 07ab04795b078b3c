Imports System.Windows.Forms
Imports PRJ_DBAccess

''' <summary>
''' 共通処理のうち、画面・データアクセスを使うもの(ComShare の完全版だけに入る)
''' </summary>
Partial Public Class clsUtil

#Region "フォルダ・ファイルの選択"
    ''' <summary>フォルダを選ぶ(取り消しは空文字)</summary>
    Public Shared Function SelectFolder(ByVal owner As Form, ByVal title As String) As String
        ' An empty initial folder fails Directory.Exists in SelectFolderEx, so the dialog opens at
        ' its own default location.
        Return SelectFolderEx(owner, String.Empty, title)
    End Function

    ''' <summary>初期フォルダを指定してフォルダを選ぶ(取り消しは空文字)</summary>
    Public Shared Function SelectFolderEx(ByVal owner As Form, ByVal initialFolder As String, ByVal title As String) As String
        Using dlg As New FolderBrowserDialog
            ' The title should be a noun phrase, because "を指定してください。" is appended to it.
            dlg.Description = title & "を指定してください。"
            If IO.Directory.Exists(initialFolder) Then dlg.SelectedPath = initialFolder
            ' Any result other than OK, including closing the dialog, returns String.Empty.
            ' Callers test for an empty string to detect a cancel.
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return String.Empty
            Return dlg.SelectedPath
        End Using
    End Function

    ''' <summary>外部アプリのデータベースを選ぶ(取り消しは空文字)</summary>
    Public Shared Function SelectHimawariEx(ByVal owner As Form, ByVal initialFolder As String, ByVal intNendo As Integer, ByVal fileName As String) As String
        Using dlg As New OpenFileDialog
            dlg.Title = intNendo.ToString & "年度のデータを選択してください。"
            ' The .db entry comes first, so it is the filter selected when the dialog opens. The
            ' second entry lets any file be picked.
            dlg.Filter = "データベース (*.db)|*.db|すべてのファイル (*.*)|*.*"
            dlg.FileName = fileName
            ' GetFullPath turns a relative folder into an absolute one, resolved against the
            ' current directory.
            If IO.Directory.Exists(initialFolder) Then dlg.InitialDirectory = IO.Path.GetFullPath(initialFolder)
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return String.Empty
            Return dlg.FileName
        End Using
    End Function

    ''' <summary>
    ''' Excel の保存先を選ぶ。プログラムの Excel フォルダにテンプレートがあれば、保存先に写す。
    ''' </summary>
    Public Shared Function ExcelMakeDialog(ByVal owner As Form, ByVal template As String, ByVal defaultName As String, ByVal title As String, ByVal overwritePrompt As Boolean) As String
        Using dlg As New SaveFileDialog
            dlg.Title = title
            dlg.Filter = "Excel ブック (*.xls)|*.xls"
            ' ".xls" is appended, so defaultName should be passed without an extension.
            dlg.FileName = defaultName & ".xls"
            dlg.InitialDirectory = GetDesktopDir()
            dlg.OverwritePrompt = overwritePrompt
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return String.Empty
            ' The template is looked up in the Excel folder under the program folder, and only
            ' after OK. The copy overwrites whatever is at the chosen path. Without a template,
            ' the path is returned and no file is created.
            Dim source As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Excel", template)
            If IO.File.Exists(source) Then IO.File.Copy(source, dlg.FileName, True)
            Return dlg.FileName
        End Using
    End Function
#End Region

#Region "児童情報"
    ''' <summary>
    ''' 年度・学年・組の児童(と指導要録)を読む。M_KANRI の表示設定で転出・卒業児童を除く。
    ''' </summary>
    Public Shared Sub GetJidoInfo(ByVal intNendo As Integer, ByVal intGakunen As Integer, ByVal strKumi As String,
                                  ByVal L_D_JIDO As LIST_D_JIDO, ByVal L_D_SIDO As LIST_D_SIDO)
        ' One connection serves both loads. Finally closes it even when a load throws.
        Dim DB As New ComLib.DB.clsDB
        DB.Connect()
        Try
            L_D_JIDO.LoadData(DB, intNendo, intGakunen, strKumi)
            ' Passing Nothing for L_D_SIDO loads only the children.
            If L_D_SIDO IsNot Nothing Then L_D_SIDO.LoadData(DB, -1, intNendo, intGakunen, strKumi)
        Finally
            DB.DisConnect(True)
        End Try

        ' Filtering uses only the cached G_M_KANRI, after the connection is closed. With no cache,
        ' or no row for the year, every loaded child is kept.
        Dim kanri As M_KANRI = Nothing
        If GL.clsGlobal.G_M_KANRI IsNot Nothing Then kanri = GL.clsGlobal.G_M_KANRI.FindData(intNendo)
        If kanri Is Nothing Then Return
        ' Each removal also gets L_D_SIDO, which may be Nothing.
        If kanri.Tensyutsu = 1 Then L_D_JIDO.RemoveTensyutuJido(L_D_SIDO)
        If kanri.Sotsugyo = 1 Then L_D_JIDO.RemoveSotugyoJido(intNendo, L_D_SIDO)
    End Sub
#End Region

#Region "入力できる年の範囲"
    ' 年度 intNendo に intGakunen 年の児童は、入学年度から最高学年の年度までを在籍する。
    ' 日付は暦年で入力するので、最後の年度の 3 月(翌年)までを含める。

    Private Shared Function FirstNendo(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        ' Entry year: in year N a grade 3 child entered in N-2.
        Return intNendo - intGakunen + 1
    End Function

    Private Shared Function LastYear(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        ' This is a calendar year, not a school year. With 6 grades, entry N-2 gives N+4, the
        ' calendar year of the March that closes the final school year (N+3).
        Return FirstNendo(intNendo, intGakunen) + GL.clsGlobal.G_MaxGakunen
    End Function

    ''' <summary>生年: 入学年度の 7 年前(4 月以降生まれ)から 6 年前(3 月まで)</summary>
    Public Shared Function GetSeinenNendoMin(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        ' For entry year N-2 the birth-year range is N-9 to N-8.
        Return FirstNendo(intNendo, intGakunen) - 7
    End Function
    Public Shared Function GetSeinenNendoMax(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return FirstNendo(intNendo, intGakunen) - 6
    End Function

    ''' <summary>入学(編入を含む): 入学年度から在籍の終わりまで</summary>
    Public Shared Function GetNyugakuNendoMin(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return FirstNendo(intNendo, intGakunen)
    End Function
    Public Shared Function GetNyugakuNendoMax(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return LastYear(intNendo, intGakunen)
    End Function

    ''' <summary>卒業: その年度から在籍の終わりまで</summary>
    Public Shared Function GetSotugyoNendoMin(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        ' The lower bound depends only on intNendo, whatever the grade.
        Return intNendo
    End Function
    Public Shared Function GetSotugyoNendoMax(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return LastYear(intNendo, intGakunen)
    End Function

    ''' <summary>転入: 入学年度から在籍の終わりまで</summary>
    Public Shared Function GetTennyuNendoMin(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return FirstNendo(intNendo, intGakunen)
    End Function
    Public Shared Function GetTennyuNendoMax(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return LastYear(intNendo, intGakunen)
    End Function

    ''' <summary>転出: 入学年度から在籍の終わりまで</summary>
    Public Shared Function GetTensyutuNendoMin(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return FirstNendo(intNendo, intGakunen)
    End Function
    Public Shared Function GetTensyutuNendoMax(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return LastYear(intNendo, intGakunen)
    End Function

    ''' <summary>転出先の受入: 入学年度から在籍の終わりまで</summary>
    Public Shared Function GetUkeireNendoMin(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return FirstNendo(intNendo, intGakunen)
    End Function
    Public Shared Function GetUkeireNendoMax(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return LastYear(intNendo, intGakunen)
    End Function

    ''' <summary>入学前の在籍(幼稚園・保育所など): 生年から入学年度まで</summary>
    Public Shared Function GetZaigakuNendoMin(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        ' The span runs from the earliest birth year to the entry year.
        Return GetSeinenNendoMin(intNendo, intGakunen)
    End Function
    Public Shared Function GetZaigakuNendoMax(ByVal intNendo As Integer, ByVal intGakunen As Integer) As Integer
        Return FirstNendo(intNendo, intGakunen)
    End Function
#End Region

End Class
