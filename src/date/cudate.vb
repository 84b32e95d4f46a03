' Holds seven string values, XQ0 through XQ6, as a plain data object; each property passes values
' straight to and from its own private field, so any string, including Nothing or empty, is kept
' as given.
Namespace [date]
''' <summary>
''' Friend limits use to this assembly; no constructor sets the fields, so each reads as Nothing
''' until assigned.
''' </summary>
Friend Class cudate
    Public Property XQ0() As String
        Get
            Return _XQ0
        End Get
        Set(value As String)
            _XQ0 = value
        End Set
    End Property
    Private _XQ0 As String
    Public Property XQ1() As String
        Get
            Return _XQ1
        End Get
        Set(value As String)
            _XQ1 = value
        End Set
    End Property
    Private _XQ1 As String
    Public Property XQ2() As String
        Get
            Return _XQ2
        End Get
        Set(value As String)
            _XQ2 = value
        End Set
    End Property
    Private _XQ2 As String

    ''' <summary>
    ''' XQ3 to XQ6 repeat the same pattern, and the fields are independent, so setting one never
    ''' changes another.
    ''' </summary>
    Public Property XQ3() As String
        Get
            Return _XQ3
        End Get
        Set(value As String)
            _XQ3 = value
        End Set
    End Property
    Private _XQ3 As String
    Public Property XQ4() As String
        Get
            Return _XQ4
        End Get
        Set(value As String)
            _XQ4 = value
        End Set
    End Property
    Private _XQ4 As String
    Public Property XQ5() As String
        Get
            Return _XQ5
        End Get
        Set(value As String)
            _XQ5 = value
        End Set
    End Property
    Private _XQ5 As String
    Public Property XQ6() As String
        Get
            Return _XQ6
        End Get
        Set(value As String)
            _XQ6 = value
        End Set
    End Property
    Private _XQ6 As String
End Class
End Namespace
