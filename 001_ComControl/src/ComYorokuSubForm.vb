''' <summary>
''' Keeps pnlBase inset 20 pixels from each side, placed below the title height plus a vertical
''' offset, and recalculates its bounds when the offset or the form size changes.
''' </summary>
Public Class ComYorokuSubForm
    Inherits ComYorokuSubFormBase


    Private _VPosition As Integer = 0
    <System.ComponentModel.DefaultValue(0)> _
    Public Property 縦位置調整() As Integer
        Get
            Return Me._VPosition
        End Get
        Set(value As Integer)
            Me._VPosition = value
            ' Layout waits until pnlBase exists.
            If pnlBase Is Nothing Then
                Return
            End If
            Me.pnlBase.Location = New Point(20, Me._TitleHeight + 20 + Me._VPosition)
            ' With client 400x300, title 30 and offset 10, the panel goes to (20,60) with size
            ' 360x220, which keeps a 20-pixel bottom margin.
            Me.pnlBase.Size = New Size(Me.ClientRectangle.Size.Width - 40, Me.ClientRectangle.Height - 40 - Me._VPosition - Me._TitleHeight)
        End Set
    End Property
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        If pnlBase Is Nothing Then
            Return
        End If
        ' Same layout as the 縦位置調整 setter.
        Me.pnlBase.Location = New Point(20, Me._TitleHeight + 20 + Me._VPosition)
        Me.pnlBase.Size = New Size(Me.ClientRectangle.Size.Width - 40, Me.ClientRectangle.Height - 40 - Me._VPosition - Me._TitleHeight)

    End Sub
End Class
