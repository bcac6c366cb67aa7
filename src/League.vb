''' <summary>
''' Stores a league as a serializable container: a name, its teams, venue names, three flags, a
''' version number and a list of LeagueUpdate records. Each LeagueUpdate holds an integer type, a
''' team name and a Player. The default constructor gives every list a new empty instance and the
''' name an empty string. Reads after construction therefore return Nothing only once a setter has
''' stored Nothing.
''' </summary>
<Serializable()> _
Public Class League

#Region "Fields"

    Private _name As String

    Private _teams As List(Of Team)

    ''' <summary>
    ''' The field initializer creates an empty list, and the constructor then replaces it with
    ''' another empty one, so a new League always starts with no venues.
    ''' </summary>
    Private _venues As List(Of String) = New List(Of String)

Private _hasReserves As Boolean
    Private _substituteRule As Boolean
    Private _version As Integer
    Private _clearUpdates As Boolean
    Private _updates As List(Of LeagueUpdate)

#End Region

#Region "Properties"
''' <summary>
''' Default Constructor
''' </summary>
Public Sub New()
' _version is not assigned here and stays at its Integer default of 0.
_name = ""
_teams = New List(Of Team)
_venues = New List(Of String)
_hasReserves = False
_substituteRule = False
_clearUpdates = False
        _updates = New List(Of LeagueUpdate)
End Sub

Public Property Name() As String
Get
Return _name
End Get
Set(ByVal Name As String)
_name = Name
End Set
End Property

Public Property Teams() As List(Of Team)
Get
Return _teams
End Get
Set(ByVal Teams As List(Of Team))
_teams = Teams
End Set
End Property

    Public Property Venues() As List(Of String)
        Get
            Return _venues
        End Get
        Set(ByVal Venues As List(Of String))
            _venues = Venues
        End Set
    End Property

''' <summary>
''' Gets a boolean indicating whether the league has reserves.
''' </summary>
Public Property HasReserves() As Boolean
Get
            Return _hasReserves
End Get
Set(ByVal HasReserves As Boolean)
            _hasReserves = HasReserves
End Set
End Property

Public Property SubstituteRule() As Boolean
Get
Return _substituteRule
End Get
Set(ByVal SubstituteRule As Boolean)
_substituteRule = SubstituteRule
End Set
End Property

Public Property Version() As Integer
Get
Return _version
End Get
Set(ByVal Version As Integer)
_version = Version
End Set
End Property

Public Property ClearUpdates() As Boolean
Get
Return _clearUpdates
End Get
Set(ByVal ClearUpdates As Boolean)
_clearUpdates = ClearUpdates
End Set
End Property

Public Property Updates() As List(Of LeagueUpdate)
Get
Return _updates
End Get
Set(ByVal Updates As List(Of LeagueUpdate))
_updates = Updates
End Set
End Property

#End Region

End Class

<Serializable()> _
Public Class LeagueUpdate
Private _type As Integer
Private _team As String = ""
''' <summary>
''' Each new update gets its own Player instance, so Player is not Nothing unless a caller sets it
''' so.
''' </summary>
Private _player As Player = New Player

''' <summary>
''' Exposed as Object but stored as Integer: the setter runs CInt, so Nothing becomes 0, "3" becomes
''' 3, and a non-numeric string throws InvalidCastException. The getter returns the boxed Integer.
''' </summary>
Public Property Type As Object
Get
Return _type
End Get
Set(ByVal Type As Object)
_type = CInt(Type)
End Set
End Property

    Public Property Team() As String
        Get
            Return _team
        End Get
        Set(ByVal Team As String)
            _team = Team
        End Set
    End Property

    Public Property Player() As Player
        Get
            Return _player
        End Get
        Set(ByVal Player As Player)
            _player = Player
        End Set
    End Property

End Class
