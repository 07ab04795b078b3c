' A TextBox that can pass the reading of confirmed IME input, as hiragana, into a linked
' ComYorokuEdit, and can limit its own text by byte length. When a composition message arrives and
' Hurigana is set, it gets the result reading from the input context. It converts that reading to
' full-width hiragana, appends it to the linked control's text, and cuts the result to that
' control's MaxLength. OnTextChanged trims this box by bytes and clears the linked text when this
' box becomes empty.
Imports System.Windows.Forms

Public Class YorokuTextBox
    Inherits TextBox

    <Runtime.InteropServices.DllImport("Imm32.dll", CharSet:=Runtime.InteropServices.CharSet.Ansi)> _
    Private Shared Function ImmGetContext(ByVal hWnd As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("Imm32.dll", CharSet:=Runtime.InteropServices.CharSet.Ansi)> _
    Private Shared Function ImmGetCompositionString(ByVal hIMC As Integer, ByVal dwIndex As Integer, _
                                                    ByRef lpBuf As Byte, ByVal dwBufLen As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("Imm32.dll", CharSet:=Runtime.InteropServices.CharSet.Ansi)> _
    Private Shared Function ImmReleaseContext(ByVal hWnd As Integer, ByVal hIMC As Integer) As Integer
    End Function

    ''' <summary>
    ''' Tells ImmGetCompositionString to return the reading of the confirmed composition result.
    ''' </summary>
    Private ReadOnly GCS_RESULTREADSTR As Integer = &H200
    Private ReadOnly GCS_RESULTSTR As Integer = &H800
    Private Const WM_IME_COMPOSITION As Int32 = &H10F

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property Hurigana As ComYorokuEdit = Nothing
    Public Property LengthAsByte As Boolean = False

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_IME_COMPOSITION AndAlso Hurigana IsNot Nothing Then
            Dim imcComposit即d As Integer = 0
            Dim byteCount As Integer = 0
            Dim reading() As Byte = Nothing
            Dim stringReading As String = String.Empty
            Dim hiraganaStr As String = String.Empty

            imcComposit即d = ImmGetContext(MyBase.Handle.ToInt32)
            ' The first call passes no buffer and gets the byte count needed; the second call
            ' fills a buffer of exactly that size. With a count of 0 or less, only the existing
            ' linked text is written back.
            byteCount = ImmGetCompositionString(imcComposit即d, GCS_RESULTREADSTR, Nothing, Nothing)
            If byteCount > 0 Then
                ReDim reading(byteCount - 1)
                ImmGetCompositionString(imcComposit即d, GCS_RESULTREADSTR, reading(0), byteCount)
                ' The bytes are decoded with the system default ANSI code page, matching the Ansi
                ' import. They are then widened and turned into hiragana, so a half-width katakana
                ' reading ends up as full-width hiragana.
                hiraganaStr = System.Text.Encoding.Default.GetString(reading)
                hiraganaStr = StrConv(hiraganaStr, VbStrConv.Wide)
                hiraganaStr = StrConv(hiraganaStr, VbStrConv.Hiragana)
            End If
            ImmReleaseContext(MyBase.Handle.ToInt32, imcComposit即d)

            hiraganaStr = Hurigana.TextValue & hiraganaStr
            ' A MaxLength of 0 means no limit. In byte mode, trailing characters are removed one
            ' at a time until LenB fits; otherwise the text is cut to MaxLength characters, e.g.
            ' limit 4 with "やま" plus "かわだ" gives "やまかわ".
            If Hurigana.MaxLength <> 0 Then
                If Hurigana.LengthAsByte Then
                    Do While ComShare.clsUtil.LenB(hiraganaStr) > Hurigana.MaxLength
                        hiraganaStr = hiraganaStr.Remove(hiraganaStr.Length - 1)
                    Loop
                ElseIf hiraganaStr.Length > Hurigana.MaxLength Then
                    hiraganaStr = hiraganaStr.Substring(0, Hurigana.MaxLength)
                End If
            End If
            Hurigana.TextValue = hiraganaStr

        End If
        ' The message always reaches the base class, so the box still handles the composition
        ' itself.
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub OnTextChanged(e As System.EventArgs)
        MyBase.OnTextChanged(e)
        If Me.LengthAsByte Then
            Dim strLen As String = Me.Text
            ' Characters are removed just before the caret and the caret moves back with them, so
            ' newly typed text is dropped rather than earlier text. With the caret at 0,
            ' characters come off the end instead. Setting Text raises this handler again, and
            ' that pass finds the text already within the limit.
            Dim pos As Integer = Me.SelectionStart
            Do While ComShare.clsUtil.LenB(strLen) > MyBase.MaxLength
                If pos > 0 Then
                    strLen = strLen.Remove(pos - 1, 1)
                    pos = pos - 1
                Else
                    strLen = strLen.Remove(strLen.Length - 1)
                End If
            Loop
            Me.Text = strLen
            Me.SelectionStart = pos
        End If
        If Hurigana IsNot Nothing Then
            ' Emptying this box also clears the linked reading.
            If String.IsNullOrEmpty(Text) Then
                Hurigana.TextValue = String.Empty
            End If
        End If
    End Sub

End Class
