''' <summary>
''' Drives the tournament, round and pause clocks of the main form by switching form timers on and
''' off, recolouring the elapsed-time labels, relabelling the start and pause buttons, and resetting
''' the round, round-pause and tournament-pause counters held by Controller.Singleton.
''' cmdTourneyStartClick uses the start button's caption to choose between StartTournament and
''' StopTournament. StartTournament must set TournamentStarted before it calls StartRound. Pause and
''' resume swap which form timer runs, and cmdResetPauseTimer later folds a round's pause time into
''' the tournament total.
''' </summary>
Public Class cTimer
    Inherits cBaseTimer

    Private _StartTime As Date
    Private _StopTime As Date
    Private _AverageRoundTime As TimeSpan
    Private _AvgTime As Long

    Public Property StartTime As Date
        Get
            Return _StartTime
        End Get
        Set(value As Date)
            _StartTime = value
        End Set
    End Property

    Public Property StopTime As Date
        Get
            Return _StopTime
        End Get
        Set(value As Date)
            _StopTime = value
        End Set
    End Property
    Public Property AverageRoundTime As TimeSpan
        Get
            Return _AverageRoundTime
        End Get
        Set(value As TimeSpan)
            _AverageRoundTime = value
        End Set
    End Property

    Public Property AvgTime As Long
        Get
            Return _AvgTime
        End Get
        Set(value As Long)
            _AvgTime = value
        End Set
    End Property

    Public Sub New(frm As frmMain)
        MyBase.New(frm)
    End Sub

    ''' <summary>
    ''' Only stores the value, which ProgressTimerEvent compares with the round's elapsed time.
    ''' </summary>
    Public Sub SetAverageRoundTime(time As Long)
        AvgTime = time
    End Sub

    Public Sub cmdTourneyStartClick()
        ' The caption doubles as the running flag: StartTournament sets it to "&Stop" and
        ' StopTournament sets it back to "&Start", so renaming either caption breaks this test.
        If _MainFrm.cmdTourneyStart.Text = "&Stop" Then
            ' Stopping needs OK in the confirmation box; Cancel leaves every timer running.
            If cTopMostMessageBox.Show("Stop Tournament", "A Tourney is in progress." & vbCrLf & "If you press Ok, you will stop the timer." & vbCrLf & "Press Cancel to resume with your Tourney", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
                StopTournament()
            End If
        Else
            StartTournament()
            _MainFrm.lblEstFinishLabel.Visible = True
            _MainFrm.lblEstFinish.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Closes out a round's pause time by adding PauseRoundTimer's seconds to PauseTournamentTimer,
    ''' then clears the pause display and unlocks the start button.
    ''' </summary>
    Public Sub cmdResetPauseTimer()
        ' Finish adding to the Pause timer total
        Controller.Singleton.PauseTournamentTimer.Add(Controller.Singleton.PauseRoundTimer.ElapsedSeconds)

        ' The reset has to come after the Add, or the round's pause seconds would never reach the
        ' tournament total.
        Controller.Singleton.PauseRoundTimer.Reset()

        _MainFrm.cmdPause.Text = "&Pause"
        _MainFrm.cmdTourneyStart.Enabled = True
        _MainFrm.lblPauseElapsed.BackColor = COLORRED
        _MainFrm.PauseTimer.Enabled = False
        _MainFrm.lblPauseElapsed.Text = ""
    End Sub
    '--------------------------------------------------------
    ' PURPOSE: Trigger this event every time round timer elapses
    '          Display to the screen if we are projected to finish late
    '
    ' INPUTS: Nothing
    ' RETURNS: Nothing
    '--------------------------------------------------------
    Public Sub ProgressTimerEvent()

        Try
            Dim elapsedtime As Long = Controller.Singleton.RoundTimer.GetElapsedTimeLong()


            ' Acts only while the round has begun and is still shorter than the average set
            ' through SetAverageRoundTime; a zero average skips the check.
            If elapsedtime > 0 AndAlso AvgTime > 0 AndAlso elapsedtime < AvgTime Then
                Dim diff As Integer = CInt(elapsedtime)
            End If
        Catch e As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, e)
        End Try
    End Sub
    '--------------------------------------------------------
    ' PURPOSE: START TIMER
    ' This controls the Round timer
    ' INPUTS: None
    ' RETURNS: None
    '--------------------------------------------------------
    Public Sub StartRound()
        Try
            ' Does nothing until StartTournament has set TournamentStarted, so a round clock
            ' cannot start outside a running tournament.
            If Controller.Singleton.TournamentStarted = True Then
                Controller.Singleton.RoundTimer.Reset()
                _MainFrm.RoundTimer.Enabled = True ' Start the timer
                _MainFrm.lblRoundElapsed.Text = "00:00:00"
                _MainFrm.lblRoundElapsed.BackColor = COLORGREEN

                ProgressTimerEnable(True) ' Turn on ProgressTimer

                Dim calcAvgRoundTime As Long = Controller.Singleton.Helper.CalcAvgTime()
            End If
        Catch e As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, e)
        End Try
    End Sub

    Public Sub StopRound()
        ' Immediately stop timer so we don't mistakenly update
        _MainFrm.RoundTimer.Enabled = False

        _MainFrm.lblRoundElapsed.BackColor = COLORRED
        ' The progress timer follows the round timer: StartRound and ResumeTournament enable it,
        ' while StopRound and PauseTournament disable it.
        ProgressTimerEnable(False)
    End Sub
    '--------------------------------------------------------
    ' PURPOSE: START TIMER
    ' This controls the Pause timer
    ' INPUTS: None
    ' RETURNS: None
    '--------------------------------------------------------
    Public Sub PauseTournament()

        _MainFrm.lblPauseElapsed.Visible = True
        _MainFrm.lblPauseElapsed.BackColor = COLORGREEN
        _MainFrm.lblRoundElapsed.BackColor = COLORRED

        _MainFrm.RoundTimer.Enabled = False ' Stop round timer
        _MainFrm.PauseTimer.Enabled = True ' Start Pause timer

        _MainFrm.cmdPause.Text = "&Resume"
        ' The start button stays locked while paused, so the tournament cannot be stopped
        ' mid-pause; ResumeTournament and cmdResetPauseTimer unlock it.
        _MainFrm.cmdTourneyStart.Enabled = False
        ProgressTimerEnable(False)
    End Sub

    ''' <summary>
    ''' This mirrors PauseTournament. The round's pause time keeps counting across its pauses and
    ''' goes into the tournament pause total once, at the round's end (cmdResetPauseTimer).
    ''' </summary>
    Public Sub ResumeTournament()
        _MainFrm.RoundTimer.Enabled = True
        _MainFrm.PauseTimer.Enabled = False  ' Stop Pause timer
        _MainFrm.lblPauseElapsed.BackColor = COLORRED
        _MainFrm.lblRoundElapsed.BackColor = COLORGREEN

        _MainFrm.cmdPause.Text = "&Pause"
        _MainFrm.cmdTourneyStart.Enabled = True
        ProgressTimerEnable(True)
    End Sub

    Public Sub ResetTournament()

        ' StopTournament runs first, so the form timers are off and TournamentStarted is False
        ' before the three counters are zeroed.
        StopTournament()
        _MainFrm.cmdbannerStartTimer.Visible = True


        Controller.Singleton.Tournament.IsRunning = True

        _MainFrm.lblPauseElapsed.Text = ""
        _MainFrm.lblPauseElapsed.BackColor = System.Drawing.SystemColors.Window

        Controller.Singleton.RoundTimer.Reset()
        Controller.Singleton.PauseRoundTimer.Reset()
        Controller.Singleton.PauseTournamentTimer.Reset()

        _MainFrm.lblRoundElapsed.Text = ""
        _MainFrm.lblRoundElapsed.BackColor = COLORGREEN
        _MainFrm.lblElapsedTime.Text = ""
        _MainFrm.lblElapsedTime.BackColor = COLORGREEN
    End Sub

    Public Sub StartTournament()

        _MainFrm.cmdbannerStartTimer.Visible = False
        ' Must be set before StartRound below, which checks this flag and otherwise leaves the
        ' round clock off.
        Controller.Singleton.TournamentStarted = True
        _MainFrm.lblPauseElapsed.Text = ""
        _MainFrm.lblPauseElapsed.BackColor = System.Drawing.SystemColors.Window

        _MainFrm.cmdPause.Enabled = True
        ' The picker shows only the time of day; Value is set directly, since Mono's picker
        ' rejects a time string put in Text.
        _MainFrm.dtStartTime.Value = Date.Now
        _MainFrm.cmdTourneyStart.Text = "&Stop"
        _MainFrm.TourneyTimer.Enabled = True

        StartTime = Date.Now
        Controller.Singleton.RoundTimer.Reset()
        Controller.Singleton.PauseRoundTimer.Reset()
        Controller.Singleton.PauseTournamentTimer.Reset()

        StartRound()

        _MainFrm.lblElapsedTime.Text = "00:00:00"
        _MainFrm.lblElapsedTime.BackColor = COLORGREEN
        ProgressTimerEnable(True)
    End Sub

    Public Sub StopTournament()
        _MainFrm.cmdbannerStartTimer.Visible = True
        _MainFrm.lblEstFinish.Visible = False
        _MainFrm.lblEstFinishLabel.Visible = False

        _MainFrm.cmdPause.Enabled = False
        _MainFrm.cmdTourneyStart.Text = ("&Start")
        StopTime = Date.Now
        _MainFrm.TourneyTimer.Enabled = False
        ' StopRound disables the round and progress timers and turns the round label red.
        StopRound()
        _MainFrm.lblElapsedTime.BackColor = COLORRED
        Controller.Singleton.TournamentStarted = False
        ProgressTimerEnable(False)
    End Sub

    Public Sub UpdateStartTime(value As Date)
        StartTime = value
    End Sub

    ''' <summary>
    ''' Every start, stop, pause and resume path above toggles the form's progress timer through
    ''' this one method.
    ''' </summary>
    Public Sub ProgressTimerEnable(state As Boolean)

        _MainFrm.progressTimer.Enabled = state
    End Sub
End Class
