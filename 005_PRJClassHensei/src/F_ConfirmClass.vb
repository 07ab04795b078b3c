' Shows a read-only grid of pupils for the current school year, filtered by grade and class. When
' the form is shown, the grid columns are defined, the class combo is filled and a search runs;
' clicking a grade tab repeats the last two steps. The selected grade lives in _Gakunen, which
' both the combo builder and the search read, so SetClassCombo runs before SearchJido whenever the
' grade changes. Each load opens its own database connection and closes it in a Finally block.
Option Explicit On

Public Class F_ConfirmClass
    ''' <summary>
    ''' Starts at 2, the grade mapped to btnTab1st, so the first load after showing uses that grade
    ''' before any tab is clicked.
    ''' </summary>
    Private _Gakunen As Integer = 2
    ''' <summary>
    ''' Shown
    ''' </summary>
    ''' <param name="e">e</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        ' The label text carries a "{0}" placeholder that is filled with the system year.
        Me.lblNendo.Text = Me.lblNendo.Text.Replace("{0}", ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo.ToString)

        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("組", "Kumi", 100, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Disable, False, 4000, True, False), False)
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("番号", "Syuseki", 60, 1, 99, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("児童氏名", "Name", 180, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Close, False, 4000, True, False), False)
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("ふりがな", "FName", 180, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Close, False, 4000, True, False), False)
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("性別", "Sex", 50, FarPoint.Win.Spread.CellHorizontalAlignment.Center, ImeMode.Close, False, 4000, True, False), False)
        ' SeiNen, SeiTuki and SeiHi have no header text of their own; after Initialize, SetHeader
        ' gives them one shared header spanning the three columns.
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("", "SeiNen", 60, 0, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("", "SeiTuki", 40, 0, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("", "SeiHi", 40, 0, 9999, FarPoint.Win.Spread.CellHorizontalAlignment.Center, True), False)
        Call Me.sprList.DefineColumn(New ComSpread.ComColumnType("住所", "Address1", 314, FarPoint.Win.Spread.CellHorizontalAlignment.Left, ImeMode.Close, False, 4000, True, False), False)
        Call Me.sprList.Initialize(True, 2, 32)
        '2段ヘッダー 
        Call Me.sprList.SetHeader(0, "SeiNen", "生年月日", 2, 3, False)

        '編集モードを使うか
        Me.sprList.EditModePermanent = False

        ' With any other maximum grade, only the first two tabs stay visible, which covers grades
        ' 2 and 3.
        If ComShare.GL.clsGlobal.G_MaxGakunen <> 6 Then
            Me.btnTab3rd.Visible = False
            Me.btnTab4th.Visible = False
            Me.btnTab5th.Visible = False
        End If

        Call SetClassCombo()

        Call SearchJido()
    End Sub

    ''' <summary>
    ''' TABボタンクリック
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    ''' <remarks></remarks>
    Private Sub tabLst_Click(sender As Object, e As System.EventArgs) Handles btnTab1st.Click, _
                                                                              btnTab2nd.Click, _
                                                                              btnTab3rd.Click, _
                                                                              btnTab4th.Click, _
                                                                              btnTab5th.Click
        ' Grades are assigned by button order starting at 2. For example, clicking btnTab3rd
        ' passes two non-matching buttons, so iGakunen goes 2→3→4 and _Gakunen becomes 4.
        ' btnTab5th maps to 6.
        Dim iGakunen As Integer = 2
        Dim thisButton As ComControl.ComYorokuButton
        Dim btn() As ComControl.ComYorokuButton = {Me.btnTab1st, _
                                                   Me.btnTab2nd, _
                                                   Me.btnTab3rd, _
                                                   Me.btnTab4th, _
                                                   Me.btnTab5th _
                                                   }

        For Each thisButton In btn

            If sender Is thisButton Then
                ' The image names are built from the button's Tag plus a suffix. The clicked
                ' button shows its active image in every state, while the others get the normal
                ' and hover images.
                thisButton.NormalImageName = CType(thisButton.Tag + "_active", String)
                thisButton.HoverImageName = CType(thisButton.Tag + "_active", String)
                thisButton.PushedImageName = CType(thisButton.Tag + "_active", String)
                Me._Gakunen = iGakunen
            Else
                thisButton.NormalImageName = CType(thisButton.Tag + "_nml", String)
                thisButton.HoverImageName = CType(thisButton.Tag + "_hover", String)
                thisButton.PushedImageName = CType(thisButton.Tag + "_active", String)
                iGakunen = iGakunen + 1
            End If
        Next

        '検索処理
        Call SetClassCombo()

        Call SearchJido()
    End Sub

    ''' <summary>
    ''' クラスコンボボックスインデックス変更時
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    ''' <remarks></remarks>
    Private Sub cmbClass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClass.SelectedIndexChanged
        ' Reloads the list for the newly chosen class, keeping the current grade.
        Call SearchJido()
    End Sub

    ''' <summary>
    ''' 閉じるボタンクリック
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


#Region "検索処理 関連"
    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchJido()
        ' A Tab character is the class filter passed to LoadData when no class is chosen or the
        ' "全クラス" entry is selected.
        Dim strKumi As String = ControlChars.Tab

        ' Index 0 is the "全クラス" entry that SetClassCombo adds first, so it keeps the default
        ' filter.
        If Not Me.cmbClass.SelectedItem Is Nothing AndAlso Me.cmbClass.SelectedIndex <> 0 Then
            strKumi = CStr(Me.cmbClass.SelectedItem.Value)
        End If

        Dim setList As New PRJ_DBAccess.LIST_D_JIDO
        Dim DB As New ComLib.DB.clsDB
        'DB接続
        Call DB.Connect()
        Try
            'データ取得（対象学年を取得）
            Call setList.LoadData(DB, ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo, Me._Gakunen, strKumi, False)

        Catch ex As Exception
            ' Rethrowing keeps the original exception, and the Finally block still disconnects.
            Throw
        Finally
            'DB切断
            Call DB.DisConnect(True)
        End Try

        ' The grid is filled only after the connection has been closed, from the list that is
        ' already loaded.
        Call Me.sprList.SetData(setList)
    End Sub

    ''' <summary>
    ''' 所属名コンボボックス作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetClassCombo()
        Dim DB As New ComLib.DB.clsDB

        Call DB.Connect()

        Try
            ' Gets the class names for the current year and the selected grade.
            Dim strList As List(Of String) = PRJ_DBAccess.LIST_D_SIDO.GetKumi(DB, ComShare.GL.clsGlobal.G_M_SYSTEM.Nendo, Me._Gakunen, 0)

            ' With no classes, the combo is left empty with no selection, so the next SearchJido
            ' sees no selected item and uses the Tab filter.
            If strList.Count = 0 Then
                Call Me.cmbClass.Items.Clear()
                Me.cmbClass.SelectedIndex = -1
            Else
                Call Me.cmbClass.Items.Clear()
                Me.cmbClass.Items.Add(New ComControl.ComYorokuStringItem("全クラス", "", ""))
                For Each kumi As String In strList
                    Me.cmbClass.Items.Add(New ComControl.ComYorokuStringItem(kumi, "", "組"))
                Next
                ' Selects "全クラス", so after a grade change the search covers every class in that
                ' grade.
                Me.cmbClass.SelectedIndex = 0
            End If
        Catch ex As Exception
            Throw
        Finally
            Call DB.DisConnect(True)
        End Try
    End Sub
#End Region
End Class
