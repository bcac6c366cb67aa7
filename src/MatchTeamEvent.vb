''' <summary>
''' Serializable record of a team event, holding a time, a rotation count and a rate as plain
''' settable values with no checks.
''' </summary>
<Serializable()> Public Class MatchTeamEvent

	' no properties below this line

	Private _time As Integer
	Private _rotations As Integer
	''' <summary>
	''' Decimal rather than Integer, so fractional rates are kept.
	''' </summary>
	Private _rate As Decimal

	' no properties above this line

	Public Property Time() As Integer
		Get
			Return _time
		End Get
		Set(ByVal value As Integer)
			_time = value
		End Set
	End Property

	Public Property Rotations() As Integer
		Get
			Return _rotations
		End Get
		Set(ByVal value As Integer)
			_rotations = value
		End Set
	End Property

	Public Property Rate() As Decimal
		Get
			Return _rate
		End Get
		Set(ByVal value As Decimal)
			_rate = value
		End Set
	End Property

End Class
