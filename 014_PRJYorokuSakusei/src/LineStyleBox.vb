' Keeps eight line-style option buttons in step with the current selection and sends the user's
' choice to the preview. Setting Selections checks the button matching the first selected entity's
' left border style, while the load flag stops the change handler from writing it back.
Option Compare Text

Public Class LineStyleBox

    ''' <summary>プレビュー</summary>
    Public Property Preview As YorokuPreviewPanel = Nothing

    ''' <summary>ロード中フラグ</summary>
    Private _LoadFlag As Boolean = False

    Private _Selections As SelectionList = Nothing
    <System.ComponentModel.Browsable(False)> Public Property Selections() As SelectionList
        Get
            Return _Selections
        End Get
        Set(value As SelectionList)
            _Selections = value

            If _Selections IsNot Nothing Then
                _LoadFlag = True ' ロード開始

                For Each rdb As YorokuLineStyleButton In New YorokuLineStyleButton() _
                                {rdbLineType1, rdbLineType2, rdbLineType3, rdbLineType4, rdbLineType5, rdbLineType6, rdbLineType7, rdbLineType8}
                    ' Only the first selection's left border decides the match. If no button
                    ' matches, the earlier check stays.
                    If rdb.LineStyle = _Selections(0).Entity.Keisen.Left Then
                        rdb.Checked = True
                        Exit For
                    End If
                Next

                _LoadFlag = False ' ロード完了
            End If
        End Set
    End Property

    Private Sub rdbLineType(sender As Object, e As EventArgs) Handles rdbLineType1.CheckedChanged, rdbLineType2.CheckedChanged, rdbLineType3.CheckedChanged, rdbLineType4.CheckedChanged, rdbLineType5.CheckedChanged, rdbLineType6.CheckedChanged, rdbLineType7.CheckedChanged, rdbLineType8.CheckedChanged

        If _LoadFlag Then Exit Sub

        Dim rdb = DirectCast(sender, YorokuLineStyleButton)
        ' CheckedChanged fires for the button being cleared as well as the one being set, so only
        ' the newly checked button applies its style.
        If rdb.Checked Then
            If Preview IsNot Nothing Then
                Preview.SetSelectedEntityLineStyle(rdb.LineStyle)
            End If
        End If
    End Sub
End Class
