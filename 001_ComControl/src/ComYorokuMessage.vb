''' <summary>
''' Builds a message dialog base: message templates with numbered placeholders, SetMessage to fill
''' the title and main label, and an OnShown override that sizes and centers the form around its
''' labels. SetMessage must run before the form is shown, since OnShown reads the labels' text,
''' widths and heights as they stand then. Layout uses the inherited _TitleHeight and _BorderWidth
''' plus _MinimumSize and _ButtonHeight, which derived dialogs may overwrite before calling the base
''' OnShown. A label with empty text is skipped in both the width and the height calculation.
''' </summary>
Public Class ComYorokuMessage
    Inherits ComYorokuSubFormBase

    ''' <summary>
    ''' Templates hold {0}, {1} placeholders that SetMessage replaces by position; for example, M000
    ''' with arguments "名簿" and "削除" becomes "名簿を削除します。" followed by a line break and "よろしいですか？".
    ''' </summary>
    Public Const M000 As String = "{0}を{1}します。" & vbNewLine & "よろしいですか？"
    Public Const M001 As String = "{0}が入力されていません。"
    Public Const M002 As String = "{0}が違います。"
    Public Const M003 As String = "{0}には{1}文字以上入力してください。"
    Public Const M004 As String = "{0}が選択されていません。"
    Public Const M005 As String = "{0}を登録しました。"
    Public Const M006 As String = "選択されている{0}を削除します。" & vbNewLine & "よろしいですか？"
    Public Const M007 As String = "{0}しました。"
    Public Const M008 As String = "選択されている{0}はありません。"
    ''' <summary>
    ''' The `_` continuations join the pieces into one constant, and each vbNewLine becomes a line
    ''' break inside the label text.
    ''' </summary>
    Public Const M009 As String = "編集内容を保存しますか？" & vbNewLine _
                                            & "保存しない場合、編集内容が失われます。"
    Public Const M010 As String = "{0}が重複しています。"
    Public Const M011 As String = "{0}～{1}の範囲で入力してください。"
    Public Const M012 As String = "初期設定が完了していません。" & vbNewLine & "管理者の先生でログインし、初期設定を完了させてください。"
    Public Const M013 As String = "初期設定が完了していません。" & vbNewLine & "設定途中の画面に移動します。"
    Public Const M014 As String = "ログインしている先生を削除することはできません。"
    Public Const M015 As String = "既に同じ{0}が登録されています。"
    Public Const M016 As String = "クラス編成が完了していません。" & vbNewLine & "管理者の先生でログインし、クラス編成を完了させてください。"
    Public Const M017 As String = "クラス編成が完了していません。" & vbNewLine & "設定途中の画面に移動します。"
    Public Const M018 As String = "初期設定は以上で終了となります。" & vbNewLine _
                                            & vbNewLine _
                                            & "スキップした設定や、変更したい設定は" & vbNewLine _
                                            & "管理者設定の「基本設定」「データ管理」で設定できます。"

    Public Const M019 As String = "{0}のDATAフォルダではありません。"
    Public Const M020 As String = "バックアップフォルダ が存在しません。" & vbNewLine & "{0}" & vbNewLine & vbNewLine & "バックアップできませんでした。"
    Public Const M021 As String = "バックアップに失敗しました。" & vbNewLine & "指定したフォルダの権限などを確認してください。"
    Public Const M022 As String = "{0}は既に存在します。" & vbNewLine & "上書きしてもよろしいですか？"
    Public Const M023 As String = "指定されたデータベースは破損しています。" & vbNewLine & "バックアップを中止します。"
    Public Const M024 As String = "指定されたデータベースは破損しています。" & vbNewLine & "読み込むことができません。"
    Public Const M025 As String = "指定されたデータベースは{1}のバックアップではありません。"
    Public Const M026 As String = "{0}が指定されていません。"
    Public Const M027 As String = "{0}を復元します。"
    Public Const M028 As String = "入力規則に反しているデータは貼り付けませんでした。"
    Public Const M029 As String = "{0}が間違っています。"
    Public Const M030 As String = "取込対象のクラスデータが既に存在するため、取込できません。"
    Public Const M031 As String = "クラスデータがありません。"
    Public Const M032 As String = "組や出席番号を入力した場合、学年は必須です。"

    Public Const M033 As String = "{0}はありません。"
    Public Const M034 As String = "クラスが設定されていません。" & vbNewLine & "ログインできません。"
    Public Const M035 As String = "ひまわり先生に{0}年のクラスはありません。"
    Public Const M036 As String = "プリンタドライバがインストールされていません。"
    Public Const M037 As String = "Excelがインストールされていません。"
    Public Const M038 As String = "書式取込対象フォルダではありません。書式取込を中止します。"
    Public Const M039 As String = "書式の取り込みが完了しました。"
    Public Const M040 As String = "新規に登録したい児童の学年を選択してください。"
    Public Const M041 As String = "ふりがなが登録されている児童がいません。"
    Public Const M042 As String = "{0}します。" & vbNewLine & "よろしいですか？"

    Public Const M043 As String = "既に印刷された紙に上書き印刷する場合" & vbNewLine _
                                & "プリンタによりずれる可能性があります。" & vbNewLine _
                                & "よろしいですか？"

    Public Const M044 As String = "クラス編成機能は年度更新時に使用します。" & vbNewLine _
                                                         & "翌年度より使用できるようになります。"
    Public Const M045 As String = "利用期間が過ぎています。（{0}まで）" & vbNewLine _
                                                         & "今年度のひまわりＲＯＭより" & vbNewLine _
                                                         & "上書きインストールしてください。"
    Public Const M046 As String = "他の先生が{0}を使用中です。最適化できませんでした。"
    Public Const M047 As String = "全学年選択時は{0}の入力はできません。" & vbNewLine _
                                 & "学年を選択してください。"
    ''' <summary>
    ''' M048 is only a placeholder, so the first argument becomes the whole message.
    ''' </summary>
    Public Const M048 As String = "{0}"
    Public Const M049 As String = "メニューに戻ります。よろしいですか？" & vbNewLine _
                                & "※これまでの設定は保存されています。"
    Public Const M050 As String = "表示中の児童の情報を削除します。" & vbNewLine _
                                & "※指導要録データ含め、システム上から完全に削除します。" & vbNewLine _
                                & vbNewLine _
                                & "よろしいですか？"
    Public Const M051 As String = "新年度のクラス編成設定が完了していません。" & vbNewLine _
                                & "設定画面に移動します。"

    Public Const M052 As String = "{0}がいません。"

    ''' <summary>
    ''' This is the lower bound on the content width before padding is added; derived dialogs may
    ''' replace it before the base OnShown runs.
    ''' </summary>
    Protected _MinimumSize As Integer = 340
    ''' <summary>
    ''' This is the height reserved below the last label for the bottom buttons when the form height
    ''' is computed.
    ''' </summary>
    Protected _ButtonHeight As Integer = 60

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        ' Layout is skipped in the designer so the designed size is kept there.
        If Me.DesignMode = True Then
            Exit Sub
        End If

        ' The content width starts at the main label's width and grows to the widest label that
        ' has text.
        Dim ctrlWidth As Integer = Me.lblMessage.Width


        If String.IsNullOrEmpty(Me.lblRedMessage.Text) = False Then
            ' The fonts are copied only when the red label has text; otherwise the sub label keeps
            ' its own font.
            Me.lblRedMessage.Font = Me.lblMessage.Font
            Me.lblSubMessage.Font = Me.lblMessage.Font
            If Me.lblRedMessage.Width > ctrlWidth Then
                ctrlWidth = Me.lblRedMessage.Width
            End If

        End If

        If String.IsNullOrEmpty(Me.lblSubMessage.Text) = False Then
            If Me.lblSubMessage.Width > ctrlWidth Then
                ctrlWidth = Me.lblSubMessage.Width
            End If
        End If

        'サイズの調整
        If ctrlWidth < _MinimumSize Then
            'サイズの最小値に満たなければ調整する
            ctrlWidth = _MinimumSize
        End If

        'パディング分を追加
        ctrlWidth += 70 * 2 + _BorderWidth * 2

        ' By this point the width is max(widest non-empty label, _MinimumSize) + 140 + 2 ×
        ' _BorderWidth; for example, 200-pixel labels give 480 + 2 × _BorderWidth. Labels then
        ' stack from 40 pixels below the title.
        Dim ctrlHeight As Integer = _TitleHeight + 40

        ' Each label is centered on the final width, and ctrlHeight then advances by the label's
        ' height plus a 10-pixel gap, so the labels stack in the order main, red, sub.
        Me.lblMessage.Location = New Point(CInt(ctrlWidth / 2 - Me.lblMessage.Width / 2), ctrlHeight)
        ctrlHeight += Me.lblMessage.Height + 10

        If String.IsNullOrEmpty(Me.lblRedMessage.Text) = False Then
            Me.lblRedMessage.Location = New Point(CInt(ctrlWidth / 2 - Me.lblRedMessage.Width / 2), ctrlHeight)
            ctrlHeight += Me.lblRedMessage.Height + 10
        End If

        If String.IsNullOrEmpty(Me.lblSubMessage.Text) = False Then
            Me.lblSubMessage.Location = New Point(CInt(ctrlWidth / 2 - Me.lblSubMessage.Width / 2), ctrlHeight)
            ctrlHeight += Me.lblSubMessage.Height + 10
        End If

        '下部ボタンの分
        Dim frmHeight As Integer = ctrlHeight + _BorderWidth + _ButtonHeight + 30

        'フォームの色設定
        Me.lblMessage.BackColor = Color.FromArgb(CInt(231), CInt(236), CInt(230))
        ' All three labels share one background color.
        Me.lblSubMessage.BackColor = Me.lblMessage.BackColor
        Me.lblRedMessage.BackColor = Me.lblMessage.BackColor

        ' The location is shifted by half the size change before resizing, so the form's center
        ' stays put; for example, a 600-wide form shrinking to 480 moves right by 60.
        Me.Location = New Point(CInt(Me.Location.X + (Me.Size.Width - ctrlWidth) / 2), CInt(Me.Location.Y + (Me.Size.Height - frmHeight) / 2))
        Me.Size = New Size(ctrlWidth, frmHeight)
    End Sub

    ''' <summary>
    ''' Every occurrence of "{i}" is replaced with argument i, in index order. Placeholders without
    ''' a matching argument stay in the text as literal text.
    ''' </summary>
    Protected Sub SetMessage(ByVal prmTitle As String, ByVal prmMessage As String, ByVal ParamArray prmArgs() As String)

        Me.TitleString = prmTitle

        For i As Integer = 0 To prmArgs.Length - 1 Step 1
            prmMessage = prmMessage.Replace("{" & i.ToString() & "}", prmArgs(i))
        Next

        ' Only the main label is set here; the red and sub labels keep their current text and are
        ' laid out only if it is non-empty.
        Me.lblMessage.Text = prmMessage

    End Sub

End Class
