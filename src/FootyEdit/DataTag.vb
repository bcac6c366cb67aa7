' Marks a match and a time span on top of Tag, and orders tags by start time so that sorting a
' List(Of DataTag) puts the earliest start first.
Namespace FootyEdit
<Serializable> Public Class DataTag : Inherits Tag : Implements IComparable(Of DataTag)
    'Methods
    Public Function CompareTo(other As DataTag) As Integer Implements IComparable(Of DataTag).CompareTo
        'Short form to compare DataTags by their start time.
        Return StartTime.CompareTo(other.StartTime)
    End Function
    'Properties
    Private _matchID As Integer
    ''' <summary>
    ''' Only StartTime decides the order, so two tags with the same start compare as 0 whatever
    ''' their EndTime or MatchID.
    ''' </summary>
    Private _startTime As Integer
    Private _endTime As Integer
    'Accessors
    Public Property MatchID As Integer
        Get
            Return _matchID
        End Get
        Set(value As Integer)
            _matchID = value
        End Set
    End Property
    Public Property StartTime As Integer
        Get
            Return _startTime
        End Get
        Set(value As Integer)
            _startTime = value
        End Set
    End Property
    Public Property EndTime As Integer
        Get
            Return _endTime
        End Get
        Set(value As Integer)
            _endTime = value
        End Set
    End Property
    '-- End DataTag
End Class
End Namespace
