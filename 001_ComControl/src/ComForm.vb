' Gives application forms shared error handling and a fixed window behaviour. Creating a form
' hooks the UI-thread and app-domain unhandled-exception events, and disposing it unhooks them.
' Each handler appends the error and its stack trace to the log at Path.P_LogPass when that folder
' exists, then shows a message. For one specific exception message it asks the user to restart and
' ends the process. The form also disables closing through the system menu and, under Mono, turns
' off automatic scaling.
Option Strict On
Option Explicit On

Imports ComShare.GL

Public Class ComForm

#Region "コンストラクタ"

    '----------------------------------------------------------------------------------------------------------
    '   処理概要    :   コンストラクタ
    '   引数        :   
    '   戻り値      :
    '   備考        :
    '----------------------------------------------------------------------------------------------------------
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        ' ユーザーによって捕捉されなかった例外を処理するイベント ハンドラを追加します
        AddHandler Application.ThreadException, AddressOf Application_ThreadException

        ' UnhandledExceptionイベントの処理メソッドを追加します
        AddHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException

        ' 破棄時に上記のイベント ハンドラを削除します
        AddHandler Me.Disposed, AddressOf ComForm_Disposed


    End Sub

    ''' <summary>
    ''' Both events are static, so without this removal a disposed form would stay referenced by
    ''' them and would keep handling, and showing dialogs for, every later exception.
    ''' </summary>
    Private Sub ComForm_Disposed(ByVal sender As Object, ByVal e As EventArgs)
        RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
        RemoveHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
    End Sub

#End Region

