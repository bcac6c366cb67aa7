Imports System.Drawing

''' <summary>
''' A column of a FootyStat grid. Id 100 marks a derived column (total, efficiency or score); any
''' other id is the id of a Stat.
''' </summary>
<Serializable> Public Class StatColumn
    ''' <summary>
    ''' Leaves the colours at their defaults, a Transparent background with Black text.
    ''' </summary>
    Public Sub New(id As Integer, shortName As String, type As String, name As String)
        _id = id
        _shortName = shortName
        _type = type
        _name = name
    End Sub
    ''' <summary>
    ''' Same as the four-argument form, but sets the colours as well.
    ''' </summary>
    Public Sub New(id As Integer, shortName As String, type As String, name As String, backColour As Color, foreColour As Color)
        _id = id
        _shortName = shortName
        _type = type
        _name = name
        _backColour = backColour
        _foreColour = foreColour
    End Sub
    'Properties
    Private _id As Integer
    Private _shortName As String = ""
    Private _type As String = ""
    Private _name As String = ""
    Private _backColour As Color = Color.Transparent
    Private _foreColour As Color = Color.Black
    'Public Accessors
    Public Property ID As Integer
        Get
            Return _id
        End Get
        Set(value As Integer)
            _id = value
        End Set
    End Property
    Public Property ShortName As String
        Get
            Return _shortName
        End Get
        Set(value As String)
            _shortName = value
        End Set
    End Property
    Public Property Type As String
        Get
            Return _type
        End Get
        Set(value As String)
            _type = value
        End Set
    End Property
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property
    Public Property BackColour As Color
        Get
            Return _backColour
        End Get
        Set(value As Color)
            _backColour = value
        End Set
    End Property
    Public Property ForeColour As Color
        Get
            Return _foreColour
        End Get
        Set(value As Color)
            _foreColour = value
        End Set
    End Property
    '-- End StatColumn
End Class
