' Describes a named tag with buffer lengths before and after it and a back and fore colour, which
' is why System.Drawing is imported. Three constructors cover an empty tag, a name with buffers,
' and a fully specified tag, and any value not passed keeps its field initializer.
Imports System.Drawing

Namespace FootyEdit
<Serializable> Public Class Tag
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Leaves the colours at their defaults of a Transparent back and Black text.
    ''' </summary>
    Public Sub New(name As String, preBuffer As Integer, postBuffer As Integer)
        _name = name
        _preBuffer = preBuffer
        _postBuffer = postBuffer
    End Sub
    Public Sub New(name As String, preBuffer As Integer, postBuffer As Integer, backColour As Color, foreColour As Color)
        _name = name
        _preBuffer = preBuffer
        _postBuffer = postBuffer
        _backColour = backColour
        _foreColour = foreColour
    End Sub
    'Player Properties
    Private _name As String = ""
    ''' <summary>
    ''' Initializers run before each constructor body, so the parameterless constructor gives an
    ''' empty name with buffers of 5 and 5.
    ''' </summary>
    Private _preBuffer As Integer = 5
    Private _postBuffer As Integer = 5
    Private _backColour As Color = Color.Transparent
    Private _foreColour As Color = Color.Black
    'Public Accessors
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property
    Public Property PreBuffer As Integer
        Get
            Return _preBuffer
        End Get
        Set(value As Integer)
            _preBuffer = value
        End Set
    End Property
    Public Property PostBuffer As Integer
        Get
            Return _postBuffer
        End Get
        Set(value As Integer)
            _postBuffer = value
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
    '-- End Tag
End Class
End Namespace
