' One-character text cell type for a mark. Z, z, a space or ○ pass IsValidValue, and Convert turns
' Z, z or ○ into ○ and anything else into an empty string.
Imports FarPoint.Win.Spread.CellType

Public Class ComKirokuCellType
    Inherits ComTextCellType

    Public Sub New()

        '入力可能文字
        InvalidChar = "Zz "

        MyBase.WordWrap = False

        Me.MaxLength = 1

        Multiline = False

    End Sub

    Public Function Convert(ByVal c As String) As String

        Dim Ret As String = String.Empty

        Select Case c
            Case "Z", "z"

                Ret = "○"
            Case "○"

                Ret = "○"
            Case Else
                'Do Nothing

        End Select

        Return Ret
    End Function

    ''' <summary>文字列で入力チェック</summary>
    ''' <param name="strValue">設定値</param>
    ''' <returns>TRUE:OK/FALSE:NG</returns>
    Public Overrides Function IsValidValue(ByVal strValue As String) As Boolean

        If strValue.Length <> 1 Then

            Return False
        ElseIf strValue = "○" Then

            ' ○ is accepted here because it is not in InvalidChar, which holds only "Zz " as the
            ' allowed keys.
            Return True
        ElseIf InvalidChar.IndexOf(strValue) = -1 Then

            Return False
        End If

        Return True
    End Function

End Class
