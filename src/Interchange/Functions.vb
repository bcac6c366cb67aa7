' Supplies the default rotation lists of seven colour names and three position names, in the order
' given. Each call builds a new list, so a caller can change its copy freely.
Namespace Interchange
Module Functions
    Public Function DefaultRotationColourPriority() As List(Of String)
        Dim colours As New List(Of String)
        colours.Add("Blue")
        colours.Add("Green")
        colours.Add("Orange")
        colours.Add("Pink")
        colours.Add("Purple")
        colours.Add("Red")
        colours.Add("Yellow")
        Return colours
    End Function
    Public Function DefaultRotationPositionPriority() As List(Of String)
        Dim positions As New List(Of String)
        positions.Add("Midfield")
        positions.Add("Forward")
        positions.Add("Back")
        Return positions
    End Function

    '-- End Module
End Module
End Namespace
