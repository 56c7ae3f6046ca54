''' <summary>
''' Holds one lotto number as text, with a flag for whether it has been drawn. Match is stored as
''' the string "True" or "False" and converted on every get and set.
''' </summary>
Public Class CardItem

    Private CardIDValue As String
    Private MatchValue As String
    Public Sub New()
        Me.CardID = CStr(0)
        Me.Match = False
    End Sub
    Public Property CardID() As String
        Get
            Return CardIDValue
        End Get
        Set(ByVal value As String)
            CardIDValue = value
        End Set
    End Property
    Public Property Match() As Boolean
        Get
            Return CBool(MatchValue)
        End Get
        Set(ByVal value As Boolean)
            MatchValue = CStr(value)
        End Set
    End Property

End Class
