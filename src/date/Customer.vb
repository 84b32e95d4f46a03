' Holds four string values as a plain data object; each property reads and writes only its own
' private field, with no checks or conversion between them.
Namespace [date]
''' <summary>
''' Friend limits use to this assembly; with no constructor, every field starts as Nothing.
''' </summary>
Friend Class Customer
    Public Property XQ() As String
        Get
            Return _XQ
        End Get
        Set(value As String)
            _XQ = value
        End Set
    End Property
    Private _XQ As String
    Public Property GLD() As String
        Get
            Return _GLD
        End Get
        Set(value As String)
            _GLD = value
        End Set
    End Property
    Private _GLD As String
    Public Property NLD() As String
        Get
            Return _NLD
        End Get
        Set(value As String)
            _NLD = value
        End Set
    End Property
    Private _NLD As String
    Public Property GLY() As String
        Get
            Return _GLY
        End Get
        Set(value As String)
            _GLY = value
        End Set
    End Property
    Private _GLY As String
End Class
End Namespace
