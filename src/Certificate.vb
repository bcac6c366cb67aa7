''' <summary>
''' Licence certificate, marked Serializable so it can be stored as a whole. It holds one shared
''' expiry date. Each product has its own type and expiry flag, and a true trial flag puts every
''' product into trial.
''' </summary>
<Serializable> _
Public Class Certificate
    'Properties
    Private _uniqueID As String
    Private _clubName As String
    Private _trialFlag As Boolean 'General trial flag, which also makes the other products trial
    Private _activationRequiredFlag As Boolean 'REMOVED FROM COMMERCIAL VERSION - door to require activation for non-trials.
    Private _activatedFlag As Boolean 'REMOVED FROM COMMERCIAL VERSION - door to require activation for non-trials.
    Private _adminFlag As Boolean 'For the commercial flag, The admin flag signifies that changing options is allowed (December 19, 2011)
    Private _superAdminFlag As Boolean 'For the commercial version - can sign certificates with different serial numbers.
    Private _expiryDate As String 'The date when expression expires.
    Private _expiryYear As Integer 'The expiry year - UNUSED FROM VERSION 1.8.
    Private _expiredFlag As Boolean 'The manual expired flag
    'This uses a seperate expiry date for the individual levels of the application.
    Private _footyEditType As Integer
    Private _footyEditExpiryFlag As Boolean
    Private _footyStatType As Integer
    Private _footyStatExpiryFlag As Boolean
    Private _interchangeType As Integer
    Private _interchangeExpiryFlag As Boolean
    'INITIALIZE
    Public Sub New()
        ' A new certificate is a 14-day trial for "Trial" with Full (type 2) on all three
        ' products. Each product's expiry flag is set, so each runs out with the shared date.
        _uniqueID = GetRandomID()
        _clubName = "Trial"
        _trialFlag = True
        ' The date is written as dd/MM/yyyy. Remaining parses it back with the same pattern and
        ' culture, so anything assigned to ExpiryDate must keep this form.
        _expiryDate = Format(Now.AddDays(14), "dd/MM/yyyy")
        'Setup the seperate expiry date system.
        _footyEditExpiryFlag = True
        _footyEditType = 2
        _footyStatExpiryFlag = True
        _footyStatType = 2
        _interchangeExpiryFlag = True
        _interchangeType = 2
    End Sub
    'Methods
    Private Function GetRandomID() As String
        ' Builds an ID in five hyphen-joined groups of five characters, 29 characters in all.
        ' Every character is taken from the alphabet string below.
        Dim r As New Random()
        Dim idString As String = ""
        Dim character As Integer
        For i = 1 To 25
            character = r.Next(0, 35)
            idString &= "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789".Substring(character, 1)
        Next
        Return idString.Substring(0, 5) & "-" & idString.Substring(4, 5) & "-" & idString.Substring(9, 5) & "-" & idString.Substring(14, 5) & "-" & idString.Substring(19, 5)
    End Function
    ''' <summary>
    ''' True when the manual flag is set, or when trial or the FootyEdit expiry flag is on and no
    ''' days remain.
    ''' </summary>
    Public Function IsExpired() As Boolean 'Original Proof of Concept. Removed from commercial version.
        'If expired flag true OR (IF trial true AND Remaining = 0) then return true
        Return _expiredFlag Or (_trialFlag And Remaining() = 0) Or (_footyEditExpiryFlag And Remaining() = 0)
    End Function
    ''' <summary>
    ''' Days left, counting the expiry day itself through the +1, and never below 0. The local holds
    ''' a day count. A date that does not match dd/MM/yyyy makes ParseExact throw here.
    ''' </summary>
    Public Function Remaining() As Integer 'Original Proof of Concept. Removed from commercial version.
        Dim miliseconds As Integer = CInt(DateDiff(DateInterval.Day, Now, Date.ParseExact(_expiryDate, "dd/MM/yyyy", Threading.Thread.CurrentThread.CurrentCulture)) + 1)
        If miliseconds > 0 Then
            Return miliseconds
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Title suffix. Any exception, such as an unparsable expiry date, falls back to the plain
    ''' suffix.
    ''' </summary>
    Public Function TitleExtension() As String
        Try
            Dim str As String = " - LanmeRel"
            If Me.TrialFlag = True Then
                str &= " TRIAL"
                If Me.IsExpired = True Then
                    str &= " [EXPIRED]"
                Else
                    str &= " [" & Me.Remaining & " Days Remaining]"
                End If
            Else
                If Me.ActivationRequiredFlag = True And Me.ActivatedFlag = False Then
                    str &= " [NOT ACTIVATED]"
                End If
            End If
            Return str
        Catch ex As Exception
            Return " - LanmeRel"
        End Try

    End Function
    'ACCESSORS:
    'ReadOnly
    Public ReadOnly Property UniqueID As String
        Get
            Return _uniqueID
        End Get
    End Property
    'ReadWrite
    Public Property ClubName As String
        Get
            Return _clubName
        End Get
        Set(value As String)
            _clubName = value
        End Set
    End Property
    Public Property TrialFlag As Boolean
        Get
            Return _trialFlag
        End Get
        Set(value As Boolean)
            _trialFlag = value
        End Set
    End Property
    Public Property ActivationRequiredFlag As Boolean
        Get
            Return _activationRequiredFlag
        End Get
        Set(value As Boolean)
            _activationRequiredFlag = value
        End Set
    End Property
    Public Property ActivatedFlag As Boolean
        Get
            Return _activatedFlag
        End Get
        Set(value As Boolean)
            _activatedFlag = value
        End Set
    End Property
    Public Property AdminFlag As Boolean
        Get
            Return _adminFlag
        End Get
        Set(value As Boolean)
            _adminFlag = value
        End Set
    End Property
    Public Property SuperAdminFlag As Boolean
        Get
            Return _superAdminFlag
        End Get
        Set(value As Boolean)
            _superAdminFlag = value
        End Set
    End Property
    ''' <summary>
    ''' Read by Remaining in the dd/MM/yyyy form that the constructor writes.
    ''' </summary>
    Public Property ExpiryDate As String
        Get
            Return _expiryDate
        End Get
        Set(value As String)
            _expiryDate = value
        End Set
    End Property
    Public Property ExpiryYear As Integer
        Get
            Return _expiryYear
        End Get
        Set(value As Integer)
            _expiryYear = value
        End Set
    End Property
    Public Property ExpiredFlag As Boolean
        Get
            Return _expiredFlag
        End Get
        Set(value As Boolean)
            _expiredFlag = value
        End Set
    End Property
    'This uses a seperate expiry date for the individual levels of the application.
    'FOOTYEDIT
    Public Property FootyEditType As Integer
        Get
            Return _footyEditType
        End Get
        Set(value As Integer)
            _footyEditType = value
        End Set
    End Property
    Public Property FootyEditExpiryFlag As Boolean
        Get
            Return _footyEditExpiryFlag
        End Get
        Set(value As Boolean)
            _footyEditExpiryFlag = value
        End Set
    End Property
    ''' <summary>
    ''' 1 is Lite and 2 is Full. Every other value, including 0 and negatives, shows "N/A".
    ''' </summary>
    Public Function FootyEditLicense() As String
        Select Case _footyEditType
            Case 1 : Return "Lite"
            Case 2 : Return "Full"
            Case Else : Return "N/A"
        End Select
    End Function
    ''' <summary>
    ''' Any positive type gives access, so a type of 3 passes here while the licence text shows
    ''' "N/A".
    ''' </summary>
    Public Function FootyEditFlag() As Boolean 'Also returns True for trials regardless of the specific setting.
        If _trialFlag = True Then
            Return True
        Else
            Return _footyEditType > 0
        End If
    End Function
    ''' <summary>
    ''' Uses the shared certificate date; there is no separate per-product date.
    ''' </summary>
    Public Function FootyEditIsExpired() As Boolean
        If (_trialFlag Or _footyEditExpiryFlag) And Remaining() = 0 Then
            Return True
        End If
        Return False
    End Function
    'FOOTYSTAT
    Public Property FootyStatType As Integer
        Get
            Return _footyStatType
        End Get
        Set(value As Integer)
            _footyStatType = value
        End Set
    End Property
    Public Property FootyStatExpiryFlag As Boolean
        Get
            Return _footyStatExpiryFlag
        End Get
        Set(value As Boolean)
            _footyStatExpiryFlag = value
        End Set
    End Property
    Public Function FootyStatLicense() As String
        Select Case _footyStatType
            Case 1 : Return "Lite"
            Case 2 : Return "Full"
            Case Else : Return "N/A"
        End Select
    End Function
    Public Function FootyStatFlag() As Boolean 'Also returns True for trials regardless of the specific setting.
        If _trialFlag = True Then
            Return True
        Else
            Return _footyStatType > 0
        End If
    End Function
    Public Function FootyStatIsExpired() As Boolean
        If (_trialFlag Or _footyStatExpiryFlag) And Remaining() = 0 Then
            Return True
        End If
        Return False
    End Function
    'INTERCHANGE
    Public Property InterchangeType As Integer
        Get
            Return _interchangeType
        End Get
        Set(value As Integer)
            _interchangeType = value
        End Set
    End Property
    Public Property InterchangeExpiryFlag As Boolean
        Get
            Return _interchangeExpiryFlag
        End Get
        Set(value As Boolean)
            _interchangeExpiryFlag = value
        End Set
    End Property
    Public Function InterchangeLicense() As String
        Select Case _interchangeType
            Case 1 : Return "Lite"
            Case 2 : Return "Full"
            Case Else : Return "N/A"
        End Select
    End Function
    Public Function InterchangeFlag() As Boolean 'Also returns True for trials regardless of the specific setting.
        If _trialFlag = True Then
            Return True
        Else
            Return _interchangeType > 0
        End If
    End Function
    Public Function InterchangeIsExpired() As Boolean
        If (_trialFlag Or _interchangeExpiryFlag) And Remaining() = 0 Then
            Return True
        End If
        Return False
    End Function

    '-- End Certificate
End Class
