Imports ComLib.DB
Imports ComControl
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports PRJ_DBAccess
Imports PRJ_YorokuSakusei

''' <summary>
''' 指導要録: the screen the menu opens. The year, grade and class chosen at the top give the pupil
''' list; a section button opens F_EditSido for that class, and the two print buttons print the
''' record book (様式1 with F_Print1, 様式2 with F_Print2) on the current layout, with the pupil
''' selected in the list as the pupil shown.
''' </summary>
Public Class F_SidoYoroku

    Private _L_D_JIDO As New LIST_D_JIDO
    Private _L_D_SIDO As New LIST_D_SIDO

    ''' <summary>
    ''' The current layout (M_SYSTEM.SyoshikiMei), read when the screen is shown. Its three pages
    ''' share one value manager, which holds the pupil being printed.
    ''' </summary>
    Private _EntityPage As New EntityPage
    Private _ValueManager As New YorokuValueManager
    Private _SyoshikiLoaded As Boolean = False

    Protected Overrides Sub OnLoad(e As EventArgs)
        年度 = G_M_SYSTEM.Nendo
        先生名 = G_LOGINUSER.UserName
        ユーザ区分 = G_LOGINUSER.DBUserKubun
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        If DesignMode Then Exit Sub

        ' The layout also fills YorokuGlobal's setting lists, which F_EditSido's grids read.
        SetSyoshiki()

        SetComboBox()
        NendoGakunenKumiChanged()
    End Sub

    Private Sub SetSyoshiki()
        Dim db As New clsDB
        db.Connect()
        Try
            _SyoshikiLoaded = mdlInterface.LoadSyoshiki(db, G_M_SYSTEM.SyoshikiMei, _EntityPage)
        Finally
            db.DisConnect(True)
        End Try

        _ValueManager.Mode = YorokuValueManager.Enumモード.指導要録
        _ValueManager.M_GAKUSYUU_HYOKA = YorokuGlobal.M_GAKUSYU_HYOKA
        _ValueManager.M_GAKUSYUU_HYOTEI = YorokuGlobal.M_GAKUSYU_HYOTEI
        _ValueManager.S_LINKITEM = YorokuGlobal.S_LINKITEM
        _ValueManager.L_M_KANRI = G_M_KANRI
        For Each page As Entities In _EntityPage
            page.ValueManager = _ValueManager
        Next
    End Sub

    Protected Overrides Sub NendoGakunenKumiChanged()
        clsUtil.GetJidoInfo(_Nendo, _Gakunen, _Kumi, _L_D_JIDO, _L_D_SIDO)
        sprJido.SetData(_L_D_JIDO)
    End Sub

    ''' <summary>
    ''' Opens the section for the class shown. F_EditSido hands back the year, grade and class it
    ''' ended on, and the list follows them.
    ''' </summary>
    Private Sub btnKomoku_Click(sender As Object, e As EventArgs) Handles btnKomoku09.Click, btnKomoku10.Click, btnKomoku11.Click, btnKomoku12.Click, btnKomoku13.Click, btnKomoku14.Click, btnKomoku00.Click, btnKomoku01.Click, btnKomoku02.Click, btnKomoku03.Click, btnKomoku04.Click, btnKomoku07.Click, btnKomoku05.Click, btnKomoku06.Click, btnKomoku08.Click, btnKomoku15.Click, btnKomoku16.Click
        Using frm As New F_EditSido
            frm.P_MODE = CType(CType(sender, Control).Tag, F_EditSido.Enum種類)
            frm.P_NENDO = _Nendo
            frm.P_GAKUNEN = _Gakunen
            frm.P_KUMI = _Kumi
            frm.ShowDialog(Me)

            ' Setting a combo's value raises no change event, so the fields follow by hand.
            _Nendo = frm.P_NENDO
            cmbNendo.SelectedValue = frm.P_NENDO
            SetGakunenCombo()
            cmbGakunen.SelectedValue = frm.P_GAKUNEN
            _Gakunen = cmbGakunen.SelectedValue
            SetKumiCombo()
            cmbClass.SelectedValue = frm.P_KUMI
            _Kumi = cmbClass.SelectedValue
        End Using
        NendoGakunenKumiChanged()
    End Sub

    Private Sub btnPrint1_Click(sender As Object, e As EventArgs) Handles btnPrint1.Click
        If Not SetPrintJido() Then Exit Sub
        Using frm As New F_Print1
            frm.L_JIDO = _L_D_JIDO
            frm.L_SIDO = _L_D_SIDO
            frm.P_ENTITYPAGE = _EntityPage
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnPrint2_Click(sender As Object, e As EventArgs) Handles btnPrint2.Click
        If Not SetPrintJido() Then Exit Sub
        Using frm As New F_Print2
            frm.L_JIDO = _L_D_JIDO
            frm.L_SIDO = _L_D_SIDO
            frm.P_ENTITYPAGE = _EntityPage
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' The pupil selected in the list becomes the pupil shown on the layout. False when there is
    ''' no pupil or no layout to print on.
    ''' </summary>
    Private Function SetPrintJido() As Boolean
        Dim D As D_JIDO = sprJido.GetSelectedJido()
        If D Is Nothing Then Return False
        If Not _SyoshikiLoaded Then
            ComYorokuMessageA.ShowMessage(Me, "指導要録", "{0}", "書式データを読み込めません。")
            Return False
        End If
        _ValueManager.D_JIDO = D
        _ValueManager.SetSidoData()
        Return True
    End Function

End Class
