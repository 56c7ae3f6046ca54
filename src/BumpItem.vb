''' <summary>
''' Holds one bump entry as a plain data record: an integer paid value plus name, pay-in, bumps,
''' woods and ID strings. Each value sits behind a read/write property over its own private field,
''' and the constructor fills all six at once.
''' </summary>
Public Class BumpItem
    Private _paid As Integer
    Private _Name As String
    Private _PayIn As String
    Private _Bumps As String
    Private _Woods As String
    Private _ID As String
    ''' <summary>
    ''' Assigns through the properties, whose setters store each value unchanged, so no text is
    ''' trimmed or checked and Nothing is kept as given.
    ''' </summary>
    Public Sub New(ByVal paid As Integer, ByVal name As String, ByVal payIn As String, ByVal bumps As String, ByVal woods As String, ID As String)
        MyBase.New()
        Me.Paid = paid
        Me.Name = name
        Me.PayIn = payIn
        Me.Bumps = bumps
        Me.Woods = woods
        ' Inside this constructor the parameter ID shadows the property, so the bare ID is the
        ' argument and Me.ID is needed to reach the property.
        Me.ID = ID
    End Sub
    Public Property Paid() As Integer
        Get
            Return _paid
        End Get
        Set(ByVal Value As Integer)
            _paid = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Public Property PayIn() As String
        Get
            Return _PayIn
        End Get
        Set(ByVal Value As String)
            _PayIn = Value
        End Set
    End Property
    Public Property Bumps() As String
        Get
            Return _Bumps
        End Get
        Set(ByVal Value As String)
            _Bumps = Value
        End Set
    End Property
    Public Property Woods() As String
        Get
            Return _Woods
        End Get
        Set(ByVal Value As String)
            _Woods = Value
        End Set
    End Property
    Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
End Class
