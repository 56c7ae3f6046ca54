''' <summary>
''' Checks the money shown to the user. This covers payout splits and hand edits, the percent row's
''' Default and Cancel, places before any score, payouts split over ties, and the jackpot paid by
''' lones. LeaderRow finds a player's row in the Leaders grid. JackpotNight sets up a scored night
''' with a $2 jackpot and any lones to be given.
''' </summary>
Public Class MoneyTests
    ''' <summary>The Leaders grid row of a player: name in column 0 (maybe starred), payout in 2.</summary>
    Private Shared Function LeaderRow(main As frmMain, name As String) As ListViewItem
        Return main.lvLeaderView.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(0).Text.EndsWith(name))
    End Function

    <Fact>
    Public Sub PayoutsSplitByPercentAndFollowHandEdits()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Dim payouts = Controller.Singleton.PayoutState
                   Ui.EnterTab(main, main.tbPayout)
                   main.cmdClear.PerformClick()
                   ' After Clear, the whole $80 pool is unassigned.
                   Assert.Equal(80D, payouts.GetRemainingPayout())
                   main.cmdResetPayouts.PerformClick()
                   ' Reset splits the pool into 40, 24 and 16, which are 50, 30 and 20 percent of
                   ' 80.
                   Assert.Equal({40D, 24D, 16D}, Enumerable.Range(0, 3).Select(Function(i) payouts.nmPayout(i).Value).ToArray())
                   payouts.nmPayout(0).Value = 30
                   ' Lowering the first payout to 30 leaves 80 - 30 - 24 - 16 = 10 unassigned. The
                   ' label shows that 10, and PayoutObj reads back the 30.
                   Assert.Equal(10D, payouts.GetRemainingPayout())
                   Assert.Equal("$10.00", main.lblRemainingPayout.Text)
                   Assert.Equal(30D, CDec(payouts.PayoutObj(2, 0, False)))
               End Sub)
    End Sub

    <Fact>
    Public Sub DefaultAndCancelGiveTheWholePercentRowBack()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Dim row = Function() {main.percent0301.Value, main.percent0302.Value, main.percent0303.Value}
                   main.percent0301.Value = 80
                   main.percent0302.Value = 60
                   Ui.Raise(main, "btnDefault_Click", main.btnDefault)
                   ' Default restores 50, 30 and 20 even though the first two boxes had been set
                   ' to 80 and 60, more than 100 together.
                   Assert.Equal({50D, 30D, 20D}, row())
                   Dim settings = Global.LeaderBoard.My.MySettings.Default
                   main.percent0301.Value = 80
                   main.percent0302.Value = 60
                   Ui.Raise(main, "ButtonCancel_Click", main.ButtonCancel)
                   ' Cancel returns each box to its stored setting, whatever that holds.
                   Assert.Equal({CDec(settings.percent0301), CDec(settings.percent0302), CDec(settings.percent0303)}, row())
               End Sub)
    End Sub

    <Fact>
    Public Sub BeforeAnyScoreEveryoneStandsFirst()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Ui.EnterTab(main, main.tbResults)
                   Assert.NotEmpty(main.lvWinnerView.Items)
                   Assert.All(main.lvWinnerView.Items.Cast(Of ListViewItem)(), Sub(i) Assert.Equal("01", i.SubItems(3).Text))
                   Ui.EnterTab(main, main.tbLeaders)
                   Assert.All(main.lvLeaderView.Items.Cast(Of ListViewItem)(), Sub(i) Assert.Equal("1", i.SubItems(1).Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub LeadersRankWithPayoutsAndSplitTies()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   ' The third payout is set to 1. The three players tied for third share it, so 1
                   ' / 3 rounds to $0.33 each, and Frank below them gets $0.00.
                   Controller.Singleton.PayoutState.nmPayout(2).Value = 1
                   ' Alice 10, Bob 9, then Carol, Dave and Erin tie for third.
                   For Each entry In {Tuple.Create(1, 10), Tuple.Create(2, 9), Tuple.Create(3, 8), Tuple.Create(4, 8), Tuple.Create(5, 8), Tuple.Create(6, 2)}
                       ScoreTests.EnterScore(main, entry.Item1, entry.Item2)
                   Next
                   Ui.EnterTab(main, main.tbLeaders)
                   Assert.Equal("$40.00", LeaderRow(main, "Alice Archer").SubItems(2).Text)
                   Assert.Equal("$24.00", LeaderRow(main, "Bob Baker").SubItems(2).Text)
                   Assert.Equal("$0.33", LeaderRow(main, "Erin Evans").SubItems(2).Text)
                   Assert.Equal("$0.00", LeaderRow(main, "Frank Fisher").SubItems(2).Text)
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
                   ' The page is exported at a round's end, or as the Settings tab is entered.
                   Controller.Singleton.Leader.UpdateHTMLExport("1")
                   Dim page = File.ReadAllText(Controller.Singleton.Leader.GetHTMLpath())
                   Dim circle = page.Substring(0, page.IndexOf("In The Hunt"))
                   ' Erin, who shares a paid place, must appear before the In The Hunt heading of
                   ' the exported page.
                   Assert.Contains("Erin Evans", circle)
               End Sub)
    End Sub

    ''' <summary>Bumps for two players make a $2 jackpot; lones are entered as given.</summary>
    Private Shared Function JackpotNight(lones As Dictionary(Of Integer, String)) As frmMain
        ' Players 1 and 2 each get one bump, which makes the $2 jackpot. Each lone entry first
        ' gives its player a score of 8, then sets the lones combo to the given text.
        Dim main = ScoreTests.OpenScores()
        For id = 1 To 2
            ScoreTests.SelectPlayer(main, id)
            main.comboBumpsPlayer.SelectedValue = 1
        Next
        For Each lone In lones
            ScoreTests.EnterScore(main, lone.Key, 8)
            main.comboLonesPlayer.SelectedItem = lone.Value
        Next
        Ui.EnterTab(main, main.tbResults)
        Return main
    End Function

    <Fact>
    Public Sub TheJackpotGoesToTheMostLones()
        Ui.Run(Sub()
                   ' Players 3 and 4 have one lone each and player 5 none. The $2 therefore pays
                   ' two entries of $1.00, and the third entry stays empty.
                   JackpotNight(New Dictionary(Of Integer, String) From {{3, "01"}, {4, "01"}, {5, "00"}})
                   Dim jackpot = Controller.Singleton.Jackpot
                   Assert.Equal("$2.00", Controller.Singleton.Helper.GetJackpot())
                   Assert.Equal({"$1.00", "$1.00"}, {jackpot(0), jackpot(1)})
                   Assert.True(String.IsNullOrEmpty(jackpot(2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub NobodyIsPaidTheJackpotWithoutLones()
        Ui.Run(Sub()
                   JackpotNight(New Dictionary(Of Integer, String))
                   ' With no lones, all eight jackpot entries stay empty.
                   Assert.All(Enumerable.Range(0, 8), Sub(i) Assert.True(String.IsNullOrEmpty(Controller.Singleton.Jackpot(i))))
               End Sub)
    End Sub

    <Fact>
    Public Sub ABumpPaidTickIsKept()
        Ui.Run(Sub()
                   Dim main = JackpotNight(New Dictionary(Of Integer, String))
                   ' The row is found by its Tag, which holds the player id. Once ticked, bump
                   ' entry 0102 reads 1, and the tick must still be there after the Results tab is
                   ' entered again.
                   Dim row = Function() main.lvBumpView.Items.Cast(Of ListViewItem)().Single(Function(i) CInt(i.Tag) = 1)
                   row().Checked = True
                   Assert.Equal("1", CStr(Controller.Singleton.BumpColl("0102")))
                   Ui.EnterTab(main, main.tbResults)
                   Assert.True(row().Checked)
               End Sub)
    End Sub
End Class
