''' <summary>
''' マージン
''' </summary>
''' <remarks></remarks>
Public Class PaddingF
    ''' <summary>
    ''' 左
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Left As Single
    ''' <summary>
    ''' 上
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Top As Single
    ''' <summary>
    ''' 右
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Right As Single
    ''' <summary>
    ''' 下
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Bottom As Single

    Public Sub New()
        Me.Left = 0.0!
        Me.Top = 0.0!
        Me.Right = 0.0!
        Me.Bottom = 0.0!
    End Sub

    ''' <summary>
    ''' Sets the same value on every side. For example, New(2) gives Horizontal 4 and Vertical 4.
    ''' </summary>
    Public Sub New(prmAll As Single)
        Me.Left = 0.0!
        Me.Top = 0.0!
        Me.Right = 0.0!
        Me.Bottom = 0.0!

        ' These assignments overwrite the zeroing above.
        Me.Left = prmAll
        Me.Top = prmAll
        Me.Right = prmAll
        Me.Bottom = prmAll
    End Sub

    Public Sub New(prmLeft As Single, prmTop As Single, prmRight As Single, prmBottom As Single)
        Me.Left = 0.0!
        Me.Top = 0.0!
        Me.Right = 0.0!
        Me.Bottom = 0.0!

        Me.Left = prmLeft
        Me.Top = prmTop
        Me.Right = prmRight
        Me.Bottom = prmBottom
    End Sub

    ''' <summary>
    ''' 水平幅
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Horizontal As Single
        Get
            ' Sum of both horizontal sides. For example, Left 3 and Right 5 give 8.
            Return Me.Left + Me.Right
        End Get
    End Property

    ''' <summary>
    ''' 垂直幅
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Vertical As Single
        Get
            ' Sum of both vertical sides. For example, Top 1 and Bottom 2 give 3.
            Return Me.Top + Me.Bottom
        End Get
    End Property


End Class