#Region " ユーザーによって捕捉されなかった例外を処理するイベント ハンドラ "
    '----------------------------------------------------------------------------------------------------------
    '   処理概要    :   ユーザーによって捕捉されなかった例外を処理するイベント ハンドラ
    '   引数        :   
    '             sender As Object   -   イベント発生元のオブジェクト
    '             e As ThreadExceptionEventsArgs   -   イベントデータを格納しているオブジェクト
    '   戻り値      :   
    '   備考        :   
    '   ※このとき使用するLog用のモジュールについてVB6モジュール資産をコピーしております。
    '   　Import(c\ComBase\Module\LogWrite.mod)が必要です。
    '----------------------------------------------------------------------------------------------------------
    Private Sub Application_ThreadException(ByVal sender As System.Object, _
                                            ByVal e As System.Threading.ThreadExceptionEventArgs)

        ' Each ComForm instance adds its own handlers, so with several forms open every one of
        ' them runs this handler for the same exception.
        Dim errorMessage As String  '表示するエラーメッセージ
        Dim filenum As Integer      'ログを落とすファイル番号

        '独自の例外（ApplicationExceptionを継承したものなど）は処理しない
        If Not TypeOf e.Exception Is ApplicationException Then

            'エラーログ書き込み
            If Not String.IsNullOrEmpty(Path.P_LogPass) AndAlso
                System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Path.P_LogPass)) Then
                ' Entry layout is timestamp, the marker TYPE B (TYPE A in the app-domain handler),
                ' the message, a blank line, then the stack trace.
                errorMessage = Now.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf & _
                                "TYPE B" & vbCrLf & _
                                "【エラー内容】" & vbCrLf & _
                                e.Exception.Message & vbCrLf & vbCrLf & _
                                "【スタックトレース】" & vbCrLf & _
                                e.Exception.StackTrace

                ' FreeFile returns an unused VB file number, and Append mode creates the log file
                ' if it does not yet exist.
                filenum = FreeFile()
                FileOpen(filenum, Path.P_LogPass, OpenMode.Append, OpenAccess.Write)
                PrintLine(filenum, errorMessage)
                FileClose(filenum)     'ファイルのクローズ

            End If

        End If

        ' An ApplicationException shows its own message and closes this form, while any other
        ' exception shows the generic system-error text and the form stays open.
        If TypeOf e.Exception Is ApplicationException Then
            'メッセージの表示
            MessageBox.Show(e.Exception.Message, clsGlobal.G_Title, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            Me.Close()

        Else
            'メッセージの表示
            MessageBox.Show("システムエラーが発生しました。" & vbCrLf & _
                            "詳細はログを参照してください。" & vbCrLf & _
                            "この画面での登録・変更は反映されません。", _
                            clsGlobal.G_Title, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Compares against the Japanese text of the framework message for an exception raised by
        ' an external component, which is treated as a lost network connection.
        If e.Exception.Message = "外部コンポーネントが例外をスローしました。" Then
            MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & _
                            "再度" & clsGlobal.G_Title & "を起動してください。", _
                            clsGlobal.G_Title, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit code 0 ends the whole process at once, without closing the remaining forms
            ' normally.
            System.Environment.Exit(0)
        End If

    End Sub
#End Region

#Region " UnhandledException "

    '----------------------------------------------------------------------------------------------------------
    '   処理概要    :   ウィザードで捕捉されなかった例外を処理するイベント ハンドラ
    '   引数        :   
    '             sender As Object   -   イベント発生元のオブジェクト
    '             e As UnhandledExceptionEventArgs   -   イベントデータを格納しているオブジェクト
    '   戻り値      :   
    '   備考        :   
    '   ※このとき使用するLog用のモジュールについてVB6モジュール資産をコピーしております。
    '   　Import(c\ComBase\Module\LogWrite.mod)が必要です。
    '----------------------------------------------------------------------------------------------------------
    Private Sub Application_UnhandledException(ByVal sender As System.Object, _
                                               ByVal e As System.UnhandledExceptionEventArgs)

        'エラーメッセージを表示
        'ExceptionオブジェクトをCatchするのと同様の効果を得るには、
        'e.ExceptionObjectをExceptionオブジェクトにキャストする
        'Exception
        Dim ex As Exception = CType(e.ExceptionObject, Exception)

        ' A null ExceptionObject leaves the handler doing nothing at all.
        If ex Is Nothing = False Then

            '捕捉された例外のログ書き込み
            Dim errorMessage As String      '表示するエラーメッセージ
            Dim filenum As Integer         'ログを落とすファイル番号
            ' Same log write as the thread handler, but for exceptions from threads other than the
            ' UI message loop; the runtime still ends the process after this event, so logging
            ' here is the last chance.
            If Not String.IsNullOrEmpty(Path.P_LogPass) AndAlso
                System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Path.P_LogPass)) Then
                errorMessage = Now.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf & _
                                "TYPE A" & vbCrLf & _
                                "【エラー内容】" & vbCrLf & _
                                ex.Message & vbCrLf & vbCrLf & _
                                "【スタックトレース】" & vbCrLf & _
                                ex.StackTrace

                filenum = FreeFile()
                FileOpen(filenum, Path.P_LogPass, OpenMode.Append, OpenAccess.Write)
                PrintLine(filenum, errorMessage)
                FileClose(filenum)     'ファイルのクローズ
            End If


            ' There is no ApplicationException branch here, so every exception gets the generic
            ' text.
            MessageBox.Show("システムエラーが発生しました。" & vbCrLf & _
                            "詳細はログを参照してください。" & vbCrLf & _
                            "この画面での登録・変更は反映されません。", _
                            clsGlobal.G_Title, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            If ex.Message = "外部コンポーネントが例外をスローしました。" Then
                MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & _
                                "再度" & clsGlobal.G_Title & "を起動してください。", _
                                clsGlobal.G_Title, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                System.Environment.Exit(0)
            End If
        End If
    End Sub
#End Region

#Region "WndProc オーバーライド処理(システムメニューを表示しない)"

    '--------------------------------------------------------------------------------
    '機能：   メッセージ処理
    '機能説明:フォーム左上のメニューボタンのみを表示し他は非表示にする
    '   引数：   m : Message
    ' 戻り値：   なし
    '補足説明：
    '   備考：
    '--------------------------------------------------------------------------------
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' &H112 is the Win32 WM_SYSCOMMAND message and &HF060 its SC_CLOSE command, so swallowing
        ' that pair blocks close via the system menu and Alt+F4 while every other message reaches
        ' the base class.
        If m.Msg = &H112 And m.WParam.ToInt32() = &HF060 Then
            'システムメニューからの閉じる操作を無効にする
        Else
            MyBase.WndProc(m)
        End If

    End Sub


    ''' <summary>
    ''' OR-ing in the Win32 class style CS_NOCLOSE (&amp;H200) greys out the Close item and the
    ''' caption close button to match the blocked SC_CLOSE.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams
            param.ClassStyle = param.ClassStyle Or &H200
            Return param
        End Get
    End Property

#End Region

#Region "スケーリング"

    ''' <summary>
    ''' Evaluated once per process; the type Mono.Runtime only resolves when running on Mono.
    ''' </summary>
    Private Shared ReadOnly _OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing    'Monoで実行中

    ''' <summary>
    ''' The designers lay the forms out for a 6x12 font. Mono measures its font larger and, at each
    ''' designer layer, scales again the controls the layers below made, so there the forms keep
    ''' their designed size, as on the Windows they were laid out on.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        If Not _OnMono Then MyBase.ScaleControl(factor, specified)
    End Sub

    ''' <summary>
    ''' Under Mono this returns False so child controls are not rescaled either; on Windows it
    ''' defers to the base value.
    ''' </summary>
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return Not _OnMono AndAlso MyBase.ScaleChildren
        End Get
    End Property

#End Region

End Class
