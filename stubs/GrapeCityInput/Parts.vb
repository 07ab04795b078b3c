' Stand-in for GrapeCity InputMan (GrapeCity.Win.Input.Interop): the sub-objects Number exposes
' (NumberFormat, NumberDisplayFormat, Spin, DropDown, PopUpCalculator).

Imports System.Globalization

Namespace Global.GrapeCity.Win.Input.Interop

    ''' <summary>
    ''' Edit-time number format: Digit is a .NET custom numeric pattern ("##0", "####0.0"); the
    ''' prefixes/suffixes wrap positive and negative numbers; ThousandsSeparator and DecimalPoint
    ''' replace "," and "." of the pattern (empty = "," and ".").
    ''' </summary>
    Public Class NumberFormat
        Private _digit As String = "##,###,##0"
        Private _posPrefix As String = ""
        Private _posSuffix As String = ""
        Private _negPrefix As String = "-"
        Private _negSuffix As String = ""
        Private _thousands As String = ""
        Private _decimalPoint As String = ""

        Friend Event Changed As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(digit As String, positivePrefix As String, positiveSuffix As String,
                       negativePrefix As String, negativeSuffix As String,
                       thousandsSeparator As String, decimalPoint As String)
            _digit = digit : _posPrefix = positivePrefix : _posSuffix = positiveSuffix
            _negPrefix = negativePrefix : _negSuffix = negativeSuffix
            _thousands = thousandsSeparator : _decimalPoint = decimalPoint
        End Sub

        Public Property Digit As String
            Get
                Return _digit
            End Get
            Set(value As String)
                _digit = value : OnChanged()
            End Set
        End Property
        Public Property PositivePrefix As String
            Get
                Return _posPrefix
            End Get
            Set(value As String)
                _posPrefix = value : OnChanged()
            End Set
        End Property
        Public Property PositiveSuffix As String
            Get
                Return _posSuffix
            End Get
            Set(value As String)
                _posSuffix = value : OnChanged()
            End Set
        End Property
        Public Property NegativePrefix As String
            Get
                Return _negPrefix
            End Get
            Set(value As String)
                _negPrefix = value : OnChanged()
            End Set
        End Property
        Public Property NegativeSuffix As String
            Get
                Return _negSuffix
            End Get
            Set(value As String)
                _negSuffix = value : OnChanged()
            End Set
        End Property
        Public Property ThousandsSeparator As String
            Get
                Return _thousands
            End Get
            Set(value As String)
                _thousands = value : OnChanged()
            End Set
        End Property
        Public Property DecimalPoint As String
            Get
                Return _decimalPoint
            End Get
            Set(value As String)
                _decimalPoint = value : OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Number of places after the decimal point that Digit shows.</summary>
        Friend ReadOnly Property Decimals As Integer
            Get
                Dim p As Integer = If(_digit, "").IndexOf("."c)
                If p < 0 Then Return 0
                Return _digit.Substring(p + 1).Count(Function(c) c = "0"c OrElse c = "#"c)
            End Get
        End Property

        Friend ReadOnly Property Culture As NumberFormatInfo
            Get
                Dim nfi As NumberFormatInfo = CType(CultureInfo.InvariantCulture.NumberFormat.Clone(), NumberFormatInfo)
                If Not String.IsNullOrEmpty(_thousands) Then nfi.NumberGroupSeparator = _thousands
                If Not String.IsNullOrEmpty(_decimalPoint) Then nfi.NumberDecimalSeparator = _decimalPoint
                Return nfi
            End Get
        End Property

        Friend Function FormatValue(v As Decimal) As String
            Dim pattern As String = If(String.IsNullOrEmpty(_digit), "0", _digit)
            Dim body As String = Math.Abs(v).ToString(pattern, Culture)
            If v < 0 Then Return _negPrefix & body & _negSuffix
            Return _posPrefix & body & _posSuffix
        End Function

        ''' <summary>Reads text written in this format (or plain digits). Nothing when it is no number.</summary>
        Friend Function ParseValue(text As String) As Decimal?
            Dim s As String = ToHalfWidth(If(text, "")).Trim()
            If s.Length = 0 Then Return Nothing
            Dim negative As Boolean = False
            If _negPrefix <> "" AndAlso s.StartsWith(_negPrefix) AndAlso (_negSuffix = "" OrElse s.EndsWith(_negSuffix)) Then
                negative = True
                s = s.Substring(_negPrefix.Length)
                If _negSuffix <> "" Then s = s.Substring(0, s.Length - _negSuffix.Length)
            Else
                If _posPrefix <> "" AndAlso s.StartsWith(_posPrefix) Then s = s.Substring(_posPrefix.Length)
                If _posSuffix <> "" AndAlso s.EndsWith(_posSuffix) Then s = s.Substring(0, s.Length - _posSuffix.Length)
            End If
            Dim nfi As NumberFormatInfo = Culture
            s = s.Replace(nfi.NumberGroupSeparator, "").Replace(nfi.NumberDecimalSeparator, ".").Trim()
            If s.StartsWith("-") Then negative = Not negative : s = s.Substring(1)
            Dim d As Decimal
            If Not Decimal.TryParse(s, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, d) Then Return Nothing
            Return If(negative, -d, d)
        End Function

        Friend Shared Function ToHalfWidth(s As String) As String
            Dim chars() As Char = s.ToCharArray()
            For i As Integer = 0 To chars.Length - 1
                Dim c As Char = chars(i)
                If c >= "０"c AndAlso c <= "９"c Then
                    chars(i) = ChrW(AscW(c) - AscW("０"c) + AscW("0"c))
                ElseIf c = "－"c OrElse c = "ー"c Then
                    chars(i) = "-"c
                ElseIf c = "．"c Then
                    chars(i) = "."c
                ElseIf c = "，"c Then
                    chars(i) = ","c
                End If
            Next
            Return New String(chars)
        End Function
    End Class

    ''' <summary>Format shown while the box does not have focus. Null is the text for "no value".</summary>
    Public Class NumberDisplayFormat
        Inherits NumberFormat

        Private _null As String = ""

        Public Sub New()
        End Sub

        Public Sub New(digit As String, positivePrefix As String, positiveSuffix As String,
                       negativePrefix As String, negativeSuffix As String,
                       thousandsSeparator As String, decimalPoint As String)
            MyBase.New(digit, positivePrefix, positiveSuffix, negativePrefix, negativeSuffix, thousandsSeparator, decimalPoint)
        End Sub

        Public Property Null As String
            Get
                Return _null
            End Get
            Set(value As String)
                _null = If(value, "") : OnChanged()
            End Set
        End Property
    End Class

    ''' <summary>Spin buttons of a Number: Up/Down keys and the buttons add or take Increment.</summary>
    Public Class Spin
        Private _visible As Visibility = Visibility.NotSet
        Private _enabled As Boolean = True
        Private _wrap As Boolean = False
        Private _increment As Decimal = 1D

        Friend Event Changed As EventHandler

        Public Property Visible As Visibility
            Get
                Return _visible
            End Get
            Set(value As Visibility)
                _visible = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
        ''' <summary>Past MaxValue go on from MinValue and the other way round.</summary>
        Public Property Wrap As Boolean
            Get
                Return _wrap
            End Get
            Set(value As Boolean)
                _wrap = value
            End Set
        End Property
        Public Property Increment As Decimal
            Get
                Return _increment
            End Get
            Set(value As Decimal)
                _increment = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Drop-down button settings of a Number. The stand-in never draws a drop-down button (every
    ''' caller has ButtonPosition.None or Enabled = False); the settings are kept.
    ''' </summary>
    Public Class DropDown
        Public Sub New()
        End Sub

        Public Sub New(position As ButtonPosition, flat As Boolean, visible As Visibility)
            Me.ButtonPosition = position
            Me.Flat = flat
            Me.Visible = visible
        End Sub

        Public Property ButtonPosition As ButtonPosition = ButtonPosition.None
        Public Property Flat As Boolean
        Public Property Visible As Visibility = Visibility.NotSet
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>Pop-up calculator settings of a Number (kept; no calculator is shown).</summary>
    Public Class PopUpCalculator
        Public Property Value As Decimal
    End Class

End Namespace
