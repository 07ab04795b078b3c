' Describes one column of a spread grid: its kind, header title, bound property name, width, and
' input and display settings such as IME mode, alignment, length limits, value lists and print
' width. Each constructor overload sets ColumnType to one Enum列タイプ value and fills only the
' settings that kind uses, so every other property keeps its declared default. The combo box
' constructor chooses between the two drop-down kinds from its editable flag. The three
' evaluation-style constructors fix centred, one-character, IME-disabled input with a preset
' InvalidChar string. No constructor sets CellType, so it stays Nothing until an object is
' assigned to it from outside.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
''' <summary>
''' スプレッドの列内容
''' </summary>
Public Class ComColumnType
    ''' <summary>
    ''' The constructor that runs decides this value, and no constructor changes it afterwards,
    ''' although the ColumnType property setter is public.
    ''' </summary>
    Public Enum Enum列タイプ
        チェックボックス
        ドロップダウン
        ドロップダウンリスト
        テキスト
        数値
        イメージ
        評価
        評定
        記録
    End Enum
    '------------------------------------------------
    ' プロパティ定義
    '------------------------------------------------
    '列種別
    Public Property ColumnType As Enum列タイプ
    'タイトル
    Public Property Title As String = String.Empty
    'プロパティ名
    Public Property PropertyName As String = String.Empty
    '幅
    Public Property Width As Integer = 0
    'IME
    Public Property ImeMode As ImeMode = ImeMode.Disable
    '水平アライメント
    Public Property HAlignment As CellHorizontalAlignment = CellHorizontalAlignment.Left
    'ワードラップ
    Public Property Wordrap As Boolean = False
    '最大文字数
    Public Property MaxLength As Integer = 4000
    '使用可能フラッグ
    Public Property Enabled As Boolean = True
    '垂直表示
    Public Property Vertical As Boolean = False
    '入力不可能文字
    Public Property InvalidChar As String = String.Empty
    '文字列一覧
    Public Property TextList As String() = Nothing
    '値一覧
    Public Property ValueList As String() = Nothing
    'MinValue
    Public Property MinValue As Integer = 0

    'MaxValue
    Public Property MaxValue As Integer = 0

    '評価のため，教科IDとカテゴリIDが必要
    '教科ID
    Public Property SubjectId As Integer = -1

    ''' <summary>
    ''' Like SubjectId, this stays -1 unless the 評価 constructor sets it; the 評定 constructor sets
    ''' only SubjectId, and the 記録 constructor sets neither.
    ''' </summary>
    Public Property KantenId As Integer = -1

    '画像の名称
    Public Property ImageName As String = String.Empty

    'Celltype格納用
    Public Property CellType As Object = Nothing

    ''' <summary>
    ''' No constructor sets this, so it stays -1 until it is assigned from outside.
    ''' </summary>
    Public Property PrintWidth As Integer = -1

    '振り仮名
    Public Property Hurigana As String = String.Empty

    ''' <summary>
    ''' 右に枠線をつけるかどうかフラグをセットする
    ''' </summary>
    Public Property RightBorder As Boolean = True

    ''' <summary>
    ''' バイト数をカウントするか
    ''' </summary>
    ''' <remarks>MaxLngthをバイト数で取得する場合に使用</remarks>
    Public Property LengthAsByte As Boolean = False

    '---------------------------------------------------
    ' チェックボックスコンストラクタ
    '---------------------------------------------------
    Public Sub New(prmPropertyName As String)
        ' Check box column: only the property name is given, so Title stays empty and the width is
        ' fixed at 32.
        ColumnType = Enum列タイプ.チェックボックス
        PropertyName = prmPropertyName
        Width = 32
    End Sub

    '--------------------------------------------------
    ' イメージコンストラクタ
    '--------------------------------------------------
    Public Sub New(prmTitle As String, prmPropertyName As String, prmImageName As String, prmWidth As Integer)
        ' Image column: the image name is stored as given, and alignment, IME mode and length keep
        ' their defaults.
        ColumnType = Enum列タイプ.イメージ
        Title = prmTitle
        PropertyName = prmPropertyName
        ImageName = prmImageName
        Width = prmWidth
    End Sub

    '--------------------------------------------------
    ' テキストイメージコンストラクタ
    '--------------------------------------------------
    Public Sub New(prmTitle As String,
                   prmPropertyName As String,
                   prmWidth As Integer,
                   Optional prmHAlignment As CellHorizontalAlignment = CellHorizontalAlignment.Left,
                   Optional prmIme As ImeMode = ImeMode.Disable,
                   Optional prmWordrap As Boolean = False,
                   Optional prmMaxLength As Integer = 4000,
                   Optional blnEnabled As Boolean = True,
                   Optional blnLengthAsByte As Boolean = False)
        ' Text column: every optional argument is copied, so leaving them out reproduces the
        ' property defaults, for example MaxLength 4000 and Enabled True. LengthAsByte is set only
        ' by this constructor.
        ColumnType = Enum列タイプ.テキスト
        Title = prmTitle
        PropertyName = prmPropertyName
        Width = prmWidth
        ImeMode = prmIme
        HAlignment = prmHAlignment
        Wordrap = prmWordrap
        MaxLength = prmMaxLength
        Enabled = blnEnabled
        LengthAsByte = blnLengthAsByte
    End Sub

    '--------------------------------------------------
    ' 評価イメージコンストラクタ
    '--------------------------------------------------
    Public Sub New(prmPropertyName As String,
                   prmWidth As Integer,
                   prmSubjectId As Integer,
                   prmKantenId As Integer)
        ' Evaluation column keyed by both SubjectId and KantenId. Title is not set and stays
        ' empty, unlike the 評定 and 記録 constructors, which set it to 評定.
        ColumnType = Enum列タイプ.評価
        PropertyName = prmPropertyName
        Width = prmWidth
        SubjectId = prmSubjectId
        KantenId = prmKantenId
        ImeMode = ImeMode.Disable
        HAlignment = CellHorizontalAlignment.Center
        ' Input is limited to one character, centred, with IME disabled. The next two constructors
        ' repeat these fixed settings and differ only in their InvalidChar string.
        MaxLength = 1
        Wordrap = False
        InvalidChar = "abcABC"
        Enabled = True
    End Sub

    '--------------------------------------------------
    ' 評価(文字)イメージコンストラクタ
    '--------------------------------------------------
    Public Sub New(prmPropertyName As String,
                   prmWidth As Integer,
                   prmSubjectId As Integer)
        ' This overload differs from the 評価 overload only in taking three arguments instead of
        ' four, so callers select it by leaving out the KantenId argument.
        ColumnType = Enum列タイプ.評定
        PropertyName = prmPropertyName
        Title = "評定"
        Width = prmWidth
        SubjectId = prmSubjectId
        ImeMode = ImeMode.Disable
        HAlignment = CellHorizontalAlignment.Center
        MaxLength = 1
        Wordrap = False
        InvalidChar = "abcABC123"
        Enabled = True
    End Sub

    '--------------------------------------------------
    ' 評価(記録)イメージコンストラクタ
    '--------------------------------------------------
    Public Sub New(prmPropertyName As String,
                   prmWidth As Integer)

        ' Passing two arguments selects this overload. SubjectId and KantenId stay -1, and Title
        ' gets the same 評定 text as the previous constructor.
        ColumnType = Enum列タイプ.記録
        PropertyName = prmPropertyName
        Title = "評定"
        Width = prmWidth
        ImeMode = ImeMode.Disable
        HAlignment = CellHorizontalAlignment.Center
        MaxLength = 1
        Wordrap = False
        InvalidChar = "zZ"
        Enabled = True
    End Sub

    '--------------------------------------------------
    ' コンボリストイメージコンストラクタ
    '--------------------------------------------------
    Public Sub New(prmTitle As String,
                   prmPropertyName As String,
                   prmWidth As Integer,
                   prmTextList As String(),
                   prmValueList As String(),
                   prmEditable As Boolean,
                   Optional prmHAlignment As CellHorizontalAlignment = CellHorizontalAlignment.Left,
                   Optional prmIme As ImeMode = ImeMode.Disable,
                   Optional prmWordrap As Boolean = False,
                   Optional prmMaxLength As Integer = 4000,
                   Optional blnEnabled As Boolean = True)

        ' The editable flag picks the kind: True gives ドロップダウン and False gives ドロップダウンリスト. All
        ' other settings are applied the same way in both cases.
        If prmEditable = True Then
            ColumnType = Enum列タイプ.ドロップダウン

        Else
            ColumnType = Enum列タイプ.ドロップダウンリスト

        End If

        Title = prmTitle
        PropertyName = prmPropertyName
        Width = prmWidth
        ImeMode = prmIme
        HAlignment = prmHAlignment
        Wordrap = prmWordrap
        MaxLength = prmMaxLength
        Enabled = blnEnabled
        ' TextList and ValueList hold the same array references that were passed in, including
        ' Nothing.
        TextList = prmTextList
        ValueList = prmValueList
    End Sub

    '--------------------------------------------------
    ' 数値イメージコンストラクタ
    '--------------------------------------------------
    Public Sub New(prmTitle As String,
                   prmPropertyName As String,
                   prmWidth As Integer,
                   intMinValue As Integer,
                   intMaxValue As Integer,
                   Optional prmHAlignment As CellHorizontalAlignment = CellHorizontalAlignment.Left,
                   Optional blnEnabled As Boolean = True)

        ' Numeric column: ImeMode is forced to Disable whatever the caller wants, MaxLength keeps
        ' 4000 and Wordrap stays False. MinValue and MaxValue are set only by this constructor and
        ' otherwise stay 0.
        ColumnType = Enum列タイプ.数値
        Title = prmTitle
        PropertyName = prmPropertyName
        Width = prmWidth
        ImeMode = ImeMode.Disable
        HAlignment = prmHAlignment
        Enabled = blnEnabled
        MinValue = intMinValue
        MaxValue = intMaxValue


    End Sub

End Class
