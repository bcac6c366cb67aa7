Imports Xunit

Public Module Matches
    ''' <summary>
    ''' A match as the program sets one up: league, round, date, both teams and four quarters.
    ''' </summary>
    Public Function NewMatch(Optional home As String = "Hawks", Optional away As String = "Cats", Optional matchDate As String = "14/03/2026") As Match
        Dim match As New Match With {.League = "AFL", .Round = "5", .MatchDate = matchDate}
        match.HomeTeam = New MatchTeam With {.Name = home}
        match.AwayTeam = New MatchTeam With {.Name = away}
        ' All four quarter slots are filled here, because the tests below write to Quarter(n).Time
        ' directly.
        For number = 1 To 4
            match.Quarter(number) = New MatchQuarter
        Next
        Return match
    End Function
End Module

Public Class MatchTests

    <Fact>
    Public Sub StatusShowsTheRunningClockOfTheCurrentQuarter()
        Dim match = NewMatch()
        ' 754 seconds into the running quarter shows as 12:34. Once InProgress is cleared, Status
        ' names the break after quarter 2, which is Half Time.
        match.CurrentQuarter = 2
        match.InProgress = True
        match.Quarter(2).Time = 754
        Assert.Equal("Quarter 2 [12:34]", match.Status())
        match.IsPaused = True
        Assert.Equal("Quarter 2 - Paused [12:34]", match.ListStatus())
        match.InProgress = False
        Assert.Equal("Half Time", match.Status())
    End Sub

    <Theory>
    <InlineData(0, "Pre-Match")>
    <InlineData(1, "Quarter Time")>
    <InlineData(3, "Three-Quarter Time")>
    <InlineData(4, "FULL TIME")>
    <InlineData(5, "N/A")>
    Public Sub StatusNamesTheBreakAfterEachQuarter(quarter As Integer, expected As String)
        ' InProgress is left False, so the text names the break after CurrentQuarter. Quarter 0
        ' gives Pre-Match, quarter 4 gives FULL TIME, and 5 falls to N/A. Pausing changes neither
        ' Status nor ListStatus here.
        Dim match = NewMatch()
        match.CurrentQuarter = quarter
        match.IsPaused = True
        Assert.Equal(expected, match.Status())
        Assert.Equal(expected, match.ListStatus())
    End Sub

    <Fact>
    Public Sub TitleDescribesLeagueYearRoundAndTeams()
        ' The title takes its year, 2026, from the match date 14/03/2026.
        Dim match = NewMatch()
        Assert.Equal("AFL [2026] Round 5 - Hawks vs. Cats", match.Title)
        ' The practice flag wins over NAB. With both flags set, Round still reads P5. Round
        ' carries the P or N prefix, and ToString swaps "Round" for the match kind.
        match.PracticeMatch = True
        Assert.Equal("AFL [2026] Practice Match 5 - Hawks vs. Cats", match.ToString())
        Assert.Equal("P5", match.Round)
        match.NABCup = True
        Assert.Equal("P5", match.Round)
        match.PracticeMatch = False
        Assert.Equal("AFL [2026] NAB Challenge 5 - Hawks vs. Cats", match.ToString())
        Assert.Equal("N5", match.Round)
        ' Under the NAB flag, Title keeps "Round 5", while ToString names the NAB Challenge.
        Assert.Equal("AFL [2026] Round 5 - Hawks vs. Cats", match.Title)
        ' An empty date reads back as today's date in dd/MM/yyyy form.
        match.MatchDate = ""
        Assert.Equal(Format(Now, "dd/MM/yyyy"), match.MatchDate)
    End Sub

    <Fact>
    Public Sub TitleOfAnUndatedMatchShowsThisYearInAnyCulture()
        ' The thread culture is saved here and restored in Finally, so switching to de-DE cannot
        ' carry over into other tests.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            For Each name In {culture.Name, "de-DE"}
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(name)
                ' No MatchDate is set, so the title shows the current year both in the running
                ' culture and in de-DE.
                Dim match As New Match With {.League = "AFL", .Round = "5", .HomeTeam = New MatchTeam With {.Name = "Hawks"}, .AwayTeam = New MatchTeam With {.Name = "Cats"}}
                Assert.Equal("AFL [" & Now.Year & "] Round 5 - Hawks vs. Cats", match.Title)
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub SortingOrdersMatchesByDate()
        Dim matches As New List(Of Match) From {NewMatch(matchDate:="14/03/2026"), NewMatch(matchDate:="01/02/2026"), NewMatch(matchDate:="20/12/2025")}
        ' Sort orders by real date, not by text. As strings, "01/02/2026" and "14/03/2026" would
        ' both come before "20/12/2025".
        matches.Sort()
        Assert.Equal({"20/12/2025", "01/02/2026", "14/03/2026"}, matches.Select(Function(m) m.MatchDate))
    End Sub

    <Fact>
    Public Sub RoundComparerPutsPracticeAndNabRoundsFirstAndFinalsLast()
        Dim matches As New List(Of Match)
        For Each round In {"GF", "3", "N2", "P1", "QF", "12"}
            Dim match = NewMatch()
            ' Each label is split into a bare round plus a NAB or practice flag. Practice rounds
            ' sort first, then NAB rounds, then numbers in numeric order (3 before 12, unlike
            ' text), then finals with QF before GF, which is not alphabetical.
            match.Round = round.TrimStart("N"c, "P"c)
            match.NABCup = round.StartsWith("N")
            match.PracticeMatch = round.StartsWith("P")
            matches.Add(match)
        Next
        matches.Sort(Match.RoundComparer)
        Assert.Equal({"P1", "N2", "3", "12", "QF", "GF"}, matches.Select(Function(m) m.Round))
    End Sub

    <Fact>
    Public Sub StatusTeamAndLeagueComparersOrderByText()
        Dim preMatch = NewMatch("Cats", "Hawks")
        preMatch.League = "VFL"
        Dim fullTime = NewMatch("Swans", "Lions")
        fullTime.CurrentQuarter = 4
        Dim halfTime = NewMatch("Hawks", "Cats")
        halfTime.CurrentQuarter = 2
        halfTime.League = "SANFL"
        Dim matches As New List(Of Match) From {preMatch, halfTime, fullTime}
        ' The status texts sort as text: "FULL TIME", then "Half Time", then "Pre-Match".
        matches.Sort(Match.StatusComparer)
        Assert.Equal({fullTime, halfTime, preMatch}, matches)
        ' Team order follows the home team names: Cats, Hawks, Swans.
        matches.Sort(Match.TeamComparer)
        Assert.Equal({preMatch, halfTime, fullTime}, matches)
        ' League order is AFL, SANFL, VFL. The full-time match keeps the default league from
        ' NewMatch.
        matches.Sort(Match.LeagueComparer)
        Assert.Equal({fullTime, halfTime, preMatch}, matches)
    End Sub

    <Fact>
    Public Sub MatchResultComparesTheTeamsScores()
        Dim match = NewMatch()
        ' With no score the teams are level at zero, yet the result is N/A rather than Draw. One
        ' Hawks behind leads, a Cats goal (6) overtakes it, and five more Hawks behinds make 6
        ' all, a Draw.
        Assert.Equal("N/A", match.MatchResult())
        match.HomeTeam.Quarter(1).Behinds = 1
        Assert.Equal("Hawks", match.MatchResult())
        match.AwayTeam.Quarter(3).Goals = 1
        Assert.Equal("Cats", match.MatchResult())
        match.HomeTeam.Quarter(4).Behinds = 5
        Assert.Equal("Draw", match.MatchResult())
    End Sub

    <Fact>
    Public Sub MatchClockAddsTheEarlierQuarters()
        Dim match = NewMatch()
        match.Quarter(1).Time = 1800
        match.Quarter(2).Time = 1750
        match.Quarter(3).Time = 1700
        match.Quarter(4).Time = 1650
        ' All four clocks add to 1800+1750+1700+1650 = 6900. At second 300 of quarter 3, the first
        ' two quarters are added: 1800+1750+300 = 3850. A quarter past 4 gives 0.
        Assert.Equal(6900, match.MatchTime())
        Assert.Equal(3850, match.MatchTimeAtMoment(3, 300))
        Assert.Equal(0, match.MatchTimeAtMoment(5, 300))
    End Sub

    <Fact>
    Public Sub TeamsOppositionAndSubstituteRules()
        Dim match = NewMatch()
        ' Team matches "Home" case-sensitively, so both "home" and Nothing give the away team.
        Assert.Same(match.HomeTeam, match.Team("Home"))
        Assert.Same(match.AwayTeam, match.Team("home"))
        Assert.Same(match.AwayTeam, match.Team(Nothing))
        ' RecordOpposition is true when either the opposition interchange flag or the opposition
        ' statistics flag is set.
        Assert.False(match.RecordOpposition())
        match.RecordOppositionInterchange = True
        Assert.True(match.RecordOpposition())
        match.RecordOppositionInterchange = False
        match.RecordOppositionStatistics = True
        Assert.True(match.RecordOpposition())
        ' Under the NAB flag, SubstituteRules reads True even after being set False. Once the flag
        ' is cleared, the stored False shows again.
        match.SubstituteRules = False
        match.NABCup = True
        Assert.True(match.SubstituteRules)
        match.NABCup = False
        Assert.False(match.SubstituteRules)
    End Sub

End Class
