Namespace Interchange
''' <summary>
''' Interchange settings. Warning and alert thresholds default to 0 until set.
''' </summary>
<Serializable> _
Public Class Settings
    ''' <summary>
    ''' Does nothing itself, but the field initializers below still run on every construction, so
    ''' each new instance starts with its own home and away TeamSettings, both rotation priority
    ''' lists and the listed defaults.
    ''' </summary>
    Public Sub New()

    End Sub
    'PROPERTIES
    Private _homeSettings As New TeamSettings
    ''' <summary>
    ''' Home and away each get a separate TeamSettings object, so a change to one side's settings
    ''' does not reach the other unless both properties are later set to the same object.
    ''' </summary>
    Private _awaySettings As New TeamSettings
    ''' <summary>
    ''' On by default.
    ''' </summary>
    Private _alertSystem As Boolean = True 'Have GUI giant popup
    ''' <summary>
    ''' On by default, and it works with GoalCheckLength below.
    ''' </summary>
    Private _goalCheckSystem As Boolean = True 'When a goal is recorded we will wait _goalCheckLength number of opposing actions. IF one of them is a back pass we will say that the team has the ball 
    ''' <summary>
    ''' Counts opposing actions, not time.
    ''' </summary>
    Private _goalCheckLength As Integer = 20
    ''' <summary>
    ''' These four display switches, like the rotation switch below, have no initializer and so
    ''' start False.
    ''' </summary>
    Private _lockFieldDrag As Boolean
    Private _invertFieldColours As Boolean
    Private _hidePlayerPanel As Boolean
    Private _hidePositionLabels As Boolean
    'Rotation Switch Methods
    Private _rotationSwitchSystem As Boolean
    ''' <summary>
    ''' Built fresh for each instance, so reordering one list does not change the defaults.
    ''' </summary>
    Private _rotationColourPriority As List(Of String) = DefaultRotationColourPriority()
    ''' <summary>
    ''' The getters below hand back this list itself rather than a copy, so a caller that reorders
    ''' the returned list changes this instance's priority order directly.
    ''' </summary>
    Private _rotationPositionPriority As List(Of String) = DefaultRotationPositionPriority()
    'Quarter, Match and Speed Alerts
    Private _quarterWarning As Integer
    ''' <summary>
    ''' Each area has a warning and an alert value held as separate Integers; the setters store
    ''' whatever they receive, and this class enforces no ordering between the two values of a pair.
    ''' </summary>
    Private _quarterAlert As Integer
    Private _matchWarning As Integer
    Private _matchAlert As Integer
    Private _speedWarning As Integer
    Private _speedAlert As Integer
    'ACCESSORS
    Public Property HomeSettings As TeamSettings
        Get
            Return _homeSettings
        End Get
        Set(value As TeamSettings)
            ' Stores the caller's reference as given, so the caller and this Settings then share
            ' one TeamSettings object.
            _homeSettings = value
        End Set
    End Property
    Public Property AwaySettings As TeamSettings
        Get
            Return _awaySettings
        End Get
        Set(value As TeamSettings)
            ' Works the same way as HomeSettings: the new reference is kept as is, and nothing
            ' ties it to the home object.
            _awaySettings = value
        End Set
    End Property
    Public Property AlertSystem As Boolean
        Get
            Return _alertSystem
        End Get
        Set(value As Boolean)
            ' Only the flag is stored; changing it triggers no immediate action inside this class.
            _alertSystem = value
        End Set
    End Property
    Public Property GoalCheckSystem As Boolean
        Get
            Return _goalCheckSystem
        End Get
        Set(value As Boolean)
            _goalCheckSystem = value
        End Set
    End Property
    Public Property GoalCheckLength As Integer
        Get
            Return _goalCheckLength
        End Get
        Set(value As Integer)
            ' Any Integer is accepted, and a value of 0 or below is stored unchanged, since no
            ' range is applied here.
            _goalCheckLength = value
        End Set
    End Property
    Public Property LockFieldDrag As Boolean
        Get
            Return _lockFieldDrag
        End Get
        Set(value As Boolean)
            _lockFieldDrag = value
        End Set
    End Property
    Public Property InvertFieldColours As Boolean
        Get
            Return _invertFieldColours
        End Get
        Set(value As Boolean)
            _invertFieldColours = value
        End Set
    End Property
    Public Property HidePlayerPanel As Boolean
        Get
            Return _hidePlayerPanel
        End Get
        Set(value As Boolean)
            _hidePlayerPanel = value
        End Set
    End Property
    Public Property HidePositionLabels As Boolean
        Get
            Return _hidePositionLabels
        End Get
        Set(value As Boolean)
            _hidePositionLabels = value
        End Set
    End Property
    'ROTATION PRIORITIES
    Public Property RotationSwitchSystem As Boolean
        Get
            Return _rotationSwitchSystem
        End Get
        Set(value As Boolean)
            _rotationSwitchSystem = value
        End Set
    End Property
    Public Property RotationColourPriority As List(Of String)
        Get
            Return _rotationColourPriority
        End Get
        Set(value As List(Of String))
            ' Replaces the whole list reference, so this instance stops using the default list
            ' that was built for it.
            _rotationColourPriority = value
        End Set
    End Property

    Public Property RotationPositionPriority As List(Of String)
        Get
            Return _rotationPositionPriority
        End Get
        Set(value As List(Of String))
            _rotationPositionPriority = value
        End Set
    End Property
    Public Property QuarterWarning As Integer
        Get
            Return _quarterWarning
        End Get
        Set(value As Integer)
            _quarterWarning = value
        End Set
    End Property

    Public Property QuarterAlert As Integer
        Get
            Return _quarterAlert
        End Get
        Set(value As Integer)
            _quarterAlert = value
        End Set
    End Property

    Public Property MatchWarning As Integer
        Get
            Return _matchWarning
        End Get
        Set(value As Integer)
            _matchWarning = value
        End Set
    End Property

    Public Property MatchAlert As Integer
        Get
            Return _matchAlert
        End Get
        Set(value As Integer)
            _matchAlert = value
        End Set
    End Property

    Public Property SpeedWarning As Integer
        Get
            Return _speedWarning
        End Get
        Set(value As Integer)
            _speedWarning = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other five threshold properties, this one reads and writes its backing field
    ''' directly, with no conversion or side effects.
    ''' </summary>
    Public Property SpeedAlert As Integer
        Get
            Return _speedAlert
        End Get
        Set(value As Integer)
            _speedAlert = value
        End Set
    End Property
    '-- End Settings
End Class

End Namespace
