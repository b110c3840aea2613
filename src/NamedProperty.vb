''' <summary>
''' Holds a name and a value as strings, set by the constructor and readable or replaceable through
''' two public properties, which a data grid can bind to as columns.
''' </summary>
Public Class NamedProperty
    Private _name As String
    Private _value As String

    Public Sub New(ByVal name As String, ByVal value As String)
        _name = name
        _value = value
    End Sub

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            _value = value
        End Set
    End Property

End Class
