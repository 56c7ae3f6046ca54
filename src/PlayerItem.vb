''' <summary>
''' Holds one player as a plain record: an integer ID and paid value plus name and alias strings.
''' Each value sits behind a read/write property over its own private field.
''' </summary>
Public Class PlayerItem
    Private mID As Integer
    Private mName As String
    Private mplAlias As String
    Private mpaid As Integer

    ''' <summary>
    ''' Assigns through the properties, whose setters store each value unchanged. Because the
    ''' parameter names match the properties, Me. is needed to reach the property.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal name As String, ByVal plAlias As String, ByVal Paid As Integer)
        Me.ID = id
        Me.Name = name
        Me.plAlias = plAlias
        Me.Paid = Paid
    End Sub
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Public Property plAlias() As String
        Get
            Return mplAlias
        End Get
        Set(ByVal value As String)
            mplAlias = value
        End Set
    End Property
    Public Property Paid() As Integer
        Get
            Return mpaid
        End Get
        Set(ByVal value As Integer)
            mpaid = value
        End Set
    End Property
End Class
