''' <summary>
''' Scores a five-card poker hand as one Long so that stronger hands compare higher, and records the
''' name of the category it found. score tries the category checks from strongest to weakest, and
''' the first match picks the ePokerScore base. Each check leaves its tie-break in the shared bonus
''' field, and StraightBonus and FlushBonus carry partial values between the straight, flush and
''' combined checks. Tie-breaks are base-13 numbers: ranks are mapped so an ace counts 12 and a two
''' counts 0, and the weights 28561, 2197, 169, 13 and 1 put the deciding cards in the higher
''' digits. Every non-empty hand above high card also gets OFFSET added. The checks compare only
''' neighbouring positions, so they expect ranks in ascending order, with empty slots (rank 0) first
''' and an ace (rank 1) ahead of the other cards.
''' </summary>
Public Class PokerLogic
    ''' <summary>
    ''' bonus holds the tie-break of the last check that matched. StraightBonus and FlushBonus keep
    ''' the straight and flush parts so the straight-flush and royal-flush checks can add them
    ''' together. score zeroes all three before each hand.
    ''' </summary>
    Private bonus, StraightBonus, FlushBonus As Long
    ''' <summary>
    ''' Added for every category above high card. It exceeds the largest five-digit base-13 value,
    ''' 12 × 30941 = 371292, so a high card (at most 100000 + 371292 = 471292) stays below the
    ''' smallest pair score, 150000 + 375000 = 525000.
    ''' </summary>
    Private Const OFFSET As Integer = 375000
    ''' <summary>
    ''' Category name from the latest score call, read back through GetHandAsString.
    ''' </summary>
    Private HandAsStr As String

    ''' <summary>
    ''' Empty slots sort first, so a zero rank in the last position means no card at all. score then
    ''' returns 0 and leaves the name as Empty.
    ''' </summary>
    Private Function isEmptyHand(h As PokerHand) As Boolean
        If h.GetCardRank(4) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Compares the suits of neighbouring cards. On a match it stores the all-five-cards high value
    ''' in both bonus and FlushBonus, even when it is called only as part of another check.
    ''' </summary>
    Private Function isFlush(h As PokerHand) As Boolean
        If h.GetCardSuit(0) = h.GetCardSuit(1) And h.GetCardSuit(1) = h.GetCardSuit(2) And h.GetCardSuit(2) = h.GetCardSuit(3) And h.GetCardSuit(3) = h.GetCardSuit(4) Then
            bonus = CalculateNonCriticalCardsHigh(h)
            FlushBonus = bonus
            Return True
        Else
            Return False
        End If
    End Function

    Private Function isStraight(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        ' Ascending consecutive ranks; the rank(0) > 0 guard stops empty slots counting as a run.
        ' Because an ace is rank 1, this also accepts A-2-3-4-5, which is scored by its top card:
        ' (5 - 2) × 28561 = 85683.
        If (h.GetCardRank(0) > 0 And h.GetCardRank(0) = h.GetCardRank(1) - 1 And h.GetCardRank(1) = h.GetCardRank(2) - 1 And
        h.GetCardRank(2) = h.GetCardRank(3) - 1 And h.GetCardRank(3) = h.GetCardRank(4) - 1) Then
            bonus = CalculateBonus(h.GetCardRank(4), 28561)
            StraightBonus = bonus
            flag = True
        End If

        ' Ace-high straight, which sorting lays out as 1,10,11,12,13. It is scored by the ace, 12
        ' × 28561 = 342732, above a king-high straight at 11 × 28561 = 314171.
        If (h.GetCardRank(1) = 10 And h.GetCardRank(2) = 11 And h.GetCardRank(3) = 12 And h.GetCardRank(4) = 13 And
        h.GetCardRank(0) = 1) Then
            bonus = CalculateBonus(h.GetCardRank(0), 28561)
            StraightBonus = bonus
            flag = True
        End If

        Return flag
    End Function

    Private Function isFiveOfAKind(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        ' In ascending order, equal first and last ranks mean all five ranks match. score tests
        ' this first because such a hand also fits the four-of-a-kind, full-house and lower
        ' patterns.
        If h.GetCardRank(4) > 0 And h.GetCardRank(0) = h.GetCardRank(4) Then
            bonus = CalculateBonus(h.GetCardRank(4), 28561)
            flag = True
        End If

        Return flag
    End Function

    Private Function isRoyalFlush(h As PokerHand) As Boolean
        Dim flag As Boolean = False
        ' VB's And does not short-circuit, so isStraight and isFlush both run here and set
        ' StraightBonus and FlushBonus even when the rank test fails.
        If isStraight(h) And isFlush(h) And h.GetCardRank(0) = 1 And h.GetCardRank(1) = 10 And h.GetCardRank(2) = 11 And
        h.GetCardRank(3) = 12 And h.GetCardRank(4) = 13 Then
            ' For A,10,J,Q,K this is 342732 plus the flush high value of mapped ranks 8,9,10,11,12
            ' (368714), giving 711446.
            bonus = StraightBonus + FlushBonus
            flag = True
        End If

        Return flag
    End Function

    ''' <summary>
    ''' Relies on the isStraight call in its own condition having just set StraightBonus, then
    ''' replaces FlushBonus with a value that depends on whether the straight is ace-high.
    ''' </summary>
    Private Function isStraightFlush(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        If isStraight(h) And isFlush(h) Then
            If (h.GetCardRank(1) = 10 And h.GetCardRank(2) = 11 And h.GetCardRank(3) = 12 And h.GetCardRank(4) = 13 And
            h.GetCardRank(0) = 1) Then
                FlushBonus = CalculateNonCriticalCardsHigh(h)
            Else
                ' The rotated value moves the highest mapped card into the lowest digit. A-2-3-4-5
                ' gives 12 + 0 × 13 + 1 × 169 + 2 × 2197 + 3 × 28561 = 90258, so the ace counts
                ' low.
                FlushBonus = CalculateNonCriticalCards(h)
            End If

            bonus = StraightBonus + FlushBonus
            flag = True
        End If

        Return flag
    End Function

    ''' <summary>
    ''' There are two layouts: quads at 0-3 with the kicker at 4, or quads at 1-4 with the kicker at
    ''' 0. The quad rank takes the top digit and the kicker the lowest, so 3,K,K,K,K gives 11 ×
    ''' 28561 + 1 = 314172.
    ''' </summary>
    Private Function isFourOfAKind(h As PokerHand) As Boolean
        Dim flag As Boolean = False
        If h.GetCardRank(3) > 0 And h.GetCardRank(0) = h.GetCardRank(1) And h.GetCardRank(1) = h.GetCardRank(2) And
        h.GetCardRank(2) = h.GetCardRank(3) Then
            bonus = CalculateBonus(h.GetCardRank(3), 28561)
            bonus += CalculateNonCriticalCards1(h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(4) > 0 And h.GetCardRank(1) = h.GetCardRank(2) And h.GetCardRank(2) = h.GetCardRank(3) And
        h.GetCardRank(3) = h.GetCardRank(4) Then
            bonus = CalculateBonus(h.GetCardRank(4), 28561)
            bonus += CalculateNonCriticalCards1(h.GetCardRank(0))
            flag = True
        End If

        Return flag
    End Function

    ''' <summary>
    ''' The layouts are a pair at 0-1 with trips at 2-4, or trips at 0-2 with a pair at 3-4. Trips
    ''' weigh 28561 and the pair 2197, so trips decide first: 8,8,8,K,K gives 6 × 28561 + 11 × 2197
    ''' = 195533.
    ''' </summary>
    Private Function isFullHouse(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        If h.GetCardRank(1) > 0 And h.GetCardRank(4) > 0 And h.GetCardRank(0) = h.GetCardRank(1) And
        h.GetCardRank(2) = h.GetCardRank(3) And h.GetCardRank(3) = h.GetCardRank(4) Then
            bonus = CalculateBonus(h.GetCardRank(1), 2197)
            bonus += CalculateBonus(h.GetCardRank(4), 28561)
            flag = True
        ElseIf h.GetCardRank(2) > 0 And h.GetCardRank(4) > 0 And h.GetCardRank(0) = h.GetCardRank(1) And
        h.GetCardRank(1) = h.GetCardRank(2) And h.GetCardRank(3) = h.GetCardRank(4) Then
            bonus = CalculateBonus(h.GetCardRank(2), 28561)
            bonus += CalculateBonus(h.GetCardRank(4), 2197)
            flag = True
        End If

        Return flag
    End Function

    ''' <summary>
    ''' Trips can sit at 0-2, 1-3 or 2-4, and the other two cards are kickers. The trip weight 169
    ''' exceeds the most two kickers can add (12 × 13 + 12 = 168). score tries this only after full
    ''' house, because the trips of a full house also match here.
    ''' </summary>
    Private Function isThreeOfAKind(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        If h.GetCardRank(2) > 0 And h.GetCardRank(0) = h.GetCardRank(1) And h.GetCardRank(1) = h.GetCardRank(2) Then
            bonus = CalculateBonus(h.GetCardRank(2), 169)
            bonus += CalculateNonCriticalCards2(h.GetCardRank(3), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(3) > 0 And h.GetCardRank(1) = h.GetCardRank(2) And h.GetCardRank(2) = h.GetCardRank(3) Then
            bonus = CalculateBonus(h.GetCardRank(3), 169)
            bonus += CalculateNonCriticalCards2(h.GetCardRank(0), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(4) > 0 And h.GetCardRank(2) = h.GetCardRank(3) And h.GetCardRank(3) = h.GetCardRank(4) Then
            bonus = CalculateBonus(h.GetCardRank(4), 169)
            bonus += CalculateNonCriticalCards2(h.GetCardRank(0), h.GetCardRank(1))
            flag = True
        End If

        Return flag
    End Function

    Private Function isTwoPair(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        ' Three layouts: pairs at 0-1/2-3 (kicker 4), 0-1/3-4 (kicker 2), or 1-2/3-4 (kicker 0).
        ' The higher pair takes weight 2197, the other pair 169, and the kicker weight 1. Aces sort
        ' first but count high, so a pair of aces in front (at 1-2 behind an empty slot) is the
        ' higher pair.
        If h.GetCardRank(1) > 0 And h.GetCardRank(3) > 0 And h.GetCardRank(0) = h.GetCardRank(1) And
        h.GetCardRank(2) = h.GetCardRank(3) Then
            ' 3,3,9,9,K gives 1 × 169 + 7 × 2197 + 11 = 15559.
            bonus = CalculateBonus(h.GetCardRank(0), If(h.GetCardRank(0) = 1, 2197, 169))
            bonus += CalculateBonus(h.GetCardRank(3), If(h.GetCardRank(0) = 1, 169, 2197))
            bonus += CalculateNonCriticalCards1(h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(1) > 0 And h.GetCardRank(4) > 0 And h.GetCardRank(0) = h.GetCardRank(1) And
        h.GetCardRank(3) = h.GetCardRank(4) Then
            ' A,A,5,K,K gives aces 12 × 2197 = 26364, kings 11 × 169 = 1859 and the kicker 5 adds
            ' 3, for 28226.
            bonus = CalculateBonus(h.GetCardRank(1), If(h.GetCardRank(1) = 1, 2197, 169))
            bonus += CalculateBonus(h.GetCardRank(4), If(h.GetCardRank(1) = 1, 169, 2197))
            bonus += CalculateNonCriticalCards1(h.GetCardRank(2))
            flag = True
        ElseIf h.GetCardRank(2) > 0 And h.GetCardRank(4) > 0 And h.GetCardRank(1) = h.GetCardRank(2) And
        h.GetCardRank(3) = h.GetCardRank(4) Then
            bonus = CalculateBonus(h.GetCardRank(1), If(h.GetCardRank(1) = 1, 2197, 169))
            bonus += CalculateBonus(h.GetCardRank(4), If(h.GetCardRank(1) = 1, 169, 2197))
            bonus += CalculateNonCriticalCards1(h.GetCardRank(0))
            flag = True
        End If

        Return flag
    End Function

    ''' <summary>
    ''' Uses the same four pair positions and bonus as isOnePair, but a pair counts only when
    ''' h.isJacksOrBetter accepts the pair's first position.
    ''' </summary>
    Private Function isJacksOrBetter(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        If h.GetCardRank(1) > 0 And h.GetCardRank(0) = h.GetCardRank(1) And h.isJacksOrBetter(0) Then
            bonus = CalculateBonus(h.GetCardRank(0), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(2), h.GetCardRank(3), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(2) > 0 And h.GetCardRank(1) = h.GetCardRank(2) And h.isJacksOrBetter(1) Then
            bonus = CalculateBonus(h.GetCardRank(1), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(0), h.GetCardRank(3), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(3) > 0 And h.GetCardRank(2) = h.GetCardRank(3) And h.isJacksOrBetter(2) Then
            bonus = CalculateBonus(h.GetCardRank(2), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(0), h.GetCardRank(1), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(4) > 0 And h.GetCardRank(3) = h.GetCardRank(4) And h.isJacksOrBetter(3) Then
            bonus = CalculateBonus(h.GetCardRank(3), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(0), h.GetCardRank(1), h.GetCardRank(2))
            flag = True
        End If

        Return flag
    End Function

    ''' <summary>
    ''' The first adjacent equal pair found wins, and the zero-rank guards keep two empty slots from
    ''' counting as a pair. The pair weight 2197 exceeds the 2196 that three kickers can add at
    ''' most. For 4,J,J,K,A (sorted 1,4,11,11,13): 9 × 2197 + (2 + 11 × 13 + 12 × 169) = 21946.
    ''' </summary>
    Private Function isOnePair(h As PokerHand) As Boolean
        Dim flag As Boolean = False

        If h.GetCardRank(1) > 0 And h.GetCardRank(0) = h.GetCardRank(1) Then
            bonus = CalculateBonus(h.GetCardRank(0), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(2), h.GetCardRank(3), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(2) > 0 And h.GetCardRank(1) = h.GetCardRank(2) Then
            bonus = CalculateBonus(h.GetCardRank(1), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(0), h.GetCardRank(3), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(3) > 0 And h.GetCardRank(2) = h.GetCardRank(3) Then
            bonus = CalculateBonus(h.GetCardRank(2), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(0), h.GetCardRank(1), h.GetCardRank(4))
            flag = True
        ElseIf h.GetCardRank(4) > 0 And h.GetCardRank(3) = h.GetCardRank(4) Then
            bonus = CalculateBonus(h.GetCardRank(3), 2197)
            bonus += CalculateNonCriticalCards3(h.GetCardRank(0), h.GetCardRank(1), h.GetCardRank(2))
            flag = True
        End If

        Return flag
    End Function

    ''' <summary>
    ''' Always matches, so it ends the chain in score. Its value ranks all five cards with the
    ''' highest card in the top digit.
    ''' </summary>
    Private Function isHighCard(h As PokerHand) As Boolean
        bonus = CalculateNonCriticalCardsHigh(h)

        Return True
    End Function

    ''' <summary>
    ''' A lone kicker lands in the lowest digit, with weight 1.
    ''' </summary>
    Private Function CalculateNonCriticalCards1(c1 As Integer) As Long
        Dim HandValue(4) As Integer
        HandValue(0) = GetNumberRank(c1)
        HandValue(1) = 0
        HandValue(2) = 0
        HandValue(3) = 0
        HandValue(4) = 0

        Return CalculateBonusValue(HandValue)
    End Function

    ''' <summary>
    ''' Padding with three zeros and sorting ascending pushes the two mapped ranks to positions 3
    ''' and 4, lower first. Copying them to 0 and 1 gives the higher one weight 13. Kickers A and 5:
    ''' 0,0,0,3,12 becomes 3 + 12 × 13 = 159.
    ''' </summary>
    Private Function CalculateNonCriticalCards2(c1 As Integer, c2 As Integer) As Long
        Dim HandValue(4) As Integer
        HandValue(0) = GetNumberRank(c1)
        HandValue(1) = GetNumberRank(c2)
        HandValue(2) = 0
        HandValue(3) = 0
        HandValue(4) = 0
        SortHand(HandValue)
        HandValue(0) = HandValue(3)
        HandValue(1) = HandValue(4)
        HandValue(2) = 0
        HandValue(3) = 0
        HandValue(4) = 0

        Return CalculateBonusValue(HandValue)
    End Function

    ''' <summary>
    ''' Same padding approach for three kickers, which end in positions 0-2 lowest first, so they
    ''' weigh 1, 13 and 169.
    ''' </summary>
    Private Function CalculateNonCriticalCards3(c1 As Integer, c2 As Integer, c3 As Integer) As Long
        Dim HandValue(4) As Integer
        HandValue(0) = GetNumberRank(c1)
        HandValue(1) = GetNumberRank(c2)
        HandValue(2) = GetNumberRank(c3)
        HandValue(3) = 0
        HandValue(4) = 0
        SortHand(HandValue)
        HandValue(0) = HandValue(2)
        HandValue(1) = HandValue(3)
        HandValue(2) = HandValue(4)
        HandValue(3) = 0
        HandValue(4) = 0

        Return CalculateBonusValue(HandValue)
    End Function

    ''' <summary>
    ''' Four mapped ranks end in positions 0-3, lowest first, with weights 1 to 2197.
    ''' </summary>
    Private Function CalculateNonCriticalCards4(c1 As Integer, c2 As Integer, c3 As Integer, c4 As Integer) As Long
        Dim HandValue(4) As Integer
        HandValue(0) = GetNumberRank(c1)
        HandValue(1) = GetNumberRank(c2)
        HandValue(2) = GetNumberRank(c3)
        HandValue(3) = GetNumberRank(c4)
        HandValue(4) = 0
        SortHand(HandValue)
        HandValue(0) = HandValue(1)
        HandValue(1) = HandValue(2)
        HandValue(2) = HandValue(3)
        HandValue(3) = HandValue(4)
        HandValue(4) = 0

        Return CalculateBonusValue(HandValue)
    End Function

    ''' <summary>
    ''' All five mapped ranks are sorted ascending, so the highest card owns the 28561 digit; an ace
    ''' counts as 12 here, above a king.
    ''' </summary>
    Private Function CalculateNonCriticalCardsHigh(h As PokerHand) As Long
        Dim HandValue(4) As Integer
        HandValue(0) = GetNumberRank(h.GetCardRank(0))
        HandValue(1) = GetNumberRank(h.GetCardRank(1))
        HandValue(2) = GetNumberRank(h.GetCardRank(2))
        HandValue(3) = GetNumberRank(h.GetCardRank(3))
        HandValue(4) = GetNumberRank(h.GetCardRank(4))
        SortHand(HandValue)
        Return CalculateBonusValue(HandValue)
    End Function

    Private Function CalculateNonCriticalCards(h As PokerHand) As Long
        Dim HandValue(4) As Integer
        HandValue(0) = GetNumberRank(h.GetCardRank(0))
        HandValue(1) = GetNumberRank(h.GetCardRank(1))
        HandValue(2) = GetNumberRank(h.GetCardRank(2))
        HandValue(3) = GetNumberRank(h.GetCardRank(3))
        HandValue(4) = GetNumberRank(h.GetCardRank(4))
        SortHand(HandValue)
        ' The highest value moves from position 4 to position 0, the lowest weight, and the other
        ' four shift up one place.
        Dim i As Integer = HandValue(4)
        HandValue(4) = HandValue(3)
        HandValue(3) = HandValue(2)
        HandValue(2) = HandValue(1)
        HandValue(1) = HandValue(0)
        HandValue(0) = i
        Return CalculateBonusValue(HandValue)
    End Function

    ''' <summary>
    ''' Reads the array as a base-13 number with hand(4) as the most significant digit, so entries
    ''' are expected to be 0-12.
    ''' </summary>
    Private Function CalculateBonusValue(hand As Integer()) As Long
        Dim i As Integer
        Dim bonus As Long = 0

        For i = 0 To 4
            bonus += (13 ^ i) * hand(i)
        Next

        Return bonus
    End Function

    ''' <summary>
    ''' Ace (1) maps to 12 and ranks 2-13 map to 0-11, giving one base-13 digit with the ace on top.
    ''' </summary>
    Private Function GetNumberRank(rank As Integer) As Integer
        If rank = 1 Then
            Return 12
        Else
            Return rank - 2
        End If
    End Function

    ''' <summary>
    ''' Same mapping as GetNumberRank, multiplied by the digit weight the caller passes.
    ''' </summary>
    Private Function CalculateBonus(rank As Integer, weight As Long) As Long
        If rank = 1 Then
            rank = 12
        Else
            rank = rank - 2
        End If

        Return rank * weight
    End Function

    ''' <summary>
    ''' Base value per category, to which score adds OFFSET (except for high card) and the tie-break
    ''' bonus.
    ''' </summary>
    Public Enum ePokerScore
        none = 0
        HighCard = 100000
        OnePair = 150000
        JacksOrBetter = 200000
        TwoPair = 250000
        ThreeOfAKind = 300000
        Straight = 400000
        Flush = 800000
        Fullhouse = 1500000
        FourOfAKind = 3000000
        StraightFlush = 4000000
        RoyalFlush = 4500000
        FiveOfAKind = 6500000
    End Enum

    Public Enum eWeight
        HighestWeight = 99
        HighWeight = 70
        MidUpperWeight = 60
        MiddleWeight = 50
        MidLowWeight = 40
        LowWeight = 20
        LowestWeight = 1
    End Enum

    ''' <summary>
    ''' Sorts all five entries ascending in place.
    ''' </summary>
    Private Sub SortHand(hand As Integer())
        SelectionNumberSort(hand, 0, 4)
    End Sub

    ''' <summary>
    ''' Selection sort: for each position K, it finds the smallest value from K to max and swaps it
    ''' into K, so List(min..max) ends ascending.
    ''' </summary>
    Private Sub SelectionNumberSort(List As Integer(), min As Integer, max As Integer)
        Dim K As Integer, Location As Integer, Temp As Integer
        For K = min To max - 1
            Temp = List(K)
            Location = K
            For i = K + 1 To max
                If List(i) < Temp Then
                    Temp = List(i)
                    Location = i
                End If
            Next
            List(Location) = List(K)
            List(K) = Temp
        Next
    End Sub

    ''' <summary>
    ''' Resets the shared bonus fields, then tries the checks strongest first. The order matters
    ''' because each check tests only its own pattern and would also accept some stronger hands.
    ''' </summary>
    Public Function score(h As PokerHand) As Long
        Dim HandScore As Long
        bonus = 0
        StraightBonus = 0
        FlushBonus = 0
        ' High-card and empty hands reset this to 0 below.
        Dim KickerScore As Long = OFFSET
        HandAsStr = "Empty"

        If Not isEmptyHand(h) Then
            If isFiveOfAKind(h) Then
                HandScore = ePokerScore.FiveOfAKind
                HandAsStr = "5 of Kind"
            ElseIf isRoyalFlush(h) Then
                HandScore = ePokerScore.RoyalFlush
                HandAsStr = "Royal Flush"
            ElseIf isStraightFlush(h) Then
                HandScore = ePokerScore.StraightFlush
                HandAsStr = "Straight Flush"
            ElseIf isFourOfAKind(h) Then
                HandScore = ePokerScore.FourOfAKind
                HandAsStr = "4 of Kind"
            ElseIf isFullHouse(h) Then
                HandScore = ePokerScore.Fullhouse
                HandAsStr = "Full House"
            ElseIf isFlush(h) Then
                HandScore = ePokerScore.Flush
                HandAsStr = "Flush"
            ElseIf isStraight(h) Then
                HandScore = ePokerScore.Straight
                HandAsStr = "Straight"
            ElseIf isThreeOfAKind(h) Then
                HandScore = ePokerScore.ThreeOfAKind
                HandAsStr = "3 of Kind"
            ElseIf isTwoPair(h) Then
                HandScore = ePokerScore.TwoPair
                HandAsStr = "Two Pair"
            ElseIf isJacksOrBetter(h) Or isOnePair(h) Then
                HandScore = ePokerScore.OnePair
                HandAsStr = "One Pair"
            ElseIf isHighCard(h) Then
                KickerScore = 0
                HandScore = ePokerScore.HighCard
                HandAsStr = "High Card"
            Else
                KickerScore = 0
                HandScore = ePokerScore.none
            End If
        Else
            KickerScore = 0
        End If

        ' For the one-pair hand 4,J,J,K,A: 150000 + 375000 + 21946 = 546946.
        Return HandScore + KickerScore + bonus

    End Function

    ''' <summary>
    ''' Returns the name set by the latest score call, which is Empty for an empty hand.
    ''' </summary>
    Public Function GetHandAsString() As String
        Return HandAsStr
    End Function

End Class
