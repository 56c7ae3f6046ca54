' Supplies the tournament logic behind the main form: building lookup keys, checking whether a
' round is complete and advancing it, totalling scores, bumps, woods and lones, timing rounds,
' writing backup files and showing who sits out. Nearly every method reads or writes shared state
' on Controller.Singleton, chiefly ScoreColl, RosterColl, BumpColl, LoneColl, the Tournament
' settings and the global gRoundTimes array. BumpColl holds three kinds of per-player entries,
' told apart by a key suffix: "00" for bumps, "01" for woods and "02" for the paid flag. LoneColl
' is keyed by the player alone. KeyBuilder makes most of these keys, so its output must match the
' keys stored elsewhere. AdvanceCheck drives a round change by calling AdvanceRound, which records
' the round time, saves and then calls ChangeRound.
Imports System.IO
Imports System.Text

Public Class cHelper
    Inherits cLeaderBase
    Implements IDisposable

    ''' <summary>
    ''' Holds the three sitting-out name labels in display order. DetermineSittingOutPlayers fills
    ''' them from slot 0 upward.
    ''' </summary>
    Private SittingOutList As GenCollection(Of Label)
    Public Sub New(ByVal frm As frmMain)
        MyBase.New(frm)
        SittingOutList = New GenCollection(Of Label)
        ' The labels are taken from the frmMain default form instance, not from the frm argument.
        SittingOutList.Add(frmMain.lblSittingOutName1)
        SittingOutList.Add(frmMain.lblSittingOutName2)
        SittingOutList.Add(frmMain.lblSittingOutName3)
    End Sub
    ''' <summary>
    ''' Loads the combo and admin player lists through the Controller, then copies the tournament
    ''' and jackpot titles onto the form.
    ''' </summary>
    Public Overrides Sub InitControls()
        Controller.Singleton.loadBumpWPCombo()
        Controller.Singleton.loadAdminPlayer()
        InitTitles()
    End Sub

    Public Function getPlayerScore() As String
        ' Returns the score-player combo text passed through SmartFormat, so it can be compared
        ' with keys formatted the same way.
        Dim key As String = Controller.SmartFormat(_MainFrm.comboScorePlayer.Text)
        Return key
    End Function
    ''' <summary>
    ''' Joins one to three parts into a lookup key by passing each through SmartFormat and
    ''' concatenating the results. part1 is always used. part2 and part3 count only when they are a
    ''' non-empty String or an Integer, so the default empty strings and numeric types such as Long
    ''' or Double are left out. A string longer than two characters or a number above 99 raises an
    ''' error. The Catch logs it and the Finally returns the key built so far: "" when part1 fails,
    ''' or only part1's text when part2 fails.
    ''' </summary>
    Public Function KeyBuilder(ByVal part1 As Object,
                               Optional ByVal part2 As Object = "",
                               Optional ByVal part3 As Object = "") As String
        Dim key As String = ""
        Dim isData2 As Boolean = False

        Try


            'validate length of part1 (max 2 digits), then convert to string of 2 digits
            If TypeOf part1 Is String Then
                ' An empty part1 becomes 0, so KeyBuilder("") yields the same key as
                ' KeyBuilder(0).
                If Len(part1) = 0 Then
                    part1 = 0
                ElseIf CStr(part1).Length > 2 Then
                    Err.Raise(vbObjectError + 100, System.Reflection.MethodInfo.GetCurrentMethod().Name, "Value > 2 digits")
                Else
                    ' A one- or two-character string that is not numeric, such as "ab", makes CInt
                    ' throw. The Catch handles that case too.
                    part1 = CInt(part1)
                End If
            Else
                If CInt(part1) > 99 Then
                    Err.Raise(vbObjectError + 100, System.Reflection.MethodInfo.GetCurrentMethod().Name, "Value > 2 digits")
                End If
            End If


            ' VB applies And before Or. True And Len(part2) becomes -1 And the length, which is
            ' nonzero for any non-empty string, so isData2 is True for a non-empty String or any
            ' Integer. For example, "01" counts and "" does not.
            isData2 = IIf(TypeOf part2 Is String And Len(part2) Or TypeOf part2 Is Integer, True, False)
            Dim isData3 As Boolean = IIf(TypeOf part3 Is String And Len(part3) Or TypeOf part3 Is Integer, True, False)

            ' Example: KeyBuilder(3, 12, "01") converts "01" to 1 and returns SmartFormat(3) &
            ' SmartFormat(12) & SmartFormat(1).
            key = Controller.SmartFormat(part1)
            If isData2 Then
                If TypeOf part2 Is String Then
                    If CStr(part2).Length > 2 Then
                        Err.Raise(vbObjectError + 100, System.Reflection.MethodInfo.GetCurrentMethod().Name, "Value > 2 digits")
                    Else
                        ' String parts are converted to Integer before formatting, so SmartFormat
                        ' always receives a number and "7" and 7 give the same key.
                        part2 = CInt(part2)
                    End If
                Else
                    If CInt(part2) > 99 Then
                        Err.Raise(vbObjectError + 100, System.Reflection.MethodInfo.GetCurrentMethod().Name, "Value > 2 digits")
                    End If
                End If
                key = key & Controller.SmartFormat(part2)

            End If
            If isData3 Then
                If TypeOf part3 Is String Then
                    If CStr(part3).Length > 2 Then
                        Err.Raise(vbObjectError + 100, System.Reflection.MethodInfo.GetCurrentMethod().Name, "Value > 2 digits")
                    Else
                        part3 = CInt(part3)
                    End If
                Else
                    If CInt(part3) > 99 Then
                        Err.Raise(vbObjectError + 100, System.Reflection.MethodInfo.GetCurrentMethod().Name, "Value > 2 digits")
                    End If
                End If
                key = key & Controller.SmartFormat(part3)

            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            KeyBuilder = key
        End Try

    End Function
    Public Function GetJackpot() As String
        ' The jackpot is the bump fines plus the wood fines, formatted as currency with two
        ' decimals, a leading digit, parentheses for negatives and digit grouping. For example, 12
        ' bumps at 0.25 plus 3 woods at 1.00 show as 6.00 in the current culture's currency
        ' format.
        Return FormatCurrency(TotalBumpFine() + TotalWoodFine(), 2, TriState.True, TriState.True, TriState.True)
    End Function

    ''' <summary>
    ''' Returns whether the tournament is still running after trying to advance.
    ''' </summary>
    Public Function AdvanceCheck() As Boolean
        Dim IsRunning As Boolean
        Try
            IsRunning = True
            ' Advancing waits until every rostered player has a score for the current round. While
            ' any score is missing, nothing happens and True is returned.
            If Not isMissingData(Controller.Singleton.Tournament.CurrentRound) Then
                If Controller.Singleton.Tournament.CurrentRound < Controller.Singleton.Tournament.TotalRounds Then
                    Dim msg = "Press OK to advance to the next round"
                    ' A score/lone mismatch only warns: the names are shown and the round advances
                    ' anyway.
                    Dim msgLeading As String = ValidatePlayers()
                    Dim msgType As MsgBoxStyle
                    If Len(msgLeading) > 0 Then
                        msg &= vbNewLine & "The following players have a score/lone mismatch" & vbNewLine & msgLeading
                        msgType = vbExclamation
                        Call cTopMostMessageBox.Show("Auto-Advance Round", msg, MessageBoxButtons.OK, msgType)
                    Else
                        msgType = vbInformation + vbDefaultButton1
                    End If
                    AdvanceRound()
                Else
                    ' On the last round the tournament is stopped instead, and the result becomes
                    ' False.
                    Controller.Singleton.Timer.StopTournament()
                    Controller.Singleton.Tournament.IsRunning = False
                    IsRunning = False

                End If
            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            AdvanceCheck = IsRunning
        End Try


    End Function

    ''' <summary>
    ''' Returns True as soon as it finds a player who is rostered for the round but has no ScoreColl
    ''' entry under the round key plus the player key. Players with no roster entry for the round,
    ''' who are sitting out, are skipped. An exception is logged and the result found so far is
    ''' returned.
    ''' </summary>
    Public Function isMissingData(ByVal round As String) As Boolean
        Dim key1 As String
        Dim key2 As String
        Dim missing As Boolean = False
        Try

            'Build the String to issue the search parameter
            key1 = KeyBuilder(round)
            For Each itm As PlayerItem In Controller.Singleton.PlayerList
                'Append the Player ID to the key1 String to issue the lookup parameter
                key2 = key1 & KeyBuilder(itm.ID)

                If Controller.Singleton.Tournament.isProgressive Then
                    ' Progressive rosters are checked with the round, player, "01" key that
                    ' IsSittingOut also uses. Other formats go through RosterColl.ExistsTeam.
                    If Controller.Singleton.RosterColl.ContainsKey(KeyBuilder(round, itm.ID, "01")) Then
                        If Not Controller.Singleton.ScoreColl.ExistsKey1(key2) Then
                            missing = True
                            Exit For
                        End If
                    End If
                Else
                    If Controller.Singleton.RosterColl.ExistsTeam(round, itm.ID) Then
                        If Not Controller.Singleton.ScoreColl.ExistsKey1(key2) Then
                            missing = True
                            Exit For
                        End If
                    End If
                End If
            Next 'itm
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            isMissingData = missing
        End Try

    End Function

    Public Sub AdvanceRound()
        Try
            If Controller.DataFileLoaded Then

                If Controller.Singleton.Tournament.CurrentRound < Controller.Singleton.Tournament.TotalRounds Then
                    ' The order matters here. The round timer is stopped and CalcAvgRound stores
                    ' its elapsed time in the slot of the round just finished, before RoundTimer
                    ' is reset and CurrentRound is incremented. Reversing these steps would record
                    ' the time against the next round's slot, or record zero.
                    Controller.Singleton.Timer.StopRound()
                    _MainFrm.lblAvgRound.Text = CalcAvgRound()
                    Controller.Singleton.RoundTimer.Reset()
                    _MainFrm.ResetPauseTimer()
                    Controller.Singleton.Tournament.CurrentRound += 1
                    ' The backup and recovery files are written after the increment, so a restore
                    ' from them starts at the new round.
                    SaveData(False)
                    Controller.Singleton.Timer.StartRound()
                Else
                    Controller.Singleton.Timer.StopTournament()
                    Controller.Singleton.Tournament.IsRunning = False
                End If
                ' These refreshes run in both branches, so stopping on the last round also updates
                ' the round label, finish estimate and progress bars. Without a loaded data file
                ' the method does nothing.
                ChangeRound()
                _MainFrm.lblEstFinish.Text = CalcEstFinish()
                _MainFrm.lblFinishTime.Text = _MainFrm.lblEstFinish.Text
                UpdateProgressBars(_MainFrm, True)

            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Shows the current round number, rebuilds the main leader grid for it and works out again who
    ''' sits out. It reads Tournament.CurrentRound, so callers must change the round first.
    ''' </summary>
    Public Sub ChangeRound()
        Dim CurrentRound = Controller.Singleton.Tournament.CurrentRound
        Dim RoundKey = Controller.SmartFormat(Controller.Singleton.Tournament.CurrentRound)
        _MainFrm.lblCurrentRound.Text = CStr(CurrentRound)

        Controller.Singleton.Leader.UpdateLeaderGridMain(Controller.Singleton.Tournament.CurrentRound)
        Controller.Singleton.Helper.DetermineSittingOutPlayers()
    End Sub

    Public Sub UpdateProgressBarColor()

    End Sub

    Public Sub UpdateLeaderBoardColor(ByVal round As String)
        Dim barColor As Color
        Try
            If isMissingData(round) Then
                barColor = Color.Blue

            Else
                barColor = Color.Blue

            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try

    End Sub


    Public Sub SetControlColor(ByVal ctrl As Control, ByVal state As Boolean)
        Dim clr As Color
        If state Then
            clr = COLORGREEN
        Else
            clr = COLORRED
        End If
        ctrl.BackColor = clr
    End Sub

    ''' <summary>
    ''' Counts the players left over after forming tables of four. For example, 18 players leave 2.
    ''' </summary>
    Public Function GetExtraPlayers(ByVal totalPlayers As Integer) As Integer
        Dim extraPlayers As Integer = totalPlayers Mod 4
        Return extraPlayers
    End Function

    ''' <summary>
    ''' Declared without a return type, so the larger value comes back as Object.
    ''' </summary>
    Public Function Max(ByVal value1 As Integer, ByVal value2 As Integer)
        Max = IIf(value1 > value2, value1, value2)
    End Function

    Public Function min(ByVal value1 As Integer, ByVal value2 As Integer)
        min = IIf(value1 < value2, value1, value2)
    End Function

    ''' <summary>
    ''' True when ScoreColl has an entry for the given round and player keys. The caller must pass
    ''' keys already formatted the way ScoreColl stores them. An error is logged and gives False.
    ''' </summary>
    Public Function HasScore(ByVal player As String, ByVal round As String) As Boolean
        Dim hasRecord As Boolean = False
        Try
            With Controller.Singleton
                If .ScoreColl.ExistsKey2(round, player) Then hasRecord = True

            End With 'Controller.Singleton
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            HasScore = hasRecord
        End Try
    End Function

    ''' <summary>
    ''' Sums the "00" bump entries of players 1 to TotalPlort, so only IDs in that range are
    ''' counted. On Error Resume Next skips a failing line, so a value that cannot be added is left
    ''' out and the loop goes on.
    ''' </summary>
    Public Function TotalBumps() As Integer
        On Error Resume Next
        Dim total = 0, key As String
        For i = 1 To Controller.Singleton.Tournament.TotalPlort
            key = Controller.SmartFormat(i) & "00"
            If Controller.Singleton.Helper.ExistsBump(key) Then
                ' UpdatePlayerBumps stores values as formatted strings. The addition converts them
                ' back to numbers.
                total += Controller.Singleton.BumpColl(key)
            End If
        Next
        TotalBumps = total
    End Function
    ''' <summary>
    ''' If the multiplication fails, On Error Resume Next skips the assignment and the fine stays
    ''' 0.0. For example, a WoodFee of 1.00 with 3 woods gives 3.0.
    ''' </summary>
    Public Function TotalWoodFine() As Double
        Dim fine As Double = 0.0
        On Error Resume Next
        fine = Controller.Singleton.Tournament.WoodFee * TotalWood()
        TotalWoodFine = fine
    End Function

    ''' <summary>
    ''' Walks the players the same way as TotalBumps, but over the "01" wood entries. Their keys are
    ''' built by KeyBuilder from the already formatted player number.
    ''' </summary>
    Public Function TotalWood() As Integer
        On Error Resume Next
        Dim total = 0, key As String, KeyPlayer As String
        For i = 1 To Controller.Singleton.Tournament.TotalPlort
            KeyPlayer = Controller.SmartFormat(i)
            key = KeyBuilder(KeyPlayer, "01")
            If Controller.Singleton.Helper.ExistsBump(key) Then
                total += Controller.Singleton.BumpColl(key)
            End If
        Next
        TotalWood = total
    End Function
    ''' <summary>
    ''' Returns 0 when no data file is loaded, when the player has no LoneColl entry, or when the
    ''' stored value is not numeric. An empty stored value also counts as 0. The GoTo leaves through
    ''' the Finally, which still sets the result to 0.
    ''' </summary>
    Public Function GetLonesForPlayer(ByVal playerId As String) As Integer
        Dim result As Integer
        Try
            result = 0
            If Controller.DataFileLoaded = False Then
                GoTo exitFunc
            End If
            Dim playerKey As String = Controller.SmartFormat(playerId)
            Dim lonesStr As String
            If Controller.Singleton.LoneColl.ContainsKey(playerKey) Then
                lonesStr = CStr(Controller.Singleton.LoneColl(playerKey))
                If Len(lonesStr) = 0 Then
                    lonesStr = "0"
                End If
                If IsNumeric(lonesStr) Then
                    result = CInt(lonesStr)
                End If

            Else
                lonesStr = ""
            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            GetLonesForPlayer = result
        End Try
exitFunc:
    End Function

    ''' <summary>
    ''' Passes both sides through SmartFormat, so an Integer value can match string items. The first
    ''' match is selected; with no match the selection is cleared to -1.
    ''' </summary>
    Public Sub SetCombo(ByVal value As Integer, ByVal cmbo As ComboBox)
        On Error Resume Next
        Dim str As String = Controller.SmartFormat(value)
        Dim i As Integer
        Dim found As Boolean = False
        For i = 0 To cmbo.Items.Count - 1
            If Controller.SmartFormat(cmbo.Items(i)) = str Then
                cmbo.SelectedIndex = i
                found = True
                Exit For
            End If
        Next
        If Not found Then
            cmbo.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Reads the player's "00" entry from BumpColl and returns 0 when it is absent. GetWoods below
    ''' differs only in using the "01" suffix.
    ''' </summary>
    Public Function GetBumps(ByVal playerId As Integer) As Integer
        Dim result As Integer
        Dim part1 As String = Controller.SmartFormat(playerId)
        Dim key As String
        result = 0
        key = KeyBuilder(part1, "00")
        If Controller.Singleton.Helper.ExistsBump(key) Then
            result = Controller.Singleton.BumpColl(key)
        End If
        GetBumps = result
    End Function

    Public Function GetWoods(ByVal playerId As Integer) As Integer
        Dim result As Integer
        Dim part1 As String = Controller.SmartFormat(playerId)
        Dim key As String
        result = 0
        key = KeyBuilder(part1, "01")
        If Controller.Singleton.Helper.ExistsBump(key) Then
            result = Controller.Singleton.BumpColl(key)
        End If
        GetWoods = result
    End Function

    ''' <summary>
    ''' Lone counts are stored in LoneColl under the formatted player ID alone, the same key
    ''' UpdatePlayerLone writes.
    ''' </summary>
    Public Function GetLones(ByVal playerId As Integer) As Integer
        Dim result As Integer
        Dim part1 As String = Controller.SmartFormat(playerId)
        result = 0
        If Controller.Singleton.Helper.ExistsLone(part1) Then
            result = Controller.Singleton.LoneColl(part1)
        End If
        GetLones = result
    End Function

    ''' <summary>
    ''' Has three kinds of result: "-" when the round/player key has no ScoreColl entry, "00" when
    ''' the entry exists but is empty, and otherwise the stored score text.
    ''' </summary>
    Public Function getScore(ByVal round As Integer, ByVal playerId As Integer) As String
        Dim key As String = KeyBuilder(round, playerId)
        Dim result As String
        If Controller.Singleton.ScoreColl.ExistsKey1(key) Then
            result = Controller.Singleton.ScoreColl.getScore1(key)
            If Len(result) = 0 Then
                result = "00"
            End If
        Else
            result = "-"
        End If
        getScore = result
    End Function
    Public Sub UpdateJackpotLabels()
        _MainFrm.lblDashJpotTitle.Text = Controller.Singleton.Tournament.JackpotTitle
        _MainFrm.lblResultsJackpot.Text = Controller.Singleton.Tournament.JackpotTitle
    End Sub
    Public Sub InitTitles()
        _MainFrm.lblTourneyTitle.Text = Controller.Singleton.Tournament.TourneyTitle
        UpdateJackpotLabels()
    End Sub
    ''' <summary>
    ''' Bumps and woods refresh the same jackpot grid. RefreshDual is set before UpdateDualMonitor
    ''' runs, the same pair of steps UpdateDual uses.
    ''' </summary>
    Public Sub UpdateJackpotBumps()
        Controller.Singleton.Results.UpdateJackpotDetailGrid()
        Controller.Singleton.RefreshDual = True
        Controller.Singleton.UpdateDualMonitor()
    End Sub

    Public Sub UpdateJackpotWoods()
        Controller.Singleton.Results.UpdateJackpotDetailGrid()
        Controller.Singleton.RefreshDual = True
        Controller.Singleton.UpdateDualMonitor()
    End Sub

    Public Sub UpdateDual()
        Controller.Singleton.RefreshDual = True
        Controller.Singleton.UpdateDualMonitor()

    End Sub

    ''' <summary>
    ''' Multiplies BumpFee by the bump count. For example, 0.25 and 12 bumps give 3.0. As in
    ''' TotalWoodFine, a failure leaves 0.0.
    ''' </summary>
    Public Function TotalBumpFine() As Double
        Dim fine As Double = 0.0
        On Error Resume Next
        fine = Controller.Singleton.Tournament.BumpFee * TotalBumps()
        TotalBumpFine = fine
    End Function
    Public Sub DumpScoreColl()

        Dim key2 As String
        For rnd As Integer = 1 To Controller.Singleton.Tournament.TotalRounds
            Dim key1 As String = Controller.SmartFormat(rnd)
            For plyr = 1 To Controller.Singleton.Tournament.TotalPlort
                key2 = Controller.SmartFormat(plyr)
                Dim value As String = Controller.Singleton.ScoreColl.getScore2(key1, key2)

            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes the backup file first. Only if that succeeds is the old recovery file deleted and a
    ''' new one written, so a failed backup leaves the previous recovery file in place. On success
    ''' the recovery path is shown on the form; a failure of the second write is reported in a
    ''' message box.
    ''' </summary>
    Public Sub SaveData(ByVal showMsg As Boolean)
        Try
            Dim path = getBakPath()
            If Controller.Singleton.xWrite.CreateSaveDoc(path, showMsg) Then
                If FileExists(getRcvPath()) Then Kill(getRcvPath())
                If Controller.Singleton.xWrite.CreateSaveDoc(getRcvPath(), False) Then
                    _MainFrm.lblRecoveryFile.Text = getRcvPath()
                Else
                    MessageBox.Show(String.Format("Unable to create Recovery file:'{0}'", getRcvPath()))
                End If
            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' The base name has no extension. getBakPath and getRcvPath append "." and the BAK or RCV
    ''' constant to it, in the data directory.
    ''' </summary>
    Public Function getSavePath() As String
        Dim Path As String = System.IO.Path.Combine(GetDataDir(), "LeaderBoard_" & Controller.Singleton.Tournament.TourneyCode)
        Return Path
    End Function

    Public Function getBakPath() As String
        Dim Path As String = String.Format("{0}.{1}", getSavePath(), BAK)
        Return Path
    End Function
    Public Function getRcvPath() As String
        Dim Path As String = String.Format("{0}.{1}", getSavePath(), RCV)
        Return Path
    End Function

    ''' <summary>
    ''' Stores round n's elapsed seconds in gRoundTimes(n - 1), so round 1 uses slot 0. Before the
    ''' tournament starts nothing is recorded and "" is returned.
    ''' </summary>
    Public Function CalcAvgRound() As String
        Dim avgTime As String = ""
        If Controller.Singleton.TournamentStarted Then
            gRoundTimes(Controller.Singleton.Tournament.CurrentRound - 1) = CalculateElapsedTime(Controller.Singleton.RoundTimer.GetElapsed)
            avgTime = CalcAvgTimeFormatted()
        End If
        CalcAvgRound = avgTime
    End Function

    ''' <summary>
    ''' Estimates the finish as StartTime plus the average round seconds times TotalRounds plus the
    ''' seconds spent paused. For example, a 900 s average, 6 rounds and 120 s paused give StartTime
    ''' plus 5520 s, or 1 h 32 min. If the tournament has not started, the default Date is
    ''' formatted, giving midnight. The output uses the short time pattern "t".
    ''' </summary>
    Public Function CalcEstFinish() As String
        Dim estFinishDate As Date
        If Controller.Singleton.TournamentStarted Then
            Controller.Singleton.Timer.SetAverageRoundTime(CalcAvgTime())
            ' CalcAvgTime is called twice. The first call may fill empty gRoundTimes slots, and
            ' the second returns the same average from the filled array.
            Dim remainingTime As Long = CalcAvgTime() * Controller.Singleton.Tournament.TotalRounds + Controller.Singleton.PauseTournamentTimer.ElapsedSeconds
            estFinishDate = DateAdd("s", remainingTime, Controller.Singleton.Timer.StartTime)

        End If
        CalcEstFinish = estFinishDate.ToString("t")
    End Function

    ''' <summary>
    ''' Parses "h:m:s" text into seconds. For example, "01:02:03" gives 3600 + 120 + 3 = 3723. Text
    ''' with fewer than three colon-separated parts throws, and with no handler here the caller's
    ''' Catch receives it.
    ''' </summary>
    Private Function CalculateElapsedTime(ByVal elapsTime As String) As Single
        Dim arr() As String = Split(elapsTime, ":")
        Dim hr As Long = arr(0) * 3600
        Dim min As Long = arr(1) * 60
        Dim sec As Integer = arr(2)
        CalculateElapsedTime = hr + min + sec
    End Function

    ''' <summary>
    ''' Averages rounds 1 to CurrentRound, kept from slot 0 as CalcAvgTime reads them. The Finally
    ''' formats the seconds as hh:mm:ss with hours wrapped at 24, so 3723 becomes "01:02:03".
    ''' </summary>
    Private Function CalcAvgTimeFormatted() As String
        Dim x As Integer
        Dim sum As Long
        ' If the loop throws, the Catch exits but the Finally still formats this initial "1", so
        ' the result then stands for one second.
        Dim avgTime As String = "1"
        Try
            sum = 0
            For x = 0 To Controller.Singleton.Tournament.CurrentRound - 1
                sum += gRoundTimes(x)
            Next
            ' The divisor is CurrentRound, so slots that are still zero lower the average.
            avgTime = CStr(sum / Controller.Singleton.Tournament.CurrentRound)
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
            Exit Function
        Finally
            CalcAvgTimeFormatted = Controller.SmartFormat(Int(Int(avgTime / 3600) Mod 24)) & _
      ":" & Controller.SmartFormat(Int(Int(avgTime / 60) Mod 60)) & _
      ":" & Controller.SmartFormat(Int(avgTime Mod 60))
        End Try
    End Function

    ''' <summary>
    ''' Averages the recorded round times and fills the empty slots as a side effect. Example with
    ''' CurrentRound 3 and slots [600, 900, 0]: the first pass sums 1500, averages 500 and fills
    ''' slot 2 with 600. The second pass sums 2100 and returns "700". If every slot is zero, "0" is
    ''' returned and nothing changes.
    ''' </summary>
    Public Function CalcAvgTime() As String
        Dim ctr As Integer
        Dim sum As Long, lastRoundTime As Long
        Dim loopFlag As Boolean
        Dim avgTime As String = CStr(0)
        Try
            'sum the recorded times - removes all zero times (not recorded yet)
            'also record last recorded round time
            Do
                loopFlag = False
                sum = 0
                For ctr = 0 To Controller.Singleton.Tournament.CurrentRound - 1
                    sum += gRoundTimes(ctr)
                    ' lastRoundTime keeps the first nonzero slot in array order, because it is
                    ' only set while it is still zero.
                    If lastRoundTime = 0& And gRoundTimes(ctr) > 0 Then
                        lastRoundTime = gRoundTimes(ctr)
                    End If
                Next

                If sum > 0 Then
                    ' Zero slots are included in the division, so on a pass that still finds zeros
                    ' this value is provisional and the loop runs again.
                    avgTime = CStr(sum / (Controller.Singleton.Tournament.CurrentRound))
                    'replace zero times (current round time) with last recorded time
                    For ctr = 0 To Controller.Singleton.Tournament.CurrentRound - 1
                        If gRoundTimes(ctr) = 0 Then
                            loopFlag = True
                            ' Filling the zeros changes gRoundTimes for every later caller. A
                            ' later CalcAvgRound overwrites the current round's slot with its
                            ' measured time.
                            gRoundTimes(ctr) = lastRoundTime
                        End If
                    Next
                End If

                'ensure each round time has a value
            Loop While loopFlag

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            CalcAvgTime = avgTime
        End Try


    End Function


    ''' <summary>
    ''' Converts the ID with CInt before the PlayerList lookup, so a non-numeric ID throws to the
    ''' caller.
    ''' </summary>
    Public Function playername(ByVal id As String) As String
        Dim name As String = Controller.Singleton.PlayerList.getName(CInt(id))
        Return name
    End Function

    ''' <summary>
    ''' Sums the player's scores for rounds 1 to CurrentRound, using the round key from SmartFormat
    ''' and the player key as given. A score that CInt cannot convert throws. The Catch logs it and
    ''' the Finally returns the sum up to that round.
    ''' </summary>
    Public Function PlayerScore(ByVal player As String) As Integer
        Dim round As String
        Dim score As Integer
        Try
            score = 0
            For key1 = 1 To Controller.Singleton.Tournament.CurrentRound
                round = Controller.SmartFormat(key1)
                If Controller.Singleton.ScoreColl.ExistsKey2(round, player) Then
                    score = score + CInt(Controller.Singleton.ScoreColl.getScore2(round, player))
                End If
            Next

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            PlayerScore = score
        End Try

    End Function

    ''' <summary>
    ''' Reads the player's lone count from LoneColl under the KeyBuilder form of the ID. Returns 0
    ''' when the entry is absent or on error.
    ''' </summary>
    Public Function PlayerLone(ByVal player As String) As Integer
        Dim lone As Integer
        Try
            lone = 0
            Dim key As String = KeyBuilder(player)
            If Controller.Singleton.Helper.ExistsLone(key) Then
                lone = Controller.Singleton.LoneColl(key)
            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            PlayerLone = lone
        End Try

    End Function

    ''' <summary>
    ''' Returns one name per line for each player who fails IsValid. An empty string means every
    ''' player passed, and AdvanceCheck uses this to decide whether to warn.
    ''' </summary>
    Public Function ValidatePlayers() As String
        Dim msg As String = ""
        Try
            'Validate Players
            For Each itm As PlayerItem In Controller.Singleton.PlayerList
                If Not IsValid(itm.ID) Then msg = msg & itm.Name & vbNewLine

            Next
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            ValidatePlayers = msg
        End Try

    End Function

    ''' <summary>
    ''' A player is valid when their total score is at least four points per lone. For example, 2
    ''' lones need 8 points, so a score of 7 fails. Because valid starts False, an error also marks
    ''' the player invalid.
    ''' </summary>
    Public Function IsValid(ByVal id As String) As Boolean
        Dim valid As Boolean
        Try
            Dim playerLones As Integer = PlayerLone(id) * 4
            If PlayerScore(id) < playerLones Then
                valid = False
            Else
                valid = True
            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            IsValid = valid
        End Try

    End Function


    Private Function UTF8BytesToString(ByVal bytes() As Byte) As String
        Return Encoding.UTF8.GetString(bytes)
    End Function


    ''' <summary>
    ''' Flips bit &amp;H40 of each character code with Xor, so applying Crypt twice returns the
    ''' original text. For example, "A" (65) becomes Chr(1) and then "A" again.
    ''' </summary>
    Public Function Crypt(ByVal data As String) As String
        Dim cnt As Long
        Dim sb As New StringBuilder

        cnt = Len(data)

        Try
            For Each c As Char In data
                sb.Append(Chr(Asc(c) Xor &H40))
            Next

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            Crypt = sb.ToString
        End Try

    End Function


    ''' <summary>
    ''' Adds, for each round, the score divided by four and rounded down, skipping missing and
    ''' non-numeric scores. Scores of 9, 4 and 3 give 2 + 1 + 0 = 3 lones, one fewer than the 16 / 4
    ''' = 4 worked out from the total.
    ''' </summary>
    Public Function getMaxLones(ByVal id As Integer) As Integer
        Dim lone As Integer
        Dim score As String
        Dim key As String
        Try
            lone = 0
            For rnd As Integer = 1 To Controller.Singleton.Tournament.CurrentRound
                key = KeyBuilder(rnd, id)
                If Controller.Singleton.ScoreColl.ExistsKey1(key) Then
                    score = Controller.Singleton.ScoreColl.getScore1(key)
                    If IsNumeric(score) Then
                        lone += Int(CInt(score) / 4)
                    End If
                End If
            Next

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            getMaxLones = lone
        End Try

    End Function

    ''' <summary>
    ''' Unlike PlayerScore, builds the key with KeyBuilder(round, id) and skips non-numeric scores
    ''' instead of throwing, so a non-numeric entry is ignored rather than ending the sum.
    ''' </summary>
    Public Function TotalScore(ByVal id As Integer) As Integer
        Dim score As String
        Dim key As String
        Dim total As Integer = 0
        Try


            For rnd As Integer = 1 To Controller.Singleton.Tournament.CurrentRound
                key = KeyBuilder(rnd, id)
                If Controller.Singleton.ScoreColl.ExistsKey1(key) Then
                    score = Controller.Singleton.ScoreColl.getScore1(key)
                    If IsNumeric(score) Then
                        total = total + CInt(score)
                    End If
                End If
            Next

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            TotalScore = total
        End Try


    End Function

    ''' <summary>
    ''' Hides the sitting-out box and shows it again only when HaveExtraPlayers is true. The number
    ''' of visible labels is TotalPlort Mod 4: 15 players show three labels and 13 show one. All
    ''' three texts are cleared, then filled with the names IsSittingOut reports for the current
    ''' round, in PlayerList order.
    ''' </summary>
    Public Sub DetermineSittingOutPlayers()

        Dim nbr As Integer
        Dim row As Integer
        Dim extra As Integer
        Try
            nbr = 0
            _MainFrm.boxSittingOut.Visible = False
            If HaveExtraPlayers() Then
                _MainFrm.boxSittingOut.Visible = True
                extra = GetExtraPlayers(Controller.Singleton.Tournament.TotalPlort)

                ' extra is an Integer compared with string literals. The comparison converts the
                ' literal and works as a numeric test.
                If extra = "1" Then
                    SittingOutList(0).Visible = True
                    SittingOutList(1).Visible = False
                    SittingOutList(2).Visible = False
                Else
                    If extra = "2" Then
                        SittingOutList(0).Visible = True
                        SittingOutList(1).Visible = True
                        SittingOutList(2).Visible = False
                    Else
                        If extra = "3" Then
                            SittingOutList(0).Visible = True
                            SittingOutList(1).Visible = True
                            SittingOutList(2).Visible = True
                        End If
                    End If
                End If
                If Controller.Singleton.PlayerList Is Nothing Then Exit Sub
                For row = 0 To 2
                    SittingOutList(row).Text = ""
                Next row
                For Each itm As PlayerItem In Controller.Singleton.PlayerList
                    If IsSittingOut(CInt(Controller.Singleton.Tournament.CurrentRound), CStr(itm.ID)) Then
                        SittingOutList(nbr).Text = itm.Name
                        nbr = nbr + 1
                    End If
                Next
            End If


        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Progressive play needs a multiple of four players; other formats need a multiple of two. For
    ''' example, 14 players leave extras in progressive play (14 Mod 4 = 2) but none otherwise.
    ''' </summary>
    Public Function HaveExtraPlayers() As Boolean
        Dim haveextra As Boolean
        Try
            With Controller.Singleton.Tournament
                If .isProgressive Then
                    If .TotalPlort Mod 4 = 0 Then
                        haveextra = False
                    Else
                        haveextra = True
                    End If
                Else
                    If .TotalPlort Mod 2 = 0 Then
                        haveextra = False
                    Else
                        haveextra = True
                    End If
                End If
            End With 'Controller.Singleton.Tournament
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            HaveExtraPlayers = haveextra
        End Try

    End Function

    ''' <summary>
    ''' A player sits out when RosterColl has no key for them in that round. Progressive keys carry
    ''' the extra "01" part; other formats use only the round and the player.
    ''' </summary>
    Public Function IsSittingOut(ByVal round As Integer, ByVal player As String) As Boolean
        Dim sitout As Boolean
        Try
            With Controller.Singleton
                If .Tournament.isProgressive Then
                    If .RosterColl.ContainsKey(KeyBuilder(round, player, "01")) Then
                        sitout = False
                    Else
                        sitout = True
                    End If
                Else
                    If .RosterColl.ContainsKey(KeyBuilder(round, player)) Then
                        sitout = False
                    Else
                        sitout = True
                    End If
                End If
            End With 'Controller.Singleton
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            IsSittingOut = sitout
        End Try

    End Function

    ''' <summary>
    ''' Reading the item is the existence test. If it throws, the Catch logs the error and the
    ''' function ends returning False. Otherwise Err.Number decides the result, and Err is cleared
    ''' before returning.
    ''' </summary>
    Public Function ExistsRoster(ByVal vntIndexKey As Object) As Boolean
        Try
            Dim exists As Boolean
            Dim value As String = Controller.Singleton.RosterColl.Item(vntIndexKey)
            If Err.Number = 0 Then
                exists = True
            Else
                If Err.Number = 438 Then
                    If Controller.Singleton.RosterColl.Item(vntIndexKey) <> "" Then
                        exists = True
                    Else
                        exists = False
                    End If
                End If
            End If
            Err.Clear()
            Return exists
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try

    End Function

    ''' <summary>
    ''' Stores the formatted count under the player key plus "00" and returns False if any step
    ''' throws. The Woods and Paid variants below use the same pattern on the same BumpColl, with
    ''' "01" and "02".
    ''' </summary>
    Public Function UpdatePlayerBumps(ByVal playerID, ByVal value) As Boolean
        Dim CollKey As String
        Dim CollVal As String
        Dim success As Boolean = False
        Try
            CollKey = Controller.SmartFormat(playerID) & "00"
            CollVal = Controller.SmartFormat(value)
            'add or update the Scores collection key-value pair
            'Delete then Add are used so it works the same as AddOrUpdate in the DataSet object
            If Controller.Singleton.Helper.ExistsBump(CollKey) Then Controller.Singleton.BumpColl.Remove(CollKey)
            Controller.Singleton.BumpColl.Add(CollKey, CollVal)
            success = True
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            UpdatePlayerBumps = success
        End Try
    End Function

    Public Function UpdatePlayerWoods(ByVal playerID, ByVal value) As Boolean
        Dim CollKey As String
        Dim CollVal As String
        Dim success As Boolean = False
        Try
            CollKey = Controller.SmartFormat(playerID) & "01"
            CollVal = Controller.SmartFormat(value)
            'add or update the Scores collection key-value pair
            'Delete then Add are used so it works the same as AddOrUpdate in the DataSet object
            If Controller.Singleton.Helper.ExistsWood(CollKey) Then Controller.Singleton.BumpColl.Remove(CollKey)
            Controller.Singleton.BumpColl.Add(CollKey, CollVal)
            success = True
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            UpdatePlayerWoods = success
        End Try

    End Function
    ''' <summary>
    ''' The paid flag is stored as the text "1" or "0".
    ''' </summary>
    Public Function UpdatePlayerPaid(ByVal playerID As Integer, ByVal value As Boolean) As Boolean
        Dim CollKey As String
        Dim CollVal As String
        Dim success As Boolean = False
        Try
            CollKey = Controller.SmartFormat(playerID) & "02"
            CollVal = IIf(value, "1", "0")
            'add or update the Scores collection key-value pair
            'Delete then Add are used so it works the same as AddOrUpdate in the DataSet object
            If Controller.Singleton.Helper.ExistsPaid(CollKey) Then Controller.Singleton.BumpColl.Remove(CollKey)
            Controller.Singleton.BumpColl.Add(CollKey, CollVal)
            success = True
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            UpdatePlayerPaid = success
        End Try
    End Function

    ''' <summary>
    ''' Lone counts go into LoneColl keyed by the formatted player ID, the key GetLones reads.
    ''' </summary>
    Public Function UpdatePlayerLone(ByVal playerID As Integer, ByVal value As Integer) As Boolean
        Dim CollKey As String
        Dim CollVal As String
        Dim success As Boolean = False
        Try
            CollKey = Controller.SmartFormat(playerID)
            CollVal = Controller.SmartFormat(value)
            'add or update the Scores collection key-value pair
            'Delete then Add are used so it works the same as AddOrUpdate in the DataSet object
            If Controller.Singleton.Helper.ExistsLone(CollKey) Then Controller.Singleton.LoneColl.Remove(CollKey)
            Controller.Singleton.LoneColl.Add(CollKey, CollVal)
            success = True
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            UpdatePlayerLone = success
        End Try
    End Function

    ''' <summary>
    ''' ExistsBump, ExistsWood and ExistsPaid all test the same BumpColl. Only the suffix in the key
    ''' the caller passes decides which kind of entry is checked. The key is converted to String
    ''' first, and any error returns False.
    ''' </summary>
    Public Function ExistsBump(ByVal vntIndexKey As Object) As Boolean
        On Error Resume Next
        ExistsBump = Controller.Singleton.BumpColl.ContainsKey(CStr(vntIndexKey))

    End Function

    Public Function ExistsWood(ByVal vntIndexKey As Object) As Boolean
        On Error Resume Next
        ExistsWood = Controller.Singleton.BumpColl.ContainsKey(CStr(vntIndexKey))
    End Function

    Public Function ExistsPaid(ByVal vntIndexKey As Object) As Boolean
        On Error Resume Next
        ExistsPaid = Controller.Singleton.BumpColl.ContainsKey(CStr(vntIndexKey))
    End Function

    ''' <summary>
    ''' Performs the same test against LoneColl.
    ''' </summary>
    Public Function ExistsLone(ByVal vntIndexKey As Object) As Boolean
        On Error Resume Next
        ExistsLone = Controller.Singleton.LoneColl.ContainsKey(CStr(vntIndexKey))

    End Function

    Public Function CheckExistsRoundTable(ByVal vntIndexKey As Object) As Boolean
        On Error Resume Next
        CheckExistsRoundTable = Controller.Singleton.RoundTableColl.ContainsKey(vntIndexKey)

    End Function

    Public Function CheckExistsPlayerRoundTable(ByVal vntIndexKey As Object) As Boolean
        On Error Resume Next
        CheckExistsPlayerRoundTable = Controller.Singleton.PlayerRoundTableColl.ContainsKey(vntIndexKey)

    End Function

    ''' <summary>
    ''' Hashtable.ContainsKey throws on a Nothing key. On Error Resume Next turns that into False.
    ''' </summary>
    Public Function Exists(ByVal key As Object, ByVal col As Hashtable) As Boolean
        On Error Resume Next
        Exists = col.ContainsKey(key)
    End Function

    ''' <summary>
    ''' Save proposes the current tournament file, while Save As passes nothing, so its dialog opens
    ''' with no name. Both still show the dialog.
    ''' </summary>
    Public Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SaveFile(Controller.Singleton.Tournament.FileName)
    End Sub
    Public Sub cmdSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SaveFile()
    End Sub

    ''' <summary>
    ''' After a successful write the tournament counts as saved and the recovery file is deleted. A
    ''' cancelled dialog or a failed write changes neither.
    ''' </summary>
    Private Sub SaveFile(Optional ByVal filename As String = "")
        Dim sfd As New SaveFileDialog()
        Dim newFileName As String = ""
        Try
            With sfd
                .Filter = "EuchrePad Files (*." & EXT & ")|*." & EXT
                .DefaultExt = EXT
                .Title = "Save Tournament"
                .CheckPathExists = True
                .OverwritePrompt = True
                ' Save proposes the loaded file in the folder it was loaded from.
                If filename <> "" Then .InitialDirectory = _MainFrm.lblInputPath.Text
                ' A new dialog starts with an empty FileName, so this always prefills the given
                ' name.
                If .FileName = "" Then .FileName = filename
                If .ShowDialog() = DialogResult.OK Then
                    newFileName = .FileName
                    If Controller.Singleton.xWrite.CreateSaveDoc(newFileName, True) Then
                        Controller.Singleton.DataFileSaved = True
                        If FileExists(Controller.Singleton.Helper.getRcvPath()) Then Kill(Controller.Singleton.Helper.getRcvPath())
                    End If
                End If
            End With 'sfd
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' With no data file loaded it returns OK without exiting. With unsaved data it asks first and
    ''' exits only on OK, returning the answer so that Cancel reaches the caller. Saved data exits
    ''' without asking.
    ''' </summary>
    Public Function cmdExit_Click_Wrk() As DialogResult
        Dim respDialog As DialogResult = DialogResult.OK
        Try
            If Controller.DataFileLoaded Then
                If Not Controller.Singleton.DataFileSaved Then
                    Dim DisplayMsg As String = "A tournament Is in progress." & vbNewLine &
                           "If you press Ok, you will lose your data" & vbNewLine &
                           "Press Cancel to resume with your existing data" & vbNewLine &
                           "You can SAVE your tournament by going to 'Load/Money' Tab"
                    respDialog = cTopMostMessageBox.Show("Exit", DisplayMsg, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
                    If respDialog = DialogResult.OK Then
                        Application.Exit()
                    End If

                Else
                    Application.Exit()
                End If
            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            cmdExit_Click_Wrk = respDialog
        End Try

    End Function

    Public Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmdExit_Click_Wrk()

    End Sub
    ''' <summary>
    ''' Uses only the first dropped path and compares its extension with "." &amp; EXT, ignoring
    ''' case. Any other file type gets a warning and nothing is loaded.
    ''' </summary>
    Public Sub frmMain_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim filePaths() As String
        filePaths = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        Try
            Dim files() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            Dim file As String = Path.GetFileName(files(0))
            If Path.GetExtension(files(0)).ToLower = "." & EXT.ToLower Then
                _MainFrm.LoadAndRestore(filePaths(0).ToString)
            Else
                Call cTopMostMessageBox.Show("Warning!", "Only " & EXT & " files are supported!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Works as a selection sort: each pass takes the largest remaining value, adds its pair to the
    ''' result and removes it from dictBits. dictBits refers to the caller's dictionary, so the
    ''' input is left empty. Because of &gt;=, among equal values the one enumerated last wins. For
    ''' example, {1:5, 2:9, 3:5} enumerated in insertion order yields 2:9, then 3:5, then 1:5.
    ''' </summary>
    Public Function SortDictionaryDesc(ByVal dict As Dictionary(Of Integer, Integer)) As Dictionary(Of Integer, Integer)
        Dim dictBits As Dictionary(Of Integer, Integer) = dict
        Dim dictReturn As New Dictionary(Of Integer, Integer)
        Dim maxKey As String = String.Empty
        Dim maxVal As Integer = 00000
        Try
            While dictBits.Keys.Count > 0
                For Each kvp As KeyValuePair(Of Integer, Integer) In dictBits
                    If kvp.Value >= maxVal Then
                        maxKey = kvp.Key
                        maxVal = kvp.Value
                    End If
                Next

                dictReturn.Add(CInt(maxKey), maxVal)
                dictBits.Remove(CInt(maxKey))
                maxVal = 0000
            End While
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            SortDictionaryDesc = dictReturn
        End Try

    End Function

    ''' <summary>
    ''' Mirrors SortDictionaryDesc: each pass takes the smallest remaining value, starting the
    ''' search from Integer.MaxValue. It also empties the caller's dictionary, and on ties the pair
    ''' enumerated last is taken.
    ''' </summary>
    Public Function SortDictionaryAsc(ByVal dict As Dictionary(Of Integer, Integer)) As Dictionary(Of Integer, Integer)
        Dim dictBits As Dictionary(Of Integer, Integer) = dict
        Dim dictReturn As New Dictionary(Of Integer, Integer)
        Dim maxKey As String = String.Empty
        Dim maxVal As Integer = Integer.MaxValue
        Try
            While dictBits.Keys.Count > 0
                For Each kvp As KeyValuePair(Of Integer, Integer) In dictBits
                    If kvp.Value <= maxVal Then
                        maxKey = kvp.Key
                        maxVal = kvp.Value
                    End If
                Next

                dictReturn.Add(CInt(maxKey), maxVal)
                dictBits.Remove(CInt(maxKey))
                maxVal = Integer.MaxValue
            End While

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            SortDictionaryAsc = dictReturn
        End Try

    End Function


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' No resources are released here. The flag only records that Dispose has run.
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
