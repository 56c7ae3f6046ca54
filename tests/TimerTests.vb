''' <summary>
''' These tests drive the tournament clocks held by Controller.Singleton without waiting, calling
''' their Tick directly once per simulated second. They check that pause time is kept apart from
''' round time and summed per tournament, that the average round time and finish estimate follow,
''' that seconds carry into minutes, and that the average includes the last round played.
''' Common.gRoundTimes is shared between tests, so the tests that average rounds clear it first.
''' </summary>
Public Class TimerTests
    ''' <summary>
    ''' Each pass is one Tick followed by a GetElapsed read.
    ''' </summary>
    Private Shared Sub Tick(clock As cBaseTimer, seconds As Integer)
        For i = 1 To seconds
            clock.Tick()
            clock.GetElapsed()
        Next
    End Sub

    <Fact>
    Public Sub RoundsArePausedAveragedAndEstimated()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   ' Round times of earlier tests stay in the shared slots.
                   Array.Clear(Common.gRoundTimes, 0, Common.gRoundTimes.Length)
                   With Controller.Singleton
                       .Timer.cmdTourneyStartClick()
                       ' Round 1: 4 s of play, pauses of 5 s and 9 s.
                       Tick(.RoundTimer, 4)
                       ' Each pause is two clicks on cmdPause, with PauseRoundTimer ticked between
                       ' them.
                       For Each pause In {5, 9}
                           main.cmdPause.PerformClick()
                           Tick(.PauseRoundTimer, pause)
                           main.cmdPause.PerformClick()
                       Next
                       .Helper.AdvanceRound()
                       ' Round 2: 6 s.
                       Tick(.RoundTimer, 6)
                       .Helper.AdvanceRound()
                       ' The two pauses add up to 5 + 9 = 14 s.
                       Assert.Equal(14, .PauseTournamentTimer.ElapsedSeconds)
                       ' Pauses are left out of the average: (4 + 6) / 2 = 5 s.
                       Assert.Equal("00:00:05", main.lblAvgRound.Text)
                       ' Three rounds at the average, round 3 counted as round 1's 4 s, plus the pauses.
                       Assert.Equal(.Timer.StartTime.AddSeconds(4 + 6 + 4 + 14).ToString("t"), main.lblFinishTime.Text)
                       ' The estimate label shows the same time as the finish label.
                       Assert.Equal(main.lblFinishTime.Text, main.lblEstFinish.Text)
                       ' Stop, answered OK.
                       .Timer.cmdTourneyStartClick()
                   End With
                   ' After the stop, the start banner button is back and the estimate is hidden.
                   Assert.True(main.cmdbannerStartTimer.Visible)
                   Assert.False(main.lblEstFinish.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheClockCarriesSecondsIntoMinutes()
        Ui.Run(Sub()
                   Ui.LoadSample()
                   Dim clock = Controller.Singleton.PauseRoundTimer
                   ' Reset drops ticks left on this shared clock by earlier tests.
                   clock.Reset()
                   Tick(clock, 125)
                   Assert.Equal(125, clock.ElapsedSeconds)
                   ' 125 s is 2 min 5 s.
                   Assert.Equal("00:02:05", clock.GetElapsed())
                   Dim added = Controller.Singleton.PauseTournamentTimer
                   added.Reset()
                   ' Add puts 90 s on the clock without ticking, shown as 1 min 30 s.
                   added.Add(90)
                   Assert.Equal("00:01:30", added.GetElapsed())
                   Assert.Equal(90, added.ElapsedSeconds)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheAverageRoundCountsTheLastRound()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   Array.Clear(Common.gRoundTimes, 0, Common.gRoundTimes.Length)
                   Controller.Singleton.Timer.cmdTourneyStartClick()
                   ' Rounds of 100, 200 and 600 s.
                   For Each seconds In {100, 200, 600}
                       Tick(Controller.Singleton.RoundTimer, seconds)
                       ' Entering a score for each of players 1 to 8 ends the round here, without
                       ' calling AdvanceRound.
                       For id = 1 To 8
                           ScoreTests.EnterScore(main, id, 4)
                       Next
                   Next
                   ' (100 + 200 + 600) / 3 = 300 s, with up to two seconds over allowed; without
                   ' the last round the average would be 150 s.
                   Assert.InRange(TimeSpan.Parse(main.lblAvgRound.Text).TotalSeconds, 300, 302)
               End Sub)
    End Sub
End Class
