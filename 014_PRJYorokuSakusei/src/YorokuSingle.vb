' Numeric input box for values with one decimal place that keeps entries between MinValue and
' MaxValue. The constructor sets a ##0.0 format and a cut, copy and paste menu. Spinning,
' validation and Enter each pull an out-of-range value back to the bound it crossed. Validation
' and Enter leave an empty box empty. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text
Imports System.ComponentModel

Public Class YorokuSingle
    Inherits ComControl.ComNumber

    Private CustomMenu As ContextMenuStrip
    ''' <summary>
    ''' Both bounds default to 0, so until they are set any nonempty value is clamped to 0. The
    ''' DefaultValue(0) attributes keep the designer from serializing them while they are 0.
    ''' </summary>
    Private _MinValue As Single = 0
    Private _MaxValue As Single = 0

    Public Sub New()
        MyBase.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.First
        MyBase.Format.Digit = "##0.0"
        MyBase.DisplayFormat.Digit = "##0.0"
        MyBase.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Normal

        CustomMenu = New ContextMenuStrip
        CustomMenu.Items.Add("切り取り", Nothing, AddressOf ContextMenuCut)
        CustomMenu.Items.Add("コピー", Nothing, AddressOf ContextMenuCopy)
        CustomMenu.Items.Add("貼り付け", Nothing, AddressOf ContextMenuPaste)
        MyBase.ContextMenuStrip = CustomMenu
    End Sub

    <System.ComponentModel.DefaultValue(0)> _
    Public Property MinValue() As Single
        Get
            Return _MinValue
        End Get
        Set(ByVal Value As Single)
            _MinValue = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)> _
    Public Property MaxValue() As Single
        Get
            Return _MaxValue
        End Get
        Set(ByVal Value As Single)
            _MaxValue = Value
        End Set
    End Property

    Protected Overrides Sub OnSpinDown(ByVal e As System.EventArgs)
        MyBase.OnSpinDown(e)
        ' The base spin runs first, so the decremented value is the one checked against both
        ' bounds.
        If Me.Text <> "" AndAlso Me.Value < _MinValue Then
            Me.Value = _MinValue
        ElseIf Me.Text <> "" AndAlso Me.Value > _MaxValue Then
            Me.Value = _MaxValue
        End If
    End Sub

    Protected Overrides Sub OnSpinUp(ByVal e As System.EventArgs)
        MyBase.OnSpinUp(e)
        ' Only the upper bound is checked after spinning up.
        If Me.Value > _MaxValue Then
            Me.Value = _MaxValue
        End If
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Clamping runs before the base validation, so validation handlers see the in-range value.
        ' For example, with bounds 0 and 100, 120.5 becomes 100.0.
        If Me.Text <> "" Then
            If Me.Value < _MinValue OrElse Me.Value > _MaxValue Then
                If Me.Value < _MinValue Then
                    Me.Value = _MinValue
                Else
                    Me.Value = _MaxValue
                End If
            End If
        End If
        MyBase.OnValidating(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter AndAlso _
            Not e.Shift AndAlso _
            Not e.Control Then
            If Me.Text <> "" Then
                If Me.Value < _MinValue OrElse Me.Value > _MaxValue Then
                    If Me.Value < _MinValue Then
                        Me.Value = _MinValue
                    Else
                        Me.Value = _MaxValue
                    End If
                End If
                ' After clamping, Enter moves focus forward to the next tab-stop control, wrapping
                ' at the end, and the key press is suppressed. On an empty box Enter goes to the
                ' base handler unchanged.
                Me.FindForm.SelectNextControl(Me, True, True, True, True)
                e.SuppressKeyPress = True
            End If
        End If
        MyBase.OnKeyDown(e)
    End Sub

End Class
