''' <summary>
''' Helpers that format a count of seconds as minutes and seconds, and map a round label to a
''' number.
''' </summary>
Module Converters

	''' <summary>
	''' Zero with showBlank set gives an empty string; otherwise hours are folded into the minutes,
	''' so 3725 seconds gives "62:05" and 0 with showBlank False gives "00:00".
	''' </summary>
	Public Function CalcMinutes(ByVal seconds As Integer, Optional ByVal showBlank As Boolean = True) As String
		If seconds = 0 And showBlank = True Then
			Return String.Empty
		Else
			Dim _timeSpan As New TimeSpan(0, 0, seconds)
			Return String.Format("{0:00}:{1:00}", (_timeSpan.Hours * 60) + _timeSpan.Minutes, _timeSpan.Seconds)
		End If
	End Function

	''' <summary>
	''' P1–P9 give -2, N1–N9 give -1, numeric text goes through CInt ("3" gives 3), EF/QF forms give
	''' 1000, SF forms 1001, PF forms 1002 and GF 1003, while anything else, including Nothing or an
	''' empty string, gives 1004.
	''' </summary>
	Public Function CRoundToValue(ByVal round As String) As Integer
		If round = "P1" Or round = "P2" Or round = "P3" Or round = "P4" Or round = "P5" Or round = "P6" Or round = "P7" Or round = "P8" Or round = "P9" Then
			Return -2
		ElseIf round = "N1" Or round = "N2" Or round = "N3" Or round = "N4" Or round = "N5" Or round = "N6" Or round = "N7" Or round = "N8" Or round = "N9" Then
			Return -1
		ElseIf IsNumeric(round) Then
			Return CInt(round)
		ElseIf round = "EF" Or round = "EF1" Or round = "EF2" Or round = "EF3" Or round = "EF4" Or _
				round = "QF" Or round = "QF1" Or round = "QF2" Or round = "QF3" Or round = "QF4" Then
			Return 1000
		ElseIf round = "SF" Or round = "SF1" Or round = "SF2" Or round = "SF3" Or round = "SF4" Then
			Return 1001
		ElseIf round = "PF" Or round = "PF1" Or round = "PF2" Then
			Return 1002
		ElseIf round = "GF" Then
			Return 1003
		Else
			Return 1004
		End If
	End Function

End Module
