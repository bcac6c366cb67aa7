' Defines the serializable data model for a recorded match: Match with its four MatchQuarter
' objects, home and away MatchTeam, stat grid column lists and status text, plus record classes
' for stats, players and injuries. Match builds its display strings and times from its own fields.
' Round, ToString and Title add prefixes from the PracticeMatch and NABCup flags, MatchDate
' supplies today's date when empty, and Status, ListStatus and CurrentTime read the quarter chosen
' by CurrentQuarter. MatchTime and MatchTimeAtMoment sum quarter Time values in order, the same
' way MatchPlayer sums its own per-quarter records. The shared Comparison delegates and the
' date-based CompareTo let lists of matches be sorted by league, round, status, team names or
' date.
Imports System.Drawing
Imports System.Threading
Imports VeldeMex.FootyEdit
#Region "Match"
''' <summary>
''' Holds all of the data about a match.
''' </summary>
<Serializable()> _
Partial Public Class Match
    Implements IComparable, IComparable(Of Match)

    ''' <summary>
    ''' Each delegate compares on one key only, for use with List(Of Match).Sort. That sort is
    ''' unstable, so matches with equal keys have no guaranteed relative order.
    ''' </summary>
    Public Shared LeagueComparer As Comparison(Of Match)
    Public Shared RoundComparer As Comparison(Of Match)
    Public Shared StatusComparer As Comparison(Of Match)
    Public Shared TeamComparer As Comparison(Of Match)

    ''' <summary>
    ''' Runs once before the type is first used, so the four delegates are set before any caller can
    ''' read them. An exception is caught and discarded, leaving any delegate not yet assigned as
    ''' Nothing.
    ''' </summary>
    Shared Sub New()
        Try
            LeagueComparer = AddressOf CompareLeague
            RoundComparer = AddressOf CompareRound
            StatusComparer = AddressOf CompareStatus
            TeamComparer = AddressOf CompareTeam
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses String.CompareTo on League, which is culture-sensitive and ranks a Nothing argument
    ''' before any string. A Nothing League on match1 throws NullReferenceException.
    ''' </summary>
    Private Shared Function CompareLeague(ByVal match1 As Match, ByVal match2 As Match) As Integer
        Return match1.League.CompareTo(match2.League)
    End Function

    ''' <summary>
    ''' Passes the Round getter's output, prefix included, to CRoundToValue. A practice match with
    ''' round "2" is therefore compared as "P2", and an NABCup match as "N2".
    ''' </summary>
    Private Shared Function CompareRound(ByVal match1 As Match, ByVal match2 As Match) As Integer
        Return CRoundToValue(match1.Round).CompareTo(CRoundToValue(match2.Round))
    End Function

    ''' <summary>
    ''' Compares the display text from Status, not the quarter number, so the order is alphabetical.
    ''' "FULL TIME" sorts before "Half Time", which sorts before "Pre-Match", then any "Quarter ..."
    ''' text, then "Three-Quarter Time".
    ''' </summary>
    Private Shared Function CompareStatus(ByVal match1 As Match, ByVal match2 As Match) As Integer
        Return match1.Status().CompareTo(match2.Status())
    End Function

    Private Shared Function CompareTeam(ByVal match1 As Match, ByVal match2 As Match) As Integer
        ' Both names are joined with no separator before comparing. The home team name therefore
        ' decides the order unless it is equal for both matches, or one home name is a prefix of
        ' the other.
        Return (match1.HomeTeam.Name & match1.AwayTeam.Name).CompareTo(match2.HomeTeam.Name & match2.AwayTeam.Name)
    End Function

#Region "Fields"
    Private _statCollection As List(Of Stat)
    Private _statGridCompareColumns As List(Of StatColumn)
    Private _statGridTeamColumns As List(Of StatColumn)
    Private _statGridPercenterColumns As List(Of StatColumn)
    Private _customStatList As List(Of MatchStatCustom)
    Private _statID As Integer
    Private _tagID As Integer

    Private _undoID As Integer

    Private _title As String
    Private _league As String
    Private _round As String
    Private _nabCup As Boolean
    Private _practiceMatch As Boolean
    Private _venue As String
    Private _matchDate As String
    Private _recordOppositionStatistics As Boolean
    Private _recordOppositionInterchange As Boolean
    Private _substituteRules As Boolean

    Private _quarter1 As MatchQuarter
    Private _quarter2 As MatchQuarter
    Private _quarter3 As MatchQuarter
    Private _quarter4 As MatchQuarter

    Private _awayTeam As MatchTeam
    Private _homeTeam As MatchTeam

    Private _currentQuarter As Integer
    Private _inProgress As Boolean
    Private _isPaused As Boolean
    Private _replayQuarter As Boolean

    Private _fieldPanelSize As Size

    Private _softwareVersion As String
    Private _upgradeVersion As Integer

#End Region

#Region "Methods"

    ''' <summary>
    ''' Parses both MatchDate values with the exact pattern dd/MM/yyyy. In that pattern "/" stands
    ''' for the current culture's date separator, the same one the MatchDate getter uses when it
    ''' fills in today. A date in any other shape throws FormatException, and an unset date compares
    ''' as today.
    ''' </summary>
    Public Shadows Function CompareTo(ByVal other As Match) As Integer Implements System.IComparable(Of Match).CompareTo
        Return (Date.ParseExact(MatchDate, "dd/MM/yyyy", Thread.CurrentThread.CurrentCulture)).CompareTo(Date.ParseExact(other.MatchDate, "dd/MM/yyyy", Thread.CurrentThread.CurrentCulture))
    End Function

    Public Function CompareTo1(ByVal other As Object) As Integer Implements System.IComparable.CompareTo
        ' Reads other.MatchDate through late binding, so the argument must expose a MatchDate
        ' member at run time. Otherwise the call fails there instead of at compile time.
        Return (Date.ParseExact(MatchDate, "dd/MM/yyyy", Thread.CurrentThread.CurrentCulture)).CompareTo(Date.ParseExact(other.MatchDate, "dd/MM/yyyy", Thread.CurrentThread.CurrentCulture))
    End Function

    ''' <summary>
    ''' Returns the match details in string format.
    ''' </summary>
    ''' <returns>A string data type containing the match details.</returns>
    Public Overrides Function ToString() As String
        ' PracticeMatch is checked first, so when both flags are set the text reads "Practice
        ' Match 7" for round "7", never "NAB Challenge 7". The raw _round is used here, not the
        ' prefixed Round getter.
        Dim roundStr As String = "Round " & _round
If _practiceMatch Then
roundStr = "Practice Match " & _round
ElseIf _nabCup Then
roundStr = "NAB Challenge " & _round
End If

        ' Year() reads MatchDate, so an unset date becomes today's. Both teams must be set.
        Return _league & " [" & Year() & "] " & roundStr & " - " & _homeTeam.Name & " vs. " & _awayTeam.Name
    End Function

    ''' <summary>
    ''' Determines whether there is any recording being done for the team's opposition.
    ''' </summary>
    ''' <returns>True if recording the opposition's statistics or interchange actions.</returns>
    Public Function RecordOpposition() As Boolean
        ' Or evaluates both flags, and either one being True is enough, so recording only
        ' interchange still counts as recording the opposition.
        If _recordOppositionStatistics Or _recordOppositionInterchange Then
            Return True
        Else : Return False
        End If
    End Function

#End Region

#Region "Properties"

    Public Property StatCollection() As List(Of Stat)
        Get
            Return _statCollection
        End Get
        Set(ByVal StatCollection As List(Of Stat))
            _statCollection = StatCollection
        End Set
    End Property
Public Property StatGridCompareColumns() As List(Of StatColumn)
Get
Return _statGridCompareColumns
End Get
Set(ByVal StatGridCompareColumns As List(Of StatColumn))
_statGridCompareColumns = StatGridCompareColumns
End Set
End Property

Public Property StatGridTeamColumns() As List(Of StatColumn)
Get
Return _statGridTeamColumns
End Get
Set(ByVal StatGridTeamColumns As List(Of StatColumn))
_statGridTeamColumns = StatGridTeamColumns
End Set
End Property

Public Property StatGridPercenterColumns() As List(Of StatColumn)
Get
Return _statGridPercenterColumns
End Get
Set(ByVal StatGridPercenterColumns As List(Of StatColumn))
_statGridPercenterColumns = StatGridPercenterColumns
End Set
End Property

Public Property CustomStatList() As List(Of MatchStatCustom)
Get
Return _customStatList
End Get
Set(ByVal CustomStatList As List(Of MatchStatCustom))
_customStatList = CustomStatList
End Set
End Property

'''<summary>
'''Indicates that the quarter is going to be replayed in the Introduction class
'''</summary>
Public Property ReplayQuarter() As Boolean
Get
Return _replayQuarter
End Get
Set(ByVal ReplayQuarter As Boolean)
_replayQuarter = ReplayQuarter
End Set
End Property

