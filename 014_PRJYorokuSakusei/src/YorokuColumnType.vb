' Describes one column of a FarPoint Spread grid: the bound property name and width, plus, for
' text columns, IME mode, horizontal alignment, wrapping, maximum length and an enabled flag. The
' constructor chosen fixes the column type. The two dropdown kinds are reached only by assigning
' ColumnType afterwards.
Option Compare Text

Public Class YorokuColumnType

    Public Enum Enum列タイプ
        チェックボックス
        ドロップダウン
        ドロップダウンリスト
        テキスト
    End Enum

    Public Property ColumnType As Enum列タイプ
    Public Property PropertyName As String = String.Empty
    Public Property Width As Integer = 0
    Public Property ImeMode As System.Windows.Forms.ImeMode = Windows.Forms.ImeMode.Disable
    Public Property HAlignment As FarPoint.Win.Spread.CellHorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    Public Property Wordrap As Boolean = False
    Public Property MaxLength As Integer = 4000
    Public Property Enabled As Boolean = True

    ''' <summary>
    ''' Makes a check box column; the text-only settings keep their declared defaults.
    ''' </summary>
    Public Sub New(ByVal strProperty As String, ByVal prmWidth As Integer)
        ColumnType = Enum列タイプ.チェックボックス
        PropertyName = strProperty
        Width = prmWidth
    End Sub


    ''' <summary>
    ''' Makes a text column; omitted optional arguments match the property defaults, for example the
    ''' 4000-character limit.
    ''' </summary>
    Public Sub New(ByVal strProperty As String, ByVal prmWidth As Integer, _
                                    ByVal prmHAlignment As FarPoint.Win.Spread.CellHorizontalAlignment, _
                    Optional ByVal prmIme As System.Windows.Forms.ImeMode = Windows.Forms.ImeMode.Disable, _
                    Optional ByVal prmWordrap As Boolean = False, _
                    Optional ByVal prmMaxLength As Integer = 4000, _
                    Optional ByVal blnEnabled As Boolean = True)
        ColumnType = Enum列タイプ.テキスト
        PropertyName = strProperty
        Width = prmWidth
        ImeMode = prmIme
        HAlignment = prmHAlignment
        Wordrap = prmWordrap
        MaxLength = prmMaxLength
        Enabled = blnEnabled
    End Sub


End Class
