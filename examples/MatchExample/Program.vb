Imports VeldeMex

''' <summary>
''' Builds a match in its second quarter and prints what the program shows of it.
''' </summary>
Module Program

    Sub Main()
        Dim match As New Match
        match.League = "AFL"
        match.Round = "5"
        match.MatchDate = "14/03/2026"
        match.HomeTeam = New MatchTeam With {.Name = "Hawks"}
        match.AwayTeam = New MatchTeam With {.Name = "Cats"}
        For number = 1 To 4
            match.Quarter(number) = New MatchQuarter
        Next

        ' Quarter 1 is over and quarter 2 is running.
        match.HomeTeam.Quarter(1).Goals = 4
        match.HomeTeam.Quarter(1).Behinds = 2
        match.AwayTeam.Quarter(1).Goals = 2
        match.AwayTeam.Quarter(1).Behinds = 5
        match.HomeTeam.Quarter(2).Goals = 1
        match.CurrentQuarter = 2
        match.InProgress = True
        ' Clock values are in seconds, so 754 shows in the status text as [12:34].
        match.Quarter(2).Time = 754

        Console.WriteLine("Title:       " & match.Title)
        Console.WriteLine("Status:      " & match.Status())
        ' Pausing is set only after Status is printed, so the first status line has no pause
        ' marker and ListStatus then reads "Quarter 2 - Paused [12:34]".
        match.IsPaused = True
        Console.WriteLine("List status: " & match.ListStatus())
        ' Hawks have 4.2 (26) plus a quarter-2 goal, 32 in all, against the Cats' 2.5 (17), so the
        ' leading team printed is Hawks.
        Console.WriteLine("Leading:     " & match.MatchResult())
        Console.WriteLine("Score:       " & match.HomeTeam.Name & " " & match.HomeTeam.MatchScore() & ", " & match.AwayTeam.Name & " " & match.AwayTeam.MatchScore())
        ' A new certificate is a fourteen-day trial, so this prints the trial suffix with its days
        ' remaining.
        Console.WriteLine("Licence:     " & New Certificate().TitleExtension())
    End Sub

End Module
