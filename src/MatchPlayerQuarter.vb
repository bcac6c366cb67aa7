''' <summary>
''' Holds one player's figures for a single quarter: goals for and against, a rotation count, a list
''' of MatchPlayerTimeline entries and one MatchPlayerRotation per named position. It extends
''' Quarter and is marked Serializable, so its own fields travel with any serialized copy. The
''' name-keyed Position property and the five PositionX properties read and write the same five
''' fields, so a change made through one is seen through the other.
''' </summary>
<Serializable()> Public Class MatchPlayerQuarter
	Inherits Quarter

	' no properties below this line

	Private _goalsAgainst As Integer
	Private _goalsFor As Integer
	Private _rotations As Integer
	''' <summary>
	''' Starts as an empty list, and the Timeline setter keeps the caller's list itself, so later
	''' edits to that list show up here.
	''' </summary>
	Private _timeline As New List(Of MatchPlayerTimeline)
	Private _positionBack As New MatchPlayerRotation
	Private _positionForward As New MatchPlayerRotation
	Private _positionMidfield As New MatchPlayerRotation
	Private _positionRuck As New MatchPlayerRotation
	Private _positionWing As New MatchPlayerRotation

	' no properties above this line

	Public Property GoalsAgainst() As Integer
		Get
			Return _goalsAgainst
		End Get
		Set(ByVal value As Integer)
			_goalsAgainst = value
		End Set
	End Property

	Public Property GoalsFor() As Integer
		Get
			Return _goalsFor
		End Get
		Set(ByVal value As Integer)
			_goalsFor = value
		End Set
	End Property

	''' <summary>
	''' Goal difference times six: 3 for and 1 against gives 12, and more goals against than for
	''' gives a negative result.
	''' </summary>
	Public Function Score() As Integer
		Return (_goalsFor - _goalsAgainst) * 6
	End Function

	Public Property Rotations() As Integer
		Get
			Return _rotations
		End Get
		Set(ByVal value As Integer)
			_rotations = value
		End Set
	End Property

	Public Property [Timeline]() As List(Of MatchPlayerTimeline)
		Get
			Return _timeline
		End Get
		Set(ByVal value As List(Of MatchPlayerTimeline))
			_timeline = value
		End Set
	End Property

	''' <summary>
	''' Only the five exact names reach a stored field; any other name reads as a fresh
	''' MatchPlayerRotation that is not kept, so changes made to it are lost, and setting under any
	''' other name does nothing.
	''' </summary>
	Public Property [Position](ByVal positionName As String) As MatchPlayerRotation
		Get
			Select Case positionName
				Case "Back"
					Return _positionBack
				Case "Forward"
					Return _positionForward
				Case "Midfield"
					Return _positionMidfield
				Case "Ruck"
					Return _positionRuck
				Case "Wing"
					Return _positionWing
				Case Else
					Return New MatchPlayerRotation
			End Select
		End Get
		Set(ByVal value As MatchPlayerRotation)
			Select Case positionName
				Case "Back"
					_positionBack = value
				Case "Forward"
					_positionForward = value
				Case "Midfield"
					_positionMidfield = value
				Case "Ruck"
					_positionRuck = value
				Case "Wing"
					_positionWing = value
			End Select
		End Set
	End Property

	Public Property PositionBack() As MatchPlayerRotation
		Get
			Return _positionBack
		End Get
		Set(ByVal value As MatchPlayerRotation)
			_positionBack = value
		End Set
	End Property

	Public Property PositionForward() As MatchPlayerRotation
		Get
			Return _positionForward
		End Get
		Set(ByVal value As MatchPlayerRotation)
			_positionForward = value
		End Set
	End Property

	Public Property PositionMidfield() As MatchPlayerRotation
		Get
			Return _positionMidfield
		End Get
		Set(ByVal value As MatchPlayerRotation)
			_positionMidfield = value
		End Set
	End Property

	Public Property PositionRuck() As MatchPlayerRotation
		Get
			Return _positionRuck
		End Get
		Set(ByVal value As MatchPlayerRotation)
			_positionRuck = value
		End Set
	End Property

	Public Property PositionWing() As MatchPlayerRotation
		Get
			Return _positionWing
		End Get
		Set(ByVal value As MatchPlayerRotation)
			_positionWing = value
		End Set
	End Property

End Class
