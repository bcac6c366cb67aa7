''' <summary>
''' Rotation count for one position within a quarter. The quarter data itself comes from the Quarter
''' base.
''' </summary>
<Serializable()> Public Class MatchPlayerRotation
	Inherits Quarter

	' no properties below this line

	Private _rotations As Integer

	' no properties above this line

	Public Property Rotations() As Integer
		Get
			Return _rotations
		End Get
		Set(ByVal value As Integer)
			_rotations = value
		End Set
	End Property

End Class
