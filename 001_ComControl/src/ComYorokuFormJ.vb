' A base form for the application's screens that chooses a header icon and title from a
' screen-kind value, and swaps visibility with its owner form. On show it hides the owner, and on
' close it shows the owner again. It also moves values between an owner data object and its custom
' input controls. SetData, SaveData and IsModified scan the form's direct children and pass each
' Panel to a shared overload of the same name. That overload recurses through nested panels, so a
' control is reached only if every container above it is a Panel.
Imports System.ComponentModel
Public Class ComYorokuFormJ
    Inherits ComControl.ComYorokuFormB

    Public Sub New()

        InitializeComponent()

    End Sub

#Region "列挙体"

    ''' <summary>
    ''' 画面種別
    ''' </summary>
    Public Enum Enum画面種別
        ''' <summary>児童情報</summary>
        児童情報
        ''' <summary>指導要録</summary>
        指導要録
        ''' <summary>名簿印刷</summary>
        名簿印刷
        ''' <summary>基本設定</summary>
        基本設定
        ''' <summary>データ管理</summary>
        データ管理
        ''' <summary>新年度のクラス編成</summary>
        新年度のクラス編成
        ''' <summary>未定義</summary>
        未定義
        ''' <summary>児童情報の一覧画面(F_JidoInfo)が使う名前。児童情報と同じ画面種別</summary>
        Main = 児童情報
        ''' <summary>指導要録の各項目の一覧画面(F_ListBase)が使う名前。指導要録と同じ画面種別</summary>
        帳票出力 = 指導要録
    End Enum

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' Defaults to 未定義, which has no case in either Select in OnLoad, so the icon and title keep
    ''' their designer values; Main and 帳票出力 share values with 児童情報 and 指導要録 and so take those same
    ''' cases.
    ''' </summary>
    Private _WindowType As Enum画面種別 = Enum画面種別.未定義

    ''' <summary>
    ''' 画面種別を取得・設定する
    ''' </summary>
    <DefaultValue(GetType(Enum画面種別), "未定義")> _
    Public Property 画面種別() As Enum画面種別
        Get
            画面種別 = _WindowType
        End Get
        Set(ByVal value As Enum画面種別)
            ' Only stores the value; the icon and title are applied in OnLoad, so the kind must be
            ' set before the form loads to change the header.
            _WindowType = value
        End Set
    End Property

    Private _SubTitle As String = String.Empty

    ''' <summary>
    ''' サブタイトルを取得・設定する
    ''' </summary>
    <DefaultValue("")> _
    Public Property SubTitle() As String
        Get
            SubTitle = _SubTitle
        End Get
        Set(ByVal value As String)
            ' Unlike 画面種別, the label is updated at once, so the subtitle may be changed at any
            ' time after construction.
            _SubTitle = value
            lblSubTitle.Text = _SubTitle
        End Set

    End Property

#End Region

#Region "継承メソッド"

    ''' <summary>
    ''' イベント初期化
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        ' 化粧レイヤー設定
        picTitleBar.ImageName = "bkg_hdr_02"

        ' The icon is chosen before the base load runs, so Load handlers already see it, e.g. 名簿印刷
        ' gives icon_hdr_meiboinsatsu.
        Select Case _WindowType
            Case Enum画面種別.児童情報
                picIcon.ImageName = "icon_hdr_jidou"
            Case Enum画面種別.指導要録
                picIcon.ImageName = "icon_hdr_youroku"
            Case Enum画面種別.名簿印刷
                picIcon.ImageName = "icon_hdr_meiboinsatsu"
            Case Enum画面種別.基本設定
                picIcon.ImageName = "icon_hdr_kihonsettei"
            Case Enum画面種別.データ管理
                picIcon.ImageName = "icon_hdr_data"
            Case Enum画面種別.新年度のクラス編成
                picIcon.ImageName = "icon_hdr_new_class"
        End Select

        ' The title is written only after this call, so for the six listed kinds any title text
        ' set during the base load is replaced.
        MyBase.OnLoad(e)

        Select Case _WindowType
            Case Enum画面種別.児童情報
                lblTitle.Text = "児童情報"
            Case Enum画面種別.指導要録
                lblTitle.Text = "指導要録"
            Case Enum画面種別.名簿印刷
                lblTitle.Text = "名簿印刷"
            Case Enum画面種別.基本設定
                lblTitle.Text = "基本設定"
            Case Enum画面種別.データ管理
                lblTitle.Text = "データ管理"
            Case Enum画面種別.新年度のクラス編成
                lblTitle.Text = "新年度のクラス編成"
        End Select

    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        ' In the designer there is no real owner window to hide, so the method stops after the
        ' base call.
        If Me.DesignMode Then
            Exit Sub
        End If
        ' Runs after the base call, so Shown handlers fire while the owner is still visible; with
        ' no owner nothing is hidden.
        If Me.Owner Is Nothing Then
        Else
            Me.Owner.Hide()
        End If
    End Sub
    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
        If Me.DesignMode Then
            Exit Sub
        End If
        ' Reverses the hide done in OnShown, so the owner comes back once this form has closed.
        If Me.Owner Is Nothing Then
        Else
            Me.Owner.Show()
        End If
    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' オーナーデータをコントロールに割り振る
    ''' </summary>
    Public Sub SetData(ByVal DAT As Object)
        Dim item As Control

        ' Only direct children are visited here; a Panel is handed to the shared overload, and
        ' other control types fall through unchanged.
        For Each item In Me.Controls
            If TypeOf item Is Panel Then
                ' item is typed as Control, so this call resolves to the shared SetData(Control,
                ' Object) overload and not to a recursive call of this method.
                SetData(item, DAT)
            ElseIf TypeOf item Is ComYorokuEdit Then
                Dim WK As ComYorokuEdit = item
                WK.SetData(DAT)
            ElseIf TypeOf item Is ComYorokuMaskedEdit Then
                Dim WK As ComYorokuMaskedEdit = item
                WK.SetData(DAT)
            ElseIf TypeOf item Is ComYorokuCombobox Then
                Dim WK As ComYorokuCombobox = item
                WK.SetData(DAT)
            ElseIf TypeOf item Is ComYorokuCheckBox Then
                Dim WK As ComYorokuCheckBox = item
                WK.SetData(DAT)
            End If
        Next

    End Sub

    ''' <summary>
    ''' オーナーデータをコントロールに割り振る
    ''' </summary>
    Public Shared Sub SetData(ByVal p As Control, ByVal DAT As Object)
        Dim item As Control

        ' Recurses into each nested Panel, e.g. a Panel inside a Panel inside the form is reached
        ' at depth two.
        For Each item In p.Controls
            If TypeOf item Is Panel Then
                SetData(item, DAT)
            ElseIf TypeOf item Is ComYorokuEdit Then
                Dim WK As ComYorokuEdit = item
                WK.SetData(DAT)
            ElseIf TypeOf item Is ComYorokuMaskedEdit Then
                Dim WK As ComYorokuMaskedEdit = item
                WK.SetData(DAT)
            ElseIf TypeOf item Is ComYorokuCombobox Then
                Dim WK As ComYorokuCombobox = item
                WK.SetData(DAT)
            ElseIf TypeOf item Is ComYorokuCheckBox Then
                Dim WK As ComYorokuCheckBox = item
                WK.SetData(DAT)
            End If
        Next

    End Sub

    ''' <summary>
    ''' コントロールからオーナーデータに割り振る
    ''' </summary>
    Public Sub SaveData(ByVal DAT As Object)
        Dim item As Control

        ' Mirror of SetData, copying control values back into DAT through the same panel walk and
        ' the same four control types.
        For Each item In Me.Controls
            If TypeOf item Is Panel Then
                SaveData(item, DAT)
            ElseIf TypeOf item Is ComYorokuEdit Then
                Dim WK As ComYorokuEdit = item
                WK.SaveData(DAT)
            ElseIf TypeOf item Is ComYorokuMaskedEdit Then
                Dim WK As ComYorokuMaskedEdit = item
                WK.SaveData(DAT)
            ElseIf TypeOf item Is ComYorokuCombobox Then
                Dim WK As ComYorokuCombobox = item
                WK.SaveData(DAT)
            ElseIf TypeOf item Is ComYorokuCheckBox Then
                Dim WK As ComYorokuCheckBox = item
                WK.SaveData(DAT)
            End If
        Next

    End Sub

    ''' <summary>
    ''' コントロールからオーナーデータに割り振る
    ''' </summary>
    Public Shared Sub SaveData(ByVal p As Control, ByVal DAT As Object)
        Dim item As Control

        ' Panels are walked in the same order as SetData, so each control writes back to the DAT
        ' it was filled from.
        For Each item In p.Controls
            If TypeOf item Is Panel Then
                SaveData(item, DAT)
            ElseIf TypeOf item Is ComYorokuEdit Then
                Dim WK As ComYorokuEdit = item
                WK.SaveData(DAT)
            ElseIf TypeOf item Is ComYorokuMaskedEdit Then
                Dim WK As ComYorokuMaskedEdit = item
                WK.SaveData(DAT)
            ElseIf TypeOf item Is ComYorokuCombobox Then
                Dim WK As ComYorokuCombobox = item
                WK.SaveData(DAT)
            ElseIf TypeOf item Is ComYorokuCheckBox Then
                Dim WK As ComYorokuCheckBox = item
                WK.SaveData(DAT)
            End If
        Next

    End Sub


    ''' <summary>
    ''' コントロールが変更されてるか返す
    ''' </summary>
    Public Function IsModified() As Boolean
        Dim item As Control

        ' Returns True at the first modified control found, including one inside a nested Panel;
        ' only edit, combobox and checkbox controls are consulted here, not masked edits.
        For Each item In Me.Controls
            If TypeOf item Is Panel Then
                If IsModified(item) = True Then
                    Return True
                End If
            ElseIf TypeOf item Is ComYorokuEdit Then
                Dim WK As ComYorokuEdit = item
                If WK.IsModified = True Then
                    Return True
                End If
            ElseIf TypeOf item Is ComYorokuCombobox Then
                Dim WK As ComYorokuCombobox = item
                If WK.IsModified = True Then
                    Return True
                End If
            ElseIf TypeOf item Is ComYorokuCheckBox Then
                Dim WK As ComYorokuCheckBox = item
                If WK.IsModified = True Then
                    Return True
                End If
            End If
        Next

        ' Reached when no checked control reports a change, including a form with no children.
        Return False
    End Function

    ''' <summary>
    ''' コントロールが変更されてるか返す
    ''' </summary>
    Public Shared Function IsModified(ByVal p As Control) As Boolean
        Dim item As Control

        ' The same short-circuit search as the instance version, applied to the children of p and
        ' recursing through panels.
        For Each item In p.Controls
            If TypeOf item Is Panel Then
                If IsModified(item) = True Then
                    Return True
                End If
            ElseIf TypeOf item Is ComYorokuEdit Then
                Dim WK As ComYorokuEdit = item
                If WK.IsModified = True Then
                    Return True
                End If

            ElseIf TypeOf item Is ComYorokuCombobox Then
                Dim WK As ComYorokuCombobox = item
                If WK.IsModified = True Then
                    Return True
                End If

            ElseIf TypeOf item Is ComYorokuCheckBox Then
                Dim WK As ComYorokuCheckBox = item
                If WK.IsModified = True Then
                    Return True
                End If
            End If
        Next

        ' False also covers a Panel that has no children.
        Return False
    End Function

#End Region

End Class
