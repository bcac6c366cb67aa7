''' <summary>
''' Serializable record of one goal: whether it was for the team, the players linked to it, the
''' quarter time and a time-of-day stamp.
''' </summary>
<Serializable()> Public Class MatchTeamGoal

	' no properties below this line

	Private _goalFor As Boolean = False
	Private _players As New List(Of MatchPlayerExtended)
	Private _quarterTime As Integer
	''' <summary>
	''' Captured from the clock as short time text when the object is constructed; TimeOfDay has no
	''' setter, so it cannot be changed later.
	''' </summary>
	Private _timeOfDay As String = Now.ToShortTimeString

	' no properties above this line

	Public Property GoalFor() As Boolean
		Get
			Return _goalFor
		End Get
		Set(ByVal value As Boolean)
			_goalFor = value
		End Set
	End Property

	Public Property Players() As List(Of MatchPlayerExtended)
		Get
			Return _players
		End Get
		Set(ByVal value As List(Of MatchPlayerExtended))
			_players = value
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

	Public ReadOnly Property TimeOfDay() As String
		Get
			Return _timeOfDay
		End Get
	End Property

End Class
