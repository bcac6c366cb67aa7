''' <summary>
''' A statistic that can be recorded in FootyStat, with its buffers around the recorded time.
''' </summary>
<Serializable> Public Class Stat
    ''' <summary>
    ''' The group is Kick, Handball, Mark, Percenter or Other, and the type is Positive, Negative or
    ''' Neutral.
    ''' </summary>
    Public Sub New(id As Integer, name As String, shortName As String, group As String, type As String, preBuffer As Integer, postBuffer As Integer)
        _id = id
        _name = name
        _shortName = shortName
        _group = group
        _type = type
        _preBuffer = preBuffer
        _postBuffer = postBuffer
    End Sub
    'Properties
    Private _id As Integer
    Private _name As String = ""
    Private _shortName As String = ""
    Private _group As String = ""
    Private _type As String = ""
    Private _preBuffer As Integer
    Private _postBuffer As Integer
    'Public Accessors
    Public Property ID As Integer
        Get
            Return _id
        End Get
        Set(value As Integer)
            _id = value
        End Set
    End Property
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property
    Public Property ShortName As String
        Get
            Return _shortName
        End Get
        Set(value As String)
            _shortName = value
        End Set
    End Property
    Public Property Group As String
        Get
            Return _group
        End Get
        Set(value As String)
            _group = value
        End Set
    End Property
    Public Property Type As String
        Get
            Return _type
        End Get
        Set(value As String)
            _type = value
        End Set
    End Property
    Public Property PreBuffer As Integer
        Get
            Return _preBuffer
        End Get
        Set(value As Integer)
            _preBuffer = value
        End Set
    End Property
    Public Property PostBuffer As Integer
        Get
            Return _postBuffer
        End Get
        Set(value As Integer)
            _postBuffer = value
        End Set
    End Property
    '-- End Stat
End Class
