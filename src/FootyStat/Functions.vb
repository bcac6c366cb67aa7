' Builds the default stat list and three default stat-grid column layouts, which FootyStat
' Settings uses as field initializers. Each Stat call passes an identifier, a name, a short code,
' a group, a Positive, Negative or Neutral label and two 5s. Each StatColumn call passes an
' identifier, a code, a type and a title, and some also pass colours. Columns of type Statistic
' reuse the identifier and code of an entry in DefaultStatCollection, while Total, Efficiency and
' Score columns use 100, which no default stat has. Every call returns fresh lists, so edits made
' through one settings object never reach another.
Imports System.Drawing

Namespace FootyStat
Module Functions
    ''' <summary>
    ''' Identifiers run from 0 to 24 in list order, so each identifier equals the entry's index only
    ''' while no entry is inserted, removed or reordered.
    ''' </summary>
    Public Function DefaultStatCollection() As List(Of Stat)
        Dim collection As New List(Of Stat)
        ' The groups used here are Kick, Handball, Mark, Percenter and Other; each turnover entry
        ' shares its group with the matching positive entry but carries the Negative label.
        collection.Add(New Stat(0, "Kick", "K", "Kick", "Positive", 5, 5))
        collection.Add(New Stat(1, "Turnover Kick", "TK", "Kick", "Negative", 5, 5))
        collection.Add(New Stat(2, "Handball", "H", "Handball", "Positive", 5, 5))
        collection.Add(New Stat(3, "Turnover Handball", "TH", "Handball", "Negative", 5, 5))
        collection.Add(New Stat(4, "Handball Received", "HR", "Other", "Positive", 5, 5))
        collection.Add(New Stat(5, "Contested Mark", "CM", "Mark", "Positive", 5, 5))
        collection.Add(New Stat(6, "Uncontested Mark", "UCM", "Mark", "Positive", 5, 5))
        collection.Add(New Stat(7, "Mark Inside 50", "M50", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(8, "Hard Ball Get", "HBG", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(9, "Loose Ball Get", "LBG", "Other", "Neutral", 5, 5))
        collection.Add(New Stat(10, "Tackle", "T", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(11, "Corral", "C", "Other", "Positive", 5, 5))
        collection.Add(New Stat(12, "Smother", "Sm", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(13, "Spoil", "Sp", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(14, "Shepherd", "Sh", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(15, "Clearance", "Cl", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(16, "Inside 50", "I50", "Percenter", "Positive", 5, 5))
        collection.Add(New Stat(17, "Hit Out", "HO", "Other", "Positive", 5, 5))
        collection.Add(New Stat(18, "Contest", "Cst", "Other", "Neutral", 5, 5))
        collection.Add(New Stat(19, "Poor Effort", "PE", "Other", "Negative", 5, 5))
        collection.Add(New Stat(20, "Fumble", "Fu", "Other", "Negative", 5, 5))
        collection.Add(New Stat(21, "Chase", "Ch", "Other", "Neutral", 5, 5))
        collection.Add(New Stat(22, "First Possession", "FP", "Other", "Neutral", 5, 5))
        collection.Add(New Stat(23, "Free For", "FF", "Other", "Positive", 5, 5))
        collection.Add(New Stat(24, "Free Against", "FA", "Other", "Negative", 5, 5))
        Return collection
    End Function
    ''' <summary>
    ''' The compare layout has ten columns: disposals, kicks and handballs, then totals and scores;
    ''' its four Statistic columns take identifiers 0 to 3 from the stat list.
    ''' </summary>
    Public Function DefaultStatGridCompareColumns() As List(Of StatColumn)
        Dim compareColumns As New List(Of StatColumn)
        ' Columns with identifier 100 match no default stat and pass colours that set them apart,
        ' LemonChiffon for totals and efficiency and AntiqueWhite for scores, while the
        ' four-argument calls pass no colours.
        compareColumns.Add(New StatColumn(100, "TD", "Total", "Total Disposals", Color.LemonChiffon, Color.Black))
        compareColumns.Add(New StatColumn(0, "K", "Statistic", "Kick"))
        compareColumns.Add(New StatColumn(1, "TK", "Statistic", "Turnover Kick"))
        compareColumns.Add(New StatColumn(100, "K%", "Efficiency", "Kicking Efficiency", Color.LemonChiffon, Color.Black))
        compareColumns.Add(New StatColumn(2, "H", "Statistic", "Handball"))
        compareColumns.Add(New StatColumn(3, "TH", "Statistic", "Turnover Handball"))
        compareColumns.Add(New StatColumn(100, "TM", "Total", "Total Marks", Color.LemonChiffon, Color.Black))
        compareColumns.Add(New StatColumn(100, "T1%", "Total", "Total 1%ers", Color.LemonChiffon, Color.Black))
        compareColumns.Add(New StatColumn(100, "G", "Score", "Goal", Color.AntiqueWhite, Color.Black))
        compareColumns.Add(New StatColumn(100, "B", "Score", "Behind", Color.AntiqueWhite, Color.Black))
        Return compareColumns
    End Function
    ''' <summary>
    ''' The team layout repeats the compare layout's first seven columns, then adds mark,
    ''' one-percenter, clearance, inside-50, hit-out and free-kick columns, and ends with the same
    ''' two score columns, 22 columns in all.
    ''' </summary>
    Public Function DefaultStatGridTeamColumns() As List(Of StatColumn)
        Dim teamColumns As New List(Of StatColumn)
        teamColumns.Add(New StatColumn(100, "TD", "Total", "Total Disposals", Color.LemonChiffon, Color.Black))
        teamColumns.Add(New StatColumn(0, "K", "Statistic", "Kick"))
        teamColumns.Add(New StatColumn(1, "TK", "Statistic", "Turnover Kick"))
        teamColumns.Add(New StatColumn(100, "K%", "Efficiency", "Kicking Efficiency", Color.LemonChiffon, Color.Black))
        teamColumns.Add(New StatColumn(2, "H", "Statistic", "Handball"))
        teamColumns.Add(New StatColumn(3, "TH", "Statistic", "Turnover Handball"))
        teamColumns.Add(New StatColumn(100, "TM", "Total", "Total Marks", Color.LemonChiffon, Color.Black))
        teamColumns.Add(New StatColumn(5, "CM", "Statistic", "Contested Mark"))
        teamColumns.Add(New StatColumn(6, "UCM", "Statistic", "Uncontested Mark"))
        teamColumns.Add(New StatColumn(7, "M50", "Total", "Mark Inside 50"))
        teamColumns.Add(New StatColumn(100, "T1%", "Total", "Total 1%ers", Color.LemonChiffon, Color.Black))
        teamColumns.Add(New StatColumn(10, "T", "Statistic", "Tackle"))
        teamColumns.Add(New StatColumn(12, "Sm", "Statistic", "Smother"))
        teamColumns.Add(New StatColumn(13, "Sp", "Statistic", "Spoil"))
        teamColumns.Add(New StatColumn(14, "Sh", "Statistic", "Shepherd"))
        teamColumns.Add(New StatColumn(15, "Cl", "Statistic", "Clearance"))
        teamColumns.Add(New StatColumn(16, "I50", "Statistic", "Inside 50"))
        teamColumns.Add(New StatColumn(17, "HO", "Statistic", "Hit Out"))
        teamColumns.Add(New StatColumn(23, "FF", "Statistic", "Free For"))
        teamColumns.Add(New StatColumn(24, "FA", "Statistic", "Free Against"))
        teamColumns.Add(New StatColumn(100, "G", "Score", "Goal", Color.AntiqueWhite, Color.Black))
        teamColumns.Add(New StatColumn(100, "B", "Score", "Behind", Color.AntiqueWhite, Color.Black))
        Return teamColumns
    End Function
    ''' <summary>
    ''' The percenter layout has eight columns: the total first, then six Percenter-group stats with
    ''' identifiers 10 and 12 to 16, and a Mark Inside 50 total last.
    ''' </summary>
    Public Function DefaultStatGridPercenterColumns() As List(Of StatColumn)
        Dim percenterColumns As New List(Of StatColumn)
        percenterColumns.Add(New StatColumn(100, "T1%", "Total", "Total 1%ers", Color.LemonChiffon, Color.Black))
        percenterColumns.Add(New StatColumn(10, "T", "Statistic", "Tackle"))
        percenterColumns.Add(New StatColumn(12, "Sm", "Statistic", "Smother"))
        percenterColumns.Add(New StatColumn(13, "Sp", "Statistic", "Spoil"))
        percenterColumns.Add(New StatColumn(14, "Sh", "Statistic", "Shepherd"))
        percenterColumns.Add(New StatColumn(15, "Cl", "Statistic", "Clearance"))
        percenterColumns.Add(New StatColumn(16, "I50", "Statistic", "Inside 50"))
        percenterColumns.Add(New StatColumn(100, "M50", "Total", "Mark Inside 50"))
        Return percenterColumns
    End Function
    '-- End Module
End Module
End Namespace
