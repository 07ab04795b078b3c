' Moves letter-record format (書式) data between files and the database. LoadSyoshiki clears three
' information pages of an EntityPage, fills them from a named XML file in the shared XML folder,
' and reloads the global master lists for that format name. SelectSyohsiki and the form-based
' SyoshikiTorikomi let the user choose a folder, which passes only if it holds YorokuHaihu.db and
' exactly one XML file that parses. The form version can first back up and delete the existing
' format, then hands off to the path-based SyoshikiTorikomi. That version copies the XML into the
' shared folder and moves the master tables into the default database in a single transaction.
' CheckItemUsed maps the link items used on a page to data category numbers.
Imports PRJ_DBAccess

Public Module mdlInterface

    ''' <summary>
    ''' 指定されたページに指定された書式データを読み込む
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <param name="strSyoshikiMei"></param>
    ''' <param name="prmEntityPage"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function LoadSyoshiki(
        ByVal DB As ComLib.DB.clsDB,
        strSyoshikiMei As String,
        prmEntityPage As EntityPage
    ) As Boolean

        ' The pages are cleared before anything is loaded, so an empty name or a failed XML load
        ' still leaves all three pages empty.
        prmEntityPage(YorokuCommon.Enum情報種別.生徒).Clear()
        prmEntityPage(YorokuCommon.Enum情報種別.学級).Clear()
        prmEntityPage(YorokuCommon.Enum情報種別.学年).Clear()

        If Not String.IsNullOrEmpty(strSyoshikiMei) Then
            ' An empty name skips the XML load, but the lists below are still reloaded using that
            ' empty name. Returning False here leaves the global lists unchanged.
            If Not YorokuXml.LoadXML(System.IO.Path.Combine(ComShare.GL.Path.P_XmlPass, strSyoshikiMei & ".xml"), prmEntityPage) Then Return False
        End If

        '書式設定データを読み込む
        YorokuGlobal.M_GAKUSYU_HYOTEI.LoadData(DB, strSyoshikiMei)
        YorokuGlobal.M_GAKUSYU_HYOKA.LoadData(DB, strSyoshikiMei)

        YorokuGlobal.M_GAIKOKUGO.LoadData(DB, strSyoshikiMei)
        YorokuGlobal.M_TOKUBETUKATUDO.LoadData(DB, strSyoshikiMei)
        YorokuGlobal.M_KODOKIROKU.LoadData(DB, strSyoshikiMei)
        YorokuGlobal.M_KYOKASYOKEN.LoadData(DB, strSyoshikiMei)

        ' The link item list is loaded without a format name, so it does not depend on which
        ' format is chosen.
        YorokuGlobal.S_LINKITEM.LoadData(DB)


        Return True
    End Function

    ''' <summary>
    ''' 書式データを選択する
    ''' </summary>
    ''' <param name="strDir"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectSyohsiki(ByRef strDir As String, ByRef strSyoshikiMei As String) As Boolean

        ' Cancelling returns True with strSyoshikiMei unchanged, so callers tell a cancel from a
        ' success only by checking strDir for an empty value.
        strDir = YorokuCommon.SelectFolder("読み込む指導要録書式データを指定してください。", False)
        If String.IsNullOrEmpty(strDir) Then Return True
        '簡易判定
        If Not System.IO.File.Exists(System.IO.Path.Combine(strDir, "YorokuHaihu.db")) Then Return False

        'XMLを読み込む
        Dim files() As String = System.IO.Directory.GetFiles(strDir, "*.xml")
        ' Zero XML files or more than one both reject the folder, which keeps the derived format
        ' name unambiguous.
        If files.Length <> 1 Then Return False
        Dim p As New EntityPage
        ' The page is parsed only to check the file and is then discarded.
        If Not YorokuXml.LoadXML(files(0), p) Then Return False
        strSyoshikiMei = System.IO.Path.GetFileNameWithoutExtension(files(0))

        Return True
    End Function

    ''' <summary>
    ''' 指導書式を取り込む
    ''' </summary>
    ''' <param name="objFrm"></param>
    ''' <param name="blnBackup"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SyoshikiTorikomi(
            objFrm As Form,
            blnBackup As Boolean,
            ByRef strSyoshikiMei As String
    ) As Boolean

        ' Unlike SelectSyohsiki, cancelling the folder dialog here returns False.
        Dim strDir As String = YorokuCommon.SelectFolder("読み込む指導要録書式データを指定してください。", False)
        If String.IsNullOrEmpty(strDir) Then Return False
        '簡易判定
        If Not System.IO.File.Exists(System.IO.Path.Combine(strDir, "YorokuHaihu.db")) Then
            ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.メッセージID.M017)
            Return False
        End If

        'XMLを読み込む
        Dim files() As String = System.IO.Directory.GetFiles(strDir, "*.xml")
        If files.Length <> 1 Then
            ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.メッセージID.M017)
            Return False
        End If
        Dim p As New EntityPage
        If Not YorokuXml.LoadXML(files(0), p) Then
            ComShare.MS.clsMsg.ShowMessage(objFrm, ComShare.MS.メッセージID.M017)
            Return False
        End If

        '既存の処理
        If blnBackup Then
            ' The format name comes from the XML file name. The backup must run before the delete,
            ' because the delete removes the data being backed up.
            Dim strSyoshikiName As String = System.IO.Path.GetFileNameWithoutExtension(files(0))
            YorokuCommon.BackupSyoshiki(strSyoshikiName)
            mdlCommon.DeleteSyoshiki(strSyoshikiName)
        End If

        '書式を読み込む
        SyoshikiTorikomi(strDir, strSyoshikiMei)

        ' The Boolean result of the inner import is not checked, so this returns True whenever
        ' that call finishes without throwing.
        Return True
    End Function

    ''' <summary>
    ''' 書式を読み込む
    ''' </summary>
    ''' <param name="strDir"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SyoshikiTorikomi(ByVal strDir As String, ByRef strSyoshikiMei As String) As Boolean

        'XMLを読み込む
        Dim files() As String = System.IO.Directory.GetFiles(strDir, "*.xml")
        ' Only files(0) is used, so a folder with several XML files imports whichever one GetFiles
        ' lists first.
        If files.Length = 0 Then Return False
        If Not System.IO.File.Exists(System.IO.Path.Combine(strDir, "YorokuHaihu.db")) Then Return False

        ' The attributes are reset so a read-only source can be copied. Copy with True overwrites
        ' an existing file of the same name.
        System.IO.File.SetAttributes(files(0), IO.FileAttributes.Normal)
        System.IO.File.Copy(files(0), System.IO.Path.Combine(ComShare.GL.Path.P_XmlPass, System.IO.Path.GetFileName(files(0))), True)
        ' The name is set before the database transfer starts, so the caller receives it even if
        ' the transfer below throws.
        strSyoshikiMei = System.IO.Path.GetFileNameWithoutExtension(files(0))

        'DBを読み込む
        Dim DBTo As New ComLib.DB.clsDB
        Dim DBFrom As New ComLib.DB.clsDB

        ' The target opens the default connection and the source opens the bundled file. If the
        ' source fails to open, the target is disconnected before the exception is rethrown.
        DBTo.Connect()
        Try
            DBFrom.Connect(System.IO.Path.Combine(strDir, "YorokuHaihu.db"))
        Catch
            Call DBTo.DisConnect(True)
            Throw
        End Try

        '一気に読み込んで書き込む・・

        Try
            'A.ここから設定情報の読み込み
            Dim objM_GAKUSYU_HYOTEI As New LIST_M_GAKUSYU_HYOTEI    '###359
            Dim objM_GAKUSYU_HYOKA As New LIST_M_GAKUSYU_HYOKA
            Dim objM_TOKUBETUKATUDO As New LIST_M_TOKUBETUKATUDO
            Dim objM_KODOIROKU As New LIST_M_KODOIROKU
            Dim objM_GAIKOKUGO As New LIST_M_GAIKOKUGO
            Dim objM_KYOKASYOKEN As New LIST_M_KYOKASYOKEN

            ' Every read from the source finishes before the target transaction begins, so the
            ' transaction holds only writes.
            objM_GAKUSYU_HYOTEI.LoadData(DBFrom, strSyoshikiMei)   '###359
            objM_GAKUSYU_HYOKA.LoadData(DBFrom, strSyoshikiMei)
            objM_TOKUBETUKATUDO.LoadData(DBFrom, strSyoshikiMei)
            objM_KODOIROKU.LoadData(DBFrom, strSyoshikiMei)
            objM_GAIKOKUGO.LoadData(DBFrom, strSyoshikiMei)
            ' A source without the M_KYOKASYOKEN table loads nothing for that list.
            If DBFrom.IsExist("M_KYOKASYOKEN") Then   '###273
                objM_KYOKASYOKEN.LoadData(DBFrom, strSyoshikiMei)
            End If

            DBTo.BeginTransaction()

            objM_GAKUSYU_HYOTEI.SaveData(DBTo, strSyoshikiMei)   '###359
            objM_GAKUSYU_HYOKA.SaveData(DBTo, strSyoshikiMei)
            objM_TOKUBETUKATUDO.SaveData(DBTo, strSyoshikiMei)
            objM_KODOIROKU.SaveData(DBTo, strSyoshikiMei)
            objM_GAIKOKUGO.SaveData(DBTo, strSyoshikiMei)
            If DBFrom.IsExist("M_KYOKASYOKEN") Then   '###273
                objM_KYOKASYOKEN.SaveData(DBTo, strSyoshikiMei)
            Else
                ' When the source has no such table, the table is created in the target instead,
                ' so the target always ends up with it.
                Call PRJ_DBAccess.M_UPDATE.教科別所見テーブル作成(DBTo)
            End If

            DBTo.Commit()

        Catch ex As Exception
            ' Any failure rolls back every save in this transaction and rethrows. The Finally
            ' block closes both connections in all cases.
            DBTo.RollBack()
            Throw
        Finally
            Call DBTo.DisConnect(True)
            Call DBFrom.DisConnect(True)

        End Try

        Return True
    End Function

    ''' <summary>
    ''' ページ内に指定されたLINKITEMを使用するデータが含まれるかチェックする
    ''' </summary>
    ''' <param name="prmPage"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckItemUsed(ByVal prmPage As EntityPage) As List(Of Integer)
        Dim ret As New List(Of Integer)
        Dim list As New List(Of String)

        ' Each of page indexes 0 to 2 adds the link item names it uses to the shared list.
        For i As Integer = 0 To 2
            prmPage(i).FindLinkItem(list)

        Next

        For Each item As String In list
            Dim sli As PRJ_DBAccess.S_LINKITEM = YorokuGlobal.S_LINKITEM.FindData(item)
            If sli Is Nothing Then Continue For
            If String.IsNullOrEmpty(sli.LinkItem) Then Continue For

            ' LinkItem holds comma-separated entries of the form a.b. Each entry's two parts are
            ' passed to CheckDataKubun, and a result of -1 is skipped. For example, "A.B,A.B"
            ' gives one lookup result, added only once.
            Dim arr As String() = sli.LinkItem.Split(","c)

            For Each i As String In arr
                Dim items As String() = i.Split("."c)
                Dim kubun As Integer = PRJ_DBAccess.D_DATAKUBUN.CheckDataKubun(items(0), items(1))
                If kubun <> -1 Then
                    If Not ret.Contains(kubun) Then
                        ret.Add(kubun)
                    End If
                End If
            Next
        Next

        Return ret
    End Function

End Module