''' <summary>
''' Determines an ID for the match to uniquely identify it.
''' </summary>
Public Property StatID() As Integer
Get
Return _statID
End Get
Set(ByVal StatID As Integer)
_statID = StatID
End Set
End Property

    Public Property TagID() As Integer
        Get
            Return _tagID
        End Get
        Set(ByVal TagID As Integer)
            _tagID = TagID
        End Set
    End Property

'''<summary>
'''Determines the title the match will be displayed in the program as.
'''</summary>
Public Property Title() As String
Get
' The title is built from ToString only on the first read and then kept. Later changes to league,
' round, date or teams do not change it until Title is set to Nothing again. Both teams must be
' set at that first read, since ToString reads their names.
If _title Is Nothing Then
	_title = ToString()
End If
Return _title
End Get
Set(ByVal Title As String)
_title = Title
End Set
End Property

'''<summary>
'''Determines the league of the match.
'''</summary>
Public Property League() As String
Get
Return _league
End Get
Set(ByVal League As String)
_league = League
End Set
End Property

'''<summary>
'''Determines the round of the match.
'''</summary>
Public Property Round() As String
Get
' Only the getter adds the prefix; the setter stores the raw value. Setting "3" on a practice
' match reads back as "P3", and writing that back stores "P3", which then reads as "PP3".
If _practiceMatch Then
	Return "P" & _round
