' Builds GraphicsPath outlines and holds a shared read-only color palette. GetControlPath takes r
' less intOffset on each side and traces one of four shapes: top-rounded corners only (blnOpened),
' a fully rounded rectangle, a stadium or a plain rectangle. It then shifts the finished path by
' the offset.
Imports System.Drawing.Drawing2D 'GraphicsPath を使うために必要

Public Class ComGraphics
    'グラデーションの色
    Public Shared ReadOnly BorderColor1 As Color = Color.FromArgb(60, 144, 105)
    Public Shared ReadOnly BorderColor2 As Color = Color.FromArgb(255, 255, 255)
    Public Shared ReadOnly ActiveBorderColor As Color = Color.FromArgb(255, 182, 68)
    Public Shared ReadOnly BackColor1 As Color = Color.FromArgb(232, 242, 237)
    Public Shared ReadOnly BackColor2 As Color = Color.FromArgb(252, 250, 248)
    Public Shared ReadOnly ActiveBackColor As Color = Color.FromArgb(255, 245, 229)
    Public Shared ReadOnly ForeColor As Color = Color.FromArgb(51, 51, 51)
    ''' <summary>
    ''' 指定されたパラメータを使用して個々のパスを作成する
    ''' </summary>
    ''' <param name="r">パスを作成する四角を表す Rectangle 構造体</param>
    ''' <param name="intR">丸みの度合いを表現する値（Int）。0以上～Height/2未満の値を指定する事。-1の場合、スタジアム型。</param>
    ''' <param name="intOffset">Rectangle構造体の余白</param>
    ''' <param name="blnOpened">開かれたパスを作成するかどうかの論理値（Truthy）。Falseの場合、閉じたパスを作成</param>
    ''' <param name="blnRegion">パスで領域を作成する場合はTrue（しない場合はFalse）</param>
    ''' <returns>GraphicsPath オブジェクト</returns>
    ''' <remarks>intRに-1を指定すると、スタジアム型のパスを作成する</remarks>
    Public Shared Function GetControlPath(
    ByVal r As Rectangle, ByVal intR As Integer, ByVal intOffset As Integer,
    ByVal blnOpened As Boolean, ByVal blnRegion As Boolean) As GraphicsPath
        '変数を宣言する
        Dim intWidth As Integer = r.Width - intOffset * 2
        ' Example: r of 100 by 30 with intOffset 2 leaves 96 by 26, and 95 by 25 when blnRegion is
        ' False.
        Dim intHeight As Integer = r.Height - intOffset * 2
        Dim g As GraphicsPath
        Dim d As Integer
        Dim m1 As Matrix
        'パスを作成する四角を短くする
        If Not blnRegion Then
            ' One pixel less keeps an outline drawn along the right and bottom edges inside the
            ' drawable area; a region path keeps the full size.
            intWidth -= 1
            intHeight -= 1
        End If
        'GraphicsPathオブジェクトを生成する
        g = New GraphicsPath()
        ' d is the corner radius less the offset. For intR -1 it is half of r.Height, rounded by
        ' CInt with halves to even, minus the offset: height 30 and offset 2 give 13, a 26-pixel
        ' arc diameter.
        d = intR - intOffset
        If intR = -1 Then d = CInt(r.Height / 2) - intOffset

        If blnOpened Then
            'ControlBoxのパス
            g.StartFigure() '新しい図形の開始
            ' Here any non-zero intR, including -1, rounds the two top corners while the bottom
            ' corners stay square; only 0 gives a plain rectangle.
            If intR <> 0 Then
                '直線の追加（上側）
                g.AddLine(d, 0, intWidth - d, 0)
                '円弧の追加（右上）
                g.AddArc(intWidth - 2 * d, 0, d * 2, d * 2, 270, 90)
                '直線の追加（右側）
                g.AddLine(intWidth, d, intWidth, intHeight)
                'なんとなくダミー描画（X系)
                g.AddLine(intWidth, intHeight, intWidth, intHeight)
                '直線の追加（下側）
                g.AddLine(0, intHeight, 0, d)
                '円弧の追加（左上）
                g.AddArc(0, 0, d * 2, d * 2, 180, 90)
            Else
                g.AddRectangle(New Rectangle(0, 0, intWidth, intHeight))
            End If
            g.CloseFigure() '図形を閉じる
        Else
            'Controlのパス
            g.StartFigure()
            ' Negative values other than -1 fall through to the plain rectangle, as 0 does.
            If intR > 0 Then
                '直線の追加（上側）
                g.AddLine(d, 0, intWidth - d, 0)
                '円弧の追加（右上）
                g.AddArc(intWidth - 2 * d, 0, d * 2, d * 2, 270, 90)
                '直線の追加（右側）
                g.AddLine(intWidth, d, intWidth, intHeight - d)
                '円弧の追加（右下）
                g.AddArc(intWidth - 2 * d, intHeight - 2 * d, d * 2, d * 2, 0, 90)
                '直線の追加（下側）
                g.AddLine(intWidth - d, intHeight, d, intHeight)
                '円弧の追加（左下）
                g.AddArc(0, intHeight - 2 * d, d * 2, d * 2, 90, 90)
                '直線の追加（左側）
                g.AddLine(0, intHeight - d, 0, d)
                '円弧の追加（左上）
                g.AddArc(0, 0, d * 2, d * 2, 180, 90)
            ElseIf intR = -1 Then
                g.AddLine(d, 0, intWidth - d, 0)
                ' Two 180-degree arcs replace the four corner arcs and are joined by the top and
                ' bottom lines.
                g.AddArc(intWidth - 2 * d, 0, d * 2, d * 2, 270, 180)
                g.AddLine(intWidth - d, intHeight, d, intHeight)
                g.AddArc(0, intHeight - d * 2, d * 2, d * 2, 90, 180)
            Else
                g.AddRectangle(New Rectangle(0, 0, intWidth, intHeight))
            End If
            g.CloseFigure() '図形を閉じる
        End If

        '余白分の移動
        If intOffset <> 0 Then
            '移動行列を作成する
            m1 = New Matrix(1, 0, 0, 1, intOffset, intOffset)
            '移動変換を行う
            g.Transform(m1)
        End If
        ' The path is built at (0, 0) and moved by intOffset on both axes only when the offset is
        ' non-zero; the caller owns the returned path and should dispose it.
        Return g
    End Function
End Class
