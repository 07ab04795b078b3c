Public Class F_SelectKubun
    Inherits ComControl.ComYorokuSubFormBase
    ''' <summary>
    ''' Stays 0 until a role button is clicked; 1 means administrator, 2 homeroom teacher.
    ''' </summary>
    Public Property P_MODE As Integer = 0

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' キャンセルボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()

    End Sub

    ''' <summary>
    ''' 管理者ボタン・担任ボタン、クリックイベント
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks></remarks>
    Private Sub btnKanri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKanri.Click, btnTannin.Click

        ' Shared by both role buttons, so any sender other than btnKanri is btnTannin.
        If sender Is Me.btnKanri Then
            P_MODE = 1
        Else
            P_MODE = 2
        End If

        ' Set before Close so the caller sees OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()

    End Sub

End Class