ElseIf _nabCup Then
	Return "N" & _round
Else
	Return _round
End If
End Get
Set(ByVal Round As String)
_round = Round
End Set
End Property

'''<summary>
'''Determines whether the match takes place during the NAB Cup.
'''</summary>
Public Property NABCup() As Boolean
Get
Return _nabCup
End Get
Set(ByVal nabCup As Boolean)
_nabCup = nabCup
End Set
End Property

'''<summary>
'''Determines whether the match is a practice match.
'''</summary>
Public Property PracticeMatch() As Boolean
Get
Return _practiceMatch
End Get
Set(ByVal practiceMatch As Boolean)
_practiceMatch = practiceMatch
End Set
End Property

'''<summary>
'''Determines the venue of the match.
'''</summary>
Public Property Venue() As String
Get
Return _venue
End Get
Set(ByVal Venue As String)
_venue = Venue
End Set
End Property

Public Property MatchDate() As String
Get
' An unset or empty date is replaced with today's date, formatted dd/MM/yyyy with the culture's
' separator, and that value is stored. Later reads keep returning the same day.
If _matchDate Is Nothing Then
	_matchDate = ""
End If
If _matchDate = "" Then
	_matchDate = Format(Now, "dd/MM/yyyy")
End If

Return _matchDate
End Get
Set(ByVal matchDate As String)
If _matchDate Is Nothing Then
	_matchDate = ""
End If
If _matchDate = "" Then
	_matchDate = Format(Now, "dd/MM/yyyy")
End If

' This assignment overwrites whatever the lines above stored, so the field ends up exactly as
' passed in, Nothing or "" included. The getter then turns such a value into today's date on its
' next read.
_matchDate = matchDate
End Set
End Property

'''<summary>
'''Determines the details of the away team, and any statistics applicable to them.
'''</summary>
Public Property AwayTeam() As MatchTeam
Get
Return _awayTeam
End Get
Set(ByVal AwayTeam As MatchTeam)
_awayTeam = AwayTeam
End Set
End Property

'''<summary>
'''Determines the details of the home team, and any statistics applicable to them.
'''</summary>
Public Property HomeTeam() As MatchTeam
Get
Return _homeTeam
End Get
Set(ByVal HomeTeam As MatchTeam)
_homeTeam = HomeTeam
End Set
End Property

'''<summary>
'''Determines the current quarter the match is situated in.
'''</summary>
Public Property CurrentQuarter() As Integer
Get
Return _currentQuarter
End Get
Set(ByVal CurrentQuarter As Integer)
_currentQuarter = CurrentQuarter
End Set
End Property

'''<summary>
'''Determines whether the match is in progress.
'''</summary>
Public Property InProgress() As Boolean
Get
Return _inProgress
End Get
Set(ByVal InProgress As Boolean)
_inProgress = InProgress
End Set
End Property

'''<summary>
'''Determines whether the match's clock is paused.
'''</summary>
Public Property IsPaused() As Boolean
Get
Return _isPaused
End Get
Set(ByVal IsPaused As Boolean)
_isPaused = IsPaused
End Set
End Property

'''<summary>
'''Determines which team has won the match according to their final scores.
'''</summary>
Public Function MatchResult() As String
'If the scores of both teams are 0, then the result is unknown.
If _homeTeam.MatchScore() = 0 And _awayTeam.MatchScore() = 0 Then
' Two zero scores give "N/A", not "Draw", so a 0–0 result is reported as unknown. Equal non-zero
' scores, such as 50 and 50, give "Draw". MatchScore is called again for each comparison, so each
' branch recomputes the totals.
Return "N/A"
ElseIf _homeTeam.MatchScore() > _awayTeam.MatchScore() Then
'If the home team has the higher score, they win the match.
Return _homeTeam.Name
ElseIf _homeTeam.MatchScore() < _awayTeam.MatchScore() Then
'If the away team has the higher score, they win the match.
Return _awayTeam.Name
Else
'If the scores between the teams are the same, the match is drawn.
Return "Draw"
End If
End Function

'''<summary>
'''Gets the match's time.
'''</summary>
Public Function MatchTime() As Integer
        ' Adds the four stored quarters in order. Every quarter field must be set, or reading Time
        ' on it throws NullReferenceException.
        Return _quarter1.Time + _quarter2.Time + _quarter3.Time + _quarter4.Time
End Function

'''<summary>
'''Determines the time of the match based on any given moment.
'''</summary>
'''<param name="quarterNumber">An integer value indicating the quarter of the match to be used.</param>
'''<param name="quarterTime">An integer value indicating the quarter time of the match.</param>
'''<returns>An integer data type containing the quarter time at the moment.</returns>
Public Function MatchTimeAtMoment(ByVal quarterNumber As Integer, ByVal quarterTime As Integer)
' Converts a position within one quarter into elapsed match time by adding the full lengths of the
' earlier quarters. With quarter 1 Time 1800 and quarter 2 Time 1900, quarter 3 at 120 gives 1800
' + 1900 + 120 = 3820.
Select Case quarterNumber
            Case 1 : Return quarterTime
            Case 2 : Return _quarter1.Time + quarterTime
            Case 3 : Return _quarter1.Time + _quarter2.Time + quarterTime
            Case 4 : Return _quarter1.Time + _quarter2.Time + _quarter3.Time + quarterTime
