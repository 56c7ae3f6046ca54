''' <summary>
''' The 52-card deck a PokerHand deals from. Card ids run 1 to 52 in the order SetCard and
''' GetImageName use: Ace to King of Spades, then Hearts, Clubs and Diamonds. New does no work,
''' since every PokerHand makes a deck; the ids are laid out on the first pull.
''' </summary>
Public Class Deck
    Private Shared ReadOnly _random As New Random()
    Private _remaining As List(Of Integer)

    ''' <summary>
    ''' Deals a random card that this deck has not dealt before.
    ''' </summary>
    Public Function pullCard() As Card
        If _remaining Is Nothing Then _remaining = Enumerable.Range(1, 52).ToList()

        Dim index As Integer = _random.Next(_remaining.Count)
        Dim id As Integer = _remaining(index)
        _remaining.RemoveAt(index)

        Dim dealt As New Card
        dealt.SetValues(CType((id - 1) Mod 13 + 1, Card.eRank), CType((id - 1) \ 13 + 1, Card.eSuit))
        Return dealt
    End Function
End Class
