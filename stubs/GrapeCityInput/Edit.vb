' Stand-in for GrapeCity InputMan's Edit control (GrapeCity.Win.Input.Interop.Edit): a TextBox
' (text, MaxLength, Multiline ...) whose ReadOnly can be overridden and whose ScrollBarMode.Automatic
' shows the allowed scroll bars only while the text does not fit.

Namespace Global.GrapeCity.Win.Input.Interop

    Public Class Edit
        Inherits TextBox

        Private _bars As ScrollBars = ScrollBars.None
        Private _mode As ScrollBarMode = ScrollBarMode.Fixed

        Public Overridable Shadows Property [ReadOnly] As Boolean
            Get
                Return MyBase.ReadOnly
            End Get
            Set(value As Boolean)
                MyBase.ReadOnly = value
            End Set
        End Property

        ''' <summary>Scroll bars allowed; with ScrollBarMode.Automatic they appear only when needed.</summary>
        Public Shadows Property ScrollBars As ScrollBars
            Get
                Return _bars
            End Get
            Set(value As ScrollBars)
                _bars = value
                UpdateScrollBars()
            End Set
        End Property

        Public Property ScrollBarMode As ScrollBarMode
            Get
                Return _mode
            End Get
            Set(value As ScrollBarMode)
                _mode = value
                UpdateScrollBars()
            End Set
        End Property

        Private Sub UpdateScrollBars()
            Dim want As ScrollBars = _bars
            If _mode = ScrollBarMode.Automatic AndAlso want <> ScrollBars.None Then
                If Not Multiline Then
                    want = ScrollBars.None
                Else
                    Dim inner As Size = ClientSize
                    Dim flags As TextFormatFlags = TextFormatFlags.TextBoxControl Or TextFormatFlags.NoPrefix
                    If WordWrap Then flags = flags Or TextFormatFlags.WordBreak
                    Dim need As Size = TextRenderer.MeasureText(Text & "W", Font, New Size(Math.Max(1, inner.Width - SystemInformation.VerticalScrollBarWidth), Integer.MaxValue), flags)
                    Dim wantV As Boolean = need.Height > inner.Height
                    Dim wantH As Boolean = Not WordWrap AndAlso need.Width > inner.Width
                    want = CType(If(wantV, _bars And ScrollBars.Vertical, 0) Or If(wantH, _bars And ScrollBars.Horizontal, 0), ScrollBars)
                End If
            End If
            If MyBase.ScrollBars <> want Then MyBase.ScrollBars = want
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If _mode = ScrollBarMode.Automatic Then UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If _mode = ScrollBarMode.Automatic Then UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If _mode = ScrollBarMode.Automatic Then UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnMultilineChanged(e As EventArgs)
            MyBase.OnMultilineChanged(e)
            UpdateScrollBars()
        End Sub
    End Class

End Namespace