' Any quarter number outside 1 to 4, including 0 before the match starts, gives 0. With no As
' clause the function returns Object, so callers receive a boxed Integer.
Case Else : Return 0
End Select
End Function

    ''' <summary>
    ''' Default property, so match(2) is the same as match.Quarter(2). Only numbers 1 to 4 map to
    ''' stored quarters.
    ''' </summary>
    Default Public Property Quarter(ByVal Number As Integer) As MatchQuarter
        Get
            Select Case Number
                Case 1 : Return _quarter1
                Case 2 : Return _quarter2
                Case 3 : Return _quarter3
                Case 4 : Return _quarter4
                ' A fresh MatchQuarter is returned and not stored, so changes made to it for an
                ' out-of-range number are lost.
                Case Else : Return New MatchQuarter
            End Select
        End Get
        Set(ByVal Value As MatchQuarter)
            ' Numbers outside 1 to 4 match no case, so the assignment is silently ignored.
            Select Case Number
                Case 1 : _quarter1 = Value
                Case 2 : _quarter2 = Value
                Case 3 : _quarter3 = Value
                Case 4 : _quarter4 = Value
            End Select
        End Set
    End Property

    Public Property RecordOppositionStatistics() As Boolean
        Get
            Return _recordOppositionStatistics
        End Get
        Set(ByVal value As Boolean)
            _recordOppositionStatistics = value
        End Set
    End Property

    Public Property RecordOppositionInterchange() As Boolean
        Get
            Return _recordOppositionInterchange
        End Get
        Set(ByVal value As Boolean)
            _recordOppositionInterchange = value
        End Set
    End Property

    Public Property SubstituteRules() As Boolean
        Get
' An NABCup match always reports substitute rules as on. A stored False takes effect only once
' NABCup is cleared.
If _nabCup Then Return True
            Return _substituteRules
        End Get
        Set(ByVal value As Boolean)
            _substituteRules = value
        End Set
    End Property

    Public Property UndoID As Integer
        Get
            Return _undoID
        End Get
        Set(ByVal value As Integer)
            _undoID = value
        End Set
    End Property

    ''' <summary>
    ''' The running clock of the current quarter, in seconds, as shown by Status and ListStatus.
    ''' </summary>
    Public Function CurrentTime() As Integer
        ' Goes through the Quarter indexer. With CurrentQuarter 0 or above 4 it reads Time from a
        ' new, unstored MatchQuarter instead of a real quarter.
        Return Quarter(_currentQuarter).Time
    End Function

    Public Function Status() As String
        ' CurrentQuarter names the quarter being played or just finished. InProgress False means
        ' the break after it, so quarter 2 not in progress reads "Half Time". When in progress,
        ' the clock text comes from CalcMinutes on CurrentTime.
        Select Case _currentQuarter
            Case 0 : Return "Pre-Match"
            Case 1
                If _inProgress Then : Return "Quarter 1 [" & CalcMinutes(CurrentTime(), False) & "]"
                Else : Return "Quarter Time"
                End If
            Case 2
                If _inProgress Then : Return "Quarter 2 [" & CalcMinutes(CurrentTime(), False) & "]"
                Else : Return "Half Time"
                End If
            Case 3
                If _inProgress Then : Return "Quarter 3 [" & CalcMinutes(CurrentTime(), False) & "]"
                Else : Return "Three-Quarter Time"
                End If
            Case 4
                If _inProgress Then : Return "Quarter 4 [" & CalcMinutes(CurrentTime(), False) & "]"
                Else : Return "FULL TIME"
                End If
            ' Numbers below 0 or above 4 give "N/A".
            Case Else : Return "N/A"
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as Status, except that an in-progress quarter with IsPaused set adds " -
    ''' Paused". For example, quarter 3 running but paused reads "Quarter 3 - Paused [...]".
    ''' IsPaused is ignored outside a running quarter.
    ''' </summary>
    Public Function ListStatus() As String
        Select Case _currentQuarter
            Case 0 : Return "Pre-Match"
            Case 1
                If _inProgress Then
                    If _isPaused Then : Return "Quarter 1 - Paused [" & CalcMinutes(CurrentTime(), False) & "]"
                    Else : Return "Quarter 1 [" & CalcMinutes(CurrentTime(), False) & "]"
                    End If
                Else : Return "Quarter Time"
                End If
            Case 2
                If _inProgress Then
                    If _isPaused Then : Return "Quarter 2 - Paused [" & CalcMinutes(CurrentTime(), False) & "]"
                    Else : Return "Quarter 2 [" & CalcMinutes(CurrentTime(), False) & "]"
                    End If
                Else : Return "Half Time"
                End If
            Case 3
                If _inProgress Then
                    If _isPaused Then : Return "Quarter 3 - Paused [" & CalcMinutes(CurrentTime(), False) & "]"
                    Else : Return "Quarter 3 [" & CalcMinutes(CurrentTime(), False) & "]"
                    End If
                Else : Return "Three-Quarter Time"
                End If
            Case 4
                If _inProgress Then
                    If _isPaused Then : Return "Quarter 4 - Paused [" & CalcMinutes(CurrentTime(), False) & "]"
                    Else : Return "Quarter 4 [" & CalcMinutes(CurrentTime(), False) & "]"
                    End If
                Else : Return "FULL TIME"
                End If
            Case Else : Return "N/A"
        End Select
    End Function

