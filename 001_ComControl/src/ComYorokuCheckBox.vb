''' <summary>
''' ComControl.ComYorokuCheckBox(User Control)
''' イメージで描画するチェックボックスコントロール
''' </summary>
Public Class ComYorokuCheckBox

#Region "イベント"

    ''' <summary>選択状態が変化した時に発生します</summary>
    Public Event CheckedChanged As CheckedChangedEventHandler
    Public Delegate Sub CheckedChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region "メンバー定数/変数の宣言"

    '**ビットマップイメージ
    Private _Image As Bitmap = Nothing
    '**ビットマップイメージの名前
    Private _BoxImageName As String = ""
    '**テキストのイメージの名前
    Private _TextImageName As String = ""

    '**Checked
    Private _Checked As Boolean = False
    '**DataBind時に参照するDATAのプロパティ名（Integer型）
    Private _DataProperty As String = ""
    '**元の状態
    Private _OriginalValue As Boolean = False

    ''' <summary>ラジオボタンモード（OFFにできない）</summary>
    Private _RadioButton As Boolean = False

#End Region

#Region "コンストラクタ"

    ''' <summary>デフォルトコンストラクタ</summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。 
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.BackColor = Color.Transparent
        ' ダブルバッファリングを有効にする (ちらつき防止)
        Me.DoubleBuffered = True

    End Sub

#End Region

#Region "プロパティ"

    ''' <summary>バックイメージの名前</summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property BoxImageName() As String
        Get
            Return _BoxImageName
        End Get
        Set(ByVal Value As String)
            ' Setting either name rebuilds the composed bitmap and snaps the control to its size.
            ' When both names are empty, the bitmap is released instead, and OnPaint falls back to
            ' default painting.
            _BoxImageName = Value
            If String.IsNullOrEmpty(_BoxImageName) AndAlso String.IsNullOrEmpty(_TextImageName) = True Then
                If _Image IsNot Nothing Then
                    _Image.Dispose()
                End If
                _Image = Nothing
            Else
                CreateImage()
                Me.Size = _Image.Size
            End If

            Me.Invalidate()

        End Set
    End Property

    ''' <summary>テキストの名前</summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property TextImageName() As String
        Get
            Return _TextImageName
        End Get
        Set(ByVal Value As String)
            ' Same rule as BoxImageName. The text image is placed to the right of the box image in
            ' the composed bitmap.
            _TextImageName = Value
            If String.IsNullOrEmpty(_BoxImageName) AndAlso String.IsNullOrEmpty(_TextImageName) = True Then
                If _Image IsNot Nothing Then
                    _Image.Dispose()
                End If
                _Image = Nothing
            Else
                CreateImage()
                Me.Size = _Image.Size
            End If

            Me.Invalidate()

        End Set
    End Property

    ''' <summary>チェックの状態</summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(value As Boolean)
            ' Assigning the current value does nothing and raises no event. Only the box image has
            ' on and off variants, so the image is rebuilt only when a box name is set.
            If _Checked <> value Then
                _Checked = value
                If String.IsNullOrEmpty(_BoxImageName) = False Then
                    CreateImage()
                End If
                RaiseEvent CheckedChanged(Me, System.EventArgs.Empty)
            End If

        End Set
    End Property

    ''' <summary>データバインド時に参照するオブジェクトのプロパティ名を指定</summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property DataProperty() As String
        Get
            Return _DataProperty
        End Get
        Set(value As String)
            ' Names a property on the data object. SetData reads it and SaveData writes it, and
            ' both do nothing while this is empty.
            _DataProperty = value
        End Set
    End Property


    Public ReadOnly Property IsModified() As Boolean
        Get
            ' The baseline is captured by SetData. Before any SetData call it is False, so a
            ' control that has only been checked through the property or by a click reports
            ' modified.
            If _OriginalValue <> Checked Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>ラジオボタン化（点灯時クリックで消灯しない）</summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property RadioButton() As Boolean
        Get
            Return _RadioButton
        End Get
        Set(value As Boolean)
            ' OnClick and OnKeyPress read this flag. When it is set and the control is checked,
            ' user input cannot uncheck it, but the Checked property still can.
            _RadioButton = value
        End Set
    End Property

#End Region

#Region "オーバーライドメソッド"

    ''' <summary>コントロール描画イベント処理</summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' With no composed bitmap, the control paints as a plain transparent control.
        If _Image Is Nothing Then
            MyBase.OnPaint(e)
            Return
        End If

        'ビットマップの描画
        e.Graphics.DrawImage(_Image, 0, 0)

    End Sub

    ''' <summary>サイズ変更処理</summary>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        ' The size is pinned to the bitmap, so any resize snaps back. For example, a 96x16 image
        ' keeps the control at 96x16 whatever the layout requests.
        If _Image IsNot Nothing Then
            Me.Size = _Image.Size
        End If
    End Sub

    ''' <summary>クリックイベント処理</summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)

        '非活性ならクリックを無効にする
        If Me.Enabled = False Then
            ' Returning before MyBase.OnClick means Click handlers are not raised while the
            ' control is disabled.
            Exit Sub
        End If

        MyBase.OnClick(e)

        ' Focus moves only when CausesValidation is set, which lets the previously focused control
        ' validate before the state changes.
        If Me.CausesValidation Then
            Me.Focus()
        End If

        ' クリック動作にてCheckedを切り替える
        'ラジオボタンの場合は消灯しない
        If Me._RadioButton = True AndAlso Me._Checked Then
            ' Click handlers have already run at this point, but a checked radio-mode control
            ' keeps its state and raises no CheckedChanged.
            Exit Sub
        End If

        ' The Finally block restores the default cursor even if rebuilding the image or a
        ' CheckedChanged handler throws.
        Me.FindForm().Cursor = Cursors.WaitCursor
        Try
            _Checked = Not (_Checked)

            'イメージを再作成
            CreateImage()

            RaiseEvent CheckedChanged(Me, System.EventArgs.Empty)
        Finally
            Me.FindForm().Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>キー入力処理</summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)

        ' Space toggles the state under the same radio rule as a click. Unlike a click, it does
        ' not move focus or show a wait cursor.
        If Char.IsControl(e.KeyChar) = False Then
            If e.KeyChar = " " AndAlso Not (Me._RadioButton AndAlso Me._Checked) Then
                ' Spaceキーが押された時にCheckedを切り替える
                _Checked = Not (_Checked)
                CreateImage()
                RaiseEvent CheckedChanged(Me, System.EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>キーダウン処理</summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        'Enterキーの場合はTabキーと同じとする
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a simulated Tab so focus moves to the next control. Marking the
            ' key as handled stops further Enter processing.
            SendKeys.SendWait("{TAB}")
            e.Handled = True
        End If
    End Sub


#End Region

#Region "メソッド"

    ''' <summary>描画イメージを作成</summary>
    Private Sub CreateImage()
        ' Composes one bitmap from an optional box image and an optional text image laid side by
        ' side. It also invalidates the control, so callers need not repaint.
        Dim imgbox As Bitmap = Nothing
        Dim imgtext As Bitmap = Nothing

        'チェックボックスのイメージを読み込み
        If String.IsNullOrEmpty(_BoxImageName) = False Then
            Dim imgtype As String
            If _Checked Then
                ' The box resource name is the base name plus "_on" or "_off", chosen by the
                ' current state. For example, "chk" loads "chk_on" when checked.
                imgtype = _BoxImageName & "_on"
            Else
                imgtype = _BoxImageName & "_off"
            End If
            Using res As Bitmap = CType(My.Resources.ResourceManager.GetObject(imgtype, My.Resources.Culture), Bitmap)
                ' A copy is made so that the object returned by the resource manager can be
                ' disposed by the Using block. The copy belongs to this method.
                imgbox = New Bitmap(res)
            End Using
        End If

        'テキストのイメージを読み込み
        If String.IsNullOrEmpty(_TextImageName) = False Then
            Using res As Bitmap = CType(My.Resources.ResourceManager.GetObject(_TextImageName, My.Resources.Culture), Bitmap)
                imgtext = New Bitmap(res)
            End Using
        End If

        ' The previous composed bitmap is disposed before a new one is assigned.
        If _Image IsNot Nothing Then
            _Image.Dispose()
        End If

        'コントロールにイメージをセットする
        If imgbox Is Nothing AndAlso imgtext Is Nothing Then
        Else
            ' Width is the sum of both images and height is the taller one. For example, a 16x16
            ' box with an 80x12 text gives a 96x16 bitmap.
            Dim w As Integer = 0, h As Integer = 0
            If imgbox IsNot Nothing Then
                w += imgbox.Width
                h = imgbox.Height
            End If
            If imgtext IsNot Nothing Then
                w += imgtext.Width
                If imgtext.Height > h Then
                    h = imgtext.Height
                End If
            End If
            _Image = New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(_Image)
                ' Starting fully transparent keeps the parent's background visible around the
                ' shorter image.
                g.FillRectangle(Brushes.Transparent, New Rectangle(0, 0, w, h))
                Dim ptX As Integer = 0, ptY As Integer = 0
                If imgbox IsNot Nothing Then
                    ' The VB "/" operator yields a Double, and the assignment to Integer rounds
                    ' half to even. For example, a 20-pixel height with a 15-pixel image gives
                    ' 2.5, which becomes 2. With the 16 and 12 heights from the example above, the
                    ' text image is placed at Y 2.
                    ptY = (h - imgbox.Height) / 2
                    g.DrawImage(imgbox, ptX, ptY)
                    ptX += imgbox.Width
                End If
                If imgtext IsNot Nothing Then
                    ptY = (h - imgtext.Height) / 2
                    g.DrawImage(imgtext, ptX, ptY)
                End If
            End Using
            ' The temporary copies are released once they are drawn; only _Image is kept.
            If imgbox IsNot Nothing Then
                imgbox.Dispose()
            End If
            If imgtext IsNot Nothing Then
                imgtext.Dispose()
            End If
        End If

        Me.Invalidate()

    End Sub

    ''' <summary>データ設定.データからセット時に設定元のプロパティ名をInteger型(1/0)で指定する。</summary>
    Public Sub SetData(DAT As Object)
        ' Without a DataProperty, nothing is read and the baseline is left unchanged.
        If String.IsNullOrEmpty(_DataProperty) Then
            Exit Sub
        End If

        ' The property is read by reflection. An Integer value of 1 checks the control and any
        ' other Integer unchecks it. A value that is not an Integer leaves the current state as it
        ' is.
        Dim val = DAT.GetType().InvokeMember(_DataProperty, Reflection.BindingFlags.GetProperty, Nothing, DAT, Nothing)
        If TypeOf val Is Integer Then
            If CType(val, Integer) = 1 Then
                Me._Checked = True
            Else
                Me._Checked = False
            End If
        End If
        ' Records the loaded state as the baseline that IsModified compares against.
        _OriginalValue = Checked

        ' CheckedChanged is raised on every load, even when the state did not change, and the
        ' image is rebuilt from the current names.
        RaiseEvent CheckedChanged(Me, System.EventArgs.Empty)

        CreateImage()
        Me.Invalidate()

    End Sub

    ''' <summary>データ保存.データに設定時に設定先のプロパティ名をInteger型(1/0)で指定する。</summary>
    Public Sub SaveData(DAT As Object)
        If String.IsNullOrEmpty(_DataProperty) Then
            Exit Sub
        End If

        ' The value is written only when the target property is declared as Integer, using 1 for
        ' checked and 0 for unchecked. Any other property type is left untouched.
        Dim _pInfo As Reflection.PropertyInfo = DAT.GetType().GetProperty(_DataProperty)
        If _pInfo.PropertyType Is GetType(Integer) Then
            If Me.Checked = True Then
                DAT.GetType().InvokeMember(_DataProperty, Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {1})
            Else
                DAT.GetType().InvokeMember(_DataProperty, Reflection.BindingFlags.SetProperty, Nothing, DAT, New Object() {0})
            End If
        End If

    End Sub

    ''' <summary>イメージをクリア</summary>
    Public Sub ClearImage()
        ' Frees the composed bitmap so OnPaint falls back to default painting. The control keeps
        ' its current size and names until a name or the state changes.
        If _Image IsNot Nothing Then
            _Image.Dispose()
            _Image = Nothing
        End If
    End Sub

#End Region

End Class
