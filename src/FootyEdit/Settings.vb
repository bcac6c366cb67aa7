' Holds the serializable editing settings: a home and an away TeamSettings, the list of tags
' offered for tagging, and a pre and post video buffer. The constructor fills the tag list, while
' the team settings and buffers come from field initializers.
Namespace FootyEdit
<Serializable> _
Public Class Settings
    ''' <summary>
    ''' Seeds nine default tags, each with 5 before and 5 after, through the three-argument Tag
    ''' constructor, so every one keeps a Transparent back colour and Black fore colour.
    ''' </summary>
    Public Sub New()
        'Initialize the data tag collection
        _dataTagCollection = New List(Of Tag)
        _dataTagCollection.Add(New Tag("Kick", 5, 5))
        _dataTagCollection.Add(New Tag("Handball", 5, 5))
        _dataTagCollection.Add(New Tag("Mark", 5, 5))
        _dataTagCollection.Add(New Tag("Tackle", 5, 5))
        _dataTagCollection.Add(New Tag("Spoil", 5, 5))
        _dataTagCollection.Add(New Tag("Turnover", 5, 5))
        _dataTagCollection.Add(New Tag("Contest", 5, 5))
        _dataTagCollection.Add(New Tag("Goal", 5, 5))
        _dataTagCollection.Add(New Tag("Behind", 5, 5))
    End Sub
    'PROPERTIES AND ACCESSORS
    'Team Settings
    Private _homeSettings As New TeamSettings
    Public Property HomeSettings As TeamSettings
        Get
            Return _homeSettings
        End Get
        Set(value As TeamSettings)
            _homeSettings = value
        End Set
    End Property
    Private _awaySettings As New TeamSettings
    Public Property AwaySettings As TeamSettings
        Get
            Return _awaySettings
        End Get
        Set(value As TeamSettings)
            _awaySettings = value
        End Set
    End Property
    'Data Tags
    Private _dataTagCollection As List(Of Tag)
    ''' <summary>
    ''' The setter replaces the whole list, so a caller still holding the old list keeps editing one
    ''' these settings no longer use.
    ''' </summary>
    Public Property DataTagCollection As List(Of Tag)
        Get
            Return _dataTagCollection
        End Get
        Set(value As List(Of Tag))
            _dataTagCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Both start at 5 and are separate from each Tag's own PreBuffer and PostBuffer; nothing here
    ''' keeps the two sets equal.
    ''' </summary>
    Private _videoTagPreBuffer As Integer = 5
    Private _videoTagPostBuffer As Integer = 5
    Public Property VideoTagPreBuffer As Integer
        Get
            Return _videoTagPreBuffer
        End Get
        Set(value As Integer)
            _videoTagPreBuffer = value
        End Set
    End Property
    Public Property VideoTagPostBuffer As Integer
        Get
            Return _videoTagPostBuffer
        End Get
        Set(value As Integer)
            _videoTagPostBuffer = value
        End Set
    End Property
    '-- End Settings
End Class
End Namespace
