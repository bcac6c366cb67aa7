''' <summary>
''' Serializable entry in a team's timeline, tying a type code and length to a player and to quarter
''' and match times.
''' </summary>
<Serializable()> Public Class MatchTeamTimeline

	' no properties below this line

	Private _length As Integer
	''' <summary>
	''' Starts as a new MatchPlayerExtended, so Player is never Nothing unless a caller sets it that
	''' way.
	''' </summary>
	Private _player As New MatchPlayerExtended
	Private _quarterTime As Integer
	Private _matchTime As Integer
	''' <summary>
	''' Stamped with the short time when the entry is built; TimeOfDay exposes it read-only.
	''' </summary>
	Private _timeOfDay As String = Now.ToShortTimeString
	Private _type As Integer

	' no properties above this line

	Public Property Length() As Integer
		Get
			Return _length
		End Get
		Set(ByVal value As Integer)
			_length = value
		End Set
    End Property

    Public Property Player() As MatchPlayerExtended
        Get
            Return _player
        End Get
        Set(ByVal value As MatchPlayerExtended)
            _player = value
        End Set
    End Property

	Public Property QuarterTime() As Integer
		Get
			Return _quarterTime
		End Get
		Set(ByVal value As Integer)
			_quarterTime = value
		End Set
	End Property

	Public Property MatchTime() As Integer
		Get
			Return _matchTime
		End Get
		Set(ByVal value As Integer)
			_matchTime = value
		End Set
	End Property

	Public ReadOnly Property TimeOfDay() As String
		Get
			Return _timeOfDay
		End Get
	End Property

	Public Property Type() As Integer
		Get
			Return _type
		End Get
		Set(ByVal value As Integer)
			_type = value
		End Set
	End Property

End Class
