' A whole-number input for zero and up that keeps its text inside the MinValue–MaxValue range by
' clamping it whenever it is set through Value, spun, validated or confirmed with Enter. The
' constructor sets the "##0" digit format, a positive-only sign and a three-item context menu.
' Both bounds default to 0, so until they are set every nonempty entry clamps to "0".
Option Compare Text

Imports System.ComponentModel

Public Class YorokuNumber
    Inherits ComControl.ComNumber

    'コンテキストメニュー
    Dim CustomMenu As ContextMenuStrip

    Public Sub New()
        MyBase.New()

        Me.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.Clear
        Me.Format.Digit = "##0"
        Me.DisplayFormat.Digit = "##0"
        Me.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Positive

        'コンテキストメニュー作成
        CustomMenu = New ContextMenuStrip()
        '項目を追加
        CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
        CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
        'Textboxのコンテキストに設定
        Me.ContextMenuStrip = CustomMenu

    End Sub

    Private _MinValue As Integer = 0
    Private _MaxValue As Integer = 0

    <DefaultValue(0)> _
    Public Property MinValue() As Integer
        Get
            Return _MinValue
        End Get
        Set(ByVal value As Integer)
            _MinValue = value
        End Set
    End Property

    <DefaultValue(0)> _
    Public Property MaxValue() As Integer
        Get
            Return _MaxValue
        End Get
        Set(ByVal value As Integer)
            _MaxValue = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Overloads Property Value() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            ' Null or empty text is stored as is, without calling CInt. Otherwise, with Min 1 and
            ' Max 99, "150" is stored as "99" and "0" as "1".
            If String.IsNullOrEmpty(value) Then
                Me.Text = value
            ElseIf CInt(value) < _MinValue Then
                Me.Text = _MinValue.ToString
            ElseIf CInt(value) > _MaxValue Then
                Me.Text = _MaxValue.ToString
            Else
                Me.Text = value
            End If
        End Set
    End Property

    Protected Overloads Overrides Sub OnSpinDown(ByVal e As System.EventArgs)
        MyBase.OnSpinDown(e)
        ' After spinning down, text outside the range in either direction resets to the minimum.
        ' For example, with Min 5 and Max 10, a 12 becomes "5".
        If CInt(Me.Text) < _MinValue OrElse CInt(Me.Text) > _MaxValue Then
            Me.Text = _MinValue.ToString
        End If
    End Sub
    Protected Overloads Overrides Sub OnSpinUp(ByVal e As System.EventArgs)
        MyBase.OnSpinUp(e)
        ' Spinning up only caps the text at the maximum.
        If CInt(Me.Text) > _MaxValue Then
            Me.Text = _MaxValue.ToString
        End If
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)

        If Not String.IsNullOrEmpty(Me.Text) Then
            ' The text is clamped before the base validation runs, so that validation sees the
            ' corrected text.
            If CInt(Me.Text) < _MinValue OrElse CInt(Me.Text) > _MaxValue Then
                If CInt(Me.Text) < _MinValue Then
                    Me.Text = _MinValue.ToString
                Else
                    Me.Text = _MaxValue.ToString
                End If
            End If
        End If
        MyBase.OnValidating(e)
    End Sub

    Protected Overloads Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Enter AndAlso Not e.Shift AndAlso Not e.Control Then
            ' Empty text on Enter keeps the focus. Nonempty text is clamped and the focus moves to
            ' the next tab stop, wrapping around the form.
            If Not String.IsNullOrEmpty(Me.Text) Then
                If CInt(Me.Text) < _MinValue OrElse CInt(Me.Text) > _MaxValue Then
                    If CInt(Me.Text) < _MinValue Then
                        Me.Text = _MinValue.ToString
                    Else
                        Me.Text = _MaxValue.ToString
                    End If
                End If
                Me.FindForm.SelectNextControl(Me, True, True, True, True)
                ' Marks the Enter key press as handled, so the control does not process it
                ' further.
                e.SuppressKeyPress = True
            End If
        End If
    End Sub

End Class
