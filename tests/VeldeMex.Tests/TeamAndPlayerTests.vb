Imports Xunit

Public Class TeamAndPlayerTests

    <Fact>
    Public Sub TeamScoresSuperGoalsGoalsAndBehindsOverTheQuarters()
        ' A new MatchTeam can be written to through Quarter(1) to Quarter(4) at once.
        Dim team As New MatchTeam
        team.Quarter(1).SuperGoals = 1
        team.Quarter(1).Goals = 3
        team.Quarter(1).Behinds = 4
        team.Quarter(4).Goals = 1
        ' Quarter 1 has one super goal at 9, three goals at 6 and four behinds at 1, so 9 + 18 + 4
        ' = 31. The quarter-4 goal adds 6 for 37. MatchGoals counts 4, without the super goal.
        Assert.Equal(31, team.Quarter(1).Score())
        Assert.Equal(37, team.MatchScore())
        Assert.Equal(1, team.MatchSuperGoals())
        Assert.Equal(4, team.MatchGoals())
        Assert.Equal(4, team.MatchBehinds())
    End Sub

    <Fact>
    Public Sub ProjectedRotationsScaleUpTheQuartersPlayed()
        Dim team As New MatchTeam
        team.Quarter(1).ProjectedRotations = 10
        team.Quarter(2).ProjectedRotations = 12
        team.Quarter(3).ProjectedRotations = 9
        team.Quarter(4).ProjectedRotations = 8
        ' Rotations so far are scaled up to four quarters. After quarter 1: 10 × 4 = 40. After 2:
        ' 22 × 2 = 44. After 3: 31 × 4 / 3 = 41.33, shown as 41. After 4: the plain sum, 39.
        Assert.Equal({40, 44, 41, 39}, {1, 2, 3, 4}.Select(Function(q) team.MatchProjectedRotations(q)))
    End Sub

    <Fact>
    Public Sub RotationSpeedAveragesOnlyQuartersWithRotations()
        Dim team As New MatchTeam
        ' With no rotations recorded, the speed is 0.
        Assert.Equal(0D, team.MatchRotationSpeed())
        team.Quarter(1).Rotations = 5
        team.Quarter(1).RotationSpeed = 2.5D
        team.Quarter(3).Rotations = 6
        team.Quarter(3).RotationSpeed = 3D
        ' Only quarters 1 and 3 have rotations, so the average is (2.5 + 3) / 2 = 2.75, not a
        ' spread over four quarters. Rotations add up to 5 + 6 = 11.
        Assert.Equal(2.75D, team.MatchRotationSpeed())
        Assert.Equal(11, team.MatchRotations())
    End Sub

    <Fact>
    Public Sub ActiveBenchLeavesOutInjuredPlayers()
        Dim team As New MatchTeam
        For injury = 0 To 3
            ' Four players with Status 1 have injury statuses 0 to 3, and a fifth has Status 0.
            ' The bench count is 4, but only 2 of those players are active.
            team.Players.Add(New MatchPlayer With {.Status = 1, .InjuryStatus = injury})
        Next
        team.Players.Add(New MatchPlayer With {.Status = 0})
        Assert.Equal(4, team.TotalBenchCount())
        Assert.Equal(2, team.ActiveBenchCount())
    End Sub

    <Fact>
    Public Sub PlayerTotalsAddTheFourQuarters()
        Dim player As New MatchPlayer
        For number = 1 To 4
            ' The times 100 to 400 add to 1000 and the rotations 1 to 4 add to 10.
            ' MatchTimeAtMoment(4, 50) gives 100 + 200 + 300 + 50 = 650, and a quarter past 4
            ' gives 0.
            player.Quarter(number) = New MatchPlayerQuarter With {.Time = 100 * number, .Rotations = number}
        Next
        ' Goals for total 3 and goals against 1 + 4 = 5. The score is (3 − 5) × 6 = −12.
        player.Quarter(0).GoalsFor = 3
        player.Quarter(1).GoalsAgainst = 1
        player.Quarter(2).GoalsAgainst = 4
        Assert.Equal(3, player.MatchGoalsFor())
        Assert.Equal(5, player.MatchGoalsAgainst())
        Assert.Equal(-12, player.MatchScore())
        Assert.Equal(10, player.MatchRotations())
        Assert.Equal(1000, player.MatchTime())
        Assert.Equal(650, player.MatchTimeAtMoment(4, 50))
        Assert.Equal(0, player.MatchTimeAtMoment(5, 50))
    End Sub

    <Fact>
    Public Sub PlayerQuarterKeepsOnlyNamedPositions()
        Dim quarter As New MatchPlayerQuarter
        ' Ruck is a named position backed by PositionRuck. Rover has no slot, so the write to it
        ' is not kept and it reads back 0.
        quarter.Position("Ruck").Rotations = 2
        quarter.Position("Rover").Rotations = 3
        Assert.Equal(2, quarter.PositionRuck.Rotations)
        Assert.Equal(0, quarter.Position("Rover").Rotations)
    End Sub

    <Fact>
    Public Sub AlertsFireFromTheirThresholdAndNeverAtZero()
        ' Every alert, warning and ready-to-go check fires at its threshold of 300 but not at 299.
        Dim quarter As New MatchPlayerSettingsQuarter With {.FieldAlert = 300, .FieldWarning = 300, .MinutesAlert = 300, .MinutesWarning = 300, .PercentAlert = 300, .PercentWarning = 300, .ReadyToGo = 300}
        Dim settings As New MatchPlayerSettings With {.MinutesAlert = 300, .MinutesWarning = 300, .PercentAlert = 300, .PercentWarning = 300}
        Dim checks As New List(Of Func(Of Integer, Boolean)) From {
            Function(t) quarter.IsFieldAlert(t), Function(t) quarter.IsFieldWarning(t), Function(t) quarter.IsReadyToGo(t),
            Function(t) quarter.IsMinutesAlert(t), Function(t) quarter.IsMinutesWarning(t),
            Function(t) quarter.IsPercentAlert(t), Function(t) quarter.IsPercentWarning(t),
            Function(t) settings.IsMinutesAlert(t), Function(t) settings.IsMinutesWarning(t),
            Function(t) settings.IsPercentAlert(t), Function(t) settings.IsPercentWarning(t)}
        Assert.All(checks, Sub(check) Assert.False(check(299)))
        Assert.All(checks, Sub(check) Assert.True(check(300)))
        ' The lambdas capture the variables, so reassigning settings and quarter points the checks
        ' at the new objects. A new MatchPlayerSettings shares one quarter object between index 0
        ' and index 1, and with unset thresholds no check fires, even at 100000.
        settings = New MatchPlayerSettings
        Assert.Same(settings.Quarter(1), settings.Quarter(0))
        quarter = settings.Quarter(0)
        Assert.All(checks, Sub(check) Assert.False(check(100000)))
    End Sub

    <Fact>
    Public Sub SettingsPositionDefaultsToMidfield()
        Dim settings As New MatchPlayerSettings
        ' Position defaults to Midfield. Setting Nothing keeps the stored value, while an empty
        ' string resets it to Midfield.
        Assert.Equal("Midfield", settings.Position)
        settings.Position = "Back"
        settings.Position = Nothing
        Assert.Equal("Back", settings.Position)
        settings.Position = ""
        Assert.Equal("Midfield", settings.Position)
    End Sub

    <Theory>
    <InlineData(4, 2, "On Bench - Injured")>
    <InlineData(1, 1, "Started On Bench - Assessing Injury")>
    <InlineData(5, 3, "Substituted - Iced / Limit Reached")>
    <InlineData(2, 0, "Started As Substitute")>
    <InlineData(0, 2, "Started On Field")>
    <InlineData(3, 2, "On Field")>
    <InlineData(6, 0, "Assessing Injury")>
    <InlineData(7, 0, "Injured")>
    <InlineData(8, 0, "Iced / Limit Reached")>
    <InlineData(9, 0, "")>
    Public Sub TimelineEntryNamesItsType(type As Integer, injury As Integer, expected As String)
        ' Bench and substitution entries (types 1, 4, 5) add the injury text, while field entries
        ' (types 0, 3) drop it. Types 6 to 8 are the injury texts alone, and type 9 gives empty
        ' text.
        Assert.Equal(expected, New MatchPlayerTimeline With {.Type = type, .InjuryStatus = injury}.ToString())
    End Sub

End Class
