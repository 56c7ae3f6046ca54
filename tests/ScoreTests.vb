''' <summary>
''' Checks score entry as the user makes it. EnterScore picks the player by id and then the score by
''' its two-digit text. Each combo is first marked in HasFocusCtrl, the way a user's focus would be.
''' OpenScores loads the sample, answers No to prompts, turns off auto-adding a partner, ticks
''' checkAll and enters the Scores tab. The tests cover round advance, single-score saves, keeping
''' an earlier round chosen, and the end of the last round.
''' </summary>
Public Class ScoreTests
    ''' <summary>Picks the player by name and the score as the user does, each combo in focus.</summary>
    Friend Shared Sub EnterScore(main As frmMain, id As Integer, score As Integer)
        SelectPlayer(main, id)
        Controller.Singleton.EnterScores.HasFocusCtrl = main.comboScorePlayer
        ' A score is chosen by its text, so 7 becomes "07".
        main.comboScorePlayer.SelectedItem = score.ToString("00")
    End Sub

    Friend Shared Sub SelectPlayer(main As frmMain, id As Integer)
        Controller.Singleton.EnterScores.HasFocusCtrl = main.comboPlayerName
        ' The player is found by ID, not by position in the combo.
        main.comboPlayerName.SelectedIndex = main.comboPlayerName.Items.Cast(Of PlayerItem)().ToList().FindIndex(Function(p) CInt(p.ID) = id)
    End Sub

    Friend Shared Function OpenScores() As frmMain
        Dim main = Ui.LoadSample()
        Ui.Answer = "No"
        ' With partner auto-add off, one entry saves one score.
        ' SavingAScoreChangesNoOtherAndKeepsThePlayer relies on this.
        main.chkAutoAddPartner.Checked = False
        main.checkAll.Checked = True
        Ui.EnterTab(main, main.tbScore)
        Return main
    End Function

    Private Shared Function Score(round As Integer, id As Integer) As String
        Return Controller.Singleton.ScoreColl.getScore2(round.ToString("00"), id.ToString("00"))
    End Function

    <Fact>
    Public Sub NameEntryAdvancesTheRound()
        Ui.Run(Sub()
                   Dim main = OpenScores()
                   For id = 1 To 8
                       ' Scoring all eight players completes round 1. The message then names round
                       ' 1 as over and round 2 of 3 as starting, and player 5's 5 is stored as 05.
                       EnterScore(main, id, id)
                   Next
                   Assert.Contains("Round Over: Round 1 is over." & vbCrLf & "Round 2 of 3 starts now.", Ui.Shown)
                   Assert.Equal(2, Controller.Singleton.Tournament.CurrentRound)
                   Assert.Equal("05", Score(1, 5))
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SavingAScoreChangesNoOtherAndKeepsThePlayer()
        Ui.Run(Sub()
                   Dim main = OpenScores()
                   EnterScore(main, 3, 4)
                   Assert.Equal("04", Score(1, 3))
                   ' Only player 3's round-1 score is non-empty, so the save reached no other
                   ' player.
                   Assert.Equal(1, Enumerable.Range(1, 8).Count(Function(id) Score(1, id) <> ""))
                   Assert.Equal(3, CInt(CType(main.comboPlayerName.SelectedItem, PlayerItem).ID))
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEarlierRoundStaysChosenWhenTheTabIsEnteredAgain()
        Ui.Run(Sub()
                   Dim main = OpenScores()
                   For id = 1 To 8
                       EnterScore(main, id, 4)
                   Next
                   ' Round 1 is full at this point and the tournament has moved to round 2, so
                   ' choosing 01 goes back to an earlier round.
                   Controller.Singleton.EnterScores.HasFocusCtrl = main.comboSelectRnd
                   main.comboSelectRnd.SelectedItem = "01"
                   ' Mono raises Enter again on every drop-down of a Scores combo.
                   Ui.Raise(main, "tbScore_Enter", main.tbScore)
                   Assert.Equal("01", main.comboSelectRnd.Text)
                   EnterScore(main, 2, 9)
                   ' The score of 9 lands in round 1, and round 2 stays blank for player 2.
                   Assert.Equal("09", Score(1, 2))
                   Assert.Equal("", Score(2, 2))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheLastRoundEndsOnceAndStopsTheClock()
        Ui.Run(Sub()
                   Dim main = OpenScores()
                   ' The clock is started through the timer's start handler. It must be stopped
                   ' once the last round ends.
                   Controller.Singleton.Timer.cmdTourneyStartClick()
                   Assert.True(main.TourneyTimer.Enabled)
                   ' Three rounds of eight scores end the tournament. The end message must appear
                   ' exactly once, and no score-combo message may appear.
                   For round = 1 To 3
                       For id = 1 To 8
                           EnterScore(main, id, 4)
                       Next
                   Next
                   Assert.Single(Ui.Shown.Where(Function(t) t = "Round Over: The tournament is over."))
                   Assert.False(main.TourneyTimer.Enabled)
                   ' After the last round, the Results tab is the selected tab.
                   Assert.Same(main.tbResults, main.tabMain.SelectedTab)
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error") OrElse t.StartsWith("ComboScorePlayer"))
               End Sub)
    End Sub
End Class

''' <summary>
''' Checks table entry mode, where a table is chosen and only its players are offered. Each test
''' turns the mode on and clicks name entry in Finally, so later tests start in name entry.
''' </summary>
Public Class TableEntryTests
    ''' <summary>A team tournament of 4 teams at 2 tables over 3 rounds, in the file format.</summary>
    Private Shared Function WriteTeamFile() As String
        ' Builds a minimal team file: the tournament info, four team keys and three rounds. Each
        ' seats entry lists one round's pairings, so round 2 puts teams 1 and 3 at table 1 and
        ' teams 2 and 4 at table 2.
        Dim info = "<TournamentType>Team</TournamentType><Title>Teams</Title><JackpotTitle>J</JackpotTitle><TourneyCode>TEAMS</TourneyCode><SupportDir></SupportDir><TotalPlayers>4</TotalPlayers><TotalRounds>3</TotalRounds><CurrentRound>1</CurrentRound><BumpFee>1</BumpFee><WoodFee>1</WoodFee><EntryFee>10</EntryFee><LottoIndex>0</LottoIndex><LottoPicks>0</LottoPicks><Lotto>0</Lotto><Expenses>0</Expenses><Expense_Rental>0</Expense_Rental><Expense_Food>0</Expense_Food><Expense_Prize>0</Expense_Prize><Expense_Snack>0</Expense_Snack><Expense_Other>0</Expense_Other>"
        Dim teams = String.Concat(Enumerable.Range(1, 4).Select(Function(i) String.Format("<PlayerKey><PlayerName>Team {0}</PlayerName><PlayerID>{0}</PlayerID></PlayerKey>", i)))
        Dim seats = {New Integer() {1, 2, 3, 4}, New Integer() {1, 3, 2, 4}, New Integer() {1, 4, 2, 3}}
        Dim rounds = String.Concat(seats.Select(Function(r) String.Format("<Round><Tables><Table><Teams><Team>{0}</Team><Team>{1}</Team></Teams></Table><Table><Teams><Team>{2}</Team><Team>{3}</Team></Teams></Table></Tables></Round>", r(0), r(1), r(2), r(3))))
        Dim target = Path.Combine(Ui.NewFolder(), "Teams.EPC")
        File.WriteAllText(target, "<?xml version=""1.0""?><Tournament><TournamentInfo>" & info & "</TournamentInfo><PlayerKeys>" & teams & "</PlayerKeys><RosterRounds>" & rounds & "</RosterRounds></Tournament>")
        Return target
    End Function

    <Fact>
    Public Sub TableEntryWalksTheTablesOfATeamTournament()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   Controller.DataFileLoaded = False
                   ' The team file is loaded over the sample after the loaded flag is cleared.
                   Assert.True(main.LoadAndRestore(WriteTeamFile()))
                   Ui.EnterTab(main, main.tbScore)
                   main.TableEntryModeToolStripMenuItem.PerformClick()
                   Try
                       Assert.True(main.TableEntryModeToolStripMenuItem.Checked)
                       ' In table mode, the name combo must end at or before where the table combo
                       ' begins.
                       Assert.True(main.comboPlayerName.Right <= main.comboTableNumber.Left)
                       Assert.Equal("01", main.comboTableNumber.Text)
                       ScoreTests.EnterScore(main, 1, 5)
                       ScoreTests.EnterScore(main, 2, 3)
                       Assert.Equal("02", main.comboTableNumber.Text)
                       ' Scoring both teams at table 01 moves entry on to table 02, which offers
                       ' only teams 3 and 4.
                       Assert.Equal({3, 4}, main.comboPlayerName.Items.Cast(Of PlayerItem)().Select(Function(p) CInt(p.ID)).ToArray())
                   Finally
                       main.NameEntryModeToolStripMenuItem.PerformClick()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryTableOfTwelveIsListed()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   ' The sample's heading with 48 players seated at 12 tables for one round.
                   Dim sample = File.ReadAllText(Ui.SamplePath())
                   Dim keys = String.Concat(Enumerable.Range(1, 48).Select(Function(i) String.Format("<PlayerKey><PlayerName>Player {0}</PlayerName><PlayerID>{0}</PlayerID></PlayerKey>", i)))
                   Dim tables = String.Concat(Enumerable.Range(0, 12).Select(Function(t) String.Format("<Table><Team><Players><Player>{0}</Player><Player>{1}</Player></Players></Team><Team><Players><Player>{2}</Player><Player>{3}</Player></Players></Team></Table>", 4 * t + 1, 4 * t + 2, 4 * t + 3, 4 * t + 4)))
                   Dim target = Path.Combine(Ui.NewFolder(), "Big.EPC")
                   ' The sample's text up to PlayerKeys is reused as the heading, with every >8<
                   ' made >48< and the total rounds made 1. Table t + 1 seats players 4t + 1 to 4t
                   ' + 4, so table 12 holds players 45 to 48.
                   File.WriteAllText(target, sample.Substring(0, sample.IndexOf("<PlayerKeys>")).Replace(">8<", ">48<").Replace("<TotalRounds>3", "<TotalRounds>1") & "<PlayerKeys>" & keys & "</PlayerKeys><RosterRounds><Round><Tables>" & tables & "</Tables></Round></RosterRounds></Tournament>")
                   Controller.DataFileLoaded = False
                   Assert.True(main.LoadAndRestore(target))
                   Ui.EnterTab(main, main.tbScore)
                   main.TableEntryModeToolStripMenuItem.PerformClick()
                   Try
                       ' All twelve tables must be offered in the table combo.
                       Assert.Equal(12, main.comboTableNumber.Items.Count)
                       Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
                   Finally
                       main.NameEntryModeToolStripMenuItem.PerformClick()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub PickingATableShowsItsPlayersAndSavesTheirScore()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   main.TableEntryModeToolStripMenuItem.PerformClick()
                   Try
                       Controller.Singleton.EnterScores.HasFocusCtrl = main.comboTableNumber
                       main.comboTableNumber.SelectedItem = "02"
                       ' Choosing table 02 selects player 5 first.
                       Assert.Equal(5, CInt(CType(main.comboPlayerName.SelectedItem, PlayerItem).ID))
                       ScoreTests.EnterScore(main, 5, 7)
                       ' The score of 7 entered for player 5 is stored under round 01.
                       Assert.Equal("07", Controller.Singleton.ScoreColl.getScore2("01", "05"))
                   Finally
                       ' The table box keeps its choice across loads; the next test starts at 01.
                       main.comboTableNumber.SelectedIndex = 0
                       main.NameEntryModeToolStripMenuItem.PerformClick()
                   End Try
               End Sub)
    End Sub
End Class
