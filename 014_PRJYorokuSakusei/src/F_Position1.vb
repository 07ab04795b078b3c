''' <summary>
''' Edits the position and size of the current selection in a dialog, using the first selected
''' entity to choose between two modes. OnShown sets titles, limits and start values for four
''' numeric fields. For the line type (線), the fields are the start and end X/Y. For other types,
''' they are the top-left X/Y plus width and height. The limits keep the shape inside 210
''' horizontally and 297 vertically, minus the entity collection's Space margins. While the dialog
''' is open, ValueChanged keeps position and size limits consistent with each other. OK passes the
''' four values to ChangePositionSize for the whole selection list.
''' </summary>
Public Class F_Position1
    Inherits ComControl.ComForm

    Public Property Selections As SelectionList
    ''' <summary>
    ''' True only while OnShown fills the fields, so numValue_ValueChanged ignores the change events
    ''' that setting Value raises.
    ''' </summary>
    Private _LoadFlag As Boolean = False

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)

        MyBase.OnShown(e)
        _LoadFlag = True

        ' Only the first selection decides the mode and the limits, although OK applies the values
        ' to every selected entity.
        If Selections(0).Entity.Type = Entity.Enum図形種別.線 Then

            Me.Text = "位置の変更"
            Me.lblTitle1.Text = "始点　Ｘ"
            Me.lblTitle2.Text = "始点　Ｙ"
            Me.lblTitle3.Text = "終点　Ｘ"
            Me.lblTitle4.Text = "終点　Ｙ"

            Me.numValue1.MinValue = Selections(0).Entity.MyEntities.Space.Left
            Me.numValue1.MaxValue = 210 - Selections(0).Entity.MyEntities.Space.Right
            Me.numValue1.Value = Selections(0).Entity.Left.ToString()

            Me.numValue2.MinValue = Selections(0).Entity.MyEntities.Space.Top
            Me.numValue2.MaxValue = 297 - Selections(0).Entity.MyEntities.Space.Bottom
            Me.numValue2.Value = Selections(0).Entity.Top.ToString()

            Me.numValue3.MinValue = Selections(0).Entity.MyEntities.Space.Left
            Me.numValue3.MaxValue = 210 - Selections(0).Entity.MyEntities.Space.Right
            Me.numValue3.Value = Selections(0).Entity.Right.ToString()

            Me.numValue4.MinValue = Selections(0).Entity.MyEntities.Space.Top
            Me.numValue4.MaxValue = 297 - Selections(0).Entity.MyEntities.Space.Bottom
            Me.numValue4.Value = Selections(0).Entity.Bottom.ToString()

        Else

            Me.Text = "位置・サイズの変更"
            Me.lblTitle1.Text = "左上　Ｘ"
            Me.lblTitle2.Text = "左上　Ｙ"
            Me.lblTitle3.Text = "幅"
            Me.lblTitle4.Text = "高さ"

            Me.numValue1.MinValue = Selections(0).Entity.MyEntities.Space.Left
            ' The highest X leaves room for the current width. For example, with Space.Right 10,
            ' Left 20 and Right 70, the width is 50 and the maximum X is 210 - 10 - 50 = 150.
            Me.numValue1.MaxValue = 210 - Selections(0).Entity.MyEntities.Space.Right - (Selections(0).Entity.Right - Selections(0).Entity.Left)
            Me.numValue1.Value = Selections(0).Entity.Left.ToString()

            Me.numValue2.MinValue = Selections(0).Entity.MyEntities.Space.Top
            Me.numValue2.MaxValue = 297 - Selections(0).Entity.MyEntities.Space.Bottom - (Selections(0).Entity.Bottom - Selections(0).Entity.Top)
            Me.numValue2.Value = Selections(0).Entity.Top.ToString()

            Me.numValue3.MinValue = 1
            ' The highest width is measured from the current left edge. With Left 20 and
            ' Space.Right 10, it is 180.
            Me.numValue3.MaxValue = 210 - Selections(0).Entity.MyEntities.Space.Right - Selections(0).Entity.Left
            Me.numValue3.Value = (Selections(0).Entity.Right - Selections(0).Entity.Left).ToString()

            Me.numValue4.MinValue = 1
            Me.numValue4.MaxValue = 297 - Selections(0).Entity.MyEntities.Space.Bottom - Selections(0).Entity.Top
            Me.numValue4.Value = (Selections(0).Entity.Bottom - Selections(0).Entity.Top).ToString()

        End If

        ' The range labels are built while _LoadFlag is still True, so they show the limits that
        ' OnShown just set.
        Me.SetRangeLabel()
        _LoadFlag = False

    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' The last two values are end X/Y in line mode and width/height otherwise, so
        ' ChangePositionSize receives them in the same order OnShown set them up.
        Me.Selections(0).Entity.MyEntities.ChangePositionSize(
                                    Me.Selections, CSng(Me.numValue1.Value), CSng(Me.numValue2.Value),
                                                   CSng(Me.numValue3.Value), CSng(Me.numValue4.Value))

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub numValue_ValueChanged(sender As Object, e As EventArgs) Handles numValue1.ValueChanged, numValue2.ValueChanged, numValue3.ValueChanged, numValue4.ValueChanged

        If _LoadFlag = True Then Return
        ' In line mode, each endpoint has fixed limits that do not depend on the other fields, so
        ' there is nothing to recompute.
        If Me.Selections(0).Entity.Type = Entity.Enum図形種別.線 Then Return

        ' Each position field caps its matching size field, and each size field caps its position
        ' field. This keeps position plus size within the extent after any edit.
        If sender Is numValue1 Then
            Me.numValue3.MaxValue = 210 - Selections(0).Entity.MyEntities.Space.Right - Me.numValue1.Value
        ElseIf sender Is numValue2 Then
            Me.numValue4.MaxValue = 297 - Selections(0).Entity.MyEntities.Space.Bottom - Me.numValue2.Value
        ElseIf sender Is numValue3 Then
            Me.numValue1.MaxValue = 210 - Selections(0).Entity.MyEntities.Space.Right - Me.numValue3.Value
        Else
            Me.numValue2.MaxValue = 297 - Selections(0).Entity.MyEntities.Space.Bottom - Me.numValue4.Value
        End If

        Me.SetRangeLabel()

    End Sub

    ''' <summary>
    ''' Each label shows its field's minimum and maximum to one decimal place, for example
    ''' "(10.0～150.0)".
    ''' </summary>
    Private Sub SetRangeLabel()

        Me.lblRange1.Text = "(" & Me.numValue1.MinValue.ToString("0.0") & "～" & Me.numValue1.MaxValue.ToString("0.0") & ")"
        Me.lblRange2.Text = "(" & Me.numValue2.MinValue.ToString("0.0") & "～" & Me.numValue2.MaxValue.ToString("0.0") & ")"
        Me.lblRange3.Text = "(" & Me.numValue3.MinValue.ToString("0.0") & "～" & Me.numValue3.MaxValue.ToString("0.0") & ")"
        Me.lblRange4.Text = "(" & Me.numValue4.MinValue.ToString("0.0") & "～" & Me.numValue4.MaxValue.ToString("0.0") & ")"

    End Sub

End Class
