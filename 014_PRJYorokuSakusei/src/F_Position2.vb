' Dialog that applies one row height or one column width to the current selection, depending on
' P_MODE. Callers must set Selections, with at least one entry, and P_MODE before showing it.
' OnShown reads only the first selection to set the allowed range and starting value. The OK
' button passes the whole Selections list, the mode and either the entered value or 0 to
' ChangeHeightWidth, then closes with OK; Cancel just closes with Cancel.
Option Compare Text
Public Class F_Position2
    Inherits ComControl.ComForm
    Public Property Selections As SelectionList
    Public Property P_MODE As Enumモード
    Public Property P_ALL As Boolean = False

    ''' <summary>
    ''' Set True only while OnShown fills in the controls.
    ''' </summary>
    Private _LoadFlag As Boolean = False

#Region " Enum "
    Public Enum Enumモード
        行
        列
    End Enum
#End Region

#Region " Show"

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)

        Me._LoadFlag = True

        Dim maxValue As Single
        Dim minValue As Single
        Dim cnt As Integer

        If Me.P_MODE = Enumモード.行 Then
            Me.Text = "行高さの変更"
            Me.lblTitle1.Text = "行高さ"
            Me.rdbType1.Text = "高さを指定"
            ' The upper limit starts at 297 minus the top and bottom Space, drops by the height of
            ' every row outside MinRow to MaxRow, then is split evenly over the selected rows and
            ' floored. For example, 297-10-10=277, unselected rows total 200, and 3 selected rows
            ' give 77/3, which floors to 25.
            maxValue = 297 _
                             - Me.Selections(0).Entity.MyEntities.Space.Top _
                             - Me.Selections(0).Entity.MyEntities.Space.Bottom

            For cnt = 0 To Me.Selections(0).Entity.Cells.RowCount - 1
                If cnt < Me.Selections(0).MinRow OrElse Me.Selections(0).MaxRow < cnt Then
                    maxValue -= Me.Selections(0).Entity.RowHeight(cnt)
                End If
            Next
            maxValue = CType(Math.Floor(maxValue / Me.Selections(0).Rows), Single)

            Me.numValue1.MinValue = 1
            Me.numValue1.MaxValue = maxValue
            ' The starting value is the height of the first selected row only, even when the
            ' selected rows differ.
            Me.numValue1.Value = Me.Selections(0).Entity.RowHeight(Me.Selections(0).MinRow)
        Else
            Me.Text = "列幅の変更"
            Me.lblTitle1.Text = "列幅"
            Me.rdbType1.Text = "幅を指定"
            ' Same limit calculation as for rows, starting from 210 and using the Left and Right
            ' Space and column widths.
            maxValue = 210 _
                             - Me.Selections(0).Entity.MyEntities.Space.Left _
                             - Me.Selections(0).Entity.MyEntities.Space.Right

            For cnt = 0 To Me.Selections(0).Entity.Cells.ColCount - 1
                If cnt < Me.Selections(0).MinCol OrElse Me.Selections(0).MaxCol < cnt Then
                    maxValue -= Me.Selections(0).Entity.ColWidth(cnt)
                End If
            Next
            maxValue = CType(Math.Floor(maxValue / Me.Selections(0).Cols), Single)

            Me.numValue1.MinValue = 1
            Me.numValue1.MaxValue = maxValue
            Me.numValue1.Value = Me.Selections(0).Entity.ColWidth(Me.Selections(0).MinCol)

        End If

        ' Must run after MinValue and MaxValue are set, because the label shows those two values.
        Me.SetRangeLabel()

        ' The second option stays usable only when the caller sets P_ALL.
        If Me.P_ALL = False Then
            Me.rdbType2.Enabled = False
        End If

        Me._LoadFlag = False
    End Sub

#End Region

#Region " Form Controls Events "

    ''' <summary>
    ''' ラジオボタン変更イベント（列幅・行高さ）
    ''' </summary>
    Private Sub rdbType1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbType1.CheckedChanged
        ' ラジオボタンA選択時
        If Me.rdbType1.Checked Then
            ' The value box is editable only while the first option is selected.
            Me.numValue1.Enabled = True
        Else
            Me.numValue1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 「確定」ボタンクリックイベント
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' 行高さの変更
        If Me.P_MODE = Enumモード.行 Then
            If Me.rdbType2.Checked Then
                ' The second option sends 0 instead of the entered value, and ChangeHeightWidth
                ' decides what 0 does.
                Me.Selections(0).Entity.MyEntities.ChangeHeightWidth(Me.Selections, SelectedCells.Enum選択種別.行, 0)
            Else
                Me.Selections(0).Entity.MyEntities.ChangeHeightWidth(Me.Selections, SelectedCells.Enum選択種別.行, Me.numValue1.Value)
            End If

            ' 列幅の変更
        Else
            If Me.rdbType2.Checked Then
                Me.Selections(0).Entity.MyEntities.ChangeHeightWidth(Me.Selections, SelectedCells.Enum選択種別.列, 0)
            Else
                Me.Selections(0).Entity.MyEntities.ChangeHeightWidth(Me.Selections, SelectedCells.Enum選択種別.列, Me.numValue1.Value)
            End If
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' 「キャンセル」ボタンクリックイベント
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()

    End Sub


    ''' <summary>
    ''' 範囲表示を更新する
    ''' </summary>
    Private Sub SetRangeLabel()
        ' Both ends are shown with one decimal place, for example "(1.0～25.0)".
        Me.lblRange1.Text = "(" + Me.numValue1.MinValue.ToString("0.0") + "～" + Me.numValue1.MaxValue.ToString("0.0") + ")"
    End Sub

#End Region

End Class
