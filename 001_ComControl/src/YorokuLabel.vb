' Defines two label controls. ComYorokuLabel is a Label with fixed colours, a bold font and
' centred text, and it draws BorderSize nested one-pixel rectangles inside its edge.
' ComYorokuLabelEx splits TextString at "@" into lines. It resizes itself to fit those lines when
' the text is set, and paints them from the top down.
Imports System.Drawing
Imports System.Windows.Forms

Public Class ComYorokuLabel
    Inherits Label

    Public Sub New()
        MyBase.New()
        MyBase.BackColor = Color.FromArgb(112, 172, 144)
        MyBase.ForeColor = Color.White
        MyBase.Font = New Drawing.Font("メイリオ", 10.5, FontStyle.Bold)
        MyBase.TextAlign = ContentAlignment.MiddleCenter
        MyBase.AutoSize = False
    End Sub

    Private _BorderSize As Integer = 1
    <System.ComponentModel.DefaultValue(1)> _
    Public Property BorderSize() As Integer
        Get
            Return _BorderSize
        End Get
        Set(value As Integer)
            _BorderSize = value
            ' Refresh repaints at once so the new border count shows immediately.
            MyBase.Refresh()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim i As Integer = 1
        Do While i <= _BorderSize
            ' Each pass moves the rectangle in by i on every side, so the rings sit next to each
            ' other: with BorderSize 2 on a 100x30 client area it draws (1,1,98,28) and then
            ' (2,2,96,26). A BorderSize of 0 or less draws no border.
            Dim r As Rectangle = New Rectangle(i, i, MyBase.ClientRectangle.Width - (i * 2), MyBase.ClientRectangle.Height - (i * 2))
            Using p As Pen = New Pen(Color.FromArgb(60, 144, 105), 1.0F)
                e.Graphics.DrawRectangle(p, r)
            End Using

            i = i + 1
        Loop
    End Sub

End Class

Public Class ComYorokuLabelEx

    Private _TextString As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.ComponentModel.DefaultValue("")> _
    Public Property TextString() As String
        Get
            Return _TextString
        End Get
        Set(value As String)
            _TextString = value
            ' The line height is rounded up here and in OnPaint in the same way, so the computed
            ' size matches what is drawn.
            Dim fontHeight As Integer = CInt(Math.Ceiling(Font.GetHeight()))

            Using g As Graphics = Me.CreateGraphics

                '文字列を@で分割
                Dim maxWidth As Integer = 0
                Dim totalHeight As Integer = 0
                ' "A@B" gives two lines; an empty string still gives one empty line, so the height
                ' is one line and the width is 0.
                Dim lines() As String = _TextString.Split("@"c)
                For Each line As String In lines '分割された文字列を1つずつ取り出す
                    '文字列が表示されたときの幅と高さを計算する
                    Dim sz As SizeF = g.MeasureString(line, Font)
                    If Math.Ceiling(sz.Width) > maxWidth Then
                        maxWidth = CInt(Math.Ceiling(sz.Width))
                    End If
                    totalHeight = totalHeight + fontHeight
                Next

                ' Width is the widest measured line, rounded up; height is the line count times
                ' the line height, e.g. two lines with an 18 px font height give 36.
                Me.Size = New Size(maxWidth, totalHeight)
            End Using
        End Set
    End Property


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim fontHeight As Integer = CInt(Math.Ceiling(Font.GetHeight()))
        Dim totalHeight As Integer = 0

        '文字列を@で分割
        Dim lines() As String = _TextString.Split("@"c)
        For Each line As String In lines '分割された文字列を1つずつ取り出す
            '文字列を描画する
            Using b As New SolidBrush(ForeColor)
                ' Every line starts at x 0, and y moves down by the same rounded height used when
                ' sizing.
                e.Graphics.DrawString(line, Font, b, 0, totalHeight)
            End Using
            totalHeight = totalHeight + fontHeight
        Next
    End Sub

End Class
