''' <summary>
''' A team of a league: the base of MatchTeam, holding the team's name.
''' </summary>
<Serializable()> Public Class Team

	' no properties below this line

	Private _name As String

	' no properties above this line

	Public Property Name() As String
		Get
			Return _name
		End Get
		Set(ByVal value As String)
			_name = value
		End Set
	End Property

End Class
