''' <summary>
''' 選択中のデータ
''' </summary>
''' <remarks></remarks>
Public Class SelectedCells

    ''' <summary>
    ''' なし=0 is the default value of the enum.
    ''' </summary>
    Public Enum Enum選択種別 As Integer
        なし = 0
        セル = 1
        行 = 2
        列 = 3
        全体 = 4
    End Enum

    Public Property 選択種別 As Enum選択種別

    ''' <summary>
    ''' 選択の対象になったOBJECT
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Entity As Entity

    ''' <summary>
    ''' 選択されたセル行
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Row As Integer
    ''' <summary>
    ''' 選択されたセル列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Col As Integer

    ''' <summary>
    ''' なし with row and column -1 means nothing is selected. SelectedItem copies Row and Col into
    ''' both corners.
    ''' </summary>
    Sub New()
        Me.選択種別 = Enum選択種別.なし
        Me.Entity = Nothing
        Me.Row = -1
        Me.Col = -1
    End Sub

End Class
