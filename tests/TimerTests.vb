Public Class TimerTests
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
                   With Controller.Singleton
                       .Timer.cmdTourneyStartClick()
                       ' Round 1: 4 s of play, pauses of 5 s and 9 s.
                       Tick(.RoundTimer, 4)
                       For Each pause In {5, 9}
                           main.cmdPause.PerformClick()
                           Tick(.PauseRoundTimer, pause)
                           main.cmdPause.PerformClick()
                       Next
                       .Helper.AdvanceRound()
                       ' Round 2: 6 s.
                       Tick(.RoundTimer, 6)
                       .Helper.AdvanceRound()
                       Assert.Equal(14, .PauseTournamentTimer.ElapsedSeconds)
                       Assert.Equal("00:00:05", main.lblAvgRound.Text)
                       Assert.Equal(.Timer.StartTime.AddSeconds(5 * 3 + 14).ToString("t"), main.lblFinishTime.Text)
                       Assert.Equal(main.lblFinishTime.Text, main.lblEstFinish.Text)
                       ' Stop, answered OK.
                       .Timer.cmdTourneyStartClick()
                   End With
                   Assert.True(main.cmdbannerStartTimer.Visible)
                   Assert.False(main.lblEstFinish.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheClockCarriesSecondsIntoMinutes()
        Ui.Run(Sub()
                   Ui.LoadSample()
                   Dim clock = Controller.Singleton.PauseRoundTimer
                   clock.Reset()
                   Tick(clock, 125)
                   Assert.Equal(125, clock.ElapsedSeconds)
                   Assert.Equal("00:02:05", clock.GetElapsed())
                   Dim added = Controller.Singleton.PauseTournamentTimer
                   added.Reset()
                   added.Add(90)
                   Assert.Equal("00:01:30", added.GetElapsed())
                   Assert.Equal(90, added.ElapsedSeconds)
               End Sub)
    End Sub
End Class
