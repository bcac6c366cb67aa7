' Holds six integers as three sort pairs, one order and one property value each for the field,
' bench and monitor groups. They sit behind plain get/set properties with no checks, so any
' integer is stored exactly as given. The Serializable attribute lets the whole object, all six
' fields included, be written out and read back by .NET serialization.
Namespace Interchange

    ''' <summary>
    ''' Holds data that indicates what user settings are to be saved in the Interchange control.
    ''' </summary>
    <Serializable()> _
    Public Class TeamSettings

#Region "Fields"
        ''' <summary>
        ''' Every pair starts at 0 on a new instance, and nothing here restricts the values or ties
        ''' one group's pair to another's.
        ''' </summary>
        Private _fieldSortOrder As Integer
        Private _fieldSortProperty As Integer

        ''' <summary>
        ''' The bench pair is stored apart from the field pair, so changing one group's sort values
        ''' leaves the others untouched.
        ''' </summary>
        Private _benchSortOrder As Integer
        Private _benchSortProperty As Integer

        Private _monitorSortOrder As Integer
        Private _monitorSortProperty As Integer
#End Region

#Region "Properties"

        Public Property FieldSortOrder() As Integer
            Get
                Return _fieldSortOrder
            End Get
			Set(ByVal fieldSortOrder As Integer)
				_fieldSortOrder = fieldSortOrder
			End Set
        End Property

        Public Property FieldSortProperty() As Integer
            Get
                Return _fieldSortProperty
            End Get
			Set(ByVal fieldSortProperty As Integer)
				_fieldSortProperty = fieldSortProperty
			End Set
        End Property

        Public Property BenchSortOrder() As Integer
            Get
                Return _benchSortOrder
            End Get
			Set(ByVal benchSortOrder As Integer)
				_benchSortOrder = benchSortOrder
			End Set
        End Property

        Public Property BenchSortProperty() As Integer
            Get
                Return _benchSortProperty
            End Get
			Set(ByVal benchSortProperty As Integer)
				_benchSortProperty = benchSortProperty
			End Set
        End Property

        Public Property MonitorSortOrder() As Integer
            Get
                Return _monitorSortOrder
            End Get
			Set(ByVal monitorSortOrder As Integer)
				_monitorSortOrder = monitorSortOrder
			End Set
        End Property

        Public Property MonitorSortProperty() As Integer
            Get
                Return _monitorSortProperty
            End Get
			Set(ByVal monitorSortProperty As Integer)
				_monitorSortProperty = monitorSortProperty
			End Set
        End Property
#End Region

    End Class
End Namespace
