' One entry in a player's timeline: a type code and an injury status that ToString turns into
' display text, plus quarter and match times, two pairs of field and bench times, a rotation
' colour, a substitution flag and a position. The time of day is stamped when the object is built
' and cannot be changed afterwards. Every other value is plain settable state that calling code
' fills in, with no checks or links between fields.
Imports System.Drawing

<Serializable()> Public Class MatchPlayerTimeline

    ' no properties below this line

    Private _timeOfDay As String = Format(Now, "hh:mm tt")
    Private _length As Integer
    Private _type As Integer
    Private _status As Integer
    Private _injuryStatus As Integer
    Private _quarterTime As Integer
    Private _matchTime As Integer
    ''' <summary>
    ''' Transparent until the caller assigns a colour.
    ''' </summary>
    Private _rotationColour As Color = Color.Transparent

    ''' <summary>
    ''' The plain pair and the Match-prefixed pair are set independently, and nothing in this class
    ''' keeps them consistent with each other or with Length.
    ''' </summary>
    Private _fieldTime As Integer
    Private _benchTime As Integer
    Private _matchFieldTime As Integer
    Private _matchBenchTime As Integer

    Private _isSubstituted As Boolean = False
    Private _position As String = ""

    ' no properties above this line

    Public ReadOnly Property TimeOfDay() As String
        Get
            ' Set once from the clock when the entry is constructed, as 12-hour hours and minutes
            ' with an AM/PM marker; no setter exists, so it keeps that value.
            Return _timeOfDay
        End Get
    End Property

    Public Property Length() As Integer
        Get
            Return _length
        End Get
        Set(ByVal value As Integer)
            _length = value
        End Set
    End Property

	Public Property Type() As Integer
		Get
			Return _type
        End Get
		Set(ByVal value As Integer)
			_type = value
		End Set
    End Property

    Public Property Status() As Integer
        Get
            Return _status
        End Get
        Set(ByVal value As Integer)
            _status = value
        End Set
    End Property

    Public Property InjuryStatus() As Integer
        Get
            Return _injuryStatus
        End Get
        Set(ByVal value As Integer)
            _injuryStatus = value
        End Set
    End Property

    Public Property QuarterTime() As Integer
        Get
            Return _quarterTime
        End Get
        Set(ByVal value As Integer)
            _quarterTime = value
        End Set
    End Property

	Public Property MatchTime() As Integer
		Get
			Return _matchTime
        End Get
		Set(ByVal value As Integer)
            _matchTime = value
		End Set
    End Property

    Public Property RotationColour() As Color
        Get
            Return _rotationColour
        End Get
        Set(ByVal value As Color)
            _rotationColour = value
        End Set
    End Property

    ''' <summary>
    ''' Type codes 0 to 8 map to fixed text. Codes 1, 2, 4 and 5 add an injury suffix for
    ''' InjuryStatus 1, 2 or 3, while codes 0 and 3 ignore the injury status, and 6 to 8 name the
    ''' injury state on their own. For example, type 4 with InjuryStatus 2 gives "On Bench -
    ''' Injured".
    ''' </summary>
    Public Overrides Function ToString() As String
        Select Case _type
            Case 0
                Return "Started On Field"
            Case 1
                Dim s As String = "Started On Bench"
                ' Only injury values 1 to 3 add text, and at most one suffix applies because the
                ' three tests are exclusive; any other value leaves the base label unchanged.
                If _injuryStatus = 1 Then s &= " - Assessing Injury"
                If _injuryStatus = 2 Then s &= " - Injured"
                If _injuryStatus = 3 Then s &= " - Iced / Limit Reached"
                Return s
            Case 2
                Dim s As String = "Started As Substitute"
                If _injuryStatus = 1 Then s &= " - Assessing Injury"
                If _injuryStatus = 2 Then s &= " - Injured"
                If _injuryStatus = 3 Then s &= " - Iced / Limit Reached"
                Return s
            Case 3
                Return "On Field"
            Case 4
                Dim s As String = "On Bench"
                If _injuryStatus = 1 Then s &= " - Assessing Injury"
                If _injuryStatus = 2 Then s &= " - Injured"
                If _injuryStatus = 3 Then s &= " - Iced / Limit Reached"
                Return s
            Case 5
                Dim s As String = "Substituted"
                If _injuryStatus = 1 Then s &= " - Assessing Injury"
                If _injuryStatus = 2 Then s &= " - Injured"
                If _injuryStatus = 3 Then s &= " - Iced / Limit Reached"
                Return s
            Case 6
                Return "Assessing Injury"
            Case 7
                Return "Injured"
            Case 8
                Return "Iced / Limit Reached"
        End Select
        ' Reached for any type outside 0 to 8, which therefore shows as empty text.
        Return ""
    End Function

    Public Property FieldTime() As Integer
        Get
            Return _fieldTime
        End Get
        Set(ByVal value As Integer)
            _fieldTime = value
        End Set
    End Property

	Public Property BenchTime() As Integer
		Get
			Return _benchTime
        End Get
		Set(ByVal value As Integer)
            _benchTime = value
        End Set
    End Property

    Public Property MatchFieldTime() As Integer
        Get
            Return _matchFieldTime
        End Get
        Set(ByVal value As Integer)
            _matchFieldTime = value
        End Set
    End Property

    Public Property MatchBenchTime() As Integer
        Get
            Return _matchBenchTime
        End Get
        Set(ByVal value As Integer)
            _matchBenchTime = value
        End Set
    End Property

	Public Property IsSubstituted() As Boolean
		Get
			Return _isSubstituted
		End Get
		Set(ByVal value As Boolean)
			_isSubstituted = value
		End Set
	End Property

    ''' <summary>
    ''' The getter turns a stored Nothing into an empty string; the setter stores whatever it is
    ''' given, so a Nothing passed in is kept until the next read replaces it.
    ''' </summary>
    Public Property Position() As String
        Get
            If _position Is Nothing Then _position = ""
            Return _position
        End Get
        Set(ByVal value As String)
            If _position Is Nothing Then _position = ""
            _position = value
        End Set
    End Property

End Class
