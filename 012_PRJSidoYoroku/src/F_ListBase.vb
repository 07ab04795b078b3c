''' <summary>
''' A base form that keeps a year (Nendo), grade (Gakunen) and class (Kumi) selection in three combo
''' boxes and caches the current values in protected fields. SetComboBox fills the year combo first,
''' then the grade and class combos, because each list is built from the values chosen before it.
''' When any combo changes, ExecuteSave runs first. If it returns False, the combo is set back to
''' its cached value; otherwise the cache is updated, any dependent combos are refilled and
''' NendoGakunenKumiChanged is called.
''' </summary>
Public Class F_ListBase

    Protected _Nendo As Integer = 0

    Protected _Gakunen As Integer = 0

    Protected _Kumi As String = String.Empty

    ''' <summary>
    ''' Set while the year combo is being put back after a refused save, so the change event this
    ''' raises returns early instead of calling ExecuteSave again.
    ''' </summary>
    Private _IsRestoringNendo As Boolean = False

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        If Me.DesignMode Then Exit Sub

        ' For UserKubun 2 the year combo holds only the system year, so it is hidden and the other
        ' two combos move left. The original gap is kept: with year Left 10 and Width 100 and
        ' grade Left 120, the gap is 10.
        If ComShare.GL.clsGlobal.G_LOGINUSER.UserKubun = 2 Then

            '入力者権限の場合、上手く表示されないため再調整

            Dim cmb間隔 As Integer = cmbGakunen.Left - (cmbNendo.Left + cmbNendo.Width)

            cmbNendo.Visible = False
            cmbGakunen.Left = cmbNendo.Left
            cmbClass.Left = cmbGakunen.Left + cmbGakunen.Width + cmb間隔

        End If

    End Sub

    Protected Overridable Sub SetComboBox()

        If ComShare.GL.clsGlobal.G_LOGINUSER.UserKubun = 2 Then

            cmbNendo.Items.Add(New ComControl.ComYorokuIntegerItem(ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo, "", "年度"))
            cmbNendo.SelectedIndex = 0
            _Nendo = ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo

        Else

            ComControl.ComUtility.SetNendoCombo(cmbNendo, True)
            _Nendo = cmbNendo.SelectedValue

        End If

        ' The grade combo must be filled before the class combo, because SetKumiCombo reads
        ' _Gakunen.
        SetGakunenCombo()
        SetKumiCombo()

    End Sub

    Private Sub cmbNendo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNendo.SelectedIndexChanged
        If _IsRestoringNendo Then Exit Sub
        If ExecuteSave() = False Then
            _IsRestoringNendo = True
            Try
                cmbNendo.SelectedValue = _Nendo
            Finally
                _IsRestoringNendo = False
            End Try
            Exit Sub
        End If
        _Nendo = cmbNendo.SelectedValue
        SetGakunenCombo()
        SetKumiCombo()
        NendoGakunenKumiChanged()
    End Sub

    Private Sub cmbGakunen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGakunen.SelectedIndexChanged
        If ExecuteSave() = False Then
            cmbGakunen.SelectedValue = _Gakunen
            Exit Sub
        End If
        _Gakunen = cmbGakunen.SelectedValue
        SetKumiCombo()
        NendoGakunenKumiChanged()
    End Sub

    Private Sub cmbClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClass.SelectedIndexChanged
        If ExecuteSave() = False Then
            cmbClass.SelectedValue = _Kumi
            Exit Sub
        End If
        _Kumi = cmbClass.SelectedValue
        NendoGakunenKumiChanged()
    End Sub

    Protected Overridable Sub SetGakunenCombo()

        ComControl.ComUtility.SetGakunenCombo(cmbGakunen, _Nendo, True, True)

        ' An index of -1 stores 0, and the class list is then built for grade 0.
        If cmbGakunen.SelectedIndex = -1 Then
            _Gakunen = 0
        Else
            _Gakunen = CInt(cmbGakunen.SelectedValue)
        End If

    End Sub

    Protected Overridable Sub SetKumiCombo()

        ComControl.ComUtility.SetKumiCombo(cmbClass, _Nendo, _Gakunen, True, True)

        If cmbClass.SelectedIndex = -1 Then
            _Kumi = String.Empty
        Else
            _Kumi = cmbClass.SelectedValue
        End If

    End Sub

    Protected Overridable Sub NendoGakunenKumiChanged()

    End Sub

    ''' <summary>
    ''' The default always allows the change, so by default no selection is ever blocked.
    ''' </summary>
    Protected Overridable Function ExecuteSave() As Boolean

        Return True

    End Function

End Class
