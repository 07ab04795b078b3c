' Text cell type that accepts one character drawn from the comma-separated symbol list in
' G_HyokaKigo, or a space. The constructor builds the accepted set. IsValidValue checks input
' against that set, and Convert maps a typed key to the first character of the list entry that
' contains it.
Imports FarPoint.Win.Spread.CellType
Imports ComShare.GL.clsGlobal

Public Class ComHyokaCellType
    Inherits ComTextCellType

    Public Sub New()

        Dim strKigo() As String = G_HyokaKigo.Split(CChar(","))

        ' Despite its name, InvalidChar holds the accepted characters: a space plus every
        ' character of every entry.
        InvalidChar = " "

        For Each strChar As String In strKigo
            InvalidChar &= strChar
        Next

        MyBase.WordWrap = False

        Me.MaxLength = 1

        Multiline = False

    End Sub

    ''' <summary>記号=>名称への変換</summary>
    ''' <param name="c">入力キーコード</param>
    ''' <returns>変換後の値</returns>
    Public Function Convert(ByVal c As String) As String
        Dim strKigo() As String = G_HyokaKigo.Split(CChar(","))
        Dim ret As String

        For Each strChar As String In strKigo
            ret = strChar

            If ret.IndexOf(c) <> -1 Then

                Return ret.Substring(0, 1)
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>入力チェック</summary>
    ''' <param name="strValue">設定値</param>
    ''' <returns>TRUE:OK/FALSE:NG</returns>
    Public Overrides Function IsValidValue(ByVal strValue As String) As Boolean

        If strValue.Length <> 1 Then

            Return False
        ElseIf InvalidChar.IndexOf(strValue) = -1 Then

            Return False
        End If

        Return True

    End Function

End Class
