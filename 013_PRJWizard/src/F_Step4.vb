' Drives one step of a setup wizard that loads pupil records into the application database, either
' from a data file of an external application picked by the user or through the F_JidoImport
' dialog. When StepNo is 13 the form switches to a new-school-year class-formation variant: it
' changes its captions, imports only grade 1 and uses different back and next step numbers. The
' shared LoadHimawariJido overloads read the source file, check its classes against the current
' year's data according to the read type, convert each source record to D_JIDO and save the pupils
' and the contact list in one transaction. SaveProc stores the step to move to when the user
' leaves the step with back or next.
Option Explicit On
Imports ComShare.GL.clsGlobal

''' <summary>
''' Step4(児童情報)のフォームクラス
''' </summary>
Public Class F_Step4

    ''' <summary>
    ''' 読み込み種別
    ''' </summary>
    Public Enum Enum読み込み種別
        ''' <summary>(ウイザード)</summary>
        ウイザード
        ''' <summary>(データ管理)</summary>
        データ管理
        ''' <summary>(新年度クラス登録)</summary>
        新年度クラス編成
    End Enum


    ''' <summary>
    ''' Load
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnLoad(e As System.EventArgs)

        'プロパティの初期化
        Me.年度 = G_M_SYSTEM.Nendo
        ' These properties are filled from the global system year and login user before
        ' MyBase.OnLoad runs, so they already hold values when the base class's load handling
        ' starts.
        Me.先生名 = G_LOGINUSER.UserName
        Me.ユーザ区分 = G_LOGINUSER.DBUserKubun
        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' Shown
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnShown(e As System.EventArgs)

        ' StepNo 13 is the new-year class-formation variant: the step icon and comment label move
        ' 62 pixels left, and the caption and instructions refer to registering new first-year
        ' pupils.
        If StepNo = 13 Then
            Me.picNo.ImageName = "icon_step_no_3"
            Me.picNo.Location = New Point(Me.picNo.Location.X - 62, Me.picNo.Location.Y)
            lblComment.Text = "新１年生の児童情報の登録"
            lblComment.Location = New Point(lblComment.Location.X - 62, lblComment.Location.Y)
            Label2.Text = "一年生の児童の情報を一括登録することができます。以下のどちらかを選択してください。" & vbCrLf & _
                    "①ひまわり先生から児童名簿等の児童情報を取り込みます。" & vbCrLf & _
                    "　　※現時点でひまわり先生に登録されている情報が取り込まれます。" & vbCrLf & _
                    "②専用シートで児童情報データを新たに作成し、児童情報を一括取り込みます。"
            ' Moves the longer instruction text 36 pixels left to fit the changed layout.
            Label2.Left = Label2.Left - 36

            'Backイメージが表示されないため
            CreateImage()
        End If

        ' The loaded indicator stays hidden until a load or import succeeds; both click handlers
        ' turn it on only on success.
        lblMessage.Visible = False
        picLoaded.Visible = False
        ' The button for loading from the external data file is offered only when G_MaxGakunen is
        ' 6.
        If G_MaxGakunen <> 6 Then
            btnHimawari.Visible = False
        End If

        MyBase.OnShown(e)
    End Sub

    ''' <summary>
    ''' ひまわり先生から読込ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnHimawari_Click(sender As System.Object, e As System.EventArgs) Handles btnHimawari.Click

        ' The read type is chosen from StepNo in the same way as in the import button handler, so
        ' both load paths treat the variant alike.
        If StepNo = 13 Then
            If LoadHimawariJido(Me, Enum読み込み種別.新年度クラス編成) = False Then
                Exit Sub
            End If
        Else
            If LoadHimawariJido(Me, Enum読み込み種別.ウイザード) = False Then
                Exit Sub
            End If
        End If

        ' Reached only when LoadHimawariJido returned True, so the indicator means pupils were
        ' actually saved.
        lblMessage.Visible = True
        picLoaded.Visible = True

    End Sub

    ''' <summary>
    ''' 一括取り込みボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnbtnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click

        ' The Using block disposes the import dialog whether or not it returns OK.
        Using frm As New F_JidoImport
            If StepNo = 13 Then
                frm.READ_TYPE = F_JidoImport.Enum読み込み種別.新年度クラス編成
            Else
                frm.READ_TYPE = F_JidoImport.Enum読み込み種別.ウイザード
            End If

            ' 処理後は、メニューなどから自動的に起動される処理（動作と同じ)
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                lblMessage.Visible = True
                picLoaded.Visible = True
            End If

        End Using

    End Sub

    ''' <summary>
    ''' OnLogoutメソッド
    ''' </summary>
    Protected Overrides Function OnLogout() As Boolean

        ' Returning False cancels the logout; the step's comment label text is used as the
        ' confirmation dialog's title.
        If ComControl.ComYorokuMessageB.ShowMessage(Me, lblComment.Text, "メニューに戻ります。よろしいですか？" & vbCrLf & _
                                         "※これまでの設定は保存されています。") = System.Windows.Forms.DialogResult.No Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' OnStopメソッド(Backイメージ作成の為オーバーライド)
    ''' </summary>
    ''' <returns></returns>
    Protected Overrides Function OnStop() As Boolean

        ' The back target is step 3 normally and step 2 in the StepNo 13 variant; SaveProc
        ' persists it.
        Dim intNextStep As Integer = 3
        If StepNo = 13 Then
            intNextStep = 2
        End If
        Return SaveProc(intNextStep)
    End Function

    ''' <summary>
    ''' OnNextメソッド(Nextイメージ作成の為オーバーライド)
    ''' </summary>
    ''' <returns></returns>
    Protected Overrides Function OnNext() As Boolean

        ' The next target is step 4 normally and step 3 in the StepNo 13 variant, one lower in
        ' both cases than in the normal wizard.
        Dim intNextStep As Integer = 4
        If StepNo = 13 Then
            intNextStep = 3
        End If
        Return SaveProc(intNextStep)
    End Function

    ''' <summary>
    ''' SaveProc
    ''' </summary>
    ''' <param name="intNextStep"></param>
    ''' <returns></returns>
    Private Function SaveProc(ByVal intNextStep As Integer) As Boolean

        ' The catch rolls back and rethrows, so the function returns normally only with True;
        ' failures reach the caller as exceptions.
        Dim blnReturn As Boolean = True
        Dim db As New ComLib.DB.clsDB

        Try
            db.Connect()
            db.BeginTransaction()
            'ステップ№を更新
            If StepNo <> 13 Then
                G_M_SYSTEM.WizardStep = intNextStep
                G_M_SYSTEM.Update(db)
            Else
                '2013.05.07 id:002↓
                If ウイザード Then
                    'ステップ№を更新
                    G_M_KANRI(0).StepNo = intNextStep
                    G_M_KANRI(0).Update(db)
                End If
                '2013.05.07 id:002↑
            End If
            db.Commit()
        Catch ex As Exception
            db.RollBack()
            blnReturn = False
            Throw
        Finally
            ' Disconnect runs after either commit or rollback, so the connection is closed on
            ' every path.
            db.DisConnect(True)
        End Try

        Return blnReturn
    End Function

    ''' <summary>
    ''' ひまわり先生より児童情報読み込み
    ''' </summary>
    ''' <param name="frmParent"></param>
    ''' <param name="intReadType">読み込み種別 0：ウイザード　1：データ管理</param>
    ''' <returns></returns>
    Public Shared Function LoadHimawariJido(ByVal frmParent As System.Windows.Forms.Form, ByVal intReadType As Enum読み込み種別) As Boolean

        'ひまわり初期フォルダを選択
        Dim strFileName As String = ComShare.clsUtil.SelectHimawariEx(frmParent, "Data", G_M_SYSTEM.Nendo, String.Empty)
        ' An empty result from the file selection ends the load with False before any database is
        ' touched.
        If String.IsNullOrEmpty(strFileName) Then
            Return False
        End If

        ' The chosen file is passed on to the overload that does the actual import.
        Return LoadHimawariJido(frmParent, intReadType, strFileName)

    End Function

    ''' <summary>
    ''' 外部アプリのデータベース（選択済みのファイル）から児童情報読み込み
    ''' </summary>
    Public Shared Function LoadHimawariJido(ByVal frmParent As System.Windows.Forms.Form, ByVal intReadType As Enum読み込み種別, ByVal strFileName As String) As Boolean

        ' Works in phases: read all source records, validate classes against the current year per
        ' read type, build D_JIDO records from the kept pupils, then save pupils and contacts
        ' together.
        Dim db As ComLib.DB.clsDB
        Dim lstHimaJido As PRJ_DBAccess.LIST_D_JIDO

        db = New ComLib.DB.clsDB
        ' The same clsDB object first opens the selected external file and is later reused with
        ' Connect for the application database.
        db.ConnectHima(strFileName)

        '取り込む児童を抽出
        Dim lstHimaData As New PRJ_DBAccess.LIST_JD_BASE
        Try
            ' The source connection is closed in Finally even if loading fails; everything after
            ' this works on lstHimaData in memory.
            lstHimaData.LoadData(db)
        Catch ex As Exception
            Throw
        Finally
            db.DisConnect(True)
        End Try

        'クラスリストを取得    
        Dim NenKumiList As List(Of PRJ_DBAccess.NenKumi) = lstHimaData.GetNenKumi()
        ' A source without any class gives a message and False, in every read type.
        If NenKumiList.Count = 0 Then
            ComControl.ComYorokuMessageA.ShowMessage(frmParent, "児童情報の取り込み", "クラスデータがありません。")
            Return False
        End If

        ' The new-year variant needs at least one grade 1 class in the source, otherwise nothing
        ' can be imported.
        If intReadType = Enum読み込み種別.新年度クラス編成 Then
            'ひまわりの１年生がいるかチェック
            Dim blnFound As Boolean = False
            For Each nenkumi As PRJ_DBAccess.NenKumi In NenKumiList
                If nenkumi.Nen = 1 Then
                    blnFound = True
                    Exit For
                End If
            Next

            If blnFound = False Then
                ComControl.ComYorokuMessageA.ShowMessage(frmParent, "児童情報の取り込み", "{0}", "ひまわり先生に１年生のクラスの登録がありません。")
                Return False
            End If
        End If

        ' Filled only in the data management branch and read only by that branch's pupil filter.
        Dim lstSel児童 As PRJ_DBAccess.LIST_D_NEN_KUMI = Nothing

        ' The contact list is loaded from the application database in every branch, extended with
        ' new contact names during conversion and saved at the end.
        Dim lstD_Renrauk As New PRJ_DBAccess.LIST_D_RENRAKU

        Dim lstAdd学年クラス As New PRJ_DBAccess.LIST_D_NEN_KUMI
        ' Stays True only if none of the considered source classes is already registered in
        ' D_NEN_KUMI for the year; it controls both the completion message and the final return
        ' value.
        Dim blnAdd As Boolean = True
        ''取り込み区分によって、対象を切り分け
        Select Case intReadType
            ' The wizard considers every class found in the source.
            Case Enum読み込み種別.ウイザード
                'ウイザードからは全クラス

                db.Connect()
                '連絡先宛先
                lstD_Renrauk.LoadData(db)

                Try
                    Dim blnClassExist As Boolean = False
                    For Each datHima As PRJ_DBAccess.NenKumi In NenKumiList

                        ' Every class that already has D_SIDO data for the year is flagged before
                        ' the message, and any such class blocks the whole import.
                        If PRJ_DBAccess.LIST_D_SIDO.Exist(db, G_M_SYSTEM.Nendo, datHima.Nen, datHima.Kumi) Then
                            datHima.Exist = True
                            blnClassExist = True
                        End If
                    Next

                    If blnClassExist Then
                        ComControl.ComYorokuMessageA.ShowMessage(frmParent, "児童情報の取り込み", "取込対象のクラスデータが既に存在するため、取込できません。")
                        Return False
                    End If

                    Dim lstD_NenKumi As New PRJ_DBAccess.LIST_D_NEN_KUMI
                    lstD_NenKumi.LoadData(db, G_M_SYSTEM.Nendo)
                    ' Classes not registered in D_NEN_KUMI go to lstAdd学年クラス, and their pupils are
                    ' skipped later. Example: source has 1-1 and 1-2, only 1-1 is registered, so
                    ' 1-2 is listed, blnAdd becomes False, and only the pupils of 1-1 are
                    ' imported.
                    For Each datHima As PRJ_DBAccess.NenKumi In NenKumiList
                        Dim datClass As PRJ_DBAccess.D_NEN_KUMI = lstD_NenKumi.FindData(datHima.Nen, datHima.Kumi)
                        If datClass Is Nothing Then
                            Dim datNew As New PRJ_DBAccess.D_NEN_KUMI
                            datNew.Gakunen = datHima.Nen
                            datNew.Kumi = datHima.Kumi
                            lstAdd学年クラス.Add(datNew)
                        Else
                            '有り
                            blnAdd = False
                        End If
                    Next

                Catch ex As Exception
                    Throw
                Finally
                    db.DisConnect(True)
                End Try

            ' The list handed to F_SelectNenKumi is the one checked and used for filtering
            ' afterwards, so the pupils imported depend on what the dialog leaves in it.
            Case Enum読み込み種別.データ管理
                'データ管理からは選択されたクラス

                Dim frmSelectClass As New F_SelectNenKumi
                Try
                    Dim lstSelect学年 As New PRJ_DBAccess.LIST_D_NEN_KUMI
                    For Each datNen As PRJ_DBAccess.NenKumi In NenKumiList
                        Dim datSelect学年 As New PRJ_DBAccess.D_NEN_KUMI
                        datSelect学年.Gakunen = datNen.Nen
                        datSelect学年.Kumi = datNen.Kumi
                        lstSelect学年.Add(datSelect学年)
                    Next

                    frmSelectClass.L_NEN_KUMI = lstSelect学年

                    ' Cancelling returns False before the application database is opened.
                    If frmSelectClass.ShowDialog(frmParent) = Windows.Forms.DialogResult.Cancel Then
                        Return False
                    End If

                    db.Connect()
                    '連絡先宛先
                    lstD_Renrauk.LoadData(db)

                    Try
                        '既に存在するクラスがあれば、
                        For Each dat学年 As PRJ_DBAccess.D_NEN_KUMI In lstSelect学年

                            ' The first selected class that already has D_SIDO data for the year
                            ' aborts the import.
                            If PRJ_DBAccess.LIST_D_SIDO.Exist(db, G_M_SYSTEM.Nendo, dat学年.Gakunen, dat学年.Kumi) Then
                                'エラー
                                ComControl.ComYorokuMessageA.ShowMessage(frmParent, "児童情報の取り込み", "取込対象のクラスデータが既に存在するため、取込できません。")
                                Return False
                            End If
                        Next

                        Dim lstノーマル学年クラス As New PRJ_DBAccess.LIST_D_NEN_KUMI
                        Dim lstＮ無し学年クラス As New PRJ_DBAccess.LIST_D_NEN_KUMI

                        lstノーマル学年クラス.LoadData(db, G_M_SYSTEM.Nendo)
                        For Each add学年クラス As PRJ_DBAccess.D_NEN_KUMI In lstSelect学年
                            Dim datClass As PRJ_DBAccess.D_NEN_KUMI = lstノーマル学年クラス.FindData(add学年クラス.Gakunen, add学年クラス.Kumi)
                            If datClass Is Nothing Then
                                '無し
                                Dim datNoCLass As New PRJ_DBAccess.D_NEN_KUMI
                                datNoCLass.Gakunen = add学年クラス.Gakunen
                                datNoCLass.Kumi = add学年クラス.Kumi
                                lstＮ無し学年クラス.Add(datNoCLass)
                            End If
                        Next

                        ' Unlike the wizard, one unregistered selected class stops the whole
                        ' import; the missing classes are shown and nothing is saved.
                        If lstＮ無し学年クラス.Count > 0 Then
                            Using frmMsg As New F_NotExistClass
                                frmMsg.P_NENKUMI = lstＮ無し学年クラス
                                frmMsg.ShowDialog(frmParent)
                            End Using
                            Return False
                        End If

                        lstSel児童 = lstSelect学年
                    Catch ex As Exception
                        Throw
                    Finally
                        db.DisConnect(True)
                    End Try

                Finally
                    ' The outer Finally disposes the selection dialog on every exit, including the
                    ' early returns above.
                    If frmSelectClass IsNot Nothing Then
                        frmSelectClass.Dispose()
                    End If
                End Try
            ' Same checks as the wizard branch, limited to grade 1 classes.
            Case Enum読み込み種別.新年度クラス編成
                Dim blnClassExist As Boolean = False
                db.Connect()
                '連絡先宛先
                lstD_Renrauk.LoadData(db)

                Try
                    For Each datHima As PRJ_DBAccess.NenKumi In NenKumiList
                        If datHima.Nen = 1 Then
                            If PRJ_DBAccess.LIST_D_SIDO.Exist(db, G_M_SYSTEM.Nendo, datHima.Nen, datHima.Kumi) Then
                                datHima.Exist = True
                                blnClassExist = True
                            End If
                        End If
                    Next

                    If blnClassExist Then
                        ComControl.ComYorokuMessageA.ShowMessage(frmParent, "児童情報の取り込み", "取込対象のクラスデータが既に存在するため、取込できません。")
                        Return False
                    End If

                    Dim lstD_NenKumi As New PRJ_DBAccess.LIST_D_NEN_KUMI
                    lstD_NenKumi.LoadData(db, G_M_SYSTEM.Nendo)
                    For Each datHima As PRJ_DBAccess.NenKumi In NenKumiList
                        If datHima.Nen <> 1 Then
                            Continue For
                        End If
                        Dim datClass As PRJ_DBAccess.D_NEN_KUMI = lstD_NenKumi.FindData(datHima.Nen, datHima.Kumi)
                        If datClass Is Nothing Then
                            Dim datNew As New PRJ_DBAccess.D_NEN_KUMI
                            datNew.Gakunen = datHima.Nen
                            datNew.Kumi = datHima.Kumi
                            lstAdd学年クラス.Add(datNew)
                        Else
                            '有り
                            blnAdd = False
                        End If
                    Next

                Catch ex As Exception
                    Throw
                Finally
                    db.DisConnect(True)
                End Try
        End Select

        lstHimaJido = New PRJ_DBAccess.LIST_D_JIDO

        ' Each source record is either skipped by the read-type filter below or converted to one
        ' D_JIDO record.
        For Each datHimaJido As PRJ_DBAccess.JD_BASE In lstHimaData
            ''取り込み区分によって、対象を切り分け
            Select Case intReadType
                ' Keeps only pupils whose grade and class match a selected entry.
                Case Enum読み込み種別.データ管理
                    '対象かどうか

                    Dim blnExist As Boolean = False
                    For Each dat児童学年 As PRJ_DBAccess.D_NEN_KUMI In lstSel児童
                        If dat児童学年.Gakunen = datHimaJido.Nen AndAlso dat児童学年.Kumi = datHimaJido.Kumi Then
                            blnExist = True
                            Exit For
                        End If
                    Next

                    If blnExist = False Then
                        Continue For
                    End If

                ' Skips pupils whose class was found unregistered, so only registered classes are
                ' imported.
                Case Enum読み込み種別.ウイザード
                    '対象かどうか
                    Dim blnExist As Boolean = False
                    For Each dat児童学年 As PRJ_DBAccess.D_NEN_KUMI In lstAdd学年クラス
                        If dat児童学年.Gakunen = datHimaJido.Nen AndAlso dat児童学年.Kumi = datHimaJido.Kumi Then
                            blnExist = True
                            Exit For
                        End If
                    Next

                    If blnExist Then
                        Continue For
                    End If
                ' Non-grade-1 pupils are dropped first, then pupils of unregistered grade 1
                ' classes.
                Case Enum読み込み種別.新年度クラス編成
                    If datHimaJido.Nen <> 1 Then
                        Continue For
                    End If
                    '対象かどうか
                    Dim blnExist As Boolean = False
                    For Each dat児童学年 As PRJ_DBAccess.D_NEN_KUMI In lstAdd学年クラス
                        If dat児童学年.Gakunen = datHimaJido.Nen AndAlso dat児童学年.Kumi = datHimaJido.Kumi Then
                            blnExist = True
                            Exit For
                        End If
                    Next

                    If blnExist Then
                        Continue For
                    End If
            End Select

            Dim datHIma児童 As New PRJ_DBAccess.D_JIDO
            datHIma児童.Nendo = G_M_SYSTEM.Nendo
            datHIma児童.Gakunen = datHimaJido.Nen
            datHIma児童.Kumi = datHimaJido.Kumi
            datHIma児童.Syuseki = datHimaJido.MeiboNo
            datHIma児童.Name = datHimaJido.Name
            datHIma児童.FName = datHimaJido.FName

            ' Code "1" and "2" map to the stored text; any other code, empty included, leaves Sex
            ' empty.
            Select Case datHimaJido.Sex
                Case "1" : datHIma児童.Sex = "男"
                Case "2" : datHIma児童.Sex = "女"
                Case Else : datHIma児童.Sex = String.Empty
            End Select

            'ID:0001↓↓↓
            '生年データが２桁の場合、「1988」を足す
            If datHimaJido.Seinen < 0 Then
                ' Negative values are copied unchanged, values from 0 to 999 get 1988 added (12
                ' becomes 2000, 0 becomes 1988), and 1000 or more is copied unchanged.
                datHIma児童.SeiNen = datHimaJido.Seinen
            ElseIf datHimaJido.Seinen < 1000 Then
                datHIma児童.SeiNen = datHimaJido.Seinen + 1988
            Else
                datHIma児童.SeiNen = datHimaJido.Seinen
            End If
            'ID:0001↑↑↑

            datHIma児童.SeiTuki = datHimaJido.Seituki
            datHIma児童.SeiHi = datHimaJido.Seihi
            datHIma児童.PostNumber = datHimaJido.Yubin
            datHIma児童.Address1 = datHimaJido.Adre
            datHIma児童.Hogosya = datHimaJido.Hogo
            datHIma児童.TensyutuNen = datHimaJido.Tennen
            datHIma児童.TensyutuTuki = datHimaJido.Tentuki
            datHIma児童.TensyutuHi = datHimaJido.Tenhi
            datHIma児童.TensyutuFlag = datHimaJido.TenFlg
            datHIma児童.Tel = datHimaJido.Tel
            datHIma児童.TelKin1 = datHimaJido.Telkin1
            datHIma児童.TelKin2 = datHimaJido.Telkin2
            datHIma児童.Renraku1 = datHimaJido.Renraku
            datHIma児童.Memo = datHimaJido.FMemo

            ' The pupil is added before its contact is checked, so pupils with or without a
            ' contact are all saved.
            lstHimaJido.Add(datHIma児童)

            ' A contact name not yet in the list is appended with Orderby set to the current count
            ' plus one; with 5 entries the new one gets 6.
            If String.IsNullOrEmpty(datHIma児童.Renraku1) = False Then
                Dim datRenraku1 As PRJ_DBAccess.D_RENRAKU = lstD_Renrauk.FindData(datHIma児童.Renraku1)
                If datRenraku1 Is Nothing Then
                    datRenraku1 = New PRJ_DBAccess.D_RENRAKU
                    datRenraku1.Orderby = lstD_Renrauk.Count + 1
                    datRenraku1.Renraku = datHIma児童.Renraku1
                    lstD_Renrauk.Add(datRenraku1)
                End If
            End If

        Next

        '更新する(既存との競合は、いったん、考慮していない)
        db.Connect()
        ' Pupils and contacts are written in one transaction, so a failure in either rolls back
        ' both.
        Try
            db.BeginTransaction()
            lstHimaJido.Update(db, False)
            lstD_Renrauk.Update(db)
            db.Commit()
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

        ' Data management always reports completion; the other types report it only when at least
        ' one considered class was already registered.
        If intReadType = Enum読み込み種別.データ管理 OrElse blnAdd = False Then
            ComControl.ComYorokuMessageA.ShowMessage(frmParent, "児童情報の取り込み", "{0}しました。", "児童情報の取り込みが完了")
        End If

        Select Case intReadType
            Case Enum読み込み種別.ウイザード, Enum読み込み種別.新年度クラス編成
                ' Unregistered classes are shown as a warning; if no considered class was
                ' registered, no pupil passed the filter and False keeps the step's loaded
                ' indicator hidden.
                If lstAdd学年クラス.Count > 0 Then
                    Using frmMsg As New F_NotExistClass
                        frmMsg.P_NENKUMI = lstAdd学年クラス
                        frmMsg.P_WARNING = True
                        frmMsg.ShowDialog(frmParent)
                    End Using

                    If blnAdd Then
                        Return False
                    End If

                End If

        End Select

        ' True tells the caller pupils were imported, which btnHimawari_Click shows with the
        ' loaded indicator.
        Return True

    End Function

End Class
