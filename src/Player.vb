''' <summary>
''' A player of a league: the base of MatchPlayer. Has no members of its own.
''' </summary>
<Serializable()> Public Class Player

End Class
