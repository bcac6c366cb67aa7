''' <summary>
''' One team's record of a quarter, extending Quarter: goal counts, rotation figures, notes,
''' starting and ending bench lists, goals scored, and timeline and event entries. Score combines
''' the three goal counts, and MatchTeam sums these per-quarter figures across the match.
''' </summary>
<Serializable()> Public Class MatchTeamQuarter
	Inherits Quarter

	' no properties below this line

	Private _superGoals As Integer
	Private _goals As Integer
	Private _behinds As Integer
	''' <summary>
	''' Every list starts empty rather than Nothing, but each setter can replace it with whatever
	''' list is passed, Nothing included.
	''' </summary>
	Private _endingBench As New List(Of MatchPlayerExtended)
	Private _goalList As New List(Of MatchTeamGoal)
	Private _notes As String = ""
	Private _rotations As Integer
	Private _projectedRotations As Integer
	Private _startingBench As New List(Of MatchPlayerExtended)
	Private _timeline As New List(Of MatchTeamTimeline)
	Private _events As New List(Of MatchTeamEvent)
	''' <summary>
	''' Stored as set by calling code; MatchTeam.MatchRotationSpeed counts this quarter only when
	''' both this value and Rotations are above zero.
	''' </summary>
	Private _rotationSpeed As Decimal

	' no properties above this line

	Public Function Score() As Integer
		' Super goals count 9, goals 6 and behinds 1: 1 super goal, 3 goals and 4 behinds give 9 +
		' 18 + 4 = 31.
		Return (_superGoals * 9) + (_goals * 6) + _behinds
	End Function

	Public Property SuperGoals() As Integer
		Get
			Return _superGoals
		End Get
		Set(ByVal value As Integer)
			_superGoals = value
		End Set
	End Property

	Public Property Goals() As Integer
		Get
			Return _goals
		End Get
		Set(ByVal value As Integer)
			_goals = value
		End Set
	End Property

	Public Property Behinds() As Integer
		Get
			Return _behinds
		End Get
		Set(ByVal value As Integer)
			_behinds = value
		End Set
	End Property

	Public Property EndingBench() As List(Of MatchPlayerExtended)
		Get
			Return _endingBench
		End Get
		Set(ByVal value As List(Of MatchPlayerExtended))
			_endingBench = value
		End Set
	End Property

	Public Property GoalList() As List(Of MatchTeamGoal)
		Get
			Return _goalList
		End Get
		Set(ByVal value As List(Of MatchTeamGoal))
			_goalList = value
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

	Public Property ProjectedRotations() As Integer
		Get
			Return _projectedRotations
		End Get
		Set(ByVal value As Integer)
			_projectedRotations = value
		End Set
	End Property

	Public Property StartingBench() As List(Of MatchPlayerExtended)
		Get
			Return _startingBench
		End Get
		Set(ByVal value As List(Of MatchPlayerExtended))
			_startingBench = value
		End Set
	End Property

	Public Property Timeline() As List(Of MatchTeamTimeline)
		Get
			Return _timeline
		End Get
		Set(ByVal value As List(Of MatchTeamTimeline))
			_timeline = value
		End Set
	End Property

	Public Property Events() As List(Of MatchTeamEvent)
		Get
			Return _events
		End Get
		Set(ByVal value As List(Of MatchTeamEvent))
			_events = value
		End Set
	End Property

	Public Property RotationSpeed() As Decimal
		Get
			Return _rotationSpeed
		End Get
		Set(ByVal value As Decimal)
			_rotationSpeed = value
		End Set
	End Property

End Class
