' Holds the display settings for one side in the statistics views: whether players are shown, plus
' a sort order and a sort property for each of the compare, team and percenter grids. FootyStat
' Settings keeps one instance for the home side and one for the away side.
Namespace FootyStat
<Serializable> Public Class TeamSettings
    'PROPERTIES AND ACCESSORS
    Public Sub New()

    End Sub
    'Show Players
    Private _showPlayers As Boolean = True
    ''' <summary>
    ''' Starts True, so a new side shows its players until this is turned off.
    ''' </summary>
    Public Property ShowPlayers As Boolean
        Get
            Return _showPlayers
        End Get
        Set(value As Boolean)
            _showPlayers = value
        End Set
    End Property
    'Sort Orders
    Private _compareGridSortOrder As Integer
    Private _compareGridSortProperty As Integer
    Private _teamGridSortOrder As Integer
    Private _teamGridSortProperty As Integer
    Private _percenterGridSortOrder As Integer
    Private _percenterGridSortProperty As Integer
    ''' <summary>
    ''' All six sort values are plain integers that start at 0 and are never range-checked. Each
    ''' grid has its own order and property pair, and setting one value leaves the other unchanged.
    ''' </summary>
    Public Property CompareGridSortOrder As Integer
        Get
            Return _compareGridSortOrder
        End Get
        Set(value As Integer)
            _compareGridSortOrder = value
        End Set
    End Property
    Public Property CompareGridSortProperty As Integer
        Get
            Return _compareGridSortProperty
        End Get
        Set(value As Integer)
            _compareGridSortProperty = value
        End Set
    End Property
    Public Property TeamGridSortOrder As Integer
        Get
            Return _teamGridSortOrder
        End Get
        Set(value As Integer)
            _teamGridSortOrder = value
        End Set
    End Property
    Public Property TeamGridSortProperty As Integer
        Get
            Return _teamGridSortProperty
        End Get
        Set(value As Integer)
            _teamGridSortProperty = value
        End Set
    End Property
    Public Property PercenterGridSortOrder As Integer
        Get
            Return _percenterGridSortOrder
        End Get
        Set(value As Integer)
            _percenterGridSortOrder = value
        End Set
    End Property
    Public Property PercenterGridSortProperty As Integer
        Get
            Return _percenterGridSortProperty
        End Get
        Set(value As Integer)
            _percenterGridSortProperty = value
        End Set
    End Property
    '-- End TeamSettings
End Class
End Namespace