''' <summary>
''' Declared As Integer, so the split text is converted implicitly to Integer on return.
''' </summary>
Public Function Year() As Integer
' Takes the third part of MatchDate, split at "/" or at the current culture's date
' separator, which Format puts in the date the getter fills in, and converts it
' implicitly. A date with fewer than two separators throws IndexOutOfRangeException;
' a non-numeric part throws InvalidCastException.
Return Split(MatchDate.Replace(Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator, "/"), "/")(2)
End Function

'''<summary>
'''Returns the team depending on a given argument.
'''</summary>
'''<param name="type">A String value containing the desired team.</param>
'''<returns>A MatchTeam data type containing the team.</returns>
Public Function Team(ByVal type As String) As MatchTeam
' Only "Home" selects the home team; any other value, including "Away", Nothing or a misspelling,
' returns the away team.
If type = "Home" Then
Return _homeTeam
Else
Return _awayTeam
End If
End Function

'''<summary>
'''Sets the dimensions for the field size within the ClubMatchEntry control.
'''</summary>
Public Property FieldPanelSize() As Size
Get
            Return _fieldPanelSize
End Get
Set(ByVal FieldPanelSize As Size)
            _fieldPanelSize = FieldPanelSize
End Set
End Property

Public Property SoftwareVersion() As String
Get
            Return _softwareVersion
End Get
Set(ByVal softwareVersion As String)
            _softwareVersion = softwareVersion
End Set
End Property

Public Property UpgradeVersion() As Integer
Get
            Return _upgradeVersion
End Get
Set(ByVal upgradeVersion As Integer)
            _upgradeVersion = upgradeVersion
End Set
End Property

#End Region

End Class
#End Region

#Region "MatchQuarter"

<Serializable()> _
Public Class MatchQuarter
Inherits Quarter

#Region "Fields"
''' <summary>
''' All three lists start empty on each new quarter, so callers can add to them straight away.
''' ShowStats starts True and VideoLocation starts as an empty string.
''' </summary>
Private _stats As List(Of MatchStat) = New List(Of MatchStat)
    Private _dataTags As List(Of DataTag) = New List(Of DataTag)
    Private _videoTags As List(Of DataTag) = New List(Of DataTag)
Private _showStats As Boolean = True

Private _videoLocation As String = ""
''' <summary>
''' Starts at 0 and is stored as given; nothing here links it to the quarter's Time.
''' </summary>
Private _videoStartTime As Integer
#End Region

Public Property Stats() As List(Of MatchStat)
        Get
            Return _stats
        End Get
        Set(ByVal Stats As List(Of MatchStat))
            _stats = Stats
        End Set
    End Property

    Public Property DataTags() As List(Of DataTag)
        Get
            Return _dataTags
        End Get
        Set(ByVal value As List(Of DataTag))
            _dataTags = value
        End Set
    End Property

    Public Property VideoTags() As List(Of DataTag)
        Get
            Return _videoTags
        End Get
        Set(ByVal value As List(Of DataTag))
            _videoTags = value
        End Set
    End Property

    Public Property ShowStats() As Boolean
        Get
            Return _showStats
        End Get
        Set(ByVal showStats As Boolean)
            _showStats = showStats
        End Set
    End Property

    Public Property VideoLocation() As String
        Get
            Return _videoLocation
        End Get
        Set(ByVal VideoLocation As String)
            _videoLocation = VideoLocation
        End Set
    End Property

    Public Property VideoStartTime() As Integer
        Get
            Return _videoStartTime
        End Get
        Set(ByVal VideoStartTime As Integer)
            _videoStartTime = VideoStartTime
        End Set
    End Property

End Class
#End Region

#Region "MatchStat"
<Serializable()> _
Public Class MatchStat

#Region "Fields"

''' <summary>
''' Kept apart from ID, so several stats can share one MatchID while each keeps its own ID.
''' </summary>
Private _matchID As Integer

Private _id As Integer
''' <summary>
''' Name, Type, Zone, Region and Team all start as empty strings rather than Nothing, so string
''' comparisons on a new stat do not need a null check.
''' </summary>
Private _name As String = ""
Private _type As String = ""

Private _startTime As Integer
Private _endTime As Integer

Private _zone As String = ""
Private _region As String = ""

Private _team As String = ""
''' <summary>
''' A plain Integer here, unlike the Player objects used elsewhere, so a new stat has player 0.
''' </summary>
Private _player As Integer

