Imports System.String
Imports System.Globalization


''' <summary>
''' Formats a Gregorian date as a Japanese era name followed by the year within that era, writing 元
''' instead of 1 for an era's first year. blnSpace controls whether a space separates the era from
''' the year.
''' </summary>
Public Class Wareki
	Public Shared Function NendoWareki(ByVal intNendo As Integer, ByVal intM As Integer, ByVal intD As Integer, ByVal blnSpace As Boolean) As String
		Dim _Culture As CultureInfo = New CultureInfo("ja-JP", True)
		_Culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
		' An invalid year, month or day combination throws here.
		Dim nen As DateTime = New DateTime(intNendo, intM, intD)

		Dim rtn As String = String.Empty
		Dim strWareki As String = nen.ToString("gg y", _Culture)
		Dim str1nen As String = nen.ToString("gg 1", _Culture)
		' Both strings share the same era, so they match only when the era year is 1.
		If strWareki = str1nen Then
			If blnSpace Then
				rtn = nen.ToString("gg 元", _Culture)
			Else
				rtn = nen.ToString("gg元", _Culture)
			End If
		Else
			If blnSpace Then
				rtn = nen.ToString("gg y", _Culture)
			Else
				rtn = nen.ToString("ggy", _Culture)
			End If
		End If
		Return rtn
	End Function
End Class
