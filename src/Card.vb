''' <summary>
''' Models a playing card as a rank and a suit, with None (0) marking a card that has no value yet.
''' The constructor starts at None, and SetValues fills both at once. ToString joins the two enum
''' names with a dash, so the Queen of Hearts gives "Queen-Hearts".
''' </summary>
Public Class Card
    Public Enum eRank
        None = 0
        Ace = 1
        Two = 2
        Three = 3
        Four = 4
        Five = 5
        Six = 6
        Seven = 7
        Eight = 8
        Nine = 9
        Ten = 10
        Jack = 11
        Queen = 12
        King = 13
    End Enum
    Public Enum eSuit
        None = 0
        Spades
        Hearts
        Clubs
        Diamonds
    End Enum
    Private rankValue As eRank
    Private suitValue As eSuit

    Public Sub New()
        Me.rank = eRank.None
        Me.suit = eSuit.None
    End Sub
    Public Sub SetValues(ByVal rankValue As eRank, ByVal suitValue As eSuit)
        Me.rank = rankValue
        Me.suit = suitValue
    End Sub
    Public Overrides Function ToString() As String
        Return Me.rank.ToString + "-" + Me.suit.ToString
    End Function
    Public Property rank As eRank
        Get
            Return rankValue
        End Get
        Set(ByVal value As eRank)
            rankValue = value
        End Set
    End Property
    Public Property suit As eSuit
        Get
            Return suitValue
        End Get
        Set(ByVal value As eSuit)
            suitValue = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True for Ace (1) and for Jack, Queen and King (11 to 13). Ranks Two to Ten and None
    ''' return False.
    ''' </summary>
    Public Function isJacksOrBetter() As Boolean
        If (Me.rank = eRank.Ace) Then
            Return True
        ElseIf (Me.rank >= eRank.Jack) Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