''' <summary>
''' Both buffers start at 5 on every new stat. They are stored independently of StartTime and
''' EndTime and are not applied to them in this class.
''' </summary>
Private _preBuffer As Integer = 5
Private _postBuffer As Integer = 5
#End Region

#Region "Properties"

Public Property MatchID() As Integer
Get
Return _matchID
End Get
Set(ByVal MatchID As Integer)
_matchID = MatchID
End Set
End Property

''' <summary>
''' Determines the unique ID of the stat, also used as the undo.
''' </summary>
Public Property ID() As Integer
Get
Return _id
End Get
Set(ByVal ID As Integer)
_id = ID
End Set
End Property

Public Property Name() As String
Get
Return _name
End Get
Set(ByVal Name As String)
_name = Name
End Set
End Property

Public Property Type() As String
Get
Return _type
End Get
Set(ByVal Type As String)
_type = Type
End Set
End Property

Public Property StartTime() As Integer
Get
Return _startTime
End Get
Set(ByVal Time As Integer)
_startTime = Time
End Set
End Property

Public Property EndTime() As Integer
Get
Return _endTime
End Get
Set(ByVal EndTime As Integer)
_endTime = EndTime
End Set
End Property

Public Property Zone() As String
Get
Return _zone
End Get
Set(ByVal Zone As String)
_zone = Zone
End Set
End Property

Public Property Region() As String
Get
Return _region
End Get
Set(ByVal Region As String)
_region = Region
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

Public Property Player() As Integer
Get
Return _player
End Get
Set(ByVal Player As Integer)
_player = Player
End Set
End Property

Public Property PreBuffer() As Integer
Get
Return _preBuffer
End Get
Set(ByVal PreBuffer As Integer)
_preBuffer = PreBuffer
End Set
End Property

Public Property PostBuffer() As Integer
Get
Return _postBuffer
End Get
Set(ByVal PostBuffer As Integer)
_postBuffer = PostBuffer
End Set
End Property

#End Region

End Class

#End Region

#Region "MatchStatCustom"
<Serializable()> _
Public Class MatchStatCustom
Inherits MatchStat

#Region "Fields"

''' <summary>
''' Adds a quarter number, notes and a checked flag to the inherited stat fields. Quarter starts at
''' 0, Notes as "", and Checked as False.
''' </summary>
Private _quarter As Integer
Private _notes As String = ""

Private _checked As Boolean

#End Region

#Region "Properties"

Public Property Quarter() As Integer
Get
Return _quarter
End Get
Set(ByVal Quarter As Integer)
_quarter = Quarter
End Set
End Property

Public Property Notes() As String
Get
Return _notes
End Get
Set(ByVal Notes As String)
_notes = Notes
End Set
End Property

Public Property Checked() As Boolean
Get
Return _checked
End Get
Set(ByVal checked As Boolean)
_checked = checked
End Set
End Property

#End Region

End Class

#End Region

#Region "MatchPlayer"
<Serializable()> _
Public Class MatchPlayer
    Inherits Player

#Region "Fields"

    ''' <summary>
    ''' Each list and grid has its own Integer ID, stored independently, with no check that they
    ''' agree with each other or are unique.
    ''' </summary>
    Private _fieldListID As Integer
    Private _benchListID As Integer
    Private _monitorListID As Integer

    Private _rotationID As Integer
    Private _rotationListID As Integer

    Private _statCompareGridID As Integer
Private _statTeamGridID As Integer
    Private _statPercenterGridID As Integer

Private _currentTime As Integer
Private _statusTime As Integer
Private _fieldLocation As Point

Private _injuryStatus As Integer

    Private _matchID As Integer

    Private _monitor As Boolean
    Private _alertStatus As Integer
    Private _notes As String

''' <summary>
''' These fields are private and only set through the Quarter indexer. Until all four are assigned,
''' MatchGoalsAgainst, MatchGoalsFor, MatchRotations, MatchScore and MatchTime throw
''' NullReferenceException.
''' </summary>
Private _quarter1 As MatchPlayerQuarter
    Private _quarter2 As MatchPlayerQuarter
    Private _quarter3 As MatchPlayerQuarter
    Private _quarter4 As MatchPlayerQuarter

    Private _settings As MatchPlayerSettings
    Private _status As Integer

Private _isSubstituted As Boolean

#End Region

#Region "Properties"

#Region "IDs"

    Public Property FieldListID() As Integer
        Get
Return _fieldListID
        End Get
Set(ByVal FieldListID As Integer)
_fieldListID = FieldListID
        End Set
    End Property

    Public Property BenchListID() As Integer
        Get
Return _benchListID
        End Get
Set(ByVal BenchListID As Integer)
_benchListID = BenchListID
        End Set
    End Property

    Public Property MonitorListID() As Integer
        Get
Return _monitorListID
        End Get
Set(ByVal MonitorListID As Integer)
_monitorListID = MonitorListID
        End Set
    End Property

    Public Property RotationID() As Integer
        Get
Return _rotationID
        End Get
Set(ByVal RotationID As Integer)
_rotationID = RotationID
        End Set
    End Property

    Public Property RotationListID() As Integer
        Get
Return _rotationListID
        End Get
