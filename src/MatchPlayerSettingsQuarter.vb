''' <summary>
''' Per-quarter thresholds for one player: field and ready-to-go times, plus minute and percentage
''' alert and warning levels. Every IsXxx check returns True only when its threshold is above zero
''' and the given value has reached it, so the default of zero leaves a check off.
''' </summary>
<Serializable()> Public Class MatchPlayerSettingsQuarter

	' no properties below this line

	Private _fieldAlert As Integer
	Private _fieldWarning As Integer
	Private _minutesAlert As Integer
	Private _minutesWarning As Integer
	Private _percentAlert As Integer
	Private _percentWarning As Integer
	Private _readyToGo As Integer

	' no properties above this line

	Public Property FieldAlert() As Integer
		Get
			Return _fieldAlert
		End Get
		Set(ByVal value As Integer)
			_fieldAlert = value
		End Set
	End Property

	Public Property FieldWarning() As Integer
		Get
			Return _fieldWarning
		End Get
		Set(ByVal value As Integer)
			_fieldWarning = value
		End Set
	End Property

	''' <summary>
	''' FieldAlert 300 with currentTime 300 gives True; currentTime 299, or FieldAlert 0, gives
	''' False.
	''' </summary>
	Public Function IsFieldAlert(ByVal currentTime As Integer) As Boolean
		Return _fieldAlert > 0 And currentTime >= _fieldAlert
	End Function

	Public Function IsFieldWarning(ByVal currentTime As Integer) As Boolean
		Return _fieldWarning > 0 And currentTime >= _fieldWarning
	End Function

	''' <summary>
	''' Unlike the field and ready-to-go checks, the minute and percent checks have no declared
	''' return type, so they return a boxed Boolean as Object.
	''' </summary>
	Public Function IsMinutesAlert(ByVal quarterTime As Integer)
		Return _minutesAlert > 0 And quarterTime >= _minutesAlert
	End Function

	Public Function IsMinutesWarning(ByVal quarterTime As Integer)
		Return _minutesWarning > 0 And quarterTime >= _minutesWarning
	End Function

	Public Function IsPercentAlert(ByVal quarterPercent As Integer)
		Return _percentAlert > 0 And quarterPercent >= _percentAlert
	End Function

	Public Function IsPercentWarning(ByVal quarterPercent As Integer)
		Return _percentWarning > 0 And quarterPercent >= _percentWarning
	End Function

	''' <summary>
	''' Same zero-means-off rule: with ReadyToGo 60, a currentTime of 75 gives True.
	''' </summary>
	Public Function IsReadyToGo(ByVal currentTime As Integer) As Boolean
		Return _readyToGo > 0 And currentTime >= _readyToGo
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

	Public Property ReadyToGo() As Integer
		Get
			Return _readyToGo
		End Get
		Set(ByVal value As Integer)
			_readyToGo = value
		End Set
	End Property

End Class
