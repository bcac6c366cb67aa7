''' <summary>
''' A quarter of a match: the base of the match, team, player and rotation quarters, holding the
''' quarter's clock in seconds.
''' </summary>
<Serializable()> Public Class Quarter

	' no properties below this line

	Private _time As Integer

	' no properties above this line

	Public Property Time() As Integer
		Get
			Return _time
		End Get
		Set(ByVal value As Integer)
			_time = value
		End Set
	End Property

End Class