Set(ByVal RotationListID As Integer)
_rotationListID = RotationListID
        End Set
    End Property


    Public Property StatCompareGridID() As Integer
Get
Return _statCompareGridID
End Get
Set(ByVal StatCompareGridID As Integer)
_statCompareGridID = StatCompareGridID
End Set
    End Property

Public Property StatTeamGridID() As Integer
Get
Return _statTeamGridID
End Get
Set(ByVal StatTeamGridID As Integer)
_statTeamGridID = StatTeamGridID
End Set
End Property

    Public Property StatPercenterGridID() As Integer
        Get
            Return _statPercenterGridID
        End Get
        Set(ByVal StatPercenterGridID As Integer)
            _statPercenterGridID = StatPercenterGridID
        End Set
    End Property

#End Region

#Region "Match"

    ''' <summary>
    ''' Determines the current time for the player during the match.
    ''' </summary>
    Public Property CurrentTime() As Integer
        Get
            Return _currentTime
        End Get
        Set(ByVal CurrentTime As Integer)
            _currentTime = CurrentTime
        End Set
    End Property

    ''' <summary>
    ''' Determines the time when the substitution occured.
    ''' </summary>
    Public Property StatusTime() As Integer
        Get
            Return _statusTime
        End Get
        Set(ByVal StatusTime As Integer)
            _statusTime = StatusTime
        End Set
    End Property

    Public Property FieldLocation() As Point
        Get
            Return _fieldLocation
        End Get
        Set(ByVal FieldLocation As Point)
            _fieldLocation = FieldLocation
        End Set
    End Property


    Public Property InjuryStatus() As Integer
        Get
            Return _injuryStatus
        End Get
        Set(ByVal InjuryStatus As Integer)
            _injuryStatus = InjuryStatus
        End Set
    End Property

#End Region

#Region "MatchStats"
    Public Function MatchGoalsAgainst() As Integer
        ' Each total is a plain sum of the four quarter records. For example, goals against of 1,
        ' 0, 2 and 0 give 3.
        Return _quarter1.GoalsAgainst + _quarter2.GoalsAgainst + _quarter3.GoalsAgainst + _quarter4.GoalsAgainst
    End Function

    Public Function MatchGoalsFor() As Integer
        Return _quarter1.GoalsFor + _quarter2.GoalsFor + _quarter3.GoalsFor + _quarter4.GoalsFor
    End Function

    Public Property MatchID() As Integer
        Get
            Return _matchID
        End Get
        Set(ByVal MatchID As Integer)
            _matchID = MatchID
        End Set
    End Property

    Public Function MatchRotations() As Integer
        Return _quarter1.Rotations + _quarter2.Rotations + _quarter3.Rotations + _quarter4.Rotations
    End Function

    Public Function MatchScore() As Integer
        ' Calls Score on each quarter record and adds the results in quarter order.
        Return _quarter1.Score() + _quarter2.Score() + _quarter3.Score() + _quarter4.Score()
    End Function

    Public Function MatchTime() As Integer
        Return _quarter1.Time + _quarter2.Time + _quarter3.Time + _quarter4.Time
    End Function

    ''' <summary>
    ''' Same calculation as Match.MatchTimeAtMoment, but it adds this player's own quarter times, so
    ''' the result is the player's time up to that moment. It also returns a boxed Integer, and 0
    ''' for quarter numbers outside 1 to 4.
    ''' </summary>
    Public Function MatchTimeAtMoment(ByVal quarterNumber As Integer, ByVal quarterTime As Integer)
        Select Case quarterNumber
            Case 1 : Return quarterTime
            Case 2 : Return _quarter1.Time + quarterTime
            Case 3 : Return _quarter1.Time + _quarter2.Time + quarterTime
            Case 4 : Return _quarter1.Time + _quarter2.Time + _quarter3.Time + quarterTime
            Case Else : Return 0
        End Select
    End Function

#End Region

    Public Property IsMonitored() As Boolean
        Get
            Return _monitor
        End Get
        Set(ByVal InMonitor As Boolean)
            _monitor = InMonitor
        End Set
    End Property

    Public Property AlertStatus() As Integer
        Get
            Return _alertStatus
        End Get
        Set(ByVal Alert As Integer)
            _alertStatus = Alert
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal Notes As String)
            _notes = Notes
        End Set
    End Property

    ''' <summary>
    ''' Unlike Match.Quarter, number 0 also maps to the first quarter, so player(0) and player(1)
    ''' return the same record. This means a CurrentQuarter of 0 still reaches real data.
    ''' </summary>
    Default Public Property Quarter(ByVal number As Integer) As MatchPlayerQuarter
        Get
            Select Case number
                Case 0, 1 : Return _quarter1
                Case 2 : Return _quarter2
                Case 3 : Return _quarter3
                Case 4 : Return _quarter4
                ' Numbers above 4 or below 0 return a new, unstored record, and the setter ignores
                ' them.
                Case Else : Return New MatchPlayerQuarter
            End Select
        End Get
        Set(ByVal value As MatchPlayerQuarter)
            Select Case number
                Case 0, 1 : _quarter1 = value
                Case 2 : _quarter2 = value
                Case 3 : _quarter3 = value
                Case 4 : _quarter4 = value
            End Select
        End Set
    End Property
    Public Property Settings() As MatchPlayerSettings
        Get
Return _settings
        End Get
Set(ByVal Settings As MatchPlayerSettings)
_settings = Settings
        End Set
    End Property

    Public Property Status() As Integer
        Get
            Return _status
        End Get
        Set(ByVal Status As Integer)
            _status = Status
        End Set
    End Property
    Public Property IsSubstituted() As Boolean
        Get
            Return _isSubstituted
        End Get
        Set(ByVal IsSubstituted As Boolean)
            _isSubstituted = IsSubstituted
        End Set
    End Property


#End Region

End Class
#End Region

#Region "MatchPlayerExtended"
''' <summary>
''' Holds a standalone record of one player's match state: current time, field location, injury
''' status, match ID, position, quarter and match time, a rotation colour, a status and a
''' substituted flag. It does not inherit from MatchPlayer or Player, so values copied from a
''' MatchPlayer do not follow later changes to it.
''' </summary>
<Serializable()> _
Public Class MatchPlayerExtended

#Region "Fields"

Private _currentTime As Integer
Private _fieldLocation As Point

Private _injuryStatus As Integer

Private _matchID As Integer

Private _position As String

Private _quarterTime As Integer
Private _matchTime As Integer

''' <summary>
''' A Color field defaults to Color.Empty until set.
''' </summary>
Private _rotationColour As Color

    Private _status As Integer
