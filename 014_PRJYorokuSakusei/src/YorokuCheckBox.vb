' A check box that paints one of two caller-supplied bitmaps as its Image, chosen by Checked and
' stretched to the control's current size. It also keeps a baseline checked value for change
' tracking. Assigning either image, resizing, or toggling Checked rebuilds the painted image, and
' nothing is painted until both images are assigned. SetInitialValue records the baseline. Until
' it is called the baseline is False, so IsModified compares against False and Reset restores
' False.
Option Compare Text

Imports System.ComponentModel

''' <summary>
''' カスタムチェックボックスUI
''' </summary>
''' <remarks></remarks>
Public Class YorokuCheckBox
    Inherits ComControl.ComCheckBox

	Protected _Initialize As Boolean = False
	Protected _initialValue As Boolean = False
    ''' <summary>
    ''' Private copies owned by this control; each setter disposes the previous copy before storing
    ''' a new one.
    ''' </summary>
    Private _OnImage As Bitmap = Nothing
    Private _OffImage As Bitmap = Nothing
    Protected _RealTimeRedraw As Boolean = True
    Protected _EntityProperty As String = String.Empty
    Protected _EntityName As String = String.Empty


    ''' <summary>
    ''' チェック時画像
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(Bitmap), "Nothing")>
    Public Property ONイメージ() As Bitmap
        Get
            Return _OnImage
        End Get
        Set(value As Bitmap)
            If _OnImage IsNot Nothing Then
                _OnImage.Dispose()
            End If
            ' A copy is stored, so the caller keeps ownership of the bitmap it passed. Assigning
            ' Nothing leaves the currently painted Image as it was, because the rebuild needs both
            ' images.
            _OnImage = If(value Is Nothing, Nothing, New Bitmap(value))
            SetBackgroundImage()
        End Set
    End Property

    ''' <summary>
    ''' 非チェック時画像
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(GetType(Bitmap), "Nothing")>
    Public Property OFFイメージ() As Bitmap
        Get
            Return _OffImage
        End Get
        Set(value As Bitmap)
            If _OffImage IsNot Nothing Then
                _OffImage.Dispose()
            End If
            _OffImage = If(value Is Nothing, Nothing, New Bitmap(value))
            SetBackgroundImage()
        End Set
    End Property

    ''' <summary>
    ''' 再描画をするかを表すプロパティ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue(True)>
    Public Property リアルタイム再描画() As Boolean
        Get
            Return _RealTimeRedraw
        End Get
        Set(value As Boolean)
            _RealTimeRedraw = value
        End Set
    End Property

    ''' <summary>
    ''' 紐づくプロパティ名を表すプロパティ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue("")>
    Public Property 図形プロパティ() As String
        Get
            Return _EntityProperty
        End Get
        Set(value As String)
            _EntityProperty = value
        End Set
    End Property

    ''' <summary>
    ''' 図形名を保持するプロパティ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DefaultValue("")>
    Public Property 図形名() As String
        Get
            Return _EntityName
        End Get
        Set(value As String)
            _EntityName = value
        End Set
    End Property

    ''' <summary>
    ''' イベント(チェックボックスのサイズが変わったとき)
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
	Protected Overrides Sub OnSizeChanged(e As System.EventArgs)
		MyBase.OnSizeChanged(e)
		SetBackgroundImage()
	End Sub

    ''' <summary>
    ''' イベント(チェック状態が変わったとき)
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        MyBase.OnCheckedChanged(e)
        SetBackgroundImage()
    End Sub

    ''' <summary>
    ''' 初期値の設定を行う
    ''' </summary>
    ''' <param name="blnMain"></param>
    ''' <remarks></remarks>
	Public Overridable Sub SetInitialValue(blnMain As Boolean)
		' Takes the current Checked state as the baseline for IsModified and Reset, so call it
		' once the control holds its starting value.
		_initialValue = Me.Checked
		If String.IsNullOrEmpty(_EntityProperty) = True Then
			Return
		End If
	End Sub

    ''' <summary>
    ''' オンオフイメージの設定を行う
    ''' </summary>
    ''' <remarks></remarks>
	Private Sub SetBackgroundImage()
		' With either image missing, the current Image is left untouched.
		If _OnImage Is Nothing OrElse _OffImage Is Nothing Then
			Return
		End If

		' The Image being replaced is disposed to release its resources before the new composite
		' is assigned.
		If Me.Image IsNot Nothing Then
			Me.Image.Dispose()
		End If

		' The control needs a nonzero width and height here, since Bitmap rejects zero dimensions.
		Dim oImage As New Bitmap(Me.Size.Width, Me.Size.Height)
		Using objGraphics As Graphics = Graphics.FromImage(oImage)
			objGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
			' The source is stretched over the whole control without keeping its aspect ratio: a
			' 16×16 image on a 40×20 control is drawn at 40×20.
			If Me.Checked = True Then
				objGraphics.DrawImage(_OnImage, 0, 0, Me.Size.Width, Me.Size.Height)
			Else
				objGraphics.DrawImage(_OffImage, 0, 0, Me.Size.Width, Me.Size.Height)
			End If
		End Using
		Me.Image = oImage
	End Sub

    ''' <summary>
    ''' 変更を加えていないか判定
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
	Public Function IsModified() As Boolean
		If _initialValue = Me.Checked Then
			Return False
		Else
			Return True
		End If
	End Function

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
	Public Sub Reset()
		' Assigning Checked raises OnCheckedChanged only when the value actually changes, and that
		' repaints the matching image.
		Me.Checked = _initialValue
	End Sub

End Class
