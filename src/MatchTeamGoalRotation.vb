''' <summary>
''' Serializable record pairing a time with two integers for the player coming on and the player
''' going off; it only holds the values and checks nothing.
''' </summary>
<Serializable()> Public Class MatchTeamGoalRotation

    ' no properties below this line

    Private _time As Integer
    ''' <summary>
    ''' Stored as integers rather than as player objects, so nothing here ties them to a player
    ''' list.
    ''' </summary>
    Private _playerOn As Integer
    Private _playerOff As Integer

    ' no properties above this line

    Public Property Time() As Integer
        Get
            Return _time
        End Get
        Set(ByVal value As Integer)
            _time = value
        End Set
    End Property

    Public Property PlayerOn() As Integer
        Get
            Return _playerOn
        End Get
        Set(ByVal value As Integer)
            _playerOn = value
        End Set
    End Property

    Public Property PlayerOff() As Integer
        Get
            Return _playerOff
        End Get
        Set(ByVal value As Integer)
            _playerOff = value
        End Set
    End Property

End Class