Private _isSubstituted As Boolean

#End Region

#Region "Properties"

''' <summary>
''' Determines the current time for the player during the match.
''' </summary>
Public Property CurrentTime() As Integer
Get
Return _currentTime
End Get
Set(ByVal CurrentTime As Integer)
_currentTime = CurrentTime
End Set
End Property

Public Property FieldLocation() As Point
Get
Return _fieldLocation
End Get
Set(ByVal FieldLocation As Point)
_fieldLocation = FieldLocation
End Set
End Property

Public Property InjuryStatus() As Integer
Get
Return _injuryStatus
End Get
Set(ByVal InjuryStatus As Integer)
_injuryStatus = InjuryStatus
End Set
End Property

Public Property MatchID() As Integer
Get
Return _matchID
End Get
Set(ByVal MatchID As Integer)
_matchID = MatchID
End Set
End Property

Public Property Position() As String
Get
Return _position
End Get
Set(ByVal Position As String)
_position = Position
End Set
End Property

Public Property QuarterTime() As Integer
Get
Return _quarterTime
End Get
Set(ByVal QuarterTime As Integer)
_quarterTime = QuarterTime
End Set
End Property

Public Property MatchTime() As Integer
Get
Return _matchTime
End Get
Set(ByVal MatchTime As Integer)
_matchTime = MatchTime
End Set
End Property

Public Property RotationColour() As Color
Get
Return _rotationColour
End Get
Set(ByVal RotationColour As Color)
_rotationColour = RotationColour
End Set
End Property

    Public Property Status() As Integer
        Get
            Return _status
        End Get
        Set(ByVal Status As Integer)
            _status = Status
        End Set
    End Property

Public Property IsSubstituted() As Boolean
Get
Return _isSubstituted
End Get
Set(ByVal IsSubstituted As Boolean)
_isSubstituted = IsSubstituted
End Set
End Property
#End Region

End Class
#End Region

#Region "MatchPlayerInjury"
<Serializable()> _
Public Class MatchPlayerInjury

#Region "Fields"
Private _notes As String = ""
''' <summary>
''' Each injury starts with its own new MatchPlayerExtended, so Player is not Nothing unless set so.
''' </summary>
Private _player As MatchPlayerExtended = New MatchPlayerExtended
Private _quarter As Integer
Private _quarterTime As Integer
''' <summary>
''' Captured once when the object is created, in the current culture's short time format. It records
''' when the injury record was made unless TimeOfDay is set afterwards.
''' </summary>
Private _timeOfDay As String = Now.ToShortTimeString()
Private _type As String = ""
#End Region

#Region "Properties"

Public Property Notes() As String
Get
Return _notes
End Get
Set(ByVal Notes As String)
_notes = Notes
End Set
End Property

Public Property Player() As MatchPlayerExtended
Get
Return _player
End Get
Set(ByVal Player As MatchPlayerExtended)
_player = Player
End Set
End Property

Public Property Quarter() As Integer
Get
Return _quarter
End Get
Set(ByVal Quarter As Integer)
_quarter = Quarter
End Set
End Property

Public Property QuarterTime() As Integer
Get
Return _quarterTime
End Get
Set(ByVal QuarterTime As Integer)
_quarterTime = QuarterTime
End Set
End Property

Public Property TimeOfDay() As String
Get
Return _timeOfDay
End Get
Set(ByVal TimeOfDay As String)
_timeOfDay = TimeOfDay
End Set
End Property

Public Property Type() As String
Get
Return _type
End Get
Set(ByVal Type As String)
_type = Type
End Set
End Property

#End Region

End Class


#End Region
