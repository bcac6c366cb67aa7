Imports Xunit

Public Module Matches
    ''' <summary>
    ''' A match as the program sets one up: league, round, date, both teams and four quarters.
    ''' </summary>
    Public Function NewMatch(Optional home As String = "Hawks", Optional away As String = "Cats", Optional matchDate As String = "14/03/2026") As Match
        Dim match As New Match With {.League = "AFL", .Round = "5", .MatchDate = matchDate}
        match.HomeTeam = New MatchTeam With {.Name = home}
        match.AwayTeam = New MatchTeam With {.Name = away}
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
        match.CurrentQuarter = 2
        match.InProgress = True
        match.Quarter(2).Time = 754
        Assert.Equal("Quarter 2 [12:34]", match.Status())
        match.IsPaused = True
        Assert.Equal("Quarter 2 - Paused [12:34]", match.ListStatus())
        match.InProgress = False
        Assert.Equal("Half Time", match.Status())
    End Sub

End Class
