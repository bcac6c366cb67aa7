' Per-player alert settings: match-wide minute and percentage thresholds, four per-quarter
' MatchPlayerSettingsQuarter objects, a rotation colour and a playing position. Each IsXxx check
' treats a threshold of zero or less as switched off, and otherwise fires once the supplied value
' reaches it. DisableAlerts is stored alongside, but none of these checks read it, so callers
' decide whether to honour it.
Imports System.Drawing

<Serializable()> Public Class MatchPlayerSettings

	' no properties below this line

	Private _id As Integer
	Private _disableAlerts As Boolean = False
	Private _minutesAlert As Integer
	Private _minutesWarning As Integer
	Private _percentAlert As Integer
	Private _percentWarning As Integer
	Private _quarter1 As New MatchPlayerSettingsQuarter
	Private _quarter2 As New MatchPlayerSettingsQuarter
	Private _quarter3 As New MatchPlayerSettingsQuarter
	Private _quarter4 As New MatchPlayerSettingsQuarter
	''' <summary>
	''' Transparent until a colour is assigned.
	''' </summary>
	Private _rotationColour As Color = Color.Transparent
	Private _position As String = ""
	Private _upgradeVersion As Integer

	' no properties above this line

	Public Property ID() As Integer
		Get
			Return _id
		End Get
		Set(ByVal value As Integer)
			_id = value
		End Set
	End Property

	Public Property DisableAlerts() As Boolean
		Get
			Return _disableAlerts
		End Get
		Set(ByVal value As Boolean)
			_disableAlerts = value
		End Set
	End Property

	''' <summary>
	''' Declared with no return type, so the Boolean comes back boxed as Object. With MinutesAlert
	''' 40, a matchTime of 40 gives True and 39 gives False; MinutesAlert 0 gives False for every
	''' matchTime.
	''' </summary>
	Public Function IsMinutesAlert(ByVal matchTime As Integer)
		Return _minutesAlert > 0 And matchTime >= _minutesAlert
	End Function

	Public Function IsMinutesWarning(ByVal matchTime As Integer)
		Return _minutesWarning > 0 And matchTime >= _minutesWarning
	End Function

	''' <summary>
	''' Same zero-means-off rule as the minute checks, compared against a percentage that the caller
	''' supplies.
	''' </summary>
	Public Function IsPercentAlert(ByVal matchPercent As Integer)
		Return _percentAlert > 0 And matchPercent >= _percentAlert
	End Function

	Public Function IsPercentWarning(ByVal matchPercent As Integer)
		Return _percentWarning > 0 And matchPercent >= _percentWarning
	End Function

	Public Property MinutesAlert() As Integer
		Get
			Return _minutesAlert
		End Get
		Set(ByVal value As Integer)
			_minutesAlert = value
		End Set
	End Property

	Public Property MinutesWarning() As Integer
		Get
			Return _minutesWarning
		End Get
		Set(ByVal value As Integer)
			_minutesWarning = value
		End Set
	End Property

	Public Property PercentAlert() As Integer
		Get
			Return _percentAlert
		End Get
		Set(ByVal value As Integer)
			_percentAlert = value
		End Set
	End Property

	Public Property PercentWarning() As Integer
		Get
			Return _percentWarning
		End Get
		Set(ByVal value As Integer)
			_percentWarning = value
		End Set
	End Property

	''' <summary>
	''' Numbers 0 and 1 both reach the first quarter; any number outside 0–4 reads as Nothing and is
	''' ignored on set.
	''' </summary>
	Public Property Quarter(ByVal number As Integer) As MatchPlayerSettingsQuarter
		Get
			Select Case number
				Case 0, 1
					Return _quarter1
				Case 2
					Return _quarter2
				Case 3
					Return _quarter3
				Case 4
					Return _quarter4
				Case Else
					Return Nothing
			End Select
		End Get
		Set(ByVal value As MatchPlayerSettingsQuarter)
			Select Case number
				Case 0, 1
					_quarter1 = value
				Case 2
					_quarter2 = value
				Case 3
					_quarter3 = value
				Case 4
					_quarter4 = value
			End Select
		End Set
	End Property

	Public Property RotationColour() As Color
		Get
			Return _rotationColour
		End Get
		Set(ByVal value As Color)
			_rotationColour = value
		End Set
	End Property

	Public Property Position() As String
		Get
			' A missing or empty position reads as "Midfield", and the field itself is rewritten
			' to that value on first access.
			If _position Is Nothing Then _position = ""
			If _position = "" Then _position = "Midfield"
			Return _position
		End Get
		Set(ByVal value As String)
			' The old value is normalised first, and it is kept when value is Nothing; an empty
			' string is stored, but the next read turns it into "Midfield".
			If _position Is Nothing Then _position = ""
			If _position = "" Then _position = "Midfield"

			If Not value Is Nothing Then
				_position = value
			End If
		End Set
	End Property

	Public Property UpgradeVersion() As Integer
		Get
			Return _upgradeVersion
		End Get
		Set(ByVal value As Integer)
			_upgradeVersion = value
		End Set
	End Property

End Class
