Option Compare Text

Imports ComShare.GL
Imports ComControl

''' <summary>
''' 書式名を指定して書式を保存する(名前を付けて保存)。読込では保存されている書式の名前を選ぶ。
''' OK で閉じたとき 書式名 に選んだ名前が入る。
''' </summary>
Public Class F_SyoshikiSave
    Inherits ComControl.ComForm

    ''' <summary>
    ''' 読込 only checks that the named layout exists; 保存 also writes the file.
    ''' </summary>
    Public Enum EnumLoadSave
        読込
        保存
    End Enum

    Public Property 処理タイプ As EnumLoadSave = EnumLoadSave.保存

    ''' <summary>保存する書式(保存のとき)</summary>
    Public Property P_EntityPage As EntityPage

    ''' <summary>
    ''' On entry this seeds the name box; after an OK close it holds the validated, trimmed name.
    ''' </summary>
    Public Property 書式名 As String = String.Empty

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

        If 処理タイプ = EnumLoadSave.読込 Then
            Me.Text = "書式の読込"
            btnOK.Text = "読込"
        Else
            Me.Text = "名前を付けて保存"
            btnOK.Text = "保存"
        End If

        ' The list shows the saved layouts' names in sorted order. A missing folder leaves the
        ' list empty.
        If IO.Directory.Exists(Path.P_XmlPass) Then
            Dim files() As String = IO.Directory.GetFiles(Path.P_XmlPass, "*.xml")
            Array.Sort(files)
            For Each strFile As String In files
                lstSyoshiki.Items.Add(IO.Path.GetFileNameWithoutExtension(strFile))
            Next
        End If
        txtSyoshikiMei.Text = 書式名
    End Sub

    Private Sub lstSyoshiki_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSyoshiki.SelectedIndexChanged
        ' Picking an entry copies its name into the text box; OK reads the text box, not the list.
        If lstSyoshiki.SelectedIndex >= 0 Then txtSyoshikiMei.Text = lstSyoshiki.Text
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The name is trimmed, so leading or trailing spaces never reach the file name.
        Dim strName As String = txtSyoshikiMei.Text.Trim

        If String.IsNullOrEmpty(strName) Then
            ComYorokuMessageA.ShowMessage(Me, Me.Text, ComYorokuMessage.M001, "書式名")
            txtSyoshikiMei.Focus()
            Return
        End If
        ' 書式名はそのままファイル名(P_XmlPass\書式名.xml)になる
        If strName.IndexOfAny(IO.Path.GetInvalidFileNameChars) >= 0 OrElse strName.Contains("\") Then
            ComYorokuMessageA.ShowMessage(Me, Me.Text, ComYorokuMessage.M029, "書式名")
            txtSyoshikiMei.Focus()
            Return
        End If

        ' One existence check on P_XmlPass\name.xml drives both modes.
        Dim blnExist As Boolean = IO.File.Exists(IO.Path.Combine(Path.P_XmlPass, strName & ".xml"))

        If 処理タイプ = EnumLoadSave.読込 Then
            ' Loading a name with no file shows M033 and keeps the dialog open.
            If Not blnExist Then
                ComYorokuMessageA.ShowMessage(Me, Me.Text, ComYorokuMessage.M033, strName)
                Return
            End If
        Else
            ' Overwriting an existing name needs Yes, and the old file is backed up before
            ' SaveSyoshiki replaces it. A new name is written directly.
            If blnExist Then
                If ComYorokuMessageB.ShowMessage(Me, Me.Text, ComYorokuMessage.M022, strName) <> DialogResult.Yes Then Return
                YorokuCommon.BackupSyoshiki(strName)
            End If
            YorokuCommon.SaveSyoshiki(strName, P_EntityPage)
            ComYorokuMessageA.ShowMessage(Me, Me.Text, ComYorokuMessage.M007, "保存")
        End If

        書式名 = strName
        ' The OK result is reached only after validation and, in save mode, the save itself, so
        ' callers can trust 書式名 when they see OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel leaves 書式名 as it was on entry.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
