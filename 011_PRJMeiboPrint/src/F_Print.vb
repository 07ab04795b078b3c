''' <summary>
''' Dialog that lets the user choose which roster layout to produce. When shown, it sets the title
''' from m_PrintKbn: print wording for the print value, output wording for any other value. Each of
''' the three layout buttons stores a report type in m_PrintSyurui and closes with OK. Cancel closes
''' without touching m_PrintSyurui, so the caller should read it only after an OK result.
''' </summary>
Public Class F_Print

    '変数宣言
#Region "フォームレベル変数宣言エリア"

    ''' <summary>
    ''' 児童基本データテーブル
    ''' </summary>
    ''' <remarks></remarks>
    Dim _dtJidoKihon As DataTable = Nothing

#End Region

#Region "オーバーライドしたプロシージャ"

    ''' <summary>フォームの表示後イベントをオーバーライド</summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnShown(e As System.EventArgs)
        ' The base call comes first so the Shown event reaches its handlers before the title and
        ' focus change.
        MyBase.OnShown(e)

        '印刷区分によって、タイトルの文字列を変更する
        If m_PrintKbn = mdlMeibo.Enum印刷区分.印刷 Then
            '[5281] 「印刷オプション」→「印刷形式の選択」に変更
            Me.TitleString = "印刷形式の選択"
        Else
            '[5281] 「印刷オプション」→「出力形式の選択」に変更
            Me.TitleString = "出力形式の選択"
        End If

        '「児童名簿」にフォーカスを合わせる
        btnMeibo.Focus()

    End Sub

#End Region

#Region "イベントプロシージャ"

    ''' <summary>「キャンセル」ボタンクリック時、処理を実行</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult before Close makes ShowDialog return Cancel, while m_PrintSyurui
        ' keeps whatever value it already held.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>「児童名簿」ボタンクリック時、処理を実行</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMeibo_Click(sender As System.Object, e As System.EventArgs) Handles btnMeibo.Click
        ' The report type is stored before closing so it is ready when ShowDialog returns OK.
        m_PrintSyurui = mdlMeibo.Enum帳票種類.児童名簿
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>「横9列」ボタンクリック時、処理を実行</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLine9_Click(sender As System.Object, e As System.EventArgs) Handles btnLine9.Click
        m_PrintSyurui = mdlMeibo.Enum帳票種類.名簿テンプレート9列
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>「横1列」ボタンクリック時、処理を実行</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnLine1_Click(sender As System.Object, e As System.EventArgs) Handles btnLine1.Click
        m_PrintSyurui = mdlMeibo.Enum帳票種類.名簿テンプレート1列
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

End Class
