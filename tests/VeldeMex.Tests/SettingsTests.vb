Imports System.Drawing
Imports VeldeMex.FootyEdit
Imports Xunit

Public Class SettingsTests

    <Fact>
    Public Sub LeagueHoldsTeamsVenuesAndWholeNumberUpdates()
        Dim league As New League With {.Name = "AFL"}
        league.Teams.Add(New Team With {.Name = "Hawks"})
        league.Teams.Add(New Team With {.Name = "Cats"})
        league.Venues.Add("MCG")
        ' Type holds a whole number: 2.5 is stored as 2 (Visual Basic rounds halves to even) and
        ' the string "3" as the Integer 3. Text that is not a number throws InvalidCastException.
        league.Updates.Add(New LeagueUpdate With {.Type = 2.5, .Team = "Hawks"})
        league.Updates.Add(New LeagueUpdate With {.Type = "3"})
        Assert.Equal({"Hawks", "Cats"}, league.Teams.Select(Function(t) t.Name))
        Assert.Equal({2, 3}, league.Updates.Select(Function(u) CInt(u.Type)))
        Assert.IsType(Of Integer)(league.Updates(1).Type)
        Assert.Throws(Of InvalidCastException)(Sub() league.Updates(0).Type = "three")
    End Sub

    <Fact>
    Public Sub FootyStatDefaultsListTwentyFiveStatsAndTheirGrids()
        Dim settings As New FootyStat.Settings
        ' There are 25 stats, each with an ID equal to its index in StatCollection, so an ID can
        ' index the list directly.
        Assert.Equal(25, settings.StatCollection.Count)
        Assert.All(settings.StatCollection, Sub(stat) Assert.Equal(settings.StatCollection.IndexOf(stat), stat.ID))
        Dim kick = settings.StatCollection(0)
        Assert.Equal({"Kick", "K", "Kick", "Positive"}, {kick.Name, kick.ShortName, kick.Group, kick.Type})
        Assert.Equal({5, 5}, {kick.PreBuffer, kick.PostBuffer})
        ' The grids mix stat columns with the derived id 100, for totals, percentages and the G
        ' and B score columns.
        Assert.Equal("TD K TK K% H TH TM T1% G B", String.Join(" ", settings.StatGridCompareColumns.Select(Function(c) c.ShortName)))
        Assert.Equal("TD K TK K% H TH TM CM UCM M50 T1% T Sm Sp Sh Cl I50 HO FF FA G B", String.Join(" ", settings.StatGridTeamColumns.Select(Function(c) c.ShortName)))
        Assert.Equal("T1% T Sm Sp Sh Cl I50 M50", String.Join(" ", settings.StatGridPercenterColumns.Select(Function(c) c.ShortName)))
        Dim team = settings.StatGridTeamColumns
        ' The derived G column is the only one with ID 100 and short name G, and it is coloured
        ' AntiqueWhite on Black. K% is a derived LemonChiffon column.
        Dim goal = team.Single(Function(c) c.ID = 100 And c.ShortName = "G")
        Assert.Equal({Color.AntiqueWhite, Color.Black}, {goal.BackColour, goal.ForeColour})
        Assert.Equal(Color.LemonChiffon, team.Single(Function(c) c.ID = 100 And c.ShortName = "K%").BackColour)
        ' CM is a plain stat column: its ID is stat 5, and it keeps the default
        ' Transparent-on-Black colours.
        Dim contested = team.Single(Function(c) c.ShortName = "CM")
        Assert.Equal(5, contested.ID)
        Assert.Equal("Contested Mark", contested.Name)
        Assert.Equal(Color.Transparent, contested.BackColour)
        Assert.Equal(Color.Black, contested.ForeColour)
        ' A second Settings gets its own new lists, so changes to one instance's defaults do not
        ' reach the other.
        Dim other As New FootyStat.Settings
        Assert.NotSame(settings.StatCollection, other.StatCollection)
        Assert.NotSame(settings.StatGridCompareColumns, other.StatGridCompareColumns)
        Assert.NotSame(settings.StatGridTeamColumns, other.StatGridTeamColumns)
        Assert.NotSame(settings.StatGridPercenterColumns, other.StatGridPercenterColumns)
    End Sub

    <Fact>
    Public Sub FootyEditDefaultsNineTagsAndSortsDataTagsByStart()
        Dim settings As New FootyEdit.Settings
        ' There are nine default data tags, each buffered by 5 seconds on either side.
        Assert.Equal("Kick Handball Mark Tackle Spoil Turnover Contest Goal Behind", String.Join(" ", settings.DataTagCollection.Select(Function(t) t.Name)))
        Assert.All(settings.DataTagCollection, Sub(tag) Assert.Equal({5, 5}, {tag.PreBuffer, tag.PostBuffer}))
        Dim quarter As New MatchQuarter
        For Each start In {30, 10, 20}
            quarter.DataTags.Add(New DataTag With {.StartTime = start})
        Next
        ' DataTags sort by StartTime, so 30, 10, 20 become 10, 20, 30.
        quarter.DataTags.Sort()
        Assert.Equal({10, 20, 30}, quarter.DataTags.Select(Function(t) t.StartTime))
    End Sub

    <Fact>
    Public Sub VideoMomentsAddTheirBuffers()
        ' The buffers widen the moment: 100 − 5 = 95 to 110 + 5 = 115. A single time gives equal
        ' start and end times.
        Dim moment As New VideoStat(100, 110, 5, 5)
        Assert.Equal({95, 115}, {moment.CalcStartTime(), moment.CalcEndTime()})
        Dim point As New VideoStat(40)
        Assert.Equal({40, 40}, {point.StartTime, point.EndTime})
    End Sub

    <Fact>
    Public Sub VideoJoinNeedsAQuarterWithMomentsAndAnExistingFile()
        Dim existing = IO.Path.GetTempFileName()
        Try
            ' Neither quarter qualifies. The first has an existing file but no moments, and the
            ' second has a moment but a missing file, so the join returns this message.
            Dim quarters As New List(Of VideoQuarter) From {
                New VideoQuarter With {.VideoLocation = existing},
                New VideoQuarter With {.VideoLocation = existing & ".missing", .Moments = New List(Of VideoStat) From {New VideoStat(40)}}}
            Assert.Equal("No quarter has moments and an existing video file", AVISYNTH_CutVideo(quarters, existing & ".avi"))
        Finally
            IO.File.Delete(existing)
        End Try
    End Sub

    <Fact>
    Public Sub InterchangeDefaultsRotationPriorities()
        Dim settings As New Interchange.Settings
        Assert.Equal({"Blue", "Green", "Orange", "Pink", "Purple", "Red", "Yellow"}, settings.RotationColourPriority)
        Assert.Equal({"Midfield", "Forward", "Back"}, settings.RotationPositionPriority)
        ' Reversing one instance's list leaves a new Settings in default order, so each instance
        ' holds its own list.
        settings.RotationPositionPriority.Reverse()
        Assert.Equal({"Midfield", "Forward", "Back"}, New Interchange.Settings().RotationPositionPriority)
    End Sub

End Class
