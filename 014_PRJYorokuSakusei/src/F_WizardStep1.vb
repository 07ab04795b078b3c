Option Compare Text

Imports ComShare.GL

''' <summary>
''' 指導要録書式設定の開始画面。保存されている書式、テンプレート、白紙のどれかを選んで
''' F_YorokuSakusei を開く。F_YorokuSakusei が Retry(戻る)で閉じるとこの画面に戻る。
''' </summary>
Public Class F_WizardStep1
    Inherits ComControl.ComForm

    ''' <summary>テンプレートを使わない新規作成</summary>
    Private Const C_白紙 As String = "（白紙）"

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)
        ' No name is preselected, so the first saved layout is selected when any exist.
        SetSyoshikiList(String.Empty)
    End Sub

    ''' <summary>
    ''' 保存されている書式(P_XmlPass\*.xml)とテンプレート(P_XmlPass\DEF\t\t.xml)を並べる
    ''' </summary>
    Private Sub SetSyoshikiList(ByVal strSelect As String)
        ' The list is rebuilt from disk on every call, so layouts saved in the editor or brought
        ' in by import appear.
        lstSyoshiki.Items.Clear()
        If IO.Directory.Exists(Path.P_XmlPass) Then
            Dim files() As String = IO.Directory.GetFiles(Path.P_XmlPass, "*.xml")
            Array.Sort(files)
            For Each strFile As String In files
                lstSyoshiki.Items.Add(IO.Path.GetFileNameWithoutExtension(strFile))
            Next
        End If
        If lstSyoshiki.Items.Count > 0 Then
            ' IndexOf gives −1 for an unknown or empty name, and Math.Max turns that into 0. For
            ' example, "B" in [A, B, C] selects 1, while an empty string selects 0.
            lstSyoshiki.SelectedIndex = Math.Max(0, lstSyoshiki.Items.IndexOf(strSelect))
        End If

        cmbTemplate.Items.Clear()
        ' A template is a subfolder of P_XmlPass\DEF that holds an XML file with the same name,
        ' such as DEF\X\X.xml. Subfolders without that file are skipped.
        Dim strDef As String = IO.Path.Combine(Path.P_XmlPass, "DEF")
        If IO.Directory.Exists(strDef) Then
            Dim dirs() As String = IO.Directory.GetDirectories(strDef)
            Array.Sort(dirs)
            For Each strDir As String In dirs
                Dim strName As String = IO.Path.GetFileName(strDir)
                If IO.File.Exists(IO.Path.Combine(strDir, strName & ".xml")) Then cmbTemplate.Items.Add(strName)
            Next
        End If
        ' The blank entry is always last and index 0 is selected, so the first template is the
        ' default when one exists, and the blank entry otherwise.
        cmbTemplate.Items.Add(C_白紙)
        cmbTemplate.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' 書式を開く。戻る(Retry)ならこの画面に戻り、それ以外は書式設定を終える
    ''' </summary>
    Private Sub OpenSakusei(ByVal strSyoshikiMei As String, ByVal strTemplate As String)
        ' On Retry the list is rebuilt and selects the name the editor ended with, which may be a
        ' newly saved one. Any other result closes this form as well.
        Using frm As New F_YorokuSakusei
            frm.書式名 = strSyoshikiMei
            frm.テンプレート = strTemplate
            If frm.ShowDialog(Me) = DialogResult.Retry Then
                SetSyoshikiList(frm.書式名)
            Else
                Me.Close()
            End If
        End Using
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        ' Opening needs a selected layout; M004 is shown otherwise.
        If lstSyoshiki.SelectedIndex < 0 Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "書式の編集", ComControl.ComYorokuMessage.M004, "書式")
            Return
        End If
        OpenSakusei(lstSyoshiki.Text, String.Empty)
    End Sub

    Private Sub lstSyoshiki_DoubleClick(sender As Object, e As EventArgs) Handles lstSyoshiki.DoubleClick
        ' A double click with no selected entry does nothing.
        If lstSyoshiki.SelectedIndex >= 0 Then OpenSakusei(lstSyoshiki.Text, String.Empty)
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' The blank option passes two empty names, so the editor loads no XML. A template passes
        ' its name with an empty layout name, so the editor starts as an unsaved new layout.
        If cmbTemplate.Text = C_白紙 Then
            OpenSakusei(String.Empty, String.Empty)
        Else
            OpenSakusei(String.Empty, cmbTemplate.Text)
        End If
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        ' After a successful import, the list is rebuilt and selects the name held in
        ' strSyoshikiMei after the call, falling back to the first entry.
        Dim strSyoshikiMei As String = String.Empty
        ' 同じ名前の書式はバックアップしてから置き換える
        If mdlInterface.SyoshikiTorikomi(Me, True, strSyoshikiMei) Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "書式取込", ComControl.ComYorokuMessage.M039)
            SetSyoshikiList(strSyoshikiMei)
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing here leaves the editor unopened and saves nothing.
        Me.Close()
    End Sub

End Class
