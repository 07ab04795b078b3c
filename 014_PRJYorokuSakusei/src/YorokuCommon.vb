' Starts the format-settings application and supplies shared routines for saving, exporting and
' backing up a format, plus 2D geometry. Main allows one running instance through a named mutex
' and requires the database file. It then runs the database update routine and shows the first
' wizard step modally. SaveSyoshiki writes the format XML and then its master tables in one
' transaction, restoring the previous XML if anything fails. CopySyoshiki builds a standalone
' database through CreateSyoshikiDB and copies the XML beside it, and BackupSyoshiki uses it for
' timestamped backups. The geometry functions build on GetVector, UnitVector, Dot and Walk.
Option Compare Text

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports ComLib.DB
Imports ComShare


''' <summary>
''' 指導要録関連の汎用処理を集めたクラス
''' </summary>
''' <remarks></remarks>
Module YorokuCommon

    ''' <summary>
    ''' 情報種別(EntityPage のページ番号)
    ''' </summary>
    Public Enum Enum情報種別
        生徒 = 0
        学級 = 1
        学年 = 2
    End Enum

    ''' <summary>
    ''' 指導要録書式設定開始処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Main()


        ' Visual styles must be enabled before the first window is created. In the instance check
        ' below, WaitOne(0) returns at once, and if another process owns the name, End terminates
        ' this one after the message.
        Application.EnableVisualStyles()

        'スタートアップパスの設定
        System.IO.Directory.SetCurrentDirectory(System.Windows.Forms.Application.StartupPath + "\")

        Dim clsDB As clsDB


        ' ハンドルを生成

        Dim handle As New Mutex(False, "指導要録書式設定")

        ' 多重起動チェック

        If handle.WaitOne(0, False) = False Then

            ' 既に起動している場合

            MessageBox.Show("指導要録書式設定は既に起動しています。", "指導要録書式設定", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End

        End If


        '　アプリケーションの初期処理
        ComShare.clsUtil.SetPathInfo()
        ComShare.GL.clsGlobal.G_Title = "指導要録の書式設定"


        ' Stops before touching the database when the configured file is absent; the message names
        ' the folder that was searched.
        If System.IO.File.Exists(GL.Path.P_DBPass) = False Then
            MessageBox.Show(System.IO.Path.GetDirectoryName(GL.Path.P_DBPass) & vbCrLf _
                    & "指定先のフォルダにYorokuData.dbがありません。" & vbCrLf _
                & "フォルダにYorokuData.dbを配置して再度起動してください。", GL.clsGlobal.G_Title, _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '既存データベースを読み込み
        clsDB = New clsDB
        ' The database is opened only long enough to run the update routine and is then closed, so
        ' the wizard starts against updated tables.
        clsDB.Connect()
        'データベースのアップデート処理を実行
        Call PRJ_DBAccess.M_UPDATE.DatabaseUpdate(clsDB)
        clsDB.DisConnect(True)


        Using frmWizardSet1 As New F_WizardStep1()
            ' ShowDialog blocks until the wizard closes, so the mutex is released only when the
            ' whole session ends.
            frmWizardSet1.ShowDialog()
        End Using


        handle.ReleaseMutex()

    End Sub


    ''' <summary>
    ''' Exports one format into strDir as YorokuHaihu.db holding its tables, plus a copy of its XML
    ''' file that overwrites one of the same name.
    ''' </summary>
    Public Sub CopySyoshiki(ByVal strDir As String, ByVal strSyoshikiMei As String)

        CreateSyoshikiDB(Path.Combine(strDir, "YorokuHaihu.db"), strSyoshikiMei)

        System.IO.File.Copy(Path.Combine(GL.Path.P_XmlPass, strSyoshikiMei & ".xml"), Path.Combine(strDir, strSyoshikiMei & ".xml"), True)

    End Sub

    ''' <summary>
    ''' Creates strDB and fills it from the main database inside one transaction on the target. It
    ''' commits on success and rolls back and rethrows on any exception, and both connections are
    ''' closed in every case.
    ''' </summary>
    Public Sub CreateSyoshikiDB(ByVal strDB As String, ByVal strSyoshikiMei As String)

        Dim clsFrom As clsDB = New clsDB
        Dim clsTo As clsDB = New clsDB
        Try
            clsDB.CreateDataBase(strDB)

            'データベースに接続
            clsFrom.Connect()
            ' The source uses the parameterless Connect, the same call Main uses for the main
            ' database; the target opens the new file.
            clsTo.Connect(strDB)
            'テーブルを複写

            '一度トランザクション開始
            clsTo.BeginTransaction()

            ' S_ tables are copied whole, since an empty filter is passed.
            clsFrom.CopyTable(clsTo, "S_SUBJECT", String.Empty, True)
            clsFrom.CopyTable(clsTo, "S_GAKUSYU_HYOTEI", String.Empty, True)
            clsFrom.CopyTable(clsTo, "S_GAKUSYU_HYOKA", String.Empty, True)
            clsFrom.CopyTable(clsTo, "S_TOKUBETUKATUDO", String.Empty, True)
            clsFrom.CopyTable(clsTo, "S_KODOKIROKU", String.Empty, True)
            clsFrom.CopyTable(clsTo, "S_GAIKOKUGO", String.Empty, True)
            clsFrom.CopyTable(clsTo, "S_KYOKASYOKEN", String.Empty, True)

            ' M_ tables are limited to this one format. Single quotes in the name are doubled so
            ' the literal stays intact: A'B becomes SyoshikiMei = 'A''B'.
            Dim strWhere As String = "SyoshikiMei = '" & Replace(strSyoshikiMei, "'", "''") & "'"
            clsFrom.CopyTable(clsTo, "M_GAKUSYU_HYOTEI", strWhere, True)
            clsFrom.CopyTable(clsTo, "M_GAKUSYU_HYOKA", strWhere, True)
            clsFrom.CopyTable(clsTo, "M_TOKUBETUKATUDO", strWhere, True)
            clsFrom.CopyTable(clsTo, "M_KODOKIROKU", strWhere, True)
            clsFrom.CopyTable(clsTo, "M_GAIKOKUGO", strWhere, True)
            clsFrom.CopyTable(clsTo, "M_KYOKASYOKEN", strWhere, True)
            clsTo.Commit()
        Catch ex As Exception
            clsTo.RollBack()
            Throw ex
        Finally

            clsFrom.DisConnect(True)
            clsTo.DisConnect(True)
        End Try
    End Sub



    ''' <summary>
    ''' 書式のバックアップを作成する
    ''' </summary>
    ''' <returns>結果 True:無事実行した。False:何らかの原因で実行されなかった</returns>
    ''' <remarks></remarks>
    Public Function BackupSyoshiki(ByVal strSyoshikiName As String) As Boolean
        'バックアップの対象がない場合は終了する
        Try
            ' A format without its XML file counts as nothing to back up, so the function returns
            ' False.
            If System.IO.File.Exists(Path.Combine(GL.Path.P_XmlPass, strSyoshikiName & ".xml")) = False Then
                Return False
            End If
            'バックアップファイル出力先のディレクトリが無ければ作る
            If System.IO.Directory.Exists(GL.Path.P_BackupPass) = False Then
                Try
                    System.IO.Directory.CreateDirectory(GL.Path.P_BackupPass)
                Catch ex As Exception
                    Return True
                End Try
            End If

            Dim strPass As String = Path.Combine(GL.Path.P_BackupPass, "指導要録書式バックアップ")
            If System.IO.Directory.Exists(strPass) = False Then
                Try
                    System.IO.Directory.CreateDirectory(strPass)
                Catch ex As Exception
                    Return True
                End Try
            End If

            'バックアップ用のフォルダパスを作成('ファイル名"書式名"yyyyMMddHHmmss）
            Dim strBackupDir As String
            ' Each backup gets its own folder named after the format, followed directly by a
            ' 14-digit timestamp. The Exists check lets a second backup within the same second
            ' reuse that folder.
            strBackupDir = Path.Combine(strPass, strSyoshikiName & Format(Now, "yyyyMMddHHmmss"))

            If System.IO.Directory.Exists(strBackupDir) = False Then
                System.IO.Directory.CreateDirectory(strBackupDir)
            End If


            CopySyoshiki(strBackupDir, strSyoshikiName)

            Return True
        Catch ex As UnauthorizedAccessException
            ' Only access-denied errors become False; any other exception reaches the caller.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 長さを取得
    ''' </summary>
    ''' <param name="p1"></param>
    ''' <param name="p2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLength(ByVal p1 As PointF, ByVal p2 As PointF) As Double

        ' Euclidean distance: (0,0) and (3,4) give 5.
        Return Math.Sqrt((p1.X - p2.X) * (p1.X - p2.X) + (p1.Y - p2.Y) * (p1.Y - p2.Y))

    End Function

    Public Function GetLength(ByVal v As PointF) As Double

        Return Math.Sqrt(v.X * v.X + v.Y * v.Y)

    End Function

    ''' <summary>
    ''' 点p3を線分p1p2に射影
    ''' </summary>
    ''' <param name="p1"></param>
    ''' <param name="p2"></param>
    ''' <param name="p3"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ProjectPoint(ByVal p1 As PointF, ByVal p2 As PointF, ByVal p3 As PointF) As PointF

        ' Projects onto the infinite line through p1 and p2, not clamped to the segment; p4 is the
        ' signed distance from p1 along the unit direction. Example: p1 (0,0), p2 (10,0) and p3
        ' (3,4) give unit vector (1,0), dot 3 and result (3,0), while p3 (-2,4) gives (-2,0),
        ' beyond p1. If p1 equals p2, UnitVector divides by a zero length and the result is NaN.
        Dim v12 As PointF = GetVector(p1, p2)
        Dim v13 As PointF = GetVector(p1, p3)
        Dim uv12 As PointF = UnitVector(v12)
        Dim p4 As Double = Dot(uv12, v13)
        Dim ret As PointF = Walk(p1, uv12, p4)

        Return ret
    End Function

    ''' <summary>
    ''' 点p3と点p4の距離を求める
    ''' </summary>
    ''' <param name="p1"></param>
    ''' <param name="p2"></param>
    ''' <param name="p3"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLength(ByVal p1 As PointF, ByVal p2 As PointF, ByVal p3 As PointF) As Single

        ' Perpendicular distance from p3 to the line through p1 and p2; in the example above it is
        ' 4.
        Dim p4 As PointF = ProjectPoint(p1, p2, p3)
        Return CType(GetLength(p3, p4), Single)
    End Function

    Public Function GetVector(ByVal p1 As PointF, ByVal p2 As PointF) As PointF

        Dim v As PointF = New PointF(p2.X - p1.X, p2.Y - p1.Y)

        Return v

    End Function

    Public Function UnitVector(ByVal v As PointF) As PointF

        Dim a As Double = GetLength(v)

        ' Divides each component by the magnitude, so the result has length 1 for any nonzero v.
        Dim uv As PointF = New PointF(CSng(v.X / a), CSng(v.Y / a))

        Return uv
    End Function

    Public Function Dot(ByVal v1 As PointF, ByVal v2 As PointF) As Double

        Return v1.X * v2.X + v1.Y * v2.Y

    End Function
    Public Function Walk(ByVal p As PointF, ByVal uv As PointF, ByVal d As Double) As PointF

        ' Moves p by d along uv; d is a true distance only when uv has length 1.
        Dim p2 As PointF = New PointF(CSng(uv.X * d + p.X), CSng(uv.Y * d + p.Y))

        Return p2

    End Function
    ''' <summary>
    ''' pをo移動する
    ''' </summary>
    ''' <param name="p"></param>
    ''' <param name="o"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Offset(ByVal p As PointF, ByVal o As PointF) As PointF

        Dim ret As PointF = New PointF(p.X + o.X, p.Y + o.Y)

        Return ret

    End Function

    ''' <summary>
    ''' 座標のグリッドへの補正を行う
    ''' </summary>
    ''' <param name="p"></param>
    ''' <param name="prmGridSize"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GridHosei(ByVal p As PointF, ByVal prmGridSize As Single) As PointF

        ' Snaps each coordinate to the nearest multiple of the grid size. Math.Round rounds
        ' midpoints to even: with grid 10, x 25 gives 2.5 → 2 → 20, while x 35 gives 3.5 → 4 → 40.
        ' prmGridSize must be nonzero.
        Dim x As Single = CType(Math.Round(p.X / prmGridSize) * prmGridSize, Single)
        Dim y As Single = CType(Math.Round(p.Y / prmGridSize) * prmGridSize, Single)

        Dim ret As PointF = New PointF(x, y)

        Return ret

    End Function

    ''' <summary>
    ''' p1,p2を対角とする長方形(Rectangle)を返す
    ''' </summary>
    ''' <param name="p1"></param>
    ''' <param name="p2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRectangle(ByVal p1 As PointF, ByVal p2 As PointF) As RectangleF

        ' Min/max ordering accepts the corners in any order and keeps width and height
        ' non-negative: (5,8) and (2,1) give X 2, Y 1, width 3, height 7.
        Dim x1 As Single = Math.Min(p1.X, p2.X)
        Dim x2 As Single = Math.Max(p1.X, p2.X)
        Dim y1 As Single = Math.Min(p1.Y, p2.Y)
        Dim y2 As Single = Math.Max(p1.Y, p2.Y)

        Dim r As RectangleF = New RectangleF(x1, y1, x2 - x1, y2 - y1)

        Return r

    End Function

    Public Function GetRectanglePx(ByVal p1 As Point, ByVal p2 As Point) As Rectangle

        Dim x1 As Integer = Math.Min(p1.X, p2.X)
        Dim x2 As Integer = Math.Max(p1.X, p2.X)
        Dim y1 As Integer = Math.Min(p1.Y, p2.Y)
        Dim y2 As Integer = Math.Max(p1.Y, p2.Y)

        Dim r As Rectangle = New Rectangle(x1, y1, x2 - x1, y2 - y1)

        Return r

    End Function


    ''' <summary>
    ''' Tests segment p1–p2 against rectangle r: true if either endpoint is inside or the segment
    ''' properly crosses one of the four edges. RectangleF.Contains excludes the right and bottom
    ''' edges, and IsCross ignores touching and collinear contact, so a segment lying exactly along
    ''' an edge can report False.
    ''' </summary>
    Public Function CheckLineBox(ByVal p1 As PointF, ByVal p2 As PointF, ByVal r As RectangleF) As Boolean

        If r.Contains(p1) Then Return True
        If r.Contains(p2) Then Return True

        Dim p(4) As PointF
        p(0) = New PointF(r.Left, r.Top)
        p(1) = New PointF(r.Right, r.Top)
        p(2) = New PointF(r.Right, r.Bottom)
        p(3) = New PointF(r.Left, r.Bottom)
        ' The first corner is repeated so edge i runs from p(i) to p(i + 1), closing the rectangle
        ' in four iterations.
        p(4) = New PointF(r.Left, r.Top)

        For i As Integer = 0 To 3
            If IsCross(p1, p2, p(i), p(i + 1)) = True Then Return True
        Next

        Return False


    End Function

    Public Function IsCross(ByVal a1 As PointF, ByVal a2 As PointF, ByVal b1 As PointF, ByVal b2 As PointF) As Boolean

        ' ta and tb are cross products telling which side of line a1–a2 the points b1 and b2 lie
        ' on; tc and td do the same for a1 and a2 against line b1–b2. Negative products on both
        ' pairs mean the segments cross at interior points. A zero product, from touching or
        ' collinear points, counts as no crossing.
        Dim ta As Single = (a1.X - a2.X) * (b1.Y - a1.Y) + (a1.Y - a2.Y) * (a1.X - b1.X)
        Dim tb As Single = (a1.X - a2.X) * (b2.Y - a1.Y) + (a1.Y - a2.Y) * (a1.X - b2.X)
        Dim tc As Single = (b1.X - b2.X) * (a1.Y - b1.Y) + (b1.Y - b2.Y) * (b1.X - a1.X)
        Dim td As Single = (b1.X - b2.X) * (a2.Y - b1.Y) + (b1.Y - b2.Y) * (b1.X - a2.X)

        If ta * tb < 0 AndAlso tc * td < 0 Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Returns {a, b, c} for the line through p1 and p2 in the form a·x − b·y + c = 0. Example: p1
    ''' (0,1) and p2 (2,5) give {4, 2, 2}, and p2 checks as 8 − 10 + 2 = 0.
    ''' </summary>
    Public Function GetCoef(ByVal p1 As PointF, ByVal p2 As PointF) As Single()

        Dim a As Single = p2.Y - p1.Y
        Dim b As Single = p2.X - p1.X
        Dim c As Single = (p2.X - p1.X) * p1.Y - (p2.Y - p1.Y) * p1.X

        Dim ret(2) As Single
        ret(0) = a
        ret(1) = b
        ret(2) = c

        Return ret

    End Function

    ''' <summary>
    ''' 書式を保存する。
    ''' </summary>
    ''' <param name="strSyoshikiMei"></param>
    ''' <remarks></remarks>
    Public Sub SaveSyoshiki(ByVal strSyoshikiMei As String, ByVal objEntityPage As EntityPage)
        Dim strXmlFilePass As String = Path.Combine(GL.Path.P_XmlPass, strSyoshikiMei & ".xml")

        Dim clsDB As clsDB = New clsDB
        Dim bytOld As Byte() = Nothing
        ' The old file's bytes are read before anything is written, so a failure can put them back
        ' exactly.
        If System.IO.File.Exists(strXmlFilePass) Then bytOld = System.IO.File.ReadAllBytes(strXmlFilePass)
        Try
            '書式のXMLを保存する
            Dim xml As New YorokuXml
            ' The XML is written before the database transaction starts. On any later failure the
            ' previous file is restored, or the file is deleted if none existed before this call.
            objEntityPage.SaveXML(xml)
            xml.SaveXML(strXmlFilePass)

            clsDB.Connect()
            clsDB.BeginTransaction()

            'マスタテーブルへ保存
            '"S_"　から始まるテーブル以外を処理する
            YorokuGlobal.M_GAKUSYU_HYOTEI.SaveData(clsDB, strSyoshikiMei)
            YorokuGlobal.M_GAKUSYU_HYOKA.SaveData(clsDB, strSyoshikiMei)
            YorokuGlobal.M_GAIKOKUGO.SaveData(clsDB, strSyoshikiMei)
            YorokuGlobal.M_KODOKIROKU.SaveData(clsDB, strSyoshikiMei)
            YorokuGlobal.M_TOKUBETUKATUDO.SaveData(clsDB, strSyoshikiMei)
            YorokuGlobal.M_KYOKASYOKEN.SaveData(clsDB, strSyoshikiMei)
            clsDB.Commit()

        Catch ex As Exception
            clsDB.RollBack()
            If bytOld IsNot Nothing Then
                System.IO.File.WriteAllBytes(strXmlFilePass, bytOld)
            ElseIf System.IO.File.Exists(strXmlFilePass) Then
                System.IO.File.Delete(strXmlFilePass)
            End If
            Throw ex
        Finally
            clsDB.DisConnect(True)
        End Try

    End Sub

    ''' <summary>
    ''' もしフォーム(ComControl.BaseForm)に対し、フォルダ選択ダイアログを表示するならば
    ''' Dim result As DialogResult = フォルダ選択ダイアログ.ShowDialog(Me)
    ''' </summary>
    ''' <param name="strComment">コメント文字列</param>
    ''' <param name="blnNewFolder">新規フォルダ作成を許可するボタンを表示する場合は true を指定</param>
    ''' <returns>選択されたフォルダのパス（未選択の場合は空文字列）</returns>
    ''' <remarks></remarks>
    Public Function SelectFolder(ByVal strComment As String, ByVal blnNewFolder As Boolean) As String

        Using frmFolderDialog As New FolderBrowserDialog

            frmFolderDialog.Description = strComment
            ' The dialog opens at the desktop folder. Cancel returns an empty string, and any
            ' other result returns the chosen path.
            frmFolderDialog.SelectedPath = ComShare.clsUtil.GetDesktopDir() & "\"
            frmFolderDialog.ShowNewFolderButton = blnNewFolder

            If frmFolderDialog.ShowDialog() = DialogResult.Cancel Then Return String.Empty

            Return frmFolderDialog.SelectedPath

        End Using

    End Function

    ''' <summary>
    ''' リンク参照項目をCSV形式で出力する（テストコード）
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OutputLinkItem()

        Dim intFileNo As Integer

        intFileNo = FreeFile()

        Dim strOPenFilePath As String = "C:\TAKE\LINKITEM.csv"

        ' Output mode replaces any existing file at this fixed path.
        FileOpen(intFileNo, strOPenFilePath, OpenMode.Output, OpenAccess.Write)
        Try

            ' Only items without a parent start a walk; the private overload recurses into
            ' children, writing each tree depth-first.
            For Each DAT As PRJ_DBAccess.S_LINKITEM In YorokuGlobal.S_LINKITEM
                If DAT.ParentItem Is Nothing Then
                    OutputLinkItem(intFileNo, DAT, 1)
                End If
            Next

        Finally
            FileClose(intFileNo)
        End Try

    End Sub

    Private Sub OutputLinkItem(ByVal intFileNo As Integer, ByVal DAT As PRJ_DBAccess.S_LINKITEM, ByVal intLv As Integer)

        Dim arrValue(4) As String

        For i As Integer = 0 To 4
            arrValue(i) = ""
        Next

        ' Each row has five CSV columns. An item with children puts its display name in column
        ' intLv − 1 (level 1 → column 0, level 2 → column 1). An item without children puts its
        ' name in column 3 and its LinkItem, wrapped in double quotes, in column 4.
        If DAT.Children IsNot Nothing AndAlso DAT.Children.Count > 0 Then
            arrValue(intLv - 1) = YorokuLinkItem.GetDisplayName(DAT)
        Else
            arrValue(3) = YorokuLinkItem.GetDisplayName(DAT)
            arrValue(4) = """" & DAT.LinkItem & """"
        End If

        PrintLine(intFileNo, arrValue(0) & "," & arrValue(1) & "," & arrValue(2) & "," & arrValue(3) & "," & arrValue(4))

        If DAT.Children IsNot Nothing Then

            For Each linkItem As PRJ_DBAccess.S_LINKITEM In DAT.Children
                OutputLinkItem(intFileNo, linkItem, intLv + 1)
            Next

        End If

    End Sub

End Module
