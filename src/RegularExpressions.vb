''' <summary>
''' Holds a name string and a value string in read-write properties, with no checks, so either may
''' be Nothing.
''' </summary>
Public Class RegularExpressions

    Private _name As String

    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Private _value As String

    Public Property value() As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            ' Here value means the setter's parameter, not the property.
            _value = value
        End Set
    End Property

End Class
