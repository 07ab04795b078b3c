' Provides a form with a header bar and standard buttons; derived forms customise it by overriding
' the OnSave, OnLogout and OnCancel hooks. Each button property stores its flag and shows or hides
' its button at once, while 年度, 先生名 and ユーザ区分 feed the header area. Only SetHeader lays out that
' header, and the 先生名 and ユーザ区分 setters call it, so button visibility should be set before those
' two. The click handlers close the form only when every hook they call returns True, and they set
' DialogResult to tell a save apart from a cancel.
Imports ComShare.GL

Public Class ComYorokuFormB
    Inherits ComYorokuForm

    ''' <summary>ログアウトボタンのクリック時にメッセージの出力を行うか</summary>
    Private _LogoutMessage As Boolean = True
    ''' <summary>終了ボタンが有効か</summary>
    Private _ExitButton As Boolean = False
    ''' <summary>ログアウトボタンが有効か</summary>
    Private _LogoutButton As Boolean = True
    ''' <summary>メニューに戻るボタンが有効か</summary>
    Private _MenuReturn As Boolean = True
    ''' <summary>保存ボタンが有効か</summary>
    Private _SaveButton As Boolean = True
    ''' <summary>キャンセルボタンが有効か</summary>
    Private _CancelButton As Boolean = True
    ''' <summary>年度</summary>
    Private _Nendo As Integer = 2017
    ''' <summary>先生名</summary>
    Private _SenseiName As String = String.Empty
    ''' <summary>ユーザー区分</summary>
    Private _UserKubun As Integer = 1
    ''' <summary>タイトル文字列</summary>
    Private _TitleString As String = String.Empty

    ''' <summary>
    ''' ログアウトボタンのクリック時にメッセージの出力を行うか
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)>
    Public Property LogoutMessage() As Boolean
        Get
            Return _LogoutMessage
        End Get
        Set(value As Boolean)
            _LogoutMessage = value
        End Set
    End Property

    ''' <summary>
    ''' 終了ボタンの表示/非表示の設定とその取得
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)>
    Public Property 終了ボタン() As Boolean
        Get
            Return _ExitButton
        End Get
        Set(value As Boolean)
            _ExitButton = value
            ' Only the visibility changes here; the header is not laid out again, so labels
            ' positioned earlier by SetHeader keep their place until 先生名 or ユーザ区分 is set again.
            btnExit.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' ログアウトボタンの表示/非表示の設定とその取得
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)>
    Public Property ログアウトボタン() As Boolean
        Get
            Return _LogoutButton
        End Get
        Set(value As Boolean)
            _LogoutButton = value
            btnLogout.Visible = _LogoutButton
        End Set
    End Property

    ''' <summary>
    ''' メニューに戻るボタンの表示/非表示の設定とその取得
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)>
    Public Property メニューに戻る() As Boolean
        Get
            Return _MenuReturn
        End Get
        Set(value As Boolean)
            _MenuReturn = value
            btnReturn.Visible = _MenuReturn
        End Set
    End Property

    ''' <summary>
    ''' 保存ボタンの表示/非表示の設定とその取得
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)>
    Public Property 保存ボタン() As Boolean
        Get
            Return _SaveButton
        End Get
        Set(value As Boolean)
            _SaveButton = value
            btnSave.Visible = _SaveButton
        End Set
    End Property

    ''' <summary>
    ''' キャンセルボタンの表示/非表示の設定とその取得
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)>
    Public Property キャンセルボタン() As Boolean
        Get
            Return _CancelButton
        End Get
        Set(value As Boolean)
            _CancelButton = value
            btnCancel.Visible = _CancelButton
        End Set
    End Property

    ''' <summary>
    ''' 年度の表示と設定
    ''' </summary>
    <System.ComponentModel.DefaultValue(2017)>
    Public Property 年度() As Integer
        Get
            Return _Nendo
        End Get
        Set(value As Integer)
            _Nendo = value
            ' The text changes but the label is not moved; lblNendoValue is positioned only inside
            ' SetHeader.
            lblNendoValue.Text = _Nendo.ToString
        End Set
    End Property

    ''' <summary>
    ''' 先生の名前の表示と設定
    ''' </summary>
    <System.ComponentModel.DefaultValue("")>
    Public Property 先生名() As String
        Get
            Return _SenseiName
        End Get
        Set(value As String)
            ' The field must be assigned before SetHeader runs, because SetHeader reads
            ' _SenseiName rather than the property value.
            _SenseiName = value
            Call SetHeader()
            Call CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' ユーザー区分
    ''' </summary>
    <System.ComponentModel.DefaultValue(1)>
    Public Property ユーザ区分() As Integer
        Get
            Return _UserKubun
        End Get
        Set(value As Integer)
            ' SetHeader maps this value to icons: 1 shows picKanri only, 2 shows picTannin only, 3
            ' shows both, and any other value shows neither.
            _UserKubun = value
            Call SetHeader()
            Call CreateImage()
        End Set
    End Property

    ''' <summary>
    ''' タイトル文字列
    ''' </summary>
    <System.ComponentModel.DefaultValue("")>
    Public Property TitleString() As String
        Get
            Return _TitleString
        End Get
        Set(value As String)
            _TitleString = value
            ' Only this exact title swaps the icon and title-bar images. Any other title leaves
            ' the current images as they are, including images set by an earlier assignment of
            ' this title.
            If value = "クラス編成" Then
                picIcon.ImageName = "icon_hdr_new_class"
                picTitleBar.ImageName = "bkg_hdr_02"
            End If
        End Set
    End Property

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        ' The title label is filled once, on load, and falls back to clsGlobal.G_Title when
        ' TitleString is Nothing or empty; setting TitleString after load does not change
        ' lblTitle.
        If String.IsNullOrEmpty(_TitleString) Then
            lblTitle.Text = clsGlobal.G_Title
        Else
            lblTitle.Text = _TitleString
        End If
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        If DesignMode Then
            Return
        End If

    End Sub

    ''' <summary>
    ''' ログアウトボタンをクリックした際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnLogout_Click(sender As Object, e As EventArgs) Handles btnLogout.Click
        ' A derived OnLogout that returns False vetoes the logout and leaves the form open.
        If Not OnLogout() Then
            Return
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' ログアウトする際の処理
    ''' </summary>
    ''' <returns></returns>
    Protected Overridable Function OnLogout() As Boolean
        '正常終了
        Return True
    End Function

    ''' <summary>
    ''' 終了ボタンをクリックした際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' 保存ボタンをクリックした際の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If Not OnSave() Then
            Return
        End If
        ' OK is the only result set from a successful save, which lets the caller of ShowDialog
        ' tell it apart from the Cancel set by the return and cancel buttons.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' 保存時の処理
    ''' </summary>
    ''' <returns></returns>
    Protected Overridable Function OnSave() As Boolean
        '正常終了
        Return True
    End Function


    ''' <summary>
    ''' メニューに戻るボタンをクリックしたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        ' Returning to the menu runs the save hook and then the logout hook; either one returning
        ' False stops the close, and OnLogout is not called if OnSave fails.
        If Not OnSave() Then
            Return
        End If
        If Not OnLogout() Then
            Return
        End If
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' キャンセルボタンをクリックしたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        '終了時にキャンセルした旨を通知
        If Not OnCancel() Then
            Return
        End If
        ' An existing result is kept, so a DialogResult set earlier, for example by an OnCancel
        ' override, is not overwritten by Cancel.
        If Me.DialogResult = Windows.Forms.DialogResult.None Then
            Me.DialogResult = DialogResult.Cancel
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' キャンセル時の処理
    ''' </summary>
    ''' <returns></returns>
    Protected Overridable Function OnCancel() As Boolean
        '正常終了
        Return True
    End Function


    ''' <summary>
    ''' ヘッダの表示
    ''' </summary>
    Public Sub SetHeader()

        ' The window caption always comes from the global title, even when TitleString was given.
        Me.Text = clsGlobal.G_Title

        If String.IsNullOrEmpty(_SenseiName) Then
            lblSenseiName.Visible = False
            lblSensei.Visible = False
            picKanri.イメージ表示 = False
            picTannin.イメージ表示 = False
            ' With no teacher name, only the year labels remain, at fixed coordinates.
            lblNendoValue.Location = New Point(566, 15)
            lblNendo.Location = New Point(638, 23)
        Else
            Dim pos As Integer

            '先生と年度を右から配置する
            lblSenseiName.Text = _SenseiName
            lblSenseiName.Visible = True
            lblSensei.Visible = True
            If _UserKubun = 1 Or _UserKubun = 3 Then
                picKanri.イメージ表示 = True
            Else
                picKanri.イメージ表示 = False
            End If
            If _UserKubun = 2 Or _UserKubun = 3 Then
                picTannin.イメージ表示 = True
            Else
                picTannin.イメージ表示 = False
            End If
            ' The anchor starts at the right edge of the client area and is replaced by each
            ' visible button in turn, so the last visible one in the order logout, exit, return,
            ' cancel wins; e.g. width 800 and lblSensei width 30 gives 760, and a visible
            ' btnCancel at X 700 gives 660.
            pos = Me.ClientSize.Width - 10 - lblSensei.Width
            If btnLogout.Visible Then
                pos = btnLogout.Location.X - 10 - lblSensei.Width
            End If
            If btnExit.Visible Then
                pos = btnExit.Location.X - 10 - lblSensei.Width
            End If
            If btnReturn.Visible Then
                pos = btnReturn.Location.X - 10 - lblSensei.Width
            End If
            If btnCancel.Visible Then
                pos = btnCancel.Location.X - 10 - lblSensei.Width
            End If
            lblSensei.Location = New Point(pos, 21)
            ' Each item is placed to the left of the previous one; continuing the example, a name
            ' label 60 wide moves pos from 660 to 596.
            pos -= 4 + lblSenseiName.Width
            lblSenseiName.Location = New Point(pos, 15)
            ' Icons take space only when shown, each with an 8-pixel gap, so a hidden icon does
            ' not leave a hole in the row.
            If picKanri.イメージ表示 Then
                pos -= 8 + picKanri.Width
                picKanri.Location = New Point(pos, 19)
            End If
            If picTannin.イメージ表示 Then
                pos -= 8 + picTannin.Width
                picTannin.Location = New Point(pos, 19)
            End If
            ' A 10-pixel gap separates the year label from whatever was placed last.
            pos -= 10 + lblNendo.Width
            lblNendo.Location = New Point(pos, 21)
            ' Adding 2 lets the year value overlap the year label by 2 pixels; e.g. pos 500 and
            ' value width 40 gives 462.
            pos = pos + 2 - lblNendoValue.Width
            lblNendoValue.Location = New Point(pos, 15)
        End If

    End Sub

End Class
