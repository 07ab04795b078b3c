Imports ComShare.GL.clsGlobal
Imports PRJ_MeiboPrint.mdlMeibo

''' <summary>
''' 名簿印刷。年度・学年・組を選び、印刷形式(F_Print)を選んで、名簿をプレビュー(F_Viewer)から印刷する。
''' </summary>
Public Class F_MeiboPrint

    ''' <summary>
    ''' One list is kept and refilled by each NendoGakunenKumiChanged call. The print button checks
    ''' its count, and the roster data is built from it.
    ''' </summary>
    Private _L_D_JIDO As New PRJ_DBAccess.LIST_D_JIDO
    Private _Nendo As Integer = 0
    Private _Gakunen As Integer = 0
    ''' <summary>
    ''' The current choice of year, grade and class. Grade falls back to 0 and class to an empty
    ''' string when their combo has no selection.
    ''' </summary>
    Private _Kumi As String = String.Empty

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

    End Sub

    Protected Overrides Sub OnLoad(e As System.EventArgs)
        Me.年度 = G_M_SYSTEM.Nendo
        Me.先生名 = G_LOGINUSER.UserName
        Me.ユーザ区分 = G_LOGINUSER.DBUserKubun

        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' 学級担任(UserKubun 2)は今の年度だけなので、年度は出さずに学年・組を左に寄せる。
    ''' </summary>
    Protected Overrides Sub OnShown(e As System.EventArgs)
        MyBase.OnShown(e)

        SetComboBox()

        If G_LOGINUSER.UserKubun = 2 Then
            ' The gap between the year and grade combos is kept. For example, year at Left 10 with
            ' Width 80 and grade at 100 gives a gap of 10. Grade then moves to 10, and class to 10
            ' plus grade's width plus 10.
            Dim cmb間隔 As Integer = cmbGakunen.Left - (cmbNendo.Left + cmbNendo.Width)
            cmbNendo.Visible = False
            cmbGakunen.Left = cmbNendo.Left
            cmbClass.Left = cmbGakunen.Left + cmbGakunen.Width + cmb間隔
        End If

        ' Loads the pupils for the starting selection and shows their count.
        NendoGakunenKumiChanged()
    End Sub

#Region "イベント処理"

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' With no pupils in the selected range, nothing is built or shown.
        If _L_D_JIDO.Count = 0 Then
            ComControl.ComYorokuMessageA.ShowMessage(Me, "名簿印刷", "{0}がいません。", "対象の児童")
            btnPrint.Focus()
            Exit Sub
        End If

        '印刷形式の選択
        m_PrintKbn = Enum印刷区分.印刷
        Using frm As New F_Print
            ' Cancelling the format choice returns before any roster data is built.
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End Using

        '名簿データ作成
        CreateJidoMeibo()
        SetJidoMeibo(_L_D_JIDO)

        'プレビュー(印刷はプレビューのツールバーから)
        Using frm As New F_Viewer
            ' The roster table built by the two calls above is handed to the viewer.
            frm.DT_JIDO = m_dtJidoMeibo
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub cmbNendo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNendo.SelectedIndexChanged
        _Nendo = CInt(cmbNendo.SelectedValue)
        ' The grade and class lists depend on the year, so both are rebuilt before the reload.
        SetGakunenCombo()
        SetKumiCombo()
        NendoGakunenKumiChanged()
    End Sub

    Private Sub cmbGakunen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGakunen.SelectedIndexChanged
        _Gakunen = CInt(cmbGakunen.SelectedValue)
        ' Only the class list depends on the grade, so the year list is left as it is.
        SetKumiCombo()
        NendoGakunenKumiChanged()
    End Sub

    Private Sub cmbClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClass.SelectedIndexChanged
        _Kumi = CStr(cmbClass.SelectedValue)
        NendoGakunenKumiChanged()
    End Sub

#End Region

#Region "画面制御"

    Private Sub SetComboBox()
        ' A 学級担任 (UserKubun 2) gets only the current year, as a single item. Other users get the
        ' full year list from SetNendoCombo.
        If G_LOGINUSER.UserKubun = 2 Then
            cmbNendo.Items.Add(New ComControl.ComYorokuIntegerItem(G_M_SYSTEM.Nendo, "", "年度"))
            cmbNendo.SelectedIndex = 0
            _Nendo = G_M_SYSTEM.Nendo
        Else
            ComControl.ComUtility.SetNendoCombo(cmbNendo, True)
            _Nendo = CInt(cmbNendo.SelectedValue)
        End If

        SetGakunenCombo()
        SetKumiCombo()
    End Sub

    Private Sub SetGakunenCombo()
        ComControl.ComUtility.SetGakunenCombo(cmbGakunen, _Nendo, True, True)
        If cmbGakunen.SelectedIndex = -1 Then
            _Gakunen = 0
        Else
            _Gakunen = CInt(cmbGakunen.SelectedValue)
        End If
    End Sub

    Private Sub SetKumiCombo()
        ComControl.ComUtility.SetKumiCombo(cmbClass, _Nendo, _Gakunen, True, True)
        If cmbClass.SelectedIndex = -1 Then
            _Kumi = String.Empty
        Else
            _Kumi = CStr(cmbClass.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' 選んだ範囲の児童(学年・組・出席番号順)を読み直す。
    ''' </summary>
    Private Sub NendoGakunenKumiChanged()
        ' Nothing is passed for the record list, so only the pupils are read.
        ComShare.clsUtil.GetJidoInfo(_Nendo, _Gakunen, _Kumi, _L_D_JIDO, Nothing)
        lblNinzu.Text = "児童数：" & _L_D_JIDO.Count.ToString() & "名"
    End Sub

#End Region

End Class
