''' <summary>One short test for each job that the build alone brought to work.</summary>
Public Class JobTests
    <Fact>
    Public Sub TheRosterListsAPlayersTablesPartnersAndOpponents()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Ui.EnterTab(main, main.tbRoster)
                   ' The player is found by name rather than by position. If the name were
                   ' missing, FindIndex would give -1 and no player would be chosen.
                   main.comboRosterPlayer.SelectedIndex = main.comboRosterPlayer.Items.Cast(Of PlayerItem)().ToList().FindIndex(Function(p) p.Name = "Alice Archer")
                   ' Round, table, partner, first and second opponent.
                   Dim rows = main.lvRoster.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", {0, 1, 2, 4, 6}.Select(Function(c) i.SubItems(c).Text))).ToArray()
                   ' Alice sits at table 01 in all three rounds, with a different partner each
                   ' round. Round and table are compared as the two-digit text the list shows.
                   Assert.Equal({"01|01|Bob Baker|Carol Cooper|Dave Dyer", "02|01|Erin Evans|Bob Baker|Frank Fisher", "03|01|Hank Hill|Carol Cooper|Frank Fisher"}, rows)
               End Sub)
    End Sub

    <Fact>
    Public Sub AnAliasIsKeptOnceAndTheNextPlayerFollows()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Ui.EnterTab(main, main.tbAlias)
                   ' An alias is saved by typing it and raising KeyUp with Enter. The lambda
                   ' repeats that for each name.
                   Dim save = Sub(text As String)
                                  main.txtAliasCtrl.Text = text
                                  Ui.Raise(main, "txtAliasCtrl_KeyUp", main.txtAliasCtrl, New KeyEventArgs(Keys.Enter))
                              End Sub
                   Dim first = CType(main.cmbPlayerName.SelectedItem, PlayerItem)
                   save("Ace")
                   Assert.Equal("Ace", Controller.Singleton.PlayerAlias.GetAlias(first.ID))
                   ' After a save, the name combo has moved on to another player, so the second
                   ' player is the next one without an alias.
                   Dim second = CType(main.cmbPlayerName.SelectedItem, PlayerItem)
                   Assert.NotEqual(first.ID, second.ID)
                   ' This differs from Ace only in case, so it counts as a duplicate. The error
                   ' label is set, and the second player is left with no alias.
                   save("ace")
                   Assert.Equal("Duplicate Name", main.lblErrorMsg.Text)
                   Assert.Equal("", Controller.Singleton.PlayerAlias.GetAlias(second.ID))
                   ' A click sets the state; under Mono only that raises CheckStateChanged.
                   main.chkPaidAlias.CheckState = CheckState.Checked
                   Assert.Equal(1, CInt(Controller.Singleton.PlayerList.getPaid(CInt(second.ID))))
                   ' Spaces around an alias are not kept, so the duplicate check still finds it.
                   save(" Deuce ")
                   Assert.Equal("Deuce", Controller.Singleton.PlayerAlias.GetAlias(second.ID))
               End Sub)
    End Sub

    <Fact>
    Public Sub DetailsShowEachRoundAndThePlayerWindowFollowsTheChoice()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   ' Alice gets 7 and Bob 5 in round 1. The detail row shows Alice's score as 07.
                   ' The player window's total is trimmed before comparing, so only the bare
                   ' number is checked.
                   ScoreTests.EnterScore(main, 1, 7)
                   ScoreTests.EnterScore(main, 2, 5)
                   Ui.EnterTab(main, main.tbDetails)
                   Dim alice = main.lvGameDetail.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = "Alice Archer")
                   Assert.Equal("07", alice.SubItems(1).Text)
                   Dim totals As New List(Of String)
                   ' This handler runs when the player window is shown. It reads the total once
                   ' for the player the window opened on, then again after Bob is chosen. The
                   ' second read shows the label follows the choice.
                   Ui.OnDialog = Sub(f)
                                     Dim game = CType(f, frmPlayerGame)
                                     totals.Add(game.lblTotal.Text)
                                     game.cboPlayers.SelectedIndex = game.cboPlayers.Items.Cast(Of PlayerItem)().ToList().FindIndex(Function(p) p.Name.EndsWith("Bob Baker"))
                                     totals.Add(game.lblTotal.Text)
                                 End Sub
                   ' Alice's row is focused before the double-click, which is why the first total
                   ' read is her 7.
                   main.lvGameDetail.FocusedItem = alice
                   Ui.Raise(main, "lvGameDetail_MouseDoubleClick", main.lvGameDetail, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                   Assert.Equal({"7", "5"}, totals.Select(Function(t) t.Trim()).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub LeadersShareAPlaceOnATieAndSortByColumn()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   ' Alice and Bob tie on 10 and share place 1. Carol, on 6, is placed 3 rather
                   ' than 2 because the tie uses up two places.
                   ScoreTests.EnterScore(main, 1, 10)
                   ScoreTests.EnterScore(main, 2, 10)
                   ScoreTests.EnterScore(main, 3, 6)
                   Ui.EnterTab(main, main.tbLeaders)
                   Dim place = Function(name As String) main.lvLeaderView.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text.EndsWith(name)).SubItems(1).Text
                   Assert.Equal({"1", "1", "3"}, {place("Alice Archer"), place("Bob Baker"), place("Carol Cooper")})
                   Ui.Raise(main, "lvLeaderView_ColumnClick", main.lvLeaderView, New ColumnClickEventArgs(3))
                   Dim scores = main.lvLeaderView.Items.Cast(Of ListViewItem)().Select(Function(i) CInt(i.SubItems(3).Text)).ToList()
                   ' A column click may sort either way, so column 3 is only required to be in
                   ' order, ascending or descending.
                   Assert.True(scores.SequenceEqual(scores.OrderBy(Function(s) s)) OrElse scores.SequenceEqual(scores.OrderByDescending(Function(s) s)))
               End Sub)
    End Sub

    <Fact>
    Public Sub FeesLessExpensesMakeThePayoutAndFinesTheJackpot()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   ScoreTests.SelectPlayer(main, 1)
                   main.comboBumpsPlayer.SelectedValue = 2
                   main.comboWoodsPlayer.SelectedValue = 1
                   ' The jackpot is read right after the two combos are set, so it already counts
                   ' them: 2 bumps and 1 wood give $3.00.
                   Assert.Equal("$3.00", Controller.Singleton.Helper.GetJackpot())
                   Ui.EnterTab(main, main.tbPayout)
                   main.txtExpense.Text = "20"
                   ' Setting Text alone does not validate, so Validated is raised by hand. An
                   ' expense of 20 leaves the $60.00 payout, which is the $80 pool in MoneyTests
                   ' less 20.
                   Ui.Raise(main, "txtExpense_Validated", main.txtExpense)
                   Assert.Equal("$60.00", main.lblTotalPayout.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AColourThemeColoursTheListsAndIsKept()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   ' Unchecking first makes the next assignment a real change, so CheckedChanged
                   ' fires even if Ocean was already the theme.
                   main.RadioOcean.Checked = False
                   main.RadioOcean.Checked = True
                   Assert.Equal("Ocean", Global.LeaderBoard.My.MySettings.Default.ColorTheme)
                   Assert.Equal(main.pictureBoxOcean1.BackColor, Common.AlternateColor1)
                   ' After the fee list is redrawn, its first row must carry the new theme's first
                   ' alternate colour.
                   Controller.Singleton.EntryFee.UpdateEntryFee()
                   Assert.Equal(main.pictureBoxOcean1.BackColor, main.lvEntryFee.Items(0).BackColor)
                   ' A visit to the System Settings grid keeps the theme.
                   Ui.Raise(main, "PropertyGrid_Leave", main.PropertyGrid)
                   Assert.Equal(main.pictureBoxOcean2.BackColor, Common.AlternateColor2)
               End Sub)
    End Sub

    <Fact>
    Public Sub ThePercentHelpShowsItsText()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Ui.Raise(main, "btnHelpPercent_Click", main.btnHelpPercent)
                   ' Only the start of the message is matched, so the help wording after its
                   ' heading can change.
                   Assert.Contains(Ui.Shown, Function(t) t.StartsWith("Help: Setup Percentages"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheRosterWithNoPlayerChosenShowsNoError()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Ui.EnterTab(main, main.tbRoster)
                   ' Clearing the choice and entering the tab again makes the roster refresh with
                   ' no player chosen. That case must not show an error message.
                   main.comboRosterPlayer.SelectedIndex = -1
                   Ui.EnterTab(main, main.tbRoster)
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
               End Sub)
    End Sub
End Class
