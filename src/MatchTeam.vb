''' <summary>
''' Match-day state for a team: its players and injuries, four MatchTeamQuarter objects, and lists
''' and IDs used for switching. Whole-match figures such as goals, behinds, score, rotations and
''' rotation speed are worked out on each call by combining the four quarters, so nothing is cached
''' and quarter edits show at once. The bench counts walk the player list and test each player's
''' Status and InjuryStatus.
''' </summary>
<Serializable()> Public Class MatchTeam
	Inherits Team

	' no properties below this line

	Private _injuries As New List(Of MatchPlayerInjury)
	Private _players As New List(Of MatchPlayer)
	Private _quarter1 As New MatchTeamQuarter
	Private _quarter2 As New MatchTeamQuarter
	Private _quarter3 As New MatchTeamQuarter
	Private _quarter4 As New MatchTeamQuarter
	''' <summary>
	''' Both switch lists start empty, and both switch IDs start at -1 until calling code sets them.
	''' </summary>
	Private _fieldSwitchList As New List(Of Integer)
	Private _benchSwitchList As New List(Of Integer)
	Private _fieldSwitchID As Integer = -1
	Private _substituteSwitchID As Integer = -1

	' no properties above this line

	Public Property Injuries() As List(Of MatchPlayerInjury)
		Get
			Return _injuries
		End Get
		Set(ByVal value As List(Of MatchPlayerInjury))
			_injuries = value
		End Set
	End Property

	Public Property Players() As List(Of MatchPlayer)
		Get
			Return _players
		End Get
		Set(ByVal value As List(Of MatchPlayer))
			_players = value
		End Set
	End Property

	''' <summary>
	''' Plain sums over the four quarters; MatchScore below adds each quarter's Score, which already
	''' weighs super goals, goals and behinds.
	''' </summary>
	Public Function MatchBehinds() As Integer
		Return _quarter1.Behinds + _quarter2.Behinds + _quarter3.Behinds + _quarter4.Behinds
	End Function

	Public Function MatchGoals() As Integer
		Return _quarter1.Goals + _quarter2.Goals + _quarter3.Goals + _quarter4.Goals
	End Function

	Public Function MatchRotations() As Integer
		Return _quarter1.Rotations + _quarter2.Rotations + _quarter3.Rotations + _quarter4.Rotations
	End Function

	''' <summary>
	''' Scales the quarters seen so far up to a full match: quarter 1 times four, quarters 1–2 times
	''' two, and for quarter 3 the three-quarter sum plus a third of it. Any other number, including
	''' 0, sums all four quarters. With 10, 12 and 11 in quarters 1–3 and currentQuarter 3, 33 + 11
	''' gives 44.
	''' </summary>
	Public Function MatchProjectedRotations(ByVal currentQuarter As Integer) As Integer
		Select Case currentQuarter
			Case 1
				Return _quarter1.ProjectedRotations * 4
			Case 2
				Return (_quarter1.ProjectedRotations + _quarter2.ProjectedRotations) * 2
			Case 3
				' Integer divided by integer gives a Double here, and Math.Round to zero places
				' rounds halves to even, so a sum of 34 gives 34 + 11.33, which rounds to 45.
				Return CInt(Math.Round(((_quarter1.ProjectedRotations + _quarter2.ProjectedRotations + _quarter3.ProjectedRotations) + ((_quarter1.ProjectedRotations + _quarter2.ProjectedRotations + _quarter3.ProjectedRotations) / 3)), 0))
			Case Else
				Return _quarter1.ProjectedRotations + _quarter2.ProjectedRotations + _quarter3.ProjectedRotations + _quarter4.ProjectedRotations
		End Select
	End Function

	Public Function MatchScore() As Integer
		Return _quarter1.Score + _quarter2.Score + _quarter3.Score + _quarter4.Score
	End Function

	Public Function MatchSuperGoals() As Integer
		Return _quarter1.SuperGoals + _quarter2.SuperGoals + _quarter3.SuperGoals + _quarter4.SuperGoals
	End Function

	''' <summary>
	''' Only 1 to 4 are valid; other numbers read as Nothing and are ignored on set, so 0 does not
	''' map to quarter 1 as it does in MatchPlayerSettings.
	''' </summary>
	Public Property Quarter(ByVal number As Integer) As MatchTeamQuarter
		Get
			Select Case number
				Case 1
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
		Set(ByVal value As MatchTeamQuarter)
			Select Case number
				Case 1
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

	Public Property FieldSwitchList() As List(Of Integer)
		Get
			Return _fieldSwitchList
		End Get
		Set(ByVal value As List(Of Integer))
			_fieldSwitchList = value
		End Set
	End Property

	Public Property BenchSwitchList() As List(Of Integer)
		Get
			Return _benchSwitchList
		End Get
		Set(ByVal value As List(Of Integer))
			_benchSwitchList = value
		End Set
	End Property

	Public Property FieldSwitchID() As Integer
		Get
			Return _fieldSwitchID
		End Get
		Set(ByVal value As Integer)
			_fieldSwitchID = value
		End Set
	End Property

	Public Property SubstituteSwitchID() As Integer
		Get
			Return _substituteSwitchID
		End Get
		Set(ByVal value As Integer)
			_substituteSwitchID = value
		End Set
	End Property

	''' <summary>
	''' Counts players whose Status equals 1, whatever their injury status.
	''' </summary>
	Public Function TotalBenchCount() As Integer
		Dim _total As Integer = 0
		For Each _player As MatchPlayer In _players
			If _player.Status = 1 Then
				_total += 1
			End If
		Next
		Return _total
	End Function

	''' <summary>
	''' Counts players with Status 1 whose InjuryStatus is 1 or lower, so InjuryStatus 0 and 1 both
	''' count.
	''' </summary>
	Public Function ActiveBenchCount() As Integer
		Dim _total As Integer = 0
		For Each _player As MatchPlayer In _players
			If _player.Status = 1 And _player.InjuryStatus <= 1 Then
				_total += 1
			End If
		Next
		Return _total
	End Function

	''' <summary>
	''' Adds all four quarters' RotationSpeed values but divides only by the number of quarters
	''' where both Rotations and RotationSpeed are positive, rounding to two places. Speeds of 2.5
	''' and 3.0 in two such quarters give 2.75; with no such quarter it returns 0 before any
	''' division.
	''' </summary>
	Public Function MatchRotationSpeed() As Decimal
		Dim _quartersUsedCount As Integer = 0

		If _quarter1.Rotations > 0 And _quarter1.RotationSpeed > 0 Then _quartersUsedCount += 1
		If _quarter2.Rotations > 0 And _quarter2.RotationSpeed > 0 Then _quartersUsedCount += 1
		If _quarter3.Rotations > 0 And _quarter3.RotationSpeed > 0 Then _quartersUsedCount += 1
		If _quarter4.Rotations > 0 And _quarter4.RotationSpeed > 0 Then _quartersUsedCount += 1

		If _quartersUsedCount = 0 Then
			Return 0
		Else
			Return Math.Round(((_quarter1.RotationSpeed + _quarter2.RotationSpeed + _quarter3.RotationSpeed + _quarter4.RotationSpeed) / _quartersUsedCount), 2)
		End If
	End Function

End Class
