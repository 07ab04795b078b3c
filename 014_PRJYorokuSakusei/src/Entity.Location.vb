Option Compare Text
Option Strict Off
Imports System.Drawing

''' <summary>
''' 図形(位置の計算)
''' </summary>
Partial Public Class Entity

    ''' <summary>
    ''' 行の高さ・列の幅の合計から終点を求める(表・ラベル)
    ''' </summary>
    Public Sub UpdateP2()
        ' The end point is the start point plus the sum of all column widths and all row heights.
        ' For example, start (10,20) with widths 30 and 40 and heights 5 and 5 gives end (80,30).
        ' Empty lists leave the end equal to the start.
        Dim sngWidth As Single = 0
        Dim sngHeight As Single = 0

        For Each sngValue As Single In Me.ColWidth
            sngWidth += sngValue
        Next
        For Each sngValue As Single In Me.RowHeight
            sngHeight += sngValue
        Next

        Me.P2 = New PointF(Me._P1.X + sngWidth, Me._P1.Y + sngHeight)
    End Sub

    ''' <summary>
    ''' 作図した図形の位置補正。線以外は始点を左上、終点を右下にそろえる
    ''' </summary>
    Public Sub LocationHosei()
        ' Lines are left as drawn, so a line's start may stay right of or below its end.
        If Me.Type = Enum図形種別.線 Then Exit Sub

        ' For a rectangle spanning both points, start (50,40) and end (10,10) become start (10,10)
        ' and end (50,40).
        Dim r As RectangleF = YorokuCommon.GetRectangle(Me._P1, Me._P2)
        Me.P1 = New PointF(r.Left, r.Top)
        Me.P2 = New PointF(r.Right, r.Bottom)
    End Sub

    ''' <summary>
    ''' 移動情報の移動量を、移動種別が動かす端にだけ加えた始点・終点を返す(図形そのものは変えない)
    ''' </summary>
    ''' <param name="prmInfo">移動情報</param>
    ''' <param name="p1">始点(図形の始点＋移動量)</param>
    ''' <param name="p2">終点(図形の終点＋移動量)</param>
    Public Sub LocationOffset(ByVal prmInfo As YorokuMoveInfo, ByRef p1 As PointF, ByRef p2 As PointF)
        ' The math runs on local copies, so the entity's own points stay as they are and only the
        ' ByRef outputs receive the result.
        Dim o As PointF = prmInfo.Offset
        Dim x1 As Single = Me._P1.X
        Dim y1 As Single = Me._P1.Y
        Dim x2 As Single = Me._P2.X
        Dim y2 As Single = Me._P2.Y

        ' Each move type offsets only the coordinates of the edge or corner it drags. For example,
        ' 右上 with offset (5,-3) on (10,10)-(50,40) gives (10,7)-(55,40). A move type not listed
        ' here returns both points unmoved.
        Select Case prmInfo.移動種別
            Case Enum移動種別.移動
                x1 += o.X : y1 += o.Y : x2 += o.X : y2 += o.Y
            Case Enum移動種別.始点, Enum移動種別.左上
                x1 += o.X : y1 += o.Y
            Case Enum移動種別.終点, Enum移動種別.右下
                x2 += o.X : y2 += o.Y
            Case Enum移動種別.上
                y1 += o.Y
            Case Enum移動種別.下
                y2 += o.Y
            Case Enum移動種別.左
                x1 += o.X
            Case Enum移動種別.右
                x2 += o.X
            Case Enum移動種別.右上
                x2 += o.X : y1 += o.Y
            Case Enum移動種別.左下
                x1 += o.X : y2 += o.Y
        End Select

        p1 = New PointF(x1, y1)
        p2 = New PointF(x2, y2)
    End Sub

End Class
