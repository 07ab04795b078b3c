Imports ComControl.ComYorokuMessageA
Imports ComShare.GL.clsGlobal

Public Class F_Kido

    ''' <summary>
    ''' Shows the shared G_Title and keeps the start button disabled until enough password text is
    ''' entered.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        Me.lblTitle.Text = G_Title
        Me.btnKido.Enabled = False

    End Sub

    Private Sub edtPassword_TextChangedEx(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edtPassword.TextChangedEx
        ' The start button is enabled only from four characters on; three characters leave it
        ' disabled.
        If Me.edtPassword.TextValue.Length >= 4 Then
            Me.btnKido.Enabled = True
        Else
            Me.btnKido.Enabled = False
        End If
    End Sub

    Private Sub btnKido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKido.Click
        Dim ENCstr As String

        ' A match with the stored start password closes the form with OK and returns without
        ' trying the daily check.
        If G_M_SYSTEM.KidoPassword = Me.edtPassword.TextValue Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If
        '日替わりパスワードのチェック
        ENCstr = Decode(Me.edtPassword.TextValue)
        ' Otherwise the decoded input must equal today's month and day as four digits, e.g. "0315"
        ' on 15 March; a mismatch shows an error and refocuses the field.
        If ENCstr = Now.ToString("MMdd") Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ShowMessage(Me, "起動パスワード", "{0}が違います。", New String() {"パスワード"})
            Me.edtPassword.Focus()
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Cancel tells the caller that no start password was accepted.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' パスワードを復号してStringに戻す
    ''' </summary>
    Private Function Decode(prmPassString As String) As String
        Dim ENCstr As String = Nothing
        Dim enBytes As Byte()
        Dim str As String = ""
        Dim strs As String = ""
        Dim LenNUM As Integer = 0
        Dim fuKidoPassword As String = Nothing

        Try
            ENCstr = prmPassString
            ' Input that is not valid Base64 throws and yields Nothing, which never equals the
            ' four-digit date.
            enBytes = Convert.FromBase64String(ENCstr)
            strs = ""
            For I = 1 To UBound(enBytes)
                strs &= " " & enBytes(I).ToString
            Next
            str = System.Text.Encoding.UTF8.GetString(enBytes)

            Dim L As Integer
            LenNUM = str.Length
            ' Keeps only the characters at even positions of the decoded text, so "a0b3c1d5"
            ' yields "0315".
            For L = 1 To LenNUM
                If L Mod 2 = 0 Then
                    fuKidoPassword &= str.Substring(L - 1, 1)
                End If
            Next

        Catch ex As Exception
            fuKidoPassword = Nothing
        End Try

        Return fuKidoPassword

    End Function


End Class
