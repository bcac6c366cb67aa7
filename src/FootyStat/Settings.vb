' Holds the serializable statistics settings: a home and an away TeamSettings, the stat list,
' three grid column layouts and a flag that puts players on the right. Each list starts from its
' default builder in Functions as the field is initialized. A new Settings is therefore complete
' before its empty constructor body runs, and each instance gets lists of its own.
Namespace FootyStat
<Serializable> _
Public Class Settings
    Public Sub New()

    End Sub
    'PROPERTIES AND ACCESSORS
    'Bulk Team Settings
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
    'Stats
    Private _statCollection As List(Of Stat) = DefaultStatCollection()
    ''' <summary>
    ''' Nothing here rebuilds the grid layouts when this list is replaced, so the stat identifiers
    ''' held by their columns stay as they were.
    ''' </summary>
    Public Property StatCollection As List(Of Stat)
        Get
            Return _statCollection
        End Get
        Set(value As List(Of Stat))
            _statCollection = value
        End Set
    End Property
    'Stat Grids
    Private _statGridCompareColumns As List(Of StatColumn) = DefaultStatGridCompareColumns()
    Public Property StatGridCompareColumns As List(Of StatColumn)
        Get
            Return _statGridCompareColumns
        End Get
        Set(value As List(Of StatColumn))
            _statGridCompareColumns = value
        End Set
    End Property
    ''' <summary>
    ''' The team grid defaults to 22 columns, the widest of the three layouts.
    ''' </summary>
    Private _statGridTeamColumns As List(Of StatColumn) = DefaultStatGridTeamColumns()
    Public Property StatGridTeamColumns As List(Of StatColumn)
        Get
            Return _statGridTeamColumns
        End Get
        Set(value As List(Of StatColumn))
            _statGridTeamColumns = value
        End Set
    End Property
    ''' <summary>
    ''' Starts with eight columns, built from the same stat identifiers that the team layout also
    ''' uses for tackles through inside 50s.
    ''' </summary>
    Private _statGridPercenterColumns As List(Of StatColumn) = DefaultStatGridPercenterColumns()
    Public Property StatGridPercenterColumns As List(Of StatColumn)
        Get
            Return _statGridPercenterColumns
        End Get
        Set(value As List(Of StatColumn))
            _statGridPercenterColumns = value
        End Set
    End Property
    'Show Players On Right - (Homezone)
    Private _showPlayersOnRight As Boolean
    ''' <summary>
    ''' Starts False because the field has no initializer.
    ''' </summary>
    Public Property ShowPlayersOnRight As Boolean
        Get
            Return _showPlayersOnRight
        End Get
        Set(value As Boolean)
            _showPlayersOnRight = value
        End Set
    End Property
    '-- End Settings
End Class
End Namespace
