' Draws a radio button as a resource bitmap chosen by its checked state, with the text to its
' right, and shows a drop-down string item with optional prefix and suffix. The bitmap resource is
' named ImageName plus "_on" or "_off". Changes to ImageName, size or checked state call
' CreateImage, which rebuilds the cached _Image and invalidates the control. OnPaint uses custom
' drawing only while that cache exists; otherwise it falls back to the standard radio button.
Imports System.ComponentModel
Imports System.Drawing

Public Class ComYorokuRadioButton
    Inherits System.Windows.Forms.RadioButton

    ''' <summary>
    ''' When this is Nothing, OnPaint does the base drawing; CreateImage and the ImageName setter
    ''' are the only code that sets or clears it.
    ''' </summary>
    Private _Image As Bitmap = Nothing
    Private _LoadFlag As Boolean = False

    Private _ImageName As String = ""
    <DefaultValue("")> _
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal Value As String)
            ' A non-empty name rebuilds the cache; an empty or null name disposes it, which
            ' restores standard painting.
            _ImageName = Value
            If Not String.IsNullOrEmpty(_ImageName) Then
                CreateImage()
            Else
                If _Image IsNot Nothing Then
                    _Image.Dispose()
                End If
                _Image = Nothing
            End If
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        If _Image Is Nothing Then
            MyBase.OnPaint(e)
            Return
        End If

        Dim bmpButton As Bitmap = Nothing
        If Not String.IsNullOrEmpty(_ImageName) Then
            Dim strImageName As String
            If (Checked) Then
                strImageName = _ImageName + "_on"
            Else
                strImageName = _ImageName + "_off"
            End If
            ' If no resource has this name, the result is Nothing and only the text is drawn,
            ' starting at x = 0.
            bmpButton = My.Resources.ResourceManager.GetObject(strImageName, My.Resources.Culture)
        End If


        Dim x As Integer = 0
        Dim y As Integer = 0

        If Not bmpButton Is Nothing Then
            ' Centers the bitmap vertically: a height of 24 and an image height of 16 give y = 4,
            ' and the text then starts at x = 16 + 4 = 20.
            y = CInt((Me.Size.Height - bmpButton.Height) / 2)
            e.Graphics.DrawImage(bmpButton, x, y)
            x += bmpButton.Width + 4
            ' The resource bitmap is fetched again and disposed on every paint.
            bmpButton.Dispose()
        End If

        If Not String.IsNullOrEmpty(Me.Text) Then
            ' Centers the text using the font's line height rather than the measured string
            ' height.
            y = CInt(((Me.Size.Height - Me.Font.GetHeight) / 2))
            Using textBrush As New SolidBrush(Me.ForeColor)
                e.Graphics.DrawString(MyBase.Text, Me.Font, textBrush, x, y)
            End Using
        End If

    End Sub

    Protected Overrides Sub OnSizeChanged(e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        ' Rebuilds the cache so that its bitmap matches the new control size.
        CreateImage()
    End Sub

    Protected Overrides Sub OnCheckedChanged(e As System.EventArgs)
        MyBase.OnCheckedChanged(e)
        CreateImage()
    End Sub

    Private Sub CreateImage()
        Dim bmpButton As Bitmap = Nothing
        If Not String.IsNullOrEmpty(_ImageName) Then
            Dim strImageName As String
            If (Checked) Then
                strImageName = _ImageName + "_on"
            Else
                strImageName = _ImageName + "_off"
            End If
            bmpButton = My.Resources.ResourceManager.GetObject(strImageName, My.Resources.Culture)
        End If
        If Not _Image Is Nothing Then
            _Image.Dispose()
        End If
        If Not bmpButton Is Nothing Then
            Dim w As Integer = Me.Size.Width
            Dim h As Integer = Me.Size.Height
            ' The cache covers the whole control. The black fill is then made transparent, so only
            ' the button image remains opaque.
            _Image = New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(_Image)
                g.FillRectangle(Brushes.Black, New Rectangle(0, 0, w, h))
                Dim x As Integer = 0
                Dim y As Integer = 0

                If Not bmpButton Is Nothing Then
                    y = CInt((h - bmpButton.Height) / 2)
                    g.DrawImage(bmpButton, x, y)
                    x += bmpButton.Width + 4
                End If

            End Using
            _Image.MakeTransparent(Color.Black)
        End If
        Me.Invalidate()

    End Sub

End Class


Public Class ComYorokuStringItem
    Inherits ComYorokuDropDownItem

    Public Property Prefix As String = String.Empty
    Public Property Suffix As String = String.Empty

    Public Sub New(strValue As String, Optional strPrefix As String = "", Optional strSuffix As String = "")
        MyBase.New()
        MyBase.Value = strValue
        Prefix = strPrefix
        Suffix = strSuffix
    End Sub

    ''' <summary>
    ''' Value "3" with Prefix "Class " and no suffix gives "Class 3", while a tab value shows a
    ''' fixed label instead of prefix and suffix.
    ''' </summary>
    Public Overrides Function ToString() As String
        If String.IsNullOrEmpty(MyBase.Value) Then
            Return String.Empty
        ElseIf MyBase.Value = vbTab Then
            Return "全クラス"
        Else
            Return Prefix + MyBase.Value + Suffix
        End If
    End Function

    ''' <summary>
    ''' Only Value is compared, so prefix and suffix are ignored; for any other object, its ToString
    ''' text is matched against Value.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        Dim strOther As String
        If TypeOf obj Is ComYorokuStringItem Then
            strOther = Convert.ToString(DirectCast(obj, ComYorokuStringItem).Value)
        Else
            strOther = obj.ToString
        End If
        If strOther = MyBase.Value.ToString Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
