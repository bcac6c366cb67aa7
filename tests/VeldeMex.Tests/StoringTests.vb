Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports VeldeMex.FootyEdit
Imports Xunit

Public Class StoringTests

    ''' <summary>
    ''' Serializes into memory with BinaryFormatter, rewinds to position 0, and reads back a new
    ''' object graph. Every type reached must carry the Serializable attribute.
    ''' </summary>
    Private Shared Function RoundTrip(Of T)(value As T) As T
        Using stream As New MemoryStream
            Dim formatter As New BinaryFormatter
            formatter.Serialize(stream, value)
            stream.Position = 0
            Return DirectCast(formatter.Deserialize(stream), T)
        End Using
    End Function

    <Fact>
    Public Sub MatchLeagueCertificateAndSettingsSurviveStoring()
        Dim match = NewMatch()
        match.StatCollection = New FootyStat.Settings().StatCollection
        match.Quarter(1).Stats.Add(New MatchStat With {.Name = "Kick"})
        match.Quarter(1).DataTags.Add(New DataTag With {.Name = "Goal", .StartTime = 30})
        ' Two goals in quarter 1 give the score of 12 checked after the round trip, and they make
        ' Hawks the leader.
        match.HomeTeam.Quarter(1).Goals = 2
        match.HomeTeam.Quarter(1).GoalList.Add(New MatchTeamGoal With {.GoalFor = True})
        Dim player As New MatchPlayer With {.Settings = New MatchPlayerSettings}
        For number = 1 To 4
            player.Quarter(number) = New MatchPlayerQuarter
        Next
        ' Timeline type 4 with InjuryStatus left at 0 reads "On Bench" after the trip.
        player.Quarter(1).Timeline.Add(New MatchPlayerTimeline With {.Type = 4})
        match.HomeTeam.Players.Add(player)
        Dim copy = RoundTrip(match)
        Assert.Equal(match.Title, copy.Title)
        Assert.Equal("Hawks", copy.MatchResult())
        Assert.Equal(12, copy.HomeTeam.MatchScore())
        Assert.Equal("Kick", copy.Quarter(1).Stats(0).Name)
        Assert.Equal("Goal", copy.Quarter(1).DataTags(0).Name)
        Assert.True(copy.HomeTeam.Quarter(1).GoalList(0).GoalFor)
        Assert.Equal("On Bench", copy.HomeTeam.Players(0).Quarter(1).Timeline(0).ToString())
        Assert.Equal(match.StatCollection.Select(Function(s) s.Name), copy.StatCollection.Select(Function(s) s.Name))

        Dim league As New League With {.Name = "AFL"}
        league.Teams.Add(New Team With {.Name = "Hawks"})
        ' The update carries a Player, so that class, which has no members of its own, goes
        ' through storing as well.
        league.Updates.Add(New LeagueUpdate With {.Type = 2, .Player = New Player})
        Dim leagueCopy = RoundTrip(league)
        Assert.Equal("Hawks", leagueCopy.Teams(0).Name)
        Assert.Equal(2, leagueCopy.Updates(0).Type)

        Dim certificate As New Certificate
        Dim certificateCopy = RoundTrip(certificate)
        ' UniqueID survives unchanged, and the copy shows the same title suffix.
        Assert.Equal(certificate.UniqueID, certificateCopy.UniqueID)
        Assert.Equal(certificate.TitleExtension(), certificateCopy.TitleExtension())

        ' Stored defaults come back intact: index 24, the last stat, is Free Against, and B is the
        ' last team column.
        Dim settings = RoundTrip(New FootyStat.Settings)
        Assert.Equal("Free Against", settings.StatCollection(24).Name)
        Assert.Equal("B", settings.StatGridTeamColumns.Last().ShortName)
    End Sub

End Class
