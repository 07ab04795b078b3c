Option Compare Text

Imports ComControl

''' <summary>
''' 書式の配布。保存済みの書式を、配布先フォルダの下の「書式名」フォルダへ書式パッケージ
''' (書式名.xml と YorokuHaihu.db)として書き出す。書式取込(mdlInterface.SyoshikiTorikomi)が読む形。
''' </summary>
Public Class F_SyoshikiHaihu
    Inherits ComControl.ComForm

    ''' <summary>配布する書式(保存済み)</summary>
    Public Property 書式名 As String = String.Empty

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)
        lblSyoshikiMei.Text = 書式名
        ' The desktop is the default destination until another folder is chosen.
        txtFolder.Text = ComShare.clsUtil.GetDesktopDir()
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim strFolder As String = YorokuCommon.SelectFolder("書式の配布先フォルダを指定してください。", True)
        ' An empty result from the folder picker leaves the current text unchanged.
        If Not String.IsNullOrEmpty(strFolder) Then txtFolder.Text = strFolder
    End Sub

    Private Sub btnHaihu_Click(sender As Object, e As EventArgs) Handles btnHaihu.Click
        ' The typed path is trimmed. It must be non-empty and must already exist, because only the
        ' package subfolder is created here.
        Dim strFolder As String = txtFolder.Text.Trim
        If String.IsNullOrEmpty(strFolder) Then
            ComYorokuMessageA.ShowMessage(Me, Me.Text, ComYorokuMessage.M026, "配布先フォルダ")
            Return
        End If
        If Not IO.Directory.Exists(strFolder) Then
            ComYorokuMessageA.ShowMessage(Me, Me.Text, ComYorokuMessage.M033, strFolder)
            Return
        End If

        ' The package goes into destination\書式名. An existing folder of that name is reused only
        ' after the user confirms with Yes; otherwise the folder is created.
        Dim strDir As String = IO.Path.Combine(strFolder, 書式名)
        If IO.Directory.Exists(strDir) Then
            If ComYorokuMessageB.ShowMessage(Me, Me.Text, ComYorokuMessage.M022, strDir) <> DialogResult.Yes Then Return
        Else
            IO.Directory.CreateDirectory(strDir)
        End If

        ' CopySyoshiki writes the package into that folder. The completion message and the OK
        ' result follow only if it returns without throwing.
        YorokuCommon.CopySyoshiki(strDir, 書式名)
        ComYorokuMessageA.ShowMessage(Me, Me.Text, ComYorokuMessage.M007, "配布")

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel closes the form without writing anything.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
