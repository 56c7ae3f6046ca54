''' <summary>
''' Checks the lotto draw and poker scoring. Draw raises the tab's Enter, clicks the draw button a
''' given number of times, and returns the drawn ids. Score builds a five-card PokerHand from card
''' ids so hands can be compared by their scores. Deck's own test pulls the full 52 cards.
''' </summary>
Public Class LottoTests
    Private Shared Function Draw(main As frmMain, count As Integer) As Integer()
        Ui.Raise(main, "tbLottoDraw_Enter", main.tbLottoDraw)
        For i = 1 To count
            Ui.Raise(main, "btnDrawCard_Click", main.btnDrawCard)
        Next
        ' LottoCards holds zeros in the places not yet drawn, so only the positive ids are
        ' returned.
        Return Controller.Singleton.Tournament.LottoCards.Where(Function(c) c > 0).ToArray()
    End Function

    <Fact>
    Public Sub DrawnCardsRankThePlayersHands()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   main.chkDrawJoker.Checked = False
                   Dim drawn = Draw(main, 10)
                   ' With the joker off, ten draws must give ten different ids, all within 1 to
                   ' 53.
                   Assert.Equal(10, drawn.Distinct().Count())
                   Assert.All(drawn, Sub(c) Assert.InRange(c, 1, 53))
                   ' The grid has been on screen, as when the user looks at it; Mono sorts only a
                   ' list whose window exists.
                   Dim shown = main.lvLottoView.Handle
                   Ui.EnterTab(main, main.tbResults)
                   Dim ranks = main.lvLottoView.Items.Cast(Of ListViewItem)().Select(Function(i) CLng(i.SubItems(cLottoView.eLottoView.rank + 1).Text)).ToList()
                   Assert.Equal(8, ranks.Count)
                   ' Ranks must read highest first, which holds only once the list has been
                   ' sorted.
                   Assert.Equal(ranks.OrderByDescending(Function(r) r), ranks)
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Ids follow Deck's layout, where id n is rank (n - 1) Mod 13 + 1 of suit (n - 1) \ 13 + 1.
    ''' </summary>
    Private Shared Function Score(ids As Integer()) As Long
        Dim hand As New PokerHand()
        For i = 0 To 4
            hand.SetCard(i, ids(i))
        Next
        Return hand.GetScore()
    End Function

    <Fact>
    Public Sub HandsRankAsPokerDoes()
        ' Ids 14 to 18 are ranks 1 to 5 of suit 2. Ids 1, 15, 29, 43 and 5 are ranks 1 to 5 spread
        ' over all four suits, a straight that is not a flush.
        Dim straightFlush = Score({14, 15, 16, 17, 18})
        Dim flush = Score({14, 16, 18, 20, 22})
        Dim straight = Score({1, 15, 29, 43, 5})
        Dim pairOfAces = Score({1, 14, 3, 5, 7})
        Dim pairOfTwos = Score({2, 15, 3, 5, 7})
        Assert.True(straightFlush > flush AndAlso flush > straight AndAlso straight > pairOfAces AndAlso pairOfAces > pairOfTwos)
    End Sub

    <Fact>
    Public Sub AcesUpTwoPairBeatsKingsUp()
        ' Ids 13 and 26 are both rank 13, and ids 12 and 25 are both rank 12, so this hand is
        ' kings and queens with a 7.
        Dim kingsUp = Score({13, 26, 12, 25, 7})
        ' Aces with twos and a 7; aces with queens, the 5 between them; aces with twos alone.
        Assert.True(Score({1, 14, 2, 15, 7}) > kingsUp)
        ' Id 38 works out to rank 12 of suit 3, which gives the second queen.
        Assert.True(Score({1, 14, 5, 12, 38}) > kingsUp)
        Assert.True(Score({1, 14, 2, 15, 0}) > kingsUp)
    End Sub

    <Fact>
    Public Sub TheDeckDealsEachCardOnce()
        Dim deck As New Deck()
        Dim cards = Enumerable.Range(1, 52).Select(Function(i) deck.pullCard().ToString()).ToList()
        ' All 52 pulls must be distinct and none may print None, so every id maps to a real rank
        ' and suit.
        Assert.Equal(52, cards.Distinct().Count())
        Assert.DoesNotContain(cards, Function(c) c.Contains("None"))
    End Sub

    <Fact>
    Public Sub ADrawGoesOnAfterAReloadWithoutRepeats()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   main.chkDrawJoker.Checked = True
                   ' With the joker box ticked, the first card drawn is 53.
                   Dim before = Draw(main, 1)
                   Assert.Equal({53}, before)
                   Dim file = Path.Combine(Ui.NewFolder(), "Lotto.EPC")
                   Controller.Singleton.xWrite.CreateSaveDoc(file, False)
                   Controller.DataFileLoaded = False
                   Assert.True(main.LoadAndRestore(file))
                   main.chkDrawJoker.Checked = False
                   main.chkDrawJoker.Checked = True
                   ' The box is toggled off and on after the reload, then 15 more cards are drawn.
                   ' They must still make 16 distinct cards together with the joker kept from
                   ' before the save.
                   Dim after = Draw(main, 15)
                   Assert.Equal(16, after.Distinct().Count())
               End Sub)
    End Sub
End Class
