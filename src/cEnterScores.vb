''' <summary>
''' Runs the score-entry tab of the main form, either for progressive play, where a player, a
''' partner and two opponents share a table, or for team play against one opposing team.
''' PopulatePlort rebuilds the player combo from the roster for the selected round. LoadAllControls
''' then fills the score, lone, bump, wood, total and paid controls for everyone at that player's
''' table. Score handlers store the value and move to the next pending player or table; when no
''' scores remain, CheckIfRoundEnded awards byes and UpdateGrid advances or ends the tournament.
''' Selections the program makes itself blank HasFocusCtrl, so the focus-checked handlers ignore
''' them.
''' </summary>
Public Class cEnterScores
    Inherits cLeaderBase
    Implements IDisposable

    ''' <summary>
    ''' Shown on tab entry to ask whether to start the tournament clock, but only while the
    ''' tournament has not started and the dialog reports CanShow; answering Yes starts the clock.
    ''' </summary>
    Dim timerDlg As New DlgTimer
    Private _IsFormLoaded As Boolean
    ''' <summary>
    ''' Untyped holder for the control whose SelectedIndexChanged the handlers accept as user input.
    ''' HasFocus compares each sender against it. BlankAllControls, UpdateTableNumbers and
    ''' SetPlayerCtrl set it to Nothing while they change selections and restore it in Finally.
    ''' </summary>
    Private _HasFocusCtrl
    ''' <summary>
    ''' Direction flag for the progressive hide/show cycle in cmdMoreLess_Click. It is True after
    ''' collapsing to the player alone, so the partner view that follows goes on to show the
    ''' opponents. When False, the partner view collapses again on the next click.
    ''' </summary>
    Private IsGrowing As Boolean
    ''' <summary>
    ''' The layout the next cmdMoreLess_Click will apply. Each branch of that handler applies the
    ''' layout and then stores the state for the following call, so this field holds the next step
    ''' rather than the one on screen.
    ''' </summary>
    Private _ScoreState As Common.HideShowState
    ''' <summary>
    ''' Set by PopulateScore once a score list is filled. TotalPlayerScore adds the on-screen score
    ''' for the shown round only after this is True.
    ''' </summary>
    Private _ScoreLoaded As Boolean
    ''' <summary>
    ''' Show All setting kept across tab changes. It is saved on tab leave and on every checkAll
    ''' change, and written back to checkAll on entry under name entry. InitVariables starts it True
    ''' only when table entry is the chosen method.
    ''' </summary>
    Private _SaveShowAll As Boolean
    Private _SavePlayerId As String
    ''' <summary>
    ''' Table last selected under table entry. UpdateGrid saves it before checking the round, and
    ''' UpdateEnterTab reselects it after reloading.
    ''' </summary>
    Private _SavedTable As String
    Private _IsProgressive As Boolean
    ''' <summary>
    ''' When True, PopulatePlayersByTableNumber and PopulateTeamsByTableNumber skip their rebuild
    ''' and return the shared list as it stands. UpdateEnterTab clears it before rebuilding.
    ''' </summary>
    Private _SkipMessage As Boolean
    ''' <summary>
    ''' Shared list that the player builders clear and refill, and that GetPlayerData returns for
    ''' binding to the player combo. Under table entry, UpdatePlayer selects this list's first
    ''' entry.
    ''' </summary>
    Private tmpPlayerList As cPlayerList
    ''' <summary>
    ''' Passed as the sender whenever the class runs cmdMoreLess_Click itself; that handler never
    ''' reads its sender.
    ''' </summary>
    Private myNullObj = VariantType.Null
    Private myNullEvent As EventArgs
    Private toolTipName As New ToolTip
    ''' <summary>
    ''' Width of the player combo under table entry. It is measured once in InitControls and
    ''' restored by UpdateEntryMethod when table entry is chosen.
    ''' </summary>
    Private _PlayerName_OrigWidth As Long
    ''' <summary>
    ''' The layout state recorded by cmdMoreLess_Click before it toggles. SetEntryMode replays it
    ''' under name entry, so the last layout chosen there comes back.
    ''' </summary>
    Private _SavedHideShowState As Common.HideShowState
    ''' <summary>
    ''' Gate for the bump, wood, lone and paid handlers. It is False while tbScore_Enter refills the
    ''' controls, so the change events raised by that refill write nothing back to the collections.
    ''' </summary>
    Private _EnterTabLoaded As Boolean = False

    Private Property EnterTabLoaded As Boolean
        Get
            Return _EnterTabLoaded
        End Get
        Set(value As Boolean)
            _EnterTabLoaded = value
        End Set
    End Property

    Private Property SavedHideShowState As Common.HideShowState
        Get
            Return _SavedHideShowState
        End Get
        Set(value As Common.HideShowState)
            _SavedHideShowState = value
        End Set
    End Property

    Public Property HasFocusCtrl
        Get
            Return _HasFocusCtrl
        End Get
        Set(ByVal Value)
            _HasFocusCtrl = Value
        End Set
    End Property

    ''' <summary>
    ''' Public for reading so UpdateEntryMethod can fetch it through
    ''' Controller.Singleton.EnterScores; only InitControls sets it.
    ''' </summary>
    Public Property PlayerName_OrigWidth As Long
        Get
            Return _PlayerName_OrigWidth
        End Get
        Private Set(value As Long)
            _PlayerName_OrigWidth = value
        End Set
    End Property

    Private Property SavedTable As String
        Get
            Return _SavedTable
        End Get
        Set(ByVal Value As String)
            _SavedTable = Value
        End Set
    End Property

    Private Property IsFormLoaded As Boolean
        Get
            Return _IsFormLoaded
        End Get
        Set(ByVal Value As Boolean)
            _IsFormLoaded = Value
        End Set
    End Property

    Private Property SkipMessage As Boolean
        Get
            Return _SkipMessage
        End Get
        Set(ByVal Value As Boolean)
            _SkipMessage = Value
        End Set
    End Property

    Private Property SavePlayerId As String
        Get
            Return _SavePlayerId
        End Get
        Set(ByVal Value As String)
            _SavePlayerId = Value
        End Set
    End Property

    ''' <summary>
    ''' Read and set by InitVariables, SetEntryMode and cmdMoreLess_Click to drive the hide/show
    ''' cycle of the partner and opponent frames.
    ''' </summary>
    Public Property ScoreState As Common.HideShowState
        Get
            Return _ScoreState
        End Get
        Set(ByVal Value As Common.HideShowState)
            _ScoreState = Value
        End Set
    End Property

    Public Property IsProgressive As Boolean
        Get
            Return _IsProgressive
        End Get
        Set(ByVal Value As Boolean)
            _IsProgressive = Value
        End Set
    End Property

    Public Property ScoreLoaded As Boolean
        Get
            Return _ScoreLoaded
        End Get
        Set(ByVal Value As Boolean)
            _ScoreLoaded = Value
        End Set
    End Property

    ''' <summary>
    ''' Creates the instance with the form's Timer1 stopped, an empty shared player list and table
    ''' "01" as the first table UpdateEnterTab reselects. hs_two is the starting layout state that
    ''' SetEntryMode replays under name entry until a click records another one.
    ''' </summary>
    Public Sub New(ByVal frm As frmMain)
        MyBase.New(frm)

        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        ' Timer1 is left stopped here. Once it is enabled, Timer1_Tick alternates the button color
        ' every 500 ms, giving a one-second blink cycle.
        _MainFrm.Timer1.Enabled = False
        _MainFrm.Timer1.Interval = 500
        SavedHideShowState = Common.HideShowState.hs_two
        tmpPlayerList = New cPlayerList
        ' Stays False until InitControls, so the loaders, GetNextTable and the table-based
        ' builders that test it do nothing during construction and the first fills.
        IsFormLoaded = False
        HasFocusCtrl = Nothing
        SavedTable = "01"
        myNullEvent = New System.EventArgs
    End Sub

    ''' <summary>
    ''' Measures the table-entry width of the player combo before anything else, then fills the
    ''' lists, blanks the controls and loads them. Worked case: player combo at 10, table combo
    ''' spanning 200 to 260, score combo at 280. The width is 200 − 10 − (280 − 260) = 170, so the
    ''' player combo stops 20 short of the table combo, the same gap as between the table and score
    ''' combos.
    ''' </summary>
    Public Overrides Sub InitControls()
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== Save the Original width: the one that ends before the table combo, since Init may
            ' already have stretched the combo over it for name entry ===
            PlayerName_OrigWidth = _MainFrm.comboTableNumber.Left - _MainFrm.comboPlayerName.Left - (_MainFrm.comboScorePlayer.Left - _MainFrm.comboTableNumber.Right)

            InitVariables()
            ' Blanking runs while IsFormLoaded is still False, so the player's lone combo keeps
            ' its state at this point.
            BlankAllControls()

            ' Must be True before LoadAllControls, because each Load*Controls section does nothing
            ' while the flag is False.
            IsFormLoaded = True ' mark form as loaded
            LoadAllControls()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Set again in Finally, so an exception during setup still leaves later tab entries
            ' able to load controls.
            IsFormLoaded = True ' mark form as loaded
        End Try
    End Sub

    ''' <summary>
    ''' Fills every list the tab needs, in an order where each step can read what the earlier ones
    ''' selected. The entry controls are re-enabled at the end whatever happened.
    ''' </summary>
    Private Sub InitVariables()
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            ' Show All starts True only when table entry is the chosen method. tbScore_Enter later
            ' writes this value back to checkAll under name entry.
            _SaveShowAll = IIf(EnterMethodChoice = Common.eEnterMethod.em_TableMethod, True, False)

            ' Cached, because the loaders and handlers test IsProgressive instead of asking the
            ' tournament each time.
            IsProgressive = Controller.Singleton.Tournament.isProgressive
            ' Applying hs_two collapses the layout to the player frame. cmdMoreLess_Click then
            ' leaves hs_one as the next step in progressive play, and hs_three in team play.
            ScoreState = Common.HideShowState.hs_two
            cmdMoreLess_Click(myNullObj, myNullEvent)
            ' Rounds come first, because the player builders and loaders key every lookup on
            ' comboSelectRnd.Text.
            PopulateRounds()
            ' IsFormLoaded is still False here. Under table entry the table-based builders
            ' therefore leave the list empty, while under name entry the roster-wide list is
            ' built.
            PopulatePlort()
            PopulateTables()
            ' Score, bump and wood combos receive fixed value lists. Binding the bump and wood
            ' lists raises change events, and EnterTabLoaded, still False, keeps those events from
            ' writing anything.
            PopulateAllScores()
            PopulateAllBumps()
            PopulateAllWoods()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            With _MainFrm
                ' Re-enabled in Finally, so a failed fill never leaves Show All or the
                ' entry-method choices locked.
                .checkAll.Enabled = True
                .optEnterMethodName.Enabled = True
                .optEnterMethodTable.Enabled = True
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether any entry work is left: either the player combo has items, or, when the
    ''' table option is checked, GetNextTable finds a table with an unscored seat. It reads the
    ''' radio button rather than EnterMethodChoice, and returns False when an error is caught.
    ''' </summary>
    Private Function morePlayers() As Boolean
        Dim boTmp As Boolean = False

        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            Dim barPrimaryPlayers As Boolean = IIf(_MainFrm.comboPlayerName.Items.Count > 0, True, False)

            If _MainFrm.optEnterMethodTable.Checked Then
                boTmp = barPrimaryPlayers OrElse MoreTables()
            Else
                boTmp = barPrimaryPlayers
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            morePlayers = boTmp
        End Try
    End Function

    ''' <summary>
    ''' Clears every selection and label for the player and the opposing side. The partner and
    ''' second-opponent controls are cleared only in progressive play; team play leaves them
    ''' untouched.
    ''' </summary>
    Private Sub BlankAllControls()
        ' Blanking is the program's doing: under Mono a disabled combo keeps the focus, and its
        ' SelectedIndexChanged must not take the blank for the user's entry.
        Dim focusCtrl = HasFocusCtrl

        Try
            HasFocusCtrl = Nothing
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '==================================
            ' ========== Player Stuff ==========
            With _MainFrm
                .comboScorePlayer.SelectedIndex = -1
                .comboBumpsPlayer.SelectedIndex = -1
                .comboWoodsPlayer.SelectedIndex = -1

                ' The player's lone combo is cleared only once the form is loaded; during
                ' InitControls it keeps its state.
                If IsFormLoaded Then
                    .comboLonesPlayer.SelectedIndex = -1
                End If

                .lblScoresNeeded.Text = ""
                .lblTotalScorePlayer.Text = ""
                .lblTotalFeePlayer.Text = ""

                If Controller.Singleton.Tournament.isProgressive Then
                    '== Partner ==
                    .lblPartnerName.Text = ""
                    .ComboLonesPartner.SelectedIndex = -1
                    .ComboScorePartner.SelectedIndex = -1
                    .ComboBumpsPartner.SelectedIndex = -1
                    .ComboWoodsPartner.SelectedIndex = -1
                    .lblTotalScorePartner.Text = ""
                    .lblTotalFeePartner.Text = ""
                End If

                '== Oppo 1 ==
                .lblOppo1Name.Text = ""
                .ComboScoreOppo1.SelectedIndex = -1
                .ComboBumpsOppo1.SelectedIndex = -1
                .ComboWoodsOppo1.SelectedIndex = -1
                .ComboLonesOppo1.SelectedIndex = -1
                .lblTotalScoreOppo1.Text = ""
                .lblTotalFeeOppo1.Text = ""

                If Controller.Singleton.Tournament.isProgressive Then
                    '== Oppo 2 ==
                    .lblOppo2Name.Text = ""
                    .ComboScoreOppo2.SelectedIndex = -1
                    .ComboBumpsOppo2.SelectedIndex = -1
                    .ComboWoodsOppo2.SelectedIndex = -1
                    .ComboLonesOppo2.SelectedIndex = -1
                    .lblTotalScoreOppo2.Text = ""
                    .lblTotalFeeOppo2.Text = ""
                End If

            End With
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Restores the saved focus holder even if blanking failed, so user selections keep
            ' being handled afterwards.
            HasFocusCtrl = focusCtrl
        End Try
    End Sub

    ''' <summary>
    ''' Pushes entered data to every output after a round check. Sorted scores come first, then the
    ''' HTML export for the current round, the bump and wood jackpot pages, and the second monitor.
    ''' </summary>
    Private Sub UpdateLeaderBoard()

        '== Update the Sorted Scores ==
        Controller.Singleton.UpdateSortedScores()

        '== Update the HTML Score web page ==
        Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)

        '== Update the Jackpot JUBs web page ==
        Controller.Singleton.Helper.UpdateJackpotBumps()
        Controller.Singleton.Helper.UpdateJackpotWoods()

        '== Update the Dual Monitor ==
        Controller.Singleton.UpdateDualMonitor()

    End Sub

    ''' <summary>
    ''' Checks whether the current round is complete and, if so, either moves the tournament to its
    ''' next round or ends it, then refreshes every leaderboard output. The advance dialog is modal,
    ''' so the follow-up steps run only after the user closes it.
    ''' </summary>
    Private Sub UpdateGrid()
        Dim frmAutoAdvance As New frmAutoAdvance()

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            ' Under table entry, remembers the selected table so UpdateEnterTab can reselect it
            ' after the reload.
            If _MainFrm.optEnterMethodTable.Checked Then
                SavedTable = CStr(_MainFrm.comboTableNumber.SelectedItem)
            End If

            ' isMissingData returning False is the round-complete signal. While data is still
            ' missing, only UpdateLeaderBoard runs.
            If Not Controller.Singleton.Helper.isMissingData(Controller.Singleton.Tournament.CurrentRound) Then
                '== Current Round IS Over (scores Data is not Missing) ==
                logMsg("-------------------------------- cEnterScores: Round is over --------------------------------")

                ' With Show All off, blanking first keeps the reloads that follow from acting on
                ' stale selections while the round changes.
                If CInt(_MainFrm.checkAll.CheckState) = CheckState.Unchecked Then
                    '== Initialize everything so actions don't cascade ==
                    BlankAllControls()
                End If

                ' More rounds remain: AdvanceCheck runs before the dialog, and UpdateEnterScores
                ' then reloads the tab for the new state.
                If Controller.Singleton.Tournament.CurrentRound < Controller.Singleton.Tournament.TotalRounds Then
                    '== Round is over but tournament still has more (Automatic Sit Out Check!) ==
                    Controller.Singleton.Helper.AdvanceCheck()

                    frmAutoAdvance.IsOver = False
                    frmAutoAdvance.UpdateForm()
                    frmAutoAdvance.ShowDialog()
                    frmAutoAdvance = Nothing

                    '== Do the additional updates ==
                    UpdateEnterScores()
                ElseIf Controller.Singleton.Tournament.IsRunning Then
                    '== Tournament is over ==
                    frmAutoAdvance.IsOver = True
                    ' Last round complete while the tournament is still running. The dialog
                    ' reports the end, Show All is forced on and tab index 6 is selected. The
                    ' average-round label is filled, the clock and progress bars are stopped, and
                    ' IsRunning is cleared last.
                    frmAutoAdvance.UpdateForm()
                    frmAutoAdvance.ShowDialog()
                    frmAutoAdvance = Nothing

                    With _MainFrm
                        .checkAll.Checked = True
                        .tabMain.SelectTab(6) ' Go to Review Tab

                        '== Record the last round, as a round advance does
                        .lblAvgRound.Text = Controller.Singleton.Helper.CalcAvgRound()
                        '== Turn off the tournament clock
                        Controller.Singleton.Timer.StopTournament()
                        ProgressBarModule.UpdateProgressBars(_MainFrm, True)

                        '== Kill of the tournament timer ==
                        Controller.Singleton.Tournament.IsRunning = False
                    End With


                End If
            End If

            ' Runs on every call, whether or not the round is over.
            UpdateLeaderBoard()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            If frmAutoAdvance IsNot Nothing Then
                frmAutoAdvance = Nothing
            End If
        End Try
    End Sub

#Region "EnterTab Methods"

    ''' <summary>
    ''' Handles the Show All box: records its state, moves table entry to the next pending table,
    ''' rebuilds the player list, and enables the entry controls unless Show All is off and nothing
    ''' is left to score. BeginUpdate holds the player combo's redraw during the rebuild, and
    ''' EndUpdate in Finally releases it even after an error.
    ''' </summary>
    Public Sub checkAll_CheckedChanged(sender As Object, e As System.EventArgs)
        Dim idxTableNext As Integer = 1
        Dim boShowAllControls As Boolean

        Try
            '== Used to save the Show All Checkbox state ==
            _SaveShowAll = CType(sender, CheckBox).Checked
            _MainFrm.comboPlayerName.BeginUpdate()

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            boShowAllControls = True
            ' Either condition triggers a rebuild, so turning Show All on lists scored players
            ' again and turning it off drops them.
            If (morePlayers() Or _MainFrm.checkAll.Checked) Then
                If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                    ' GetNextTable starts its search at the current table, so a current table that
                    ' is still pending stays selected.
                    If GetNextTable(idxTableNext) Then
                        SetTable(idxTableNext)
                    End If
                End If

                PopulatePlort()
            End If

            ' Controls are disabled only when Show All is off and morePlayers finds nothing, that
            ' is, when every seat of the round is scored.
            If (Not ShowAll()) AndAlso (Not morePlayers()) Then
                boShowAllControls = False
            End If

            EnableAndShowControls(boShowAllControls)
            LoadAllControls()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            _MainFrm.comboPlayerName.EndUpdate()
        End Try
    End Sub

#Region "Enable/Show controls"
    ''' <summary>
    ''' Enables or disables the entry controls as a block through EnablePlayerControls.
    ''' </summary>
    Private Sub EnableAndShowControls(state As Boolean)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            morePlayers()
            EnablePlayerControls(state)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partner and second-opponent controls are switched only in progressive play. Among the paid
    ''' boxes, only the player's is switched here.
    ''' </summary>
    Private Sub EnablePlayerControls(state As Boolean)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== Player Stuff ==
            With _MainFrm
                .comboPlayerName.Enabled = state
                .comboTableNumber.Enabled = state
                .comboScorePlayer.Enabled = state
                .comboBumpsPlayer.Enabled = state
                .comboWoodsPlayer.Enabled = state
                .comboLonesPlayer.Enabled = state
                .checkPaidPlayer.Enabled = state

                If Controller.Singleton.Tournament.isProgressive Then
                    '== Partner Stuff ==
                    .ComboLonesPartner.Enabled = state
                    .ComboScorePartner.Enabled = state
                    .ComboBumpsPartner.Enabled = state
                    .ComboWoodsPartner.Enabled = state
                End If

                '== Oppo 1 ==
                .ComboScoreOppo1.Enabled = state
                .ComboBumpsOppo1.Enabled = state
                .ComboWoodsOppo1.Enabled = state
                .ComboLonesOppo1.Enabled = state

                If Controller.Singleton.Tournament.isProgressive Then
                    '== Oppo 2 ==
                    .ComboScoreOppo2.Enabled = state
                    .ComboBumpsOppo2.Enabled = state
                    .ComboWoodsOppo2.Enabled = state
                    .ComboLonesOppo2.Enabled = state
                End If
            End With

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Tab entry: turns the change gate off, relabels for player or team play, and sets Show All
    ''' for the entry method. While the tournament runs, it offers once to start the clock and
    ''' reloads rounds, the list and every control. EnterTabLoaded is set at the end only when a
    ''' data file is loaded, so without one the bump, wood, lone and paid handlers stay inert.
    ''' </summary>
    Public Sub tbScore_Enter(sender As Object, e As EventArgs)

        Try
            EnterTabLoaded = False 'Always disable handler activity

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            logMsg("---------- cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name & "-------------")

            '== Update the Display for either Players or Teams ==
            _MainFrm.InnerBoxPlayer.Text = IIf(Controller.Singleton.Tournament.isProgressive, "Player Round Score", "Team Round Score")

            '== Get the state of the Web HTML Timer ==
            Common.htmlTimerState(True)

            If Controller.DataFileLoaded Then
                ' Table entry always shows everyone; name entry restores the user's last Show All
                ' choice.
                If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                    _MainFrm.checkAll.Checked = True
                Else
                    _MainFrm.checkAll.Checked = _SaveShowAll
                End If

                If Controller.Singleton.Tournament.IsRunning Then
                    '== Cannot set Show All until form is shown else 1st value in combobox will NOT be selected ==
                    ' and therefore value will be 0 for table number instead of 1

                    logMsg("---------- cEnterScores: Entering Scores Started again -------------")

                    If Not Controller.Singleton.TournamentStarted And timerDlg.CanShow Then
                        '== First time, ask the user if they are ready ==
                        If timerDlg.ShowDialog() = DialogResult.Yes Then
                            '== Start the Tournament Clock ==
                            Controller.Singleton.Timer.cmdTourneyStartClick()
                        End If

                    End If
                    '== Turn on the Leader Board Refresh until the next Entry ==
                    Controller.Singleton.LeaderviewRefresh = True

                    ' UpdateEntryMethod runs before the lists are rebuilt, because it sets
                    ' EnterMethodChoice, which PopulatePlort and the builders branch on.
                    UpdateEntryMethod()
                    Controller.Singleton.EnterMethodChanged = False
                    PopulateRounds()
                    PopulatePlort()

                    ' Values are loaded first; fees, tooltips and the needed count then read what
                    ' the load selected.
                    LoadAllControls()
                    UpdateAllTotalFee()
                    LoadPlayerToolTip()
                    UpdateNeededScores()
                End If

                EnterTabLoaded = True
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the tab refreshes the sorted scores and keeps the Show All state for the next entry.
    ''' </summary>
    Public Sub tbScore_Leave(sender As Object, e As EventArgs)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        '== Update the Sorted Scores (Just leaving tab) ==
        Controller.Singleton.UpdateSortedScores()

        '== Used to save the Show All Checkbox state ==
        _SaveShowAll = _MainFrm.checkAll.Checked

    End Sub

    ''' <summary>
    ''' Lays out the name area for the preferred entry method. Name entry hides the table label and
    ''' stretches the player combo to the table combo's right edge. Table entry forces Show All,
    ''' shows the label and restores the width measured in InitControls. Either way, SetEntryMode
    ''' then applies the score-frame layout.
    ''' </summary>
    Public Sub UpdateEntryMethod()
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        If Preferences.IsNameEntry Then
            '== Used After Timers Tab Change ==
            _MainFrm.checkAll.Checked = _SaveShowAll
            _MainFrm.lblTable.Visible = False
            ' Worked case: player combo at 10 and table combo ending at 260 give a width of 250,
            ' covering the table combo.
            _MainFrm.comboPlayerName.Width = CInt(_MainFrm.comboTableNumber.Right - _MainFrm.comboPlayerName.Left)
            _MainFrm.cmdMoreLess.Visible = True
        Else
            _MainFrm.checkAll.Checked = True
            _MainFrm.lblTable.Visible = True
            _MainFrm.comboPlayerName.Width = CInt(Controller.Singleton.EnterScores.PlayerName_OrigWidth)
            _MainFrm.cmdMoreLess.Visible = False
        End If

        SetEntryMode(Preferences.IsTableEntry)
    End Sub

    ''' <summary>
    ''' Name entry replays the last layout recorded by cmdMoreLess_Click. Table entry applies
    ''' hs_three, which shows every frame in progressive play and the opponent frame in team play.
    ''' EnterMethodChoice is set here, and the decision reads Preferences.IsNameEntry. The layout is
    ''' applied by calling the click handler directly.
    ''' </summary>
    Private Sub SetEntryMode(ByVal IsTableEntry As Boolean)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        If Preferences.IsNameEntry Then
            ScoreState = SavedHideShowState
            EnterMethodChoice = Common.eEnterMethod.em_NameMethod
        Else
            ScoreState = Common.HideShowState.hs_three
            EnterMethodChoice = Common.eEnterMethod.em_TableMethod
        End If

        cmdMoreLess_Click(myNullObj, myNullEvent)
    End Sub

    ''' <summary>
    ''' Only a user's pick reloads the table's controls; selections the program makes fail HasFocus.
    ''' </summary>
    Public Sub comboPlayerName_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== ONLY do selected index changes if the control has focus

            If HasFocus(sender) Then
                LoadAllControls()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' First sets IsRunning on every index change, including changes the focus test then rejects.
    ''' For a user's pick it stores the player's round score, and in progressive play with auto-add
    ''' checked copies it to the partner. It then moves to the next pending table or rebuilds the
    ''' list, reloads the controls for whoever is now selected, and checks whether the round has
    ''' ended.
    ''' </summary>
    Public Sub comboScorePlayer_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim idxNextTable As Integer
        Try
            '== Start the Round Timer ==
            Controller.Singleton.Tournament.IsRunning = True

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== ONLY do selected index changes if the control has focus
            If HasFocus(sender) Then
                logMsg("---------- cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name & "-------------")

                Try
                    ' Each probe reads a value the save below needs. A read that throws, such as
                    ' ToString on a missing selection, shows a message box, and the handler
                    ' carries on.
                    Dim test As String = _MainFrm.comboSelectRnd.SelectedItem.ToString
                Catch ex As Exception
                    cTopMostMessageBox.Show("SelectedRnd", "Selected Round", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try

                Try
                    Dim test As String = CType(sender, ComboBox).SelectedItem.ToString
                Catch ex As Exception
                    cTopMostMessageBox.Show("ComboScorePlayer", "ComboScorePlayer", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try

                Try
                    Dim test As String = _MainFrm.comboLonesPlayer.SelectedText
                Catch ex As Exception
                    cTopMostMessageBox.Show("LonePlayer", "LonePlayer", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try

                '=== Update Score for Player ====================
                UpdateScore(getPlayerId, _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.comboLonesPlayer)

                '=== update the Partner Score if progressive
                If IsProgressive And _MainFrm.chkAutoAddPartner.Checked Then
                    ' Sets the partner combo's text so it shows the shared score before any
                    ' reload.
                    _MainFrm.ComboScorePartner.Text = CType(sender, ComboBox).SelectedItem.ToString
                    UpdateScore(getPartnerId, _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.ComboLonesPartner)
                End If

                ' After the rebuild, the player just scored may have dropped from the list. The
                ' loads below therefore read the player selected now, not the one whose score was
                ' stored.
                If morePlayers() Then
                    If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                        If GetNextTable(idxNextTable) Then
                            SetTable(idxNextTable)

                            PopulatePlort()
                        End If
                    Else
                        PopulatePlort()
                    End If

                    EnableAndShowControls(morePlayers())
                    LoadAllControls()
                    ' Reloaded into the sending combo after LoadAllControls, for the player now
                    ' selected.
                    LoadPlayerScore(getPlayerId(), CType(sender, ComboBox))
                    LoadTotalScore(getPlayerId, _MainFrm.lblTotalScorePlayer)

                    If IsProgressive Then
                        LoadPlayerScore(getPartnerId(), _MainFrm.ComboScorePartner)
                        LoadTotalScore(getPartnerId(), _MainFrm.lblTotalScorePartner)
                    End If
                End If

                '== Update the Needed Scores ==
                UpdateNeededScores()
                ' UpdateNeededScores has to run first, because CheckIfRoundEnded reads the count
                ' back from the label it writes.
                CheckIfRoundEnded()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A user's table choice rebuilds the seat list, re-enables the controls, reloads them and
    ''' moves focus to the player's score combo.
    ''' </summary>
    Public Sub comboTableNumber_SelectedIndexChanged(sender As Object, e As EventArgs)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            '== ONLY do selected index changes if the control has focus
            If HasFocus(sender) Then
                logMsg("---------- cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name & "-------------")
                PopulatePlort() ' This needs to be done on Entry Method change
                EnableAndShowControls(morePlayers())
                LoadAllControls()

                _MainFrm.comboScorePlayer.Focus()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' True only when the sender matches the object held in HasFocusCtrl, judged by comparing the
    ''' two objects' GetHashCode values. While HasFocusCtrl is blanked during program-made changes,
    ''' the result is False.
    ''' </summary>
    Public Function HasFocus(sender As Object) As Boolean

        If HasFocusCtrl Is Nothing Then
            HasFocus = False
        Else
            HasFocus = sender.GetHashCode = HasFocusCtrl.GetHashCode
        End If

    End Function

#Region "Click Handlers"

    Public Sub comboBumpsPlayer_Click(sender As Object, e As EventArgs)

    End Sub

#End Region

#Region "SselectedIndexChanged Handlers"
    ''' <summary>
    ''' Runs on any index change once the tab is loaded, whether by the user or the program. It
    ''' stores the bump count and recomputes the fee label using the stored paid value.
    ''' </summary>
    Public Sub comboBumpsPlayer_SelectedIndexChanged(sender As Object, e As EventArgs)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                UpdateBumps(getPlayerId, _MainFrm.comboBumpsPlayer)
                UpdateTotalFee(_MainFrm.comboBumpsPlayer, _MainFrm.comboWoodsPlayer, _MainFrm.checkPaidPlayer, _MainFrm.lblTotalFeePlayer, GetPlayerPaid(getPlayerId))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub comboWoodsPlayer_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                UpdateWoods(getPlayerId, _MainFrm.comboWoodsPlayer)
                UpdateTotalFee(_MainFrm.comboBumpsPlayer, _MainFrm.comboWoodsPlayer, _MainFrm.checkPaidPlayer, _MainFrm.lblTotalFeePlayer, GetPlayerPaid(getPlayerId))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A cleared lone list has no selected item; that case is skipped rather than stored.
    ''' </summary>
    Public Sub comboLonesPlayer_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                If CType(sender, ComboBox).SelectedItem IsNot Nothing Then
                    UpdateLones(getPlayerId, CType(sender, ComboBox).SelectedItem.ToString)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delegates to the click logic only after tab entry, so the CheckedChanged raised while
    ''' loading does not repeat the work that SetPaid already does.
    ''' </summary>
    Public Sub checkPaidPlayer_CheckedChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                checkPaidPlayer_Click(sender, e)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "Click Handlers"

    ''' <summary>
    ''' Locks or unlocks the bump and wood combos according to the paid box, totals their shown
    ''' counts, then stores the paid state and recolors the fee label.
    ''' </summary>
    Public Sub checkPaidPlayer_Click(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Dim nBumpsWoods As Integer = UpdateBumpWPCtrl(getPlayerId, _MainFrm.comboBumpsPlayer, _MainFrm.comboWoodsPlayer, _MainFrm.checkPaidPlayer)
            UpdatePaid(getPlayerId, _MainFrm.lblTotalFeePlayer, _MainFrm.checkPaidPlayer, nBumpsWoods)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Mirror of the player's score handler for the partner combo. In progressive play the score is
    ''' always copied back to the player, without the auto-add check.
    ''' </summary>
    Public Sub ComboScorePartner_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim idxNextTable As Integer
        Try
            '== Start the Round Timer ==
            Controller.Singleton.Tournament.IsRunning = True

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== ONLY do selected index changes if the control has focus
            If HasFocus(sender) Then

                UpdateScore(getPartnerId(), _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.ComboLonesPartner)
                '=== update the Player Score if progressive
                If IsProgressive Then
                    _MainFrm.comboScorePlayer.Text = CType(sender, ComboBox).SelectedItem.ToString
                    UpdateScore(getPlayerId, _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.comboLonesPlayer)
                End If

                If morePlayers() Then
                    If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                        If GetNextTable(idxNextTable) Then
                            SetTable(idxNextTable)

                            PopulatePlort()
                        End If
                    Else
                        PopulatePlort()
                    End If

                    EnableAndShowControls(morePlayers())
                    LoadAllControls()
                    ' Reloads the sending combo for the partner of the player now selected.
                    LoadPlayerScore(getPartnerId(), CType(sender, ComboBox))
                    LoadTotalScore(getPartnerId, _MainFrm.lblTotalScorePartner)

                    If IsProgressive Then
                        LoadPlayerScore(getPlayerId, _MainFrm.comboScorePlayer)
                        LoadTotalScore(getPlayerId, _MainFrm.lblTotalScorePlayer)
                    End If

                End If

                '== Update the Needed Scores ==
                UpdateNeededScores()
                CheckIfRoundEnded()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboBumpsPartner_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                UpdateBumps(getPartnerId, _MainFrm.ComboBumpsPartner)
                UpdateTotalFee(_MainFrm.ComboBumpsPartner, _MainFrm.ComboWoodsPartner, _MainFrm.checkPaidPartner, _MainFrm.lblTotalFeePartner, GetPlayerPaid(getPartnerId))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboWoodsPartner_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                UpdateWoods(getPartnerId, _MainFrm.ComboWoodsPartner)
                UpdateTotalFee(_MainFrm.ComboBumpsPartner, _MainFrm.ComboWoodsPartner, _MainFrm.checkPaidPartner, _MainFrm.lblTotalFeePartner, GetPlayerPaid(getPartnerId))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboLonesPartner_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                If CType(sender, ComboBox).SelectedItem IsNot Nothing Then
                    UpdateLones(getPartnerId, CType(sender, ComboBox).SelectedItem.ToString)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub checkPaidPartner_CheckedChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                checkPaidPartner_Click(sender, e)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub checkPaidPartner_Click(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Dim nBumpsWoods As Integer = UpdateBumpWPCtrl(getPartnerId, _MainFrm.ComboBumpsPartner, _MainFrm.ComboWoodsPartner, _MainFrm.checkPaidPartner)
            UpdatePaid(getPartnerId, _MainFrm.lblTotalFeePartner, _MainFrm.checkPaidPartner, nBumpsWoods)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the first opponent's score. In progressive play the same score is also written to the
    ''' second opponent; in team play this combo scores the opposing team.
    ''' </summary>
    Public Sub ComboScoreOppo1_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim idxNextTable As Integer
        Try
            '== Start the Round Timer ==
            Controller.Singleton.Tournament.IsRunning = True

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== ONLY do selected index changes if the control has focus
            If HasFocus(sender) Then

                '== Update the Opponent Score ==
                UpdateScore(getOpponent1(), _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.ComboLonesOppo1)

                '=== update the Partner Score if progressive
                If IsProgressive Then
                    ' Shows the copied score on the second opponent's combo before storing it.
                    _MainFrm.ComboScoreOppo2.Text = CType(sender, ComboBox).SelectedItem.ToString
                    UpdateScore(getOpponent2(), _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.ComboLonesOppo2)
                End If

                If morePlayers() Then
                    If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                        If GetNextTable(idxNextTable) Then
                            SetTable(idxNextTable)

                            PopulatePlort()
                        End If
                    Else
                        PopulatePlort()
                    End If

                    EnableAndShowControls(morePlayers())
                    LoadAllControls()
                    LoadPlayerScore(getOpponent1(), CType(sender, ComboBox))
                    LoadTotalScore(getOpponent1, _MainFrm.lblTotalScoreOppo1)

                    If IsProgressive Then
                        LoadPlayerScore(getOpponent2, _MainFrm.ComboScoreOppo2)
                        LoadTotalScore(getOpponent2, _MainFrm.lblTotalScoreOppo2)
                    End If
                End If

                '== Update the Needed Scores ==
                UpdateNeededScores()
                CheckIfRoundEnded()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the player's bump handler, applied to the first opponent.
    ''' </summary>
    Public Sub ComboBumpsOppo1_SelectedIndexChanged(sender As Object, e As EventArgs)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                UpdateBumps(getOpponent1, _MainFrm.ComboBumpsOppo1)
                UpdateTotalFee(_MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1, GetPlayerPaid(getOpponent1))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboWoodsOppo1_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                UpdateWoods(getOpponent1, _MainFrm.ComboWoodsOppo1)
                UpdateTotalFee(_MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1, GetPlayerPaid(getOpponent1))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboLonesOppo1_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                If CType(sender, ComboBox).SelectedItem IsNot Nothing Then
                    UpdateLones(getOpponent1, CType(sender, ComboBox).SelectedItem.ToString)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub checkPaidOppo1_CheckedChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                checkPaidOppo1_Click(sender, e)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub checkPaidOppo1_Click(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Dim nBumpsWoods As Integer = UpdateBumpWPCtrl(getOpponent1, _MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1)
            UpdatePaid(getOpponent1, _MainFrm.lblTotalFeeOppo1, _MainFrm.checkPaidOppo1, nBumpsWoods)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Second-opponent version of the score handler, used in progressive play; the score is copied
    ''' to the first opponent as well.
    ''' </summary>
    Public Sub ComboScoreOppo2_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim idxNextTable As Integer
        Try
            '== Start the Round Timer ==
            Controller.Singleton.Tournament.IsRunning = True

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== ONLY do selected index changes if the control has focus
            If HasFocus(sender) Then

                '== Update the Opponent Score ==
                UpdateScore(getOpponent2(), _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.ComboLonesOppo2)

                '=== update the Partner Score if progressive
                If IsProgressive Then
                    _MainFrm.ComboScoreOppo1.Text = CType(sender, ComboBox).SelectedItem.ToString
                    UpdateScore(getOpponent1(), _MainFrm.comboSelectRnd.SelectedItem.ToString, CType(sender, ComboBox).SelectedItem.ToString, _MainFrm.ComboLonesOppo1)
                End If

                '=== Update the Score ComboBox ==
                If morePlayers() Then
                    If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                        If GetNextTable(idxNextTable) Then
                            SetTable(idxNextTable)

                            PopulatePlort()
                        End If
                    Else
                        PopulatePlort()
                    End If

                    EnableAndShowControls(morePlayers())
                    LoadAllControls()
                    LoadPlayerScore(getOpponent2(), CType(sender, ComboBox))
                    LoadTotalScore(getOpponent2, _MainFrm.lblTotalScoreOppo2)

                    If IsProgressive Then
                        LoadPlayerScore(getOpponent1, _MainFrm.ComboScoreOppo1)
                        LoadTotalScore(getOpponent1, _MainFrm.lblTotalScoreOppo1)
                    End If
                End If

                '== Update the Needed Scores ==
                UpdateNeededScores()
                CheckIfRoundEnded()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboBumpsOppo2_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then

                UpdateBumps(getOpponent2, _MainFrm.ComboBumpsOppo2)
                UpdateTotalFee(_MainFrm.ComboBumpsOppo2, _MainFrm.ComboWoodsOppo2, _MainFrm.checkPaidOppo2, _MainFrm.lblTotalFeeOppo2, GetPlayerPaid(getOpponent2))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboWoodsOppo2_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then

                UpdateWoods(getOpponent2, _MainFrm.ComboWoodsOppo2)
                UpdateTotalFee(_MainFrm.ComboBumpsOppo2, _MainFrm.ComboWoodsOppo2, _MainFrm.checkPaidOppo2, _MainFrm.lblTotalFeeOppo2, GetPlayerPaid(getOpponent2))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub ComboLonesOppo2_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                If CType(sender, ComboBox).SelectedItem IsNot Nothing Then
                    UpdateLones(getOpponent2, CType(sender, ComboBox).SelectedItem.ToString)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub checkPaidOppo2_CheckedChanged(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If EnterTabLoaded Then
                checkPaidOppo2_Click(sender, e)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub checkPaidOppo2_Click(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Dim nBumpsWoods As Integer = UpdateBumpWPCtrl(getOpponent2, _MainFrm.ComboBumpsOppo2, _MainFrm.ComboWoodsOppo2, _MainFrm.checkPaidOppo2)
            UpdatePaid(getOpponent2, _MainFrm.lblTotalFeeOppo2, _MainFrm.checkPaidOppo2, nBumpsWoods)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tab only when a data file is loaded, but always enables or disables the entry
    ''' controls to match. Without data the controls therefore end disabled.
    ''' </summary>
    Public Sub UpdateEnterScores()
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        If Controller.DataFileLoaded Then
            UpdateEnterTab()
        End If

        EnableAndShowControls(Controller.DataFileLoaded)
        LoadAllControls()
    End Sub

    ''' <summary>
    ''' Clears the fee labels and the skip flag, relabels the headers and rebuilds rounds and the
    ''' player list. It then loads the controls, focuses the player's score combo if it is enabled
    ''' and, under table entry, reselects the saved table.
    ''' </summary>
    Private Sub UpdateEnterTab()
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== Show the Web timer is not running ==
            Common.htmlTimerState(True)

            _MainFrm.lblTotalFeePlayer.Text = ""
            _MainFrm.lblTotalFeePartner.Text = ""
            _MainFrm.lblTotalFeeOppo1.Text = ""
            _MainFrm.lblTotalFeeOppo2.Text = ""
            logMsg("At Form_Load")
            ' Clearing the flag lets the table-based builders run again.
            ClearSkipMessage()

            logMsg("----------------------- At Form_Load -------------------")

            '== Update the Displays ==
            _MainFrm.InnerBoxPlayer.Text = IIf(Controller.Singleton.Tournament.isProgressive, "Player Round Score", "Team Round Score")
            _MainFrm.frmPartnerScore.Text = IIf(Controller.Singleton.Tournament.isProgressive, "Partner Round Score", "Opponent Round Score")
            PopulateRounds()

            PopulatePlort()

            ' Set before LoadAllControls, whose sections do nothing while the flag is False.
            IsFormLoaded = True ' mark form as loaded
            LoadAllControls()

            logMsg("At Form_Activate")

            If _MainFrm.comboScorePlayer.Enabled Then
                _MainFrm.comboScorePlayer.Focus()
            End If

            If _MainFrm.optEnterMethodTable.Checked Then
                ' SetTable changes the selection with HasFocusCtrl blanked, so the table handler
                ' does not rebuild in response.
                SetTable(SavedTable)
            End If
        Catch ex As Exception
            ErrorRoutine("UpdateEnterTab", ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' A user's round change forces Show All, so scored players of that round are listed too. It
    ''' rebuilds the list without repopulating rounds, which would reset the selection to the
    ''' current round.
    ''' </summary>
    Public Sub comboSelectRnd_SelectedIndexChanged(sender As Object, e As EventArgs)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== ONLY do selected index changes if the control has focus
            If HasFocus(sender) Then
                '== Forcing Round Change to All Players Enabled
                _MainFrm.checkAll.Checked = True
                PopulateControls(True)
                LoadAllControls()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#Region "Populate Control Methods"

    Private Sub LoadAllControls()
        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")
            LoadControls()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every section for the selected player in a fixed order: values first, then totals,
    ''' paid states and fees, which read the bump and wood selections just made. Nothing loads when
    ''' morePlayers is False, so blanked controls stay blank.
    ''' </summary>
    Private Sub LoadControls()

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            ' Gate for the whole load; on its own, each section also tests IsFormLoaded or the
            ' "00" id.
            If morePlayers() Then
                LoadScoreControls()
                LoadLoneControls()
                LoadBumpControls()
                LoadWoodControls()
                LoadTotalScoreControls()
                LoadPaidControls()
                LoadTotalFee()
                LoadPlayerToolTip()
                UpdateNeededScores()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected player's score, then, by roster key, the names and scores of the others
    ''' at the table.
    ''' </summary>
    Private Sub LoadScoreControls()
        Dim fullkey As String

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            If IsFormLoaded Then
                Dim PlayID As String = getPlayerId()
                If PlayID <> "00" Then
                    ' Round plus player forms the roster key base. Progressive play appends seat
                    ' suffix "01" for the partner, "02" for the first opponent and "03" for the
                    ' second; team play uses the base alone for the opposing team.
                    fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, PlayID, "")
                    LoadPlayerScore(getPlayerId(), _MainFrm.comboScorePlayer)

                    Dim suffix As String

                    If IsProgressive Then
                        suffix = fullkey & "01"
                        LoadScoreControl("01", suffix, _MainFrm.lblPartnerName, _MainFrm.ComboScorePartner)
                        suffix = fullkey & "02"
                        LoadScoreControl("02", suffix, _MainFrm.lblOppo1Name, _MainFrm.ComboScoreOppo1)
                        suffix = fullkey & "03"
                        LoadScoreControl("03", suffix, _MainFrm.lblOppo2Name, _MainFrm.ComboScoreOppo2)
                    Else
                        suffix = fullkey
                        LoadScoreControl("02", suffix, _MainFrm.lblOppo1Name, _MainFrm.ComboScoreOppo1)
                    End If


                End If
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills one name label and one score combo from the roster entry at fullkey. An entry with a
    ''' score shows the name and score; one without shows the name with a leading "*" and a blank
    ''' score. A roster id of zero blanks the score and leaves the name. Nothing changes when the
    ''' roster has no such seat or team.
    ''' </summary>
    Private Sub LoadScoreControl(person As String, fullkey As String, ByRef nameCtrl As Control, ByRef scoreCtrl As ComboBox)
        Dim playID As String
        Dim RosterKey As String

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If IsFormLoaded Then
                playID = getPlayerId()
                If playID <> "00" Then
                    If IsProgressive Then
                        ' Progressive play checks the seat for this round, player and person
                        ' suffix before reading the id.
                        If Controller.Singleton.RosterColl.Exists(_MainFrm.comboSelectRnd.Text, playID, person) Then
                            RosterKey = getRosterId(fullkey)
                            If CInt(RosterKey) > 0 Then
                                If Controller.Singleton.ScoreColl.ExistsKey2(_MainFrm.comboSelectRnd.Text, RosterKey) Then
                                    nameCtrl.Text = Controller.Singleton.getPlayer(RosterKey)
                                    scoreCtrl.Text = Controller.Singleton.ScoreColl.getScore2(_MainFrm.comboSelectRnd.Text, RosterKey)
                                Else
                                    ' The "*" prefix marks an unscored entry, the same marker the
                                    ' player list uses.
                                    nameCtrl.Text = "*" & Controller.Singleton.getPlayer(RosterKey)
                                    scoreCtrl.Text = ""
                                End If
                            Else
                                scoreCtrl.Text = ""
                            End If
                        End If
                    Else
                        If Controller.Singleton.RosterColl.ExistsTeam(SmartFormat(_MainFrm.comboSelectRnd.Text), playID) Then
                            ' Team play reads the id straight from RosterColl and passes it
                            ' through KeyBuilder.
                            RosterKey = Controller.Singleton.Helper.KeyBuilder(Controller.Singleton.RosterColl(fullkey), "", "")
                            If CInt(RosterKey) > 0 Then
                                If Controller.Singleton.ScoreColl.ExistsKey2(_MainFrm.comboSelectRnd.Text, RosterKey) Then
                                    nameCtrl.Text = Controller.Singleton.getPlayer(RosterKey)
                                    scoreCtrl.Text = Controller.Singleton.ScoreColl.getScore2(_MainFrm.comboSelectRnd.Text, RosterKey)
                                Else
                                    nameCtrl.Text = "*" & Controller.Singleton.getPlayer(RosterKey)
                                    scoreCtrl.Text = ""
                                End If
                            Else
                                scoreCtrl.Text = ""
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the stored score for the round shown. A score string that matches no list item
    ''' clears the selection.
    ''' </summary>
    Private Sub LoadPlayerScore(ByVal PlayerID As String, ByRef ctrlScore As ComboBox)
        Dim aScore As String

        Try

            PlayerID = SmartFormat(PlayerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If PlayerID <> "00" Then
                '=== Load the score belonging to this Key ===
                aScore = Controller.Singleton.ScoreColl.getScore2(_MainFrm.comboSelectRnd.Text, PlayerID)
                SetScore(ctrlScore, aScore)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads lone counts for the player, then for the partner and both opponents in progressive
    ''' play, or for the opposing team in team play.
    ''' </summary>
    Private Sub LoadLoneControls()
        Dim fullkey As String

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            If IsFormLoaded Then
                Dim PlayID As String = getPlayerId()
                If PlayID <> "00" Then
                    fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, PlayID, "")

                    LoadLone(getPlayerId, _MainFrm.comboLonesPlayer)
                    If IsProgressive Then
                        LoadLone(getPartnerId, _MainFrm.ComboLonesPartner)
                        LoadLone(getOpponent1, _MainFrm.ComboLonesOppo1)
                        LoadLone(getOpponent2, _MainFrm.ComboLonesOppo2)
                    Else
                        LoadLone(getOpponent1, _MainFrm.ComboLonesOppo1)
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the lone list for this player first, because its range comes from getMaxLones, then
    ''' selects the stored count. When LoneColl holds none, "00" is selected.
    ''' </summary>
    Private Sub LoadLone(ByVal PlayerID As String, ByRef ctrlLone As ComboBox)

        Dim aLone As String

        Try
            PlayerID = SmartFormat(PlayerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
            '== Preload the Dropdown list with values based upon # of players ==
            PreloadLone(PlayerID, ctrlLone)

            If PlayerID <> "00" Then
                Dim key As String = PlayerID
                If Controller.Singleton.LoneColl.ContainsKey(key) Then
                    '== Set the Dropdown to the saved value ==
                    aLone = CStr(Controller.Singleton.LoneColl(key))
                Else
                    aLone = "00"
                End If

                SetPlayerLone(ctrlLone, aLone)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub LoadBumpControls()
        Dim fullkey As String

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            If IsFormLoaded Then
                Dim PlayID As String = getPlayerId()
                If PlayID <> "00" Then
                    fullkey = Controller.Singleton.Helper.KeyBuilder(PlayID, "00", "")

                    LoadBump(getPlayerId, _MainFrm.comboBumpsPlayer)
                    If IsProgressive Then
                        LoadBump(getPartnerId, _MainFrm.ComboBumpsPartner)
                        LoadBump(getOpponent1, _MainFrm.ComboBumpsOppo1)
                        LoadBump(getOpponent2, _MainFrm.ComboBumpsOppo2)
                    Else
                        LoadBump(getOpponent1, _MainFrm.ComboBumpsOppo1)
                    End If

                End If
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' BumpColl holds per-player entries keyed by id plus a suffix: "00" for bumps here, "01" for
    ''' woods in LoadWood, and "02" for the paid state in LoadPaid and GetPlayerPaid. A missing
    ''' entry loads as "00", which SetValue turns into the value 0.
    ''' </summary>
    Private Sub LoadBump(ByVal PlayerID As String, ByRef ctrlBump As ComboBox)

        Dim aValue As String

        Try
            PlayerID = SmartFormat(PlayerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If PlayerID <> "00" Then
                Dim key As String = Controller.Singleton.Helper.KeyBuilder(PlayerID, "00", "")
                If Controller.Singleton.BumpColl.ContainsKey(key) Then
                    '== Set the Dropdown to the saved value ==
                    aValue = CStr(Controller.Singleton.BumpColl(key))
                Else
                    aValue = "00"
                End If

                SetBump(ctrlBump, aValue)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub LoadWoodControls()
        Dim fullkey As String

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            If IsFormLoaded Then
                Dim PlayID As String = getPlayerId()
                If PlayID <> "00" Then
                    fullkey = Controller.Singleton.Helper.KeyBuilder(PlayID, "01", "")

                    LoadWood(getPlayerId, _MainFrm.comboWoodsPlayer)
                    If IsProgressive Then
                        LoadWood(getPartnerId, _MainFrm.ComboWoodsPartner)
                        LoadWood(getOpponent1, _MainFrm.ComboWoodsOppo1)
                        LoadWood(getOpponent2, _MainFrm.ComboWoodsOppo2)
                    Else
                        LoadWood(getOpponent1, _MainFrm.ComboWoodsOppo1)
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the "01" entry of BumpColl, the same collection that holds bumps.
    ''' </summary>
    Private Sub LoadWood(ByVal PlayerID As String, ByRef ctrlWood As ComboBox)

        Dim aValue As String

        Try
            PlayerID = SmartFormat(PlayerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If PlayerID <> "00" Then
                Dim key As String = Controller.Singleton.Helper.KeyBuilder(PlayerID, "01", "")
                If Controller.Singleton.BumpColl.ContainsKey(key) Then
                    '== Set the Dropdown to the saved value ==
                    aValue = CStr(Controller.Singleton.BumpColl(key))
                Else
                    aValue = "00"
                End If

                SetWood(ctrlWood, aValue)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub LoadTotalScoreControls()

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            LoadTotalScore(getPlayerId, _MainFrm.lblTotalScorePlayer)
            If IsProgressive Then
                LoadTotalScore(getPartnerId, _MainFrm.lblTotalScorePartner)
                LoadTotalScore(getOpponent1, _MainFrm.lblTotalScoreOppo1)
                LoadTotalScore(getOpponent2, _MainFrm.lblTotalScoreOppo2)
            Else
                LoadTotalScore(getOpponent1, _MainFrm.lblTotalScoreOppo1)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a running total only in progressive play; in team play the label keeps what it held.
    ''' </summary>
    Private Sub LoadTotalScore(ByVal PlayerID As String, ByRef ctrlLabel As Label)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If PlayerID <> "00" Then
                If IsProgressive Then
                    ctrlLabel.Text = SmartFormat(Controller.Singleton.Helper.TotalScore(CInt(PlayerID)))
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub LoadPaidControls()

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            LoadPaid(getPlayerId, _MainFrm.comboBumpsPlayer, _MainFrm.comboWoodsPlayer, _MainFrm.checkPaidPlayer, _MainFrm.lblTotalFeePlayer)

            If IsProgressive Then
                LoadPaid(getPartnerId, _MainFrm.ComboBumpsPartner, _MainFrm.ComboWoodsPartner, _MainFrm.checkPaidPartner, _MainFrm.lblTotalFeePartner)
                LoadPaid(getOpponent1, _MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1)
                LoadPaid(getOpponent2, _MainFrm.ComboBumpsOppo2, _MainFrm.ComboWoodsOppo2, _MainFrm.checkPaidOppo2, _MainFrm.lblTotalFeeOppo2)
            Else
                LoadPaid(getOpponent1, _MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Reads the "02" entry as a CheckState, Unchecked when it is missing. SetPaid then sets the
    ''' box, locks or unlocks bumps and woods, stores the state and colors the fee.
    ''' </summary>
    Private Sub LoadPaid(ByVal PlayerID As String, ByRef ctrlBumps As ComboBox, ByRef ctrlWoods As ComboBox, ByRef ctrlCheck As CheckBox, ByRef ctrlTotalFee As Label)

        Dim aPaid As String
        Dim state As CheckState = CheckState.Unchecked

        Try
            PlayerID = SmartFormat(PlayerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If PlayerID <> "00" Then
                aPaid = Controller.Singleton.Helper.KeyBuilder(PlayerID, "02", "")
                ' ExistsPaid guards the read, so a player with no paid entry keeps the Unchecked
                ' default.
                If Controller.Singleton.Helper.ExistsPaid(aPaid) Then
                    state = CType(Controller.Singleton.BumpColl(aPaid), CheckState)
                    If state = CheckState.Checked Then
                        state = CheckState.Checked
                    End If
                End If

                SetPaid(PlayerID, ctrlBumps, ctrlWoods, ctrlCheck, ctrlTotalFee, state)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes each seat's fee label from its bump and wood selections and its stored paid
    ''' value. In progressive play that covers partner and both opponents; in team play, the
    ''' opposing team only.
    ''' </summary>
    Private Sub LoadTotalFee()
        Dim cnt As Integer
        Dim cntPartner As Integer
        Dim cntOpponent1 As Integer
        Dim cntOpponent2 As Integer

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            cnt = GetPlayerPaid(CInt(getPlayerId))
            _MainFrm.lblTotalFeePlayer.Text = CalcTotalFeeCtrl(_MainFrm.comboBumpsPlayer, _MainFrm.comboWoodsPlayer, _MainFrm.checkPaidPlayer, _MainFrm.lblTotalFeePlayer, cnt)

            If IsProgressive Then
                cntPartner = GetPlayerPaid(CInt(getPartnerId))
                _MainFrm.lblTotalFeePartner.Text = CalcTotalFeeCtrl(_MainFrm.ComboBumpsPartner, _MainFrm.ComboWoodsPartner, _MainFrm.checkPaidPartner, _MainFrm.lblTotalFeePartner, cntPartner)

                cntOpponent1 = GetPlayerPaid(getOpponent1)
                _MainFrm.lblTotalFeeOppo1.Text = CalcTotalFeeCtrl(_MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1, cntOpponent1)

                cntOpponent2 = GetPlayerPaid(getOpponent2)
                _MainFrm.lblTotalFeeOppo2.Text = CalcTotalFeeCtrl(_MainFrm.ComboBumpsOppo2, _MainFrm.ComboWoodsOppo2, _MainFrm.checkPaidOppo2, _MainFrm.lblTotalFeeOppo2, cntOpponent2)
            Else
                cntOpponent1 = GetPlayerPaid(getOpponent1)
                _MainFrm.lblTotalFeeOppo1.Text = CalcTotalFeeCtrl(_MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1, cntOpponent1)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Tooltips show each seat's alias, with "Select Player" when the player has none, plus fixed
    ''' hints for the other controls. The alias tips are reset on every load because they follow the
    ''' selected player.
    ''' </summary>
    Private Sub LoadPlayerToolTip()
        Dim playerName As String

        Try
            logMsg("cEnterScores: ---------------" & Reflection.MethodBase.GetCurrentMethod().Name & "---------------")

            playerName = Controller.Singleton.PlayerAlias.GetAlias(getPlayerId)
            If Len(playerName) = 0 Then
                playerName = "Select Player"
            End If

            ' ShowAlways keeps the tips working even when the form is not the active window.
            toolTipName.ShowAlways = True
            toolTipName.SetToolTip(_MainFrm.comboPlayerName, playerName)
            toolTipName.IsBalloon = False

            toolTipName.SetToolTip(_MainFrm.lblPartnerName, Controller.Singleton.PlayerAlias.GetAlias(getPartnerId))
            toolTipName.SetToolTip(_MainFrm.lblOppo1Name, Controller.Singleton.PlayerAlias.GetAlias(getOpponent1))
            toolTipName.SetToolTip(_MainFrm.lblOppo2Name, Controller.Singleton.PlayerAlias.GetAlias(getOpponent2))

            toolTipName.SetToolTip(_MainFrm.checkAll, "Show all players even those that have a score for this round")
            toolTipName.SetToolTip(_MainFrm.comboTableNumber, "Select Table")
            toolTipName.SetToolTip(_MainFrm.comboScorePlayer, "Enter Score for this round")
            toolTipName.SetToolTip(_MainFrm.ComboScorePartner, "Enter Score for this round")
            toolTipName.SetToolTip(_MainFrm.ComboScoreOppo1, "Enter Score for this round")
            toolTipName.SetToolTip(_MainFrm.ComboScoreOppo2, "Enter Score for this round")

            toolTipName.SetToolTip(_MainFrm.comboBumpsPlayer, "Enter cumulative bumps")
            toolTipName.SetToolTip(_MainFrm.ComboBumpsPartner, "Enter cumulative bumps")
            toolTipName.SetToolTip(_MainFrm.ComboBumpsOppo1, "Enter cumulative bumps")
            toolTipName.SetToolTip(_MainFrm.ComboBumpsOppo2, "Enter cumulative bumps")

            toolTipName.SetToolTip(_MainFrm.comboWoodsPlayer, "Enter cumulative Woodpeckers")
            toolTipName.SetToolTip(_MainFrm.ComboWoodsPartner, "Enter cumulative Woodpeckers")
            toolTipName.SetToolTip(_MainFrm.ComboWoodsOppo1, "Enter cumulative Woodpeckers")
            toolTipName.SetToolTip(_MainFrm.ComboWoodsOppo2, "Enter cumulative Woodpeckers")

            toolTipName.SetToolTip(_MainFrm.comboLonesPlayer, "Enter cumulative Lones")
            toolTipName.SetToolTip(_MainFrm.ComboLonesPartner, "Enter cumulative Lones")
            toolTipName.SetToolTip(_MainFrm.ComboLonesOppo1, "Enter cumulative Lones")
            toolTipName.SetToolTip(_MainFrm.ComboLonesOppo2, "Enter cumulative Lones")

            toolTipName.SetToolTip(_MainFrm.checkPaidPlayer, "Indicate Player paid for Bumps/Woods")
            toolTipName.SetToolTip(_MainFrm.checkPaidPartner, "Indicate Player paid for Bumps/Woods")
            toolTipName.SetToolTip(_MainFrm.checkPaidOppo1, "Indicate Player paid for Bumps/Woods")
            toolTipName.SetToolTip(_MainFrm.checkPaidOppo2, "Indicate Player paid for Bumps/Woods")

            toolTipName.SetToolTip(_MainFrm.lblScoresNeeded, "Remaining scores needed for this round")
            toolTipName.SetToolTip(_MainFrm.comboSelectRnd, "Select the round to enter/change scores")
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The lookup sits in Finally, so it runs even after a logging error, and an exception from it
    ''' reaches LoadScoreControl's handler.
    ''' </summary>
    Private Function getRosterId(fullkey As String) As String

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            getRosterId = CStr(Controller.Singleton.RosterColl(fullkey))
        End Try

    End Function

    ''' <summary>
    ''' Applies the layout named by ScoreState and stores the next one. Progressive play cycles
    ''' hs_two (player alone, next hs_one, growing), hs_one growing (partner shown, next hs_three),
    ''' hs_three (all shown, next hs_one, shrinking), and hs_one shrinking (partner shown, next
    ''' hs_two). In team play, hs_one or hs_two hides the opponent and leads to hs_three; hs_three
    ''' shows it and leads back to hs_two.
    ''' </summary>
    Public Sub cmdMoreLess_Click(sender As Object, e As EventArgs)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
            ' Records the state being applied, not the next one, so SetEntryMode can replay this
            ' same layout.
            SavedHideShowState = ScoreState

            Dim dwnHeight As Integer = _MainFrm.frmPlayer.Top + 50

            If IsProgressive Then
                Select Case ScoreState
                    Case Common.HideShowState.hs_one
                        '== Show Partner Only ==
                        _MainFrm.frmOpponent.Visible = False
                        ' Restoring the stored full geometry undoes the shortening that team
                        ' play's hs_three applies.
                        _MainFrm.frmOpponent.Top = CInt(Controller.Singleton.Opponent_Top)
                        _MainFrm.frmOpponent.Height = CInt(Controller.Singleton.Opponent_Height)
                        _MainFrm.OpponentGroupBox.Height = CInt(Controller.Singleton.OppoGroupBox_Height)
                        _MainFrm.boxCumOppo.Height = CInt(Controller.Singleton.BoxCumOppo_Height)
                        _MainFrm.boxOweOppo.Height = CInt(Controller.Singleton.BoxOweOppo_Height)

                        _MainFrm.frmPartner.Visible = True
                        _MainFrm.lblScoreNotYetRecorded.Visible = False
                        _MainFrm.lblScoresEmail.Visible = True
                        _MainFrm.EuchreDudeScores.Visible = False
                        _MainFrm.lblScoreVersion.Visible = True
                        ' The button text names the next step, which depends on the direction
                        ' flag.
                        If IsGrowing Then
                            _MainFrm.cmdMoreLess.Text = "&Show Opponents"
                        Else
                            _MainFrm.cmdMoreLess.Text = "&Hide Partner"
                        End If

                        If IsGrowing Then
                            ScoreState = Common.HideShowState.hs_three
                        Else
                            ScoreState = Common.HideShowState.hs_two
                        End If

                        IsGrowing = False
                    Case Common.HideShowState.hs_two
                        _MainFrm.frmPartner.Visible = False
                        _MainFrm.frmOpponent.Visible = False
                        _MainFrm.lblScoreNotYetRecorded.Visible = True
                        _MainFrm.EuchreDudeScores.Visible = True
                        _MainFrm.lblScoresEmail.Visible = True
                        _MainFrm.lblScoreVersion.Visible = True
                        _MainFrm.cmdMoreLess.Text = "&Show Partner"
                        ScoreState = Common.HideShowState.hs_one
                        IsGrowing = True
                    Case Common.HideShowState.hs_three
                        '== Show All ==
                        _MainFrm.frmOpponent.Top = CInt(Controller.Singleton.Opponent_Top)
                        _MainFrm.frmOpponent.Height = CInt(Controller.Singleton.Opponent_Height)
                        _MainFrm.OpponentGroupBox.Height = CInt(Controller.Singleton.OppoGroupBox_Height)
                        _MainFrm.boxCumOppo.Height = CInt(Controller.Singleton.BoxCumOppo_Height)
                        _MainFrm.boxOweOppo.Height = CInt(Controller.Singleton.BoxOweOppo_Height)

                        _MainFrm.frmOpponent.Visible = True
                        _MainFrm.frmPartner.Visible = True
                        _MainFrm.lblScoreNotYetRecorded.Visible = False
                        _MainFrm.lblScoresEmail.Visible = False
                        _MainFrm.EuchreDudeScores.Visible = False
                        _MainFrm.lblScoreVersion.Visible = False
                        _MainFrm.cmdMoreLess.Text = "&Hide Opponents"
                        ScoreState = Common.HideShowState.hs_one
                        IsGrowing = False
                End Select
            Else
                Select Case ScoreState
                    Case Common.HideShowState.hs_one, Common.HideShowState.hs_two
                        _MainFrm.lblScoresEmail.Visible = False
                        _MainFrm.EuchreDudeScores.Visible = False
                        _MainFrm.lblScoreVersion.Visible = False
                        _MainFrm.frmPartner.Visible = False
                        _MainFrm.frmOpponent.Visible = False
                        _MainFrm.lblScoreNotYetRecorded.Visible = True
                        _MainFrm.frmOpponent.Top = CInt(Controller.Singleton.Opponent_Top)
                        _MainFrm.frmOpponent.Height = CInt(Controller.Singleton.Opponent_Height)

                        _MainFrm.cmdMoreLess.Text = "&Show Opponent"
                        ScoreState = Common.HideShowState.hs_three
                    Case Common.HideShowState.hs_three
                        _MainFrm.lblScoresEmail.Visible = False
                        _MainFrm.EuchreDudeScores.Visible = False
                        _MainFrm.lblScoreVersion.Visible = False

                        _MainFrm.frmOpponent.Visible = True
                        _MainFrm.lblScoreNotYetRecorded.Visible = False
                        _MainFrm.frmPartner.Visible = False
                        ' The opponent frame moves up into the hidden partner frame's place, and
                        ' each box shrinks by OpponentDelta, so team play shows one compact frame.
                        _MainFrm.frmOpponent.Top = _MainFrm.frmPartner.Top
                        _MainFrm.OpponentGroupBox.Height = CInt(Controller.Singleton.OppoGroupBox_Height - Controller.Singleton.OpponentDelta)
                        _MainFrm.frmOpponent.Height = CInt(Controller.Singleton.Opponent_Height - Controller.Singleton.OpponentDelta)
                        _MainFrm.boxCumOppo.Height = CInt(Controller.Singleton.BoxCumOppo_Height - Controller.Singleton.OpponentDelta)
                        _MainFrm.boxOweOppo.Height = CInt(Controller.Singleton.BoxOweOppo_Height - Controller.Singleton.OpponentDelta)

                        _MainFrm.cmdMoreLess.Text = "&Hide Opponent"
                        ScoreState = Common.HideShowState.hs_two
                End Select
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub PopulateAllScores()
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If IsProgressive Then
                PopulateScore(_MainFrm.comboScorePlayer)
                PopulateScore(_MainFrm.ComboScorePartner)
                PopulateScore(_MainFrm.ComboScoreOppo1)
                PopulateScore(_MainFrm.ComboScoreOppo2)
            Else
                PopulateScore(_MainFrm.comboScorePlayer)
                PopulateScore(_MainFrm.ComboScoreOppo1)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a score list with a blank item followed by 0 to 32, 34 items in all. SetPlayerCtrl
    ''' matches an empty score to the blank item at index 0.
    ''' </summary>
    Private Sub PopulateScore(ByRef ctrlScore As ComboBox)
        Dim cnt As Integer

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            With ctrlScore
                .BeginUpdate()
                .Items.Clear()

                ' The loop starts at −1 only to add the blank item first.
                For cnt = -1 To 32
                    If cnt < 0 Then
                        .Items.Add("")
                    Else
                        .Items.Add(SmartFormat(cnt))
                    End If
                Next cnt
                .EndUpdate()
            End With

            ScoreLoaded = True
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a player's lone list from 0 to getMaxLones, then reselects the stored count through
    ''' LoadLone.
    ''' </summary>
    Private Sub PopulateLones(ByVal playerID As String, ByRef ctrlLone As ComboBox)
        Dim cnt As Integer

        Try

            playerID = SmartFormat(playerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            ctrlLone.Items.Clear()

            Dim nLones As Integer = Controller.Singleton.Helper.getMaxLones(CInt(playerID))

            With ctrlLone
                .BeginUpdate()
                For cnt = 0 To nLones
                    .Items.Add(SmartFormat(cnt))
                Next cnt

                .EndUpdate()
            End With

            '== Set the DropDown Value ==
            LoadLone(playerID, ctrlLone)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub PopulateAllBumps()
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If IsProgressive Then
                PopulateBumps(_MainFrm.comboBumpsPlayer)
                PopulateBumps(_MainFrm.ComboBumpsPartner)
                PopulateBumps(_MainFrm.ComboBumpsOppo1)
                PopulateBumps(_MainFrm.ComboBumpsOppo2)
            Else
                PopulateBumps(_MainFrm.comboBumpsPlayer)
                PopulateBumps(_MainFrm.ComboBumpsOppo1)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds 100 entries, 0 to 99, each mapping its formatted text to the integer. SelectedValue is
    ''' therefore the count, and SelectedItem is a KeyValuePair that GetValue unpacks.
    ''' </summary>
    Private Sub PopulateBumps(ByRef ctrlBumps As ComboBox)
        Dim cnt As Integer
        Const nMAX_BUMPS_WOODS As Integer = 100
        Dim collBumpWoodValues As New Dictionary(Of String, Integer)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            With ctrlBumps
                .BeginUpdate()

                For cnt = 0 To nMAX_BUMPS_WOODS - 1
                    collBumpWoodValues.Add(SmartFormat(cnt), cnt)
                Next cnt

                ' Each call binds a fresh dictionary, so no two combos share a list or a
                ' selection.
                .DataSource = New BindingSource(collBumpWoodValues, Nothing)
                .DisplayMember = "Key"
                .ValueMember = "Value"

                .EndUpdate()
            End With
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub PopulateAllWoods()

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If IsProgressive Then
                PopulateWoods(_MainFrm.comboWoodsPlayer)
                PopulateWoods(_MainFrm.ComboWoodsPartner)
                PopulateWoods(_MainFrm.ComboWoodsOppo1)
                PopulateWoods(_MainFrm.ComboWoodsOppo2)
            Else
                PopulateWoods(_MainFrm.comboWoodsPlayer)
                PopulateWoods(_MainFrm.ComboWoodsOppo1)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub PopulateWoods(ByRef ctrlWoods As ComboBox)
        Dim cnt As Integer
        Const nMAX_BUMPS_WOODS As Integer = 100
        Dim collBumpWoodValues As New Dictionary(Of String, Integer)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            With ctrlWoods
                .BeginUpdate()
                For cnt = 0 To nMAX_BUMPS_WOODS - 1
                    collBumpWoodValues.Add(SmartFormat(cnt), cnt)
                Next cnt
                .DataSource = New BindingSource(collBumpWoodValues, Nothing)
                .DisplayMember = "Key"
                .ValueMember = "Value"
                .EndUpdate()
            End With
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Same range as PopulateLones, without the reselect. If getMaxLones returns 3, the items are
    ''' 0, 1, 2 and 3, formatted.
    ''' </summary>
    Private Sub PreloadLone(ByVal playerID As String, ByRef ctrlLone As ComboBox)
        Dim cnt As Integer
        Dim nLones As Integer

        Try
            playerID = SmartFormat(playerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
            nLones = Controller.Singleton.Helper.getMaxLones(CInt(playerID))
            ctrlLone.Items.Clear()
            With ctrlLone
                .BeginUpdate()
                For cnt = 0 To nLones
                    .Items.Add(SmartFormat(cnt))
                Next cnt
                .EndUpdate()
            End With
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Offers rounds 1 to the current round only, so a round not yet reached cannot be chosen. With
    ''' CurrentRound 4 there are four items.
    ''' </summary>
    Private Sub PopulateRounds()
        Dim cnt As Integer

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            With _MainFrm.comboSelectRnd

                .BeginUpdate()
                .Items.Clear()
                For cnt = 1 To Controller.Singleton.Tournament.CurrentRound
                    .Items.Add(SmartFormat(cnt))
                Next cnt
                .EndUpdate()
            End With

            ' Selects the current round after the refill, because clearing the items dropped the
            ' old selection.
            SetRound(CStr(Controller.Singleton.Tournament.CurrentRound))
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub PopulateTables()

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
            UpdateTableNumbers()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    Private Sub PopulateControls(bRoundChange As Boolean)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If Not bRoundChange Then PopulateRounds()

            PopulatePlort()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The selected player is read before the new list is bound, because binding a new DataSource
    ''' replaces the selection. UpdatePlayer then restores it from SavePlayerId.
    ''' </summary>
    Private Sub PopulatePlort()
        Dim playerList As cPlayerList

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            playerList = GetPlayerData()

            '== Keep the player being edited selected after the rebuild ==
            SavePlayerId = getPlayerId()

            '== Update ComboBox to Players List ==
            _MainFrm.comboPlayerName.DataSource = New BindingSource(playerList, Nothing)
            _MainFrm.comboPlayerName.DisplayMember = "Name"
            _MainFrm.comboPlayerName.ValueMember = "ID"

            '== Update selected Player ==
            UpdatePlayer()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Name entry reselects the saved player, falling back to the first item. Table entry selects
    ''' the first seat of the rebuilt list. Name colors are refreshed in both cases.
    ''' </summary>
    Private Sub UpdatePlayer()
        Try
            If morePlayers() Then
                If EnterMethodChoice = Common.eEnterMethod.em_NameMethod Then
                    '== Initial Load with Name Entry Method ==
                    SetPlayerIndex(SavePlayerId)
                Else
                    '== Initial Load with Table Entry Method ==
                    _MainFrm.comboPlayerName.SelectedIndex = -1

                    ' The index was cleared just before, so selecting the first seat registers as
                    ' a change even if it was already selected.
                    SetPlayerIndex(tmpPlayerList.Item(0).ID)
                End If
            End If

            '== Set the player name colors ==
            UpdatePlayerNameColor()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds from players in progressive play and from teams otherwise. The shared list is
    ''' returned from Finally, even when the build failed.
    ''' </summary>
    Private Function GetPlayerData() As cPlayerList

        Try

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If IsProgressive Then
                tmpPlayerList = PopulatePlayers()
            Else
                tmpPlayerList = PopulateTeams()
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetPlayerData = tmpPlayerList
        End Try

    End Function

    ''' <summary>
    ''' Clears the shared list, not the combo's items.
    ''' </summary>
    Private Sub ClearPlayerCombo()

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            tmpPlayerList.Clear()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Under table entry, delegates to the table builder. Under name entry, lists each roster
    ''' player with a seat "01" for the round shown: unscored players always, prefixed "*", and
    ''' scored players only with Show All on. Example: three seated players, one of them scored,
    ''' with Show All off, give two "*" names.
    ''' </summary>
    Private Function PopulatePlayers() As cPlayerList
        Dim newItem As PlayerItem
        Dim BaseName As String
        Dim nBaseIndex As Integer
        Dim baseID As String
        Dim fullkey As String

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If morePlayers() Then
                newItem = _MainFrm.comboPlayerName.SelectedItem
                If newItem IsNot Nothing Then
                    baseID = CStr(newItem.ID)
                End If
            End If

            ClearPlayerCombo()

            ' With no player list the function leaves early, and Finally still returns the now
            ' empty shared list.
            If Controller.Singleton.PlayerList Is Nothing Then Exit Function

            '== Add value to combo box for the selected Round ==
            If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                tmpPlayerList = PopulatePlayersByTableNumber()
            Else
                For Each item In Controller.Singleton.PlayerList

                    BaseName = item.Name
                    nBaseIndex = item.ID
                    baseID = SmartFormat(nBaseIndex)
                    fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, baseID, "")

                    ' The "01" seat check limits the list to players the roster places in the
                    ' shown round.
                    If Controller.Singleton.RosterColl.Exists(_MainFrm.comboSelectRnd.Text, baseID, "01") Then
                        If Not Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                            BaseName = "*" & BaseName
                            tmpPlayerList.Add(New PlayerItem(nBaseIndex, BaseName, "", 0))
                        Else
                            If ShowAll() Then
                                BaseName = BaseName
                                tmpPlayerList.Add(New PlayerItem(nBaseIndex, BaseName, "", 0))
                            End If
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            PopulatePlayers = tmpPlayerList
        End Try

    End Function

    ''' <summary>
    ''' Team version of PopulatePlayers, where ExistsTeam decides membership. The selection captured
    ''' before clearing is restored, and name colors are updated, before returning.
    ''' </summary>
    Private Function PopulateTeams() As cPlayerList
        Dim BaseID As String
        Dim BaseName As String
        Dim baseID2 As String
        Dim fullkey As String

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If morePlayers() Then
                BaseID = _MainFrm.comboPlayerName.SelectedValue
            Else
                BaseID = "00"
            End If

            ClearPlayerCombo()

            If Controller.Singleton.PlayerList Is Nothing Then Exit Function

            '== Add value to combo box for the selected Round ==
            If EnterMethodChoice = Common.eEnterMethod.em_TableMethod Then
                tmpPlayerList = PopulateTeamsByTableNumber()
            Else
                For Each item In Controller.Singleton.PlayerList
                    baseID2 = SmartFormat(item.ID)
                    fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, baseID2, "")

                    ' Same "*" and Show All rules as the player list, applied to teams.
                    If Controller.Singleton.RosterColl.ExistsTeam(_MainFrm.comboSelectRnd.Text, baseID2) Then
                        If Not Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                            BaseName = "*" & item.Name
                            tmpPlayerList.Add(New PlayerItem(item.ID, BaseName, "", 0))
                        Else
                            If ShowAll() Then
                                BaseName = item.Name
                                tmpPlayerList.Add(New PlayerItem(item.ID, BaseName, "", 0))
                            End If
                        End If
                    End If
                Next
            End If

            '== If there are more Players - set the index to the currently choosen player ==
            If morePlayers() Then
                SetPlayerIndex(BaseID)
            End If

            '== Set the player name colors ==
            UpdatePlayerNameColor()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            PopulateTeams = tmpPlayerList
        End Try

    End Function

#End Region

#Region "Utilities"

    ''' <summary>
    ''' Returns a player's stored paid value from BumpColl's "02" entry: 0 when the id is zero or no
    ''' entry exists. The result is assigned in Finally, so an error returns what was read so far,
    ''' starting from 0.
    ''' </summary>
    Private Function GetPlayerPaid(ByVal playerId As Integer) As Integer
        Dim key As String
        Dim PairValue As Integer

        Try
            playerId = SmartFormat(playerId)

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            PairValue = 0

            If playerId = "00" Then Exit Function

            key = Controller.Singleton.Helper.KeyBuilder(playerId, "02", "")

            If Controller.Singleton.Helper.ExistsPaid(key) Then
                PairValue = Controller.Singleton.BumpColl(key)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetPlayerPaid = PairValue
        End Try
    End Function

    ''' <summary>
    ''' Returns the selected player's id, formatted, or "00" when no entry work is left or nothing
    ''' is selected. Every loader tests for "00" before touching the collections.
    ''' </summary>
    Private Function getPlayerId() As String
        Dim key As String = "00"
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            If morePlayers() Then
                If _MainFrm.comboPlayerName.SelectedIndex >= 0 Then
                    key = SmartFormat(CType(_MainFrm.comboPlayerName.SelectedItem, PlayerItem).ID)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

        Return key

    End Function

    Private Function IsValid(ByVal id As String) As Boolean

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
            Dim totScore As Integer = 0

            If Len(_MainFrm.comboLonesPlayer) > 0 Then totScore = CInt(_MainFrm.comboLonesPlayer.Text) * 4

            If TotalPlayerScore(CInt(id)) < totScore Then
                IsValid = False
            Else
                IsValid = True
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Function

    Private Sub ShowDataError()
    End Sub

    ''' <summary>
    ''' Fee equals bumps × BumpFee plus woods × WoodFee, rounded to two places. Example: 3 bumps at
    ''' 0.25 and 2 woods at 0.50 give 0.75 + 1.00 = 1.75, and the label is colored using a combined
    ''' count of 5. Formatting happens in Finally, so an error returns the total as far as it was
    ''' computed, starting from 0.
    ''' </summary>
    Private Function CalcTotalFeeCtrl(ByRef ctrlBumps As ComboBox, ByRef ctrlWoods As ComboBox, ctrlCheck As CheckBox, ByRef ctrlTotalFee As Label, paidState As Integer) As String
        Dim TotalForWoods As Integer = 0
        Dim TotalForBumps As Integer
        Dim FeeForBumps As Double
        Dim FeeForWoods As Double
        Dim trueTotal As Double
        Dim sState As String

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            FeeForWoods = 0.0
            TotalForBumps = GetValue(ctrlBumps)
            FeeForBumps = CDec(TotalForBumps) * Controller.Singleton.Tournament.BumpFee
            TotalForWoods = GetValue(ctrlWoods)
            FeeForWoods = CDec(TotalForWoods) * Controller.Singleton.Tournament.WoodFee
            trueTotal = Math.Round(FeeForBumps + FeeForWoods, 2)
            Dim bmpWPCnt As Integer = TotalForBumps + TotalForWoods

            UpdatePaidCtrl(ctrlTotalFee, ctrlCheck, bmpWPCnt, paidState)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' −1 keeps the regional number of decimals; amounts under one get no leading zero, and
            ' negatives appear in parentheses.
            sState = FormatCurrency(trueTotal, -1, TriState.False, TriState.True)

            CalcTotalFeeCtrl = sState
        End Try
    End Function

    Private Function ShowAll() As Boolean
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        ShowAll = IIf(_MainFrm.checkAll.CheckState = CheckState.Checked, True, False)
    End Function

    ''' <summary>
    ''' Partner id of the selected player, formatted. getPartner gives 0 in team play or when no
    ''' player is selected.
    ''' </summary>
    Private Function getPartnerId() As String
        Dim playerId As String
        Dim partnerId As Integer

        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        playerId = getPlayerId()
        partnerId = getPartner(playerId)

        getPartnerId = SmartFormat(partnerId)
    End Function

    Private Function getPartner(ByVal playerId As String) As Integer
        Dim idPartner As Integer

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            playerId = Controller.SmartFormat(playerId)
            idPartner = 0

            If playerId <> "00" Then
                If IsProgressive Then
                    idPartner = Controller.Singleton.RosterColl.getPartner(_MainFrm.comboSelectRnd.Text, playerId)
                End If
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            getPartner = idPartner
        End Try
    End Function

    ''' <summary>
    ''' In progressive play, the roster's first opponent. In team play, GetTeam yields the opposing
    ''' team, so both play types load the opposing side into the Oppo1 controls. Returns 0 when no
    ''' player is selected.
    ''' </summary>
    Private Function getOpponent1() As Integer
        Dim playerId As String
        Dim idOpponent1 As Integer

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            playerId = getPlayerId()
            idOpponent1 = 0

            If playerId <> "00" Then
                If IsProgressive Then
                    idOpponent1 = Controller.Singleton.RosterColl.getOpponent1(_MainFrm.comboSelectRnd.Text, playerId)
                Else
                    idOpponent1 = Controller.Singleton.RosterColl.GetTeam(_MainFrm.comboSelectRnd.Text, playerId)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            getOpponent1 = idOpponent1
        End Try
    End Function

    ''' <summary>
    ''' Filled in progressive play only; 0 otherwise.
    ''' </summary>
    Private Function getOpponent2() As Integer
        Dim playerId As String
        Dim idOpponent2 As Integer

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            playerId = getPlayerId()
            idOpponent2 = 0

            If playerId <> "00" Then
                If IsProgressive Then
                    idOpponent2 = Controller.Singleton.RosterColl.getOpponent2(_MainFrm.comboSelectRnd.Text, playerId)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

        getOpponent2 = idOpponent2
    End Function

    ''' <summary>
    ''' Wrapper used by morePlayers; the table number found is discarded.
    ''' </summary>
    Private Function MoreTables() As Boolean
        Dim idxNextTable As Integer
        Dim boMore As Boolean = False

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
            boMore = GetNextTable(idxNextTable)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            MoreTables = boMore
        End Try
    End Function

    ''' <summary>
    ''' Searches at most TotalTables tables, starting at the selected one and wrapping after the
    ''' last, for a table where a checked side has a rostered, unscored entry. The table number
    ''' comes back through nextTable, and the result says whether one was found. Example with 5
    ''' tables and table 4 selected: tables 4, 5, 1, 2, 3 are tried in that order. Returns False
    ''' before the form is loaded.
    ''' </summary>
    Private Function GetNextTable(ByRef nextTable As Integer) As Boolean
        Dim key As String
        Dim targetKey As Integer
        Dim iTarget As String
        Dim jTarget As String
        Dim targetIndex As Integer
        Dim fullkey As String
        Dim iTable As Integer
        Dim cntLoop As Integer
        Dim gotNext As Boolean = False

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            gotNext = False
            nextTable = 0

            If Not IsFormLoaded Then Return gotNext

            ' Starting at the current table keeps the selection when that table still has work.
            Dim iCurrentTable As Integer = CInt(_MainFrm.comboTableNumber.SelectedItem)

            '== Start search for the next table
            For iTable = 1 To Controller.Singleton.Tournament.TotalTables
                cntLoop = 0

                key = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, iCurrentTable, "")

                ' Only the key built from each side number, followed by "01" in progressive play,
                ' is probed, one key per side; team tables are keyed by side alone. A single
                ' unscored first entry on either side marks the table as pending.
                For targetKey = 1 To 2
                    cntLoop = cntLoop + 1
                    iTarget = SmartFormat(targetKey) & If(IsProgressive, "01", "")
                    jTarget = key & iTarget

                    ' RoundTableColl maps each round, table and side key to the id seated there.
                    If Controller.Singleton.Helper.Exists(jTarget, Controller.Singleton.RoundTableColl) Then
                        targetIndex = CInt(CStr(Controller.Singleton.RoundTableColl(jTarget)))
                        ' The score key is the formatted round followed by the formatted seated
                        ' id.
                        fullkey = SmartFormat(_MainFrm.comboSelectRnd.Text) & SmartFormat(targetIndex)
                        If If(IsProgressive, Controller.Singleton.RosterColl.Exists(_MainFrm.comboSelectRnd.Text, CStr(Controller.Singleton.RoundTableColl(jTarget)), "01"), Controller.Singleton.RosterColl.ExistsTeam(_MainFrm.comboSelectRnd.Text, CStr(Controller.Singleton.RoundTableColl(jTarget)))) Then
                            If Not Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                                gotNext = True
                                nextTable = iCurrentTable
                                Exit For
                            End If
                        End If
                    End If
                Next

                If gotNext Then
                    Exit For
                Else
                    ' Wraps from the last table back to table 1.
                    iCurrentTable = IIf(iCurrentTable >= Controller.Singleton.Tournament.TotalTables, 1, iCurrentTable + 1)
                End If
            Next
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetNextTable = gotNext
        End Try
    End Function

    ''' <summary>
    ''' Lists the four seats of the selected table (sides 1 and 2, positions 1 and 2) for the round
    ''' shown, with the same "*" and Show All rules as the name-entry list. The table combo is
    ''' refreshed first, so the table read may be the nearest remaining one rather than the previous
    ''' choice. Skipped when the form is not loaded or the skip flag is set.
    ''' </summary>
    Private Function PopulatePlayersByTableNumber() As cPlayerList
        Dim BaseName As String
        Dim nBaseIndex As Integer
        Dim fullkey As String

        Dim iTable As Integer
        Dim iTarget As Integer
        Dim cntEmpty As Integer
        Dim Table As Integer
        Dim baseKey As String
        Dim targetKey As String
        Dim targetIndex As String
        Dim targetFullKey As String

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If IsFormLoaded AndAlso Not isSkipMessage() Then
                tmpPlayerList.Clear()

                '== Updates the Tables Dataset ==
                UpdateTableNumbers()

                Table = CInt(_MainFrm.comboTableNumber.SelectedItem)
                cntEmpty = 0
                baseKey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, Table, "")

                ' The two nested loops give four keys per table, one per seat.
                For iTable = 1 To 2
                    For iTarget = 1 To 2
                        cntEmpty = cntEmpty + 1
                        targetKey = Controller.Singleton.Helper.KeyBuilder(iTable, iTarget, "")
                        targetFullKey = baseKey & targetKey
                        If Controller.Singleton.Helper.Exists(targetFullKey, Controller.Singleton.RoundTableColl) Then
                            targetIndex = CStr(Controller.Singleton.RoundTableColl(targetFullKey))
                            nBaseIndex = CInt(targetIndex)
                            fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, nBaseIndex, "")
                            If Controller.Singleton.RosterColl.Exists(_MainFrm.comboSelectRnd.Text, CStr(Controller.Singleton.RoundTableColl(targetFullKey)), "01") Then
                                If Not Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                                    BaseName = "*" & Controller.Singleton.getPlayer(targetIndex)
                                    tmpPlayerList.Add(New PlayerItem(nBaseIndex, BaseName, "", 0))
                                Else
                                    If ShowAll() Then
                                        BaseName = Controller.Singleton.getPlayer(targetIndex)
                                        tmpPlayerList.Add(New PlayerItem(nBaseIndex, BaseName, "", 0))
                                    End If
                                End If
                            End If
                        End If
                    Next iTarget
                Next iTable
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            PopulatePlayersByTableNumber = tmpPlayerList
        End Try
    End Function

    ''' <summary>
    ''' Team version: two sides per table, keyed by side number alone.
    ''' </summary>
    Private Function PopulateTeamsByTableNumber() As cPlayerList
        Dim BaseName As String
        Dim nBaseIndex As Integer
        Dim fullkey As String

        Dim iTarget As Integer
        Dim cntEmpty As Integer
        Dim Table As Integer
        Dim baseKey As String
        Dim targetKey As String
        Dim targetIndex As String
        Dim targetFullKey As String

        Try
            logMsg("At PopulateTeamsByTableNumber")

            '== Get the Table Number ==
            If IsFormLoaded AndAlso Not isSkipMessage() Then
                tmpPlayerList.Clear()

                '== Updates the Tables Dataset ==
                UpdateTableNumbers()

                Table = CInt(_MainFrm.comboTableNumber.SelectedItem)
                cntEmpty = 0
                baseKey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, Table, "")

                '== Looking to see if data is entered on this Table ==
                For iTarget = 1 To 2
                    cntEmpty = cntEmpty + 1
                    targetKey = Controller.Singleton.Helper.KeyBuilder(iTarget, "", "")
                    targetFullKey = baseKey & targetKey
                    If Controller.Singleton.Helper.Exists(targetFullKey, Controller.Singleton.RoundTableColl) Then
                        targetIndex = CStr(Controller.Singleton.RoundTableColl(targetFullKey))
                        nBaseIndex = CInt(targetIndex)
                        fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, targetIndex, "")
                        If Controller.Singleton.RosterColl.ExistsTeam(_MainFrm.comboSelectRnd.Text, CStr(Controller.Singleton.RoundTableColl(targetFullKey))) Then
                            If Not Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                                BaseName = "*" & Controller.Singleton.getPlayer(targetIndex)
                                tmpPlayerList.Add(New PlayerItem(nBaseIndex, BaseName, "", 0))
                            Else
                                If ShowAll() Then
                                    BaseName = Controller.Singleton.getPlayer(targetIndex)
                                    tmpPlayerList.Add(New PlayerItem(nBaseIndex, BaseName, "", 0))
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ErrorRoutine("PopulateTeamsByTableNumber", ex)
        Finally
            PopulateTeamsByTableNumber = tmpPlayerList
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the table combo with the tables that still need a score, or every table when Show
    ''' All is on, then reselects the table nearest the previous choice. A progressive table is
    ''' pending when any of its four seat keys maps to a rostered, unscored id. A team table is
    ''' pending when either side key maps to an unscored team.
    ''' </summary>
    Private Sub UpdateTableNumbers()
        Dim iCurrent As Integer
        Dim nextTable As String = "01"
        Dim scoreFound As Boolean = False
        Dim targetKey As String
        Dim iTarget As Integer
        Dim jTarget As Integer
        Dim targetIndex As Integer
        Dim fullkey As String
        Dim targetFullKey As String
        Dim baseKey As String
        ' One slot per table, sized once the tournament is read below.
        Dim arNumbers() As String
        Dim iNumbers As Integer = 0
        ' The list is rebuilt by the program, so the table box's SelectedIndexChanged must not
        ' take it for the user's choice and rebuild it again.
        Dim focusCtrl = HasFocusCtrl

        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

        Try
            HasFocusCtrl = Nothing
            ' arNumbers has one slot per table, and pending tables fill it from the front. Its
            ' first iNumbers entries therefore match the combo items index for index, which
            ' SelectTable relies on.
            ReDim arNumbers(Controller.Singleton.Tournament.TotalTables - 1)
            For iCurrent = 1 To Controller.Singleton.Tournament.TotalTables
                scoreFound = False

                baseKey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, iCurrent, "")
                For iTarget = 1 To 2
                    ' With Show All on, every table is listed without looking at scores.
                    If ShowAll() Then
                        scoreFound = True
                    Else
                        '== For Progressive Tournament ==
                        If Controller.Singleton.Tournament.isProgressive Then
                            For jTarget = 1 To 2
                                targetKey = Controller.Singleton.Helper.KeyBuilder(iTarget, jTarget, "")
                                targetFullKey = baseKey & targetKey
                                If Controller.Singleton.Helper.Exists(targetFullKey, Controller.Singleton.RoundTableColl) Then
                                    targetIndex = CInt(CStr(Controller.Singleton.RoundTableColl(targetFullKey)))
                                    fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, targetIndex, "")
                                    If Controller.Singleton.RosterColl.Exists(_MainFrm.comboSelectRnd.Text, CStr(Controller.Singleton.RoundTableColl(targetFullKey)), "01") Then
                                        If Not Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                                            ' This Exit For leaves only the seat loop; the check
                                            ' after the loops leaves the side loop too.
                                            scoreFound = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next
                        Else
                            '== For Team Tournament ==
                            targetKey = Controller.SmartFormat(iTarget)
                            targetFullKey = baseKey & targetKey
                            If Controller.Singleton.Helper.Exists(targetFullKey, Controller.Singleton.RoundTableColl) Then
                                targetIndex = CInt(CStr(Controller.Singleton.RoundTableColl(targetFullKey)))
                                fullkey = Controller.Singleton.Helper.KeyBuilder(_MainFrm.comboSelectRnd.Text, targetIndex, "")
                                If Not Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                                    scoreFound = True
                                    Exit For
                                End If
                            End If
                        End If
                    End If

                    If scoreFound Then
                        Exit For
                    End If
                Next iTarget

                If scoreFound Then
                    arNumbers(iNumbers) = SmartFormat(iCurrent)
                    iNumbers = iNumbers + 1
                End If
            Next iCurrent

            '== Save the current table number selection ==
            If _MainFrm.comboTableNumber.SelectedIndex >= 0 Then
                ' Read before the items are cleared; it defaults to "01" when nothing was
                ' selected.
                nextTable = _MainFrm.comboTableNumber.Text
            End If

            With _MainFrm.comboTableNumber
                .BeginUpdate()
                .Items.Clear()

                If iNumbers >= 0 Then
                    For i = 0 To Controller.Singleton.Tournament.TotalTables - 1
                        If arNumbers(i) IsNot Nothing Then .Items.Add(arNumbers(i))
                    Next
                End If

                .EndUpdate()

                ' Reselection happens only when at least one table is listed; with none, the combo
                ' is left empty.
                If iNumbers > 0 And CInt(nextTable) >= 0 Then
                    '== Now set the index to the closest Table Number found ==
                    .SelectedIndex = SelectTable(arNumbers, nextTable)
                End If
            End With

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            HasFocusCtrl = focusCtrl
        End Try
    End Sub

    ''' <summary>
    ''' Returns the index of the table nearest prevTable, with an exact formatted match winning
    ''' outright. On equal distance the later table wins because of the &lt;= test. Example: tables
    ''' 02, 05, 07 with previous 06 give distances 4, 1, 1 and index 2; with previous 05, the exact
    ''' match returns index 1.
    ''' </summary>
    Private Function SelectTable(tables() As String, prevTable As String) As Integer
        Dim minDiff As Integer = Int32.MaxValue
        Dim itemIndex As Integer = 0
        Try
            For iTarget = 0 To Controller.Singleton.Tournament.TotalTables - 1
                If tables(iTarget) IsNot Nothing Then
                    If Math.Abs(CInt(tables(iTarget)) - CInt(prevTable)) <= minDiff Then
                        minDiff = Math.Abs(CInt(tables(iTarget)) - CInt(prevTable))
                        itemIndex = iTarget
                    End If
                    ' The exact match ends the search at once, so no later table can override it.
                    If String.Compare(Controller.SmartFormat(tables(iTarget)), prevTable) = 0 Then
                        itemIndex = iTarget
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            SelectTable = itemIndex
        End Try
    End Function

    ''' <summary>
    ''' Selects the item whose ID equals pid, or the first item when pid is zero or not in the list.
    ''' </summary>
    Private Sub SetPlayerIndex(pid As String)
        '== Select player if specified ==
        Dim pidVal As Integer = CInt(pid)
        Dim idxSearch As Integer
        Dim bFoundIt As Boolean

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            pid = SmartFormat(pid)
            If pidVal > 0 Then
                '== Now, can the player be found?
                bFoundIt = False
                For idxSearch = 0 To _MainFrm.comboPlayerName.Items.Count - 1
                    If CType(CType(_MainFrm.comboPlayerName.Items.Item(idxSearch), PlayerItem).ID, Integer) = pidVal Then
                        _MainFrm.comboPlayerName.SelectedIndex = idxSearch
                        bFoundIt = True
                        Exit For
                    End If
                Next

                '== If player was not found select the first one ==
                If Not bFoundIt Then
                    _MainFrm.comboPlayerName.SelectedIndex = 0
                End If
            Else
                '== Select first player ==
                _MainFrm.comboPlayerName.SelectedIndex = 0
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

#End Region

#Region "Setter Functions"

    Private Sub SetRound(ByVal round As String)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SetPlayerCtrl(_MainFrm.comboSelectRnd, round)
    End Sub

    Private Sub SetTable(ByVal table As String)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SetPlayerCtrl(_MainFrm.comboTableNumber, table)
    End Sub

    Private Sub SetScore(ByRef ctrlScore As ComboBox, ByVal score As String)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SetPlayerCtrl(ctrlScore, score)
    End Sub

    Private Sub SetPlayerLone(ByRef ctrlLone As ComboBox, ByVal lone As String)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SetPlayerCtrl(ctrlLone, lone)
    End Sub

    Private Sub SetBump(ByRef ctrlBump As ComboBox, ByVal bump As String)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SetValue(ctrlBump, bump)
    End Sub

    Private Sub SetWood(ByRef ctrlWood As ComboBox, ByVal wood As String)
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SetValue(ctrlWood, wood)
    End Sub

    ''' <summary>
    ''' Selects by bound value, so "00" selects the entry whose value is 0. Nothing happens on an
    ''' empty list.
    ''' </summary>
    Private Sub SetValue(ByRef ctrl As ComboBox, ByVal value As String)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If ctrl IsNot Nothing AndAlso ctrl.Items.Count > 0 Then
                ctrl.SelectedValue = CInt(value)
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the box from the stored state, then locks bumps and woods when the box is ticked and
    ''' stores and colors through UpdatePaid.
    ''' </summary>
    Private Sub SetPaid(ByVal PlayerID As String, ByRef ctrlBumps As ComboBox, ByRef ctrlWoods As ComboBox, ByRef ctrlCheck As CheckBox, ByRef ctrlTotalFee As Label, paid As Integer)
        Dim bumpsWoods As Integer

        Try
            PlayerID = SmartFormat(PlayerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            ctrlCheck.CheckState = paid
            bumpsWoods = UpdateBumpWPCtrl(PlayerID, ctrlBumps, ctrlWoods, ctrlCheck)
            UpdatePaid(PlayerID, ctrlTotalFee, ctrlCheck, bumpsWoods)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the item whose text equals the formatted value, or clears the selection when none
    ''' matches. An empty or Nothing value matches only a blank item, such as the one at the top of
    ''' the score lists.
    ''' </summary>
    Private Sub SetPlayerCtrl(playerCtrl As ComboBox, ByVal value As String)

        Dim nCombo As Integer
        Dim bFoundIt As Boolean
        Dim tValue As String = ""
        ' A selection made here is the program's, not the user's, so the focused combo's
        ' SelectedIndexChanged must not save it.
        Dim focusCtrl = HasFocusCtrl

        Try
            HasFocusCtrl = Nothing
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            ' A non-empty value is formatted the same way the list items were added, so the
            ' comparison lines up.
            If value IsNot Nothing AndAlso value.Length > 0 Then
                tValue = SmartFormat(value)
            End If

            bFoundIt = False
            For nCombo = 0 To playerCtrl.Items.Count - 1
                If String.Compare(CStr(playerCtrl.Items(nCombo)), tValue) = 0 Then
                    playerCtrl.SelectedIndex = nCombo
                    bFoundIt = True
                    Exit For
                End If
            Next nCombo

            If Not bFoundIt Then
                playerCtrl.SelectedIndex = -1
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            HasFocusCtrl = focusCtrl
        End Try
    End Sub

    ''' <summary>
    ''' Sums a player's scores over rounds 1 to the current round. The shown round is taken from the
    ''' on-screen score combo and every other round from ScoreColl, so the shown round counts once.
    ''' Non-numeric stored scores are skipped.
    ''' </summary>
    Private Function TotalPlayerScore(ByVal id As Integer) As Integer
        Dim fullkey As String
        Dim Value As String
        Dim iRound As Integer
        Dim tScore As Integer = 0

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            '== Only add in current rounds score once! ==
            tScore = 0

            For iRound = 1 To Controller.Singleton.Tournament.CurrentRound
                If String.Compare(_MainFrm.comboSelectRnd.Text, SmartFormat(iRound)) = 0 Then
                    '== current round ==
                    If ScoreLoaded AndAlso Len(_MainFrm.comboScorePlayer) > 0 Then
                        tScore = tScore + CInt(_MainFrm.comboScorePlayer.Text)
                    End If
                Else
                    fullkey = Controller.Singleton.Helper.KeyBuilder(iRound, id, "")
                    If Controller.Singleton.ScoreColl.ExistsKey1(fullkey) Then
                        Value = Controller.Singleton.ScoreColl.getScore1(fullkey)
                        If IsNumeric(Value) Then
                            tScore = tScore + CInt(Value)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            TotalPlayerScore = tScore
        End Try
    End Function

    Private Sub ClearSkipMessage()
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SkipMessage = False
    End Sub

    Private Sub SetSkipMessage()
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        SkipMessage = True
    End Sub

    Private Function isSkipMessage() As Boolean
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
        isSkipMessage = SkipMessage
    End Function

    Private Sub UpdatePlayerData()
        logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    ''' <summary>
    ''' Needed count for the shown round, computed from the score collection and the total number of
    ''' players.
    ''' </summary>
    Private Sub UpdateNeededScores()
        _MainFrm.lblScoresNeeded.Text = SmartFormat(Controller.Singleton.ScoreColl.GetNeededScores(CInt(_MainFrm.comboSelectRnd.Text), Controller.Singleton.PlayerList.Count))
    End Sub

    ''' <summary>
    ''' When the label reads 0, every player sitting out the current round gets the bye points as
    ''' their score, then UpdateGrid runs its round-over checks. Byes go to the current round even
    ''' when another round is shown.
    ''' </summary>
    Private Sub CheckIfRoundEnded()
        If CInt(_MainFrm.lblScoresNeeded.Text) = 0 Then
            '== Check for players who are sitting out and assign points for a bye ==
            For Each item In Controller.Singleton.PlayerList
                If Controller.Singleton.Helper.IsSittingOut(Controller.Singleton.Tournament.CurrentRound, CStr(item.ID)) Then
                    Controller.Singleton.ScoreColl.setScore(CStr(Controller.Singleton.Tournament.CurrentRound), CStr(item.ID), CStr(Controller.Singleton.Tournament.ByePoints))
                End If
            Next

            '== Update Grid (which checks the round) ==
            UpdateGrid()
        End If
    End Sub

#Region "Update Methods"

    ''' <summary>
    ''' Writes the score, starts the second-monitor refresh timer, and rebuilds the lone list after
    ''' the score is stored.
    ''' </summary>
    Private Sub UpdateScore(ByVal playerID As String, round As String, score As String, ByRef ctrlLone As ComboBox)
        Try
            '== Start the Dual Monitor update Timer ==
            Controller.Singleton.SetDualUpdateTimer(True)

            playerID = SmartFormat(playerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Controller.Singleton.ScoreColl.setScore(round, playerID, score)

            '== Update the Lone control ==
            PopulateLones(playerID, ctrlLone)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub UpdatePlayerNameCtrl(ByVal id As String, ctrl As Label, score As String)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If score = "" Then
                ctrl.Text = "*" & Controller.Singleton.getPlayer(id)
            Else
                ctrl.Text = Controller.Singleton.getPlayer(id)
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the monitor refresh timer and stores the lone count as integers; CInt fails on
    ''' non-numeric text, which the handler catches.
    ''' </summary>
    Private Sub UpdateLones(playerID As String, value As String)
        Try
            '== Start the Dual Monitor update Timer ==
            Controller.Singleton.SetDualUpdateTimer(True)

            playerID = SmartFormat(playerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Controller.Singleton.Helper.UpdatePlayerLone(CInt(playerID), CInt(value))
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the paid flag and recolors. In VB, True is −1, so −ctrlCheck.Checked passes 1 when
    ''' checked and 0 otherwise, the value UpdatePaidCtrl tests against 1.
    ''' </summary>
    Private Sub UpdatePaid(playerID As String, ByRef ctrlTotalFee As Label, ByRef ctrlCheck As CheckBox, bmpWPCnt As Integer)

        Try
            Controller.Singleton.SetDualUpdateTimer(True)

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            playerID = SmartFormat(playerID)
            Controller.Singleton.Helper.UpdatePlayerPaid(CInt(playerID), ctrlCheck.Checked)

            UpdatePaidCtrl(ctrlTotalFee, ctrlCheck, bmpWPCnt, -ctrlCheck.Checked)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Green when the box is checked, nothing is owed (count 0), or the stored state is 1.
    ''' Otherwise the label turns red and the box is forced unchecked. Example: 2 bumps, box
    ''' unchecked, stored 0 gives red.
    ''' </summary>
    Private Sub UpdatePaidCtrl(ByRef ctrlTotalFee As Label, ByRef ctrlCheck As CheckBox, bmpWPCnt As Integer, paidState As Integer)

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If ctrlCheck.Checked OrElse bmpWPCnt = 0 OrElse paidState = 1 Then
                ctrlTotalFee.BackColor = Common.COLORGREEN
            Else
                ctrlTotalFee.BackColor = Common.COLORRED
                ctrlCheck.CheckState = CheckState.Unchecked
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub UpdateAllTotalFee()
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            UpdateTotalFee(_MainFrm.comboBumpsPlayer, _MainFrm.comboWoodsPlayer, _MainFrm.checkPaidPlayer, _MainFrm.lblTotalFeePlayer, GetPlayerPaid(CInt(getPlayerId)))
            If IsProgressive Then
                UpdateTotalFee(_MainFrm.ComboBumpsPartner, _MainFrm.ComboWoodsPartner, _MainFrm.checkPaidPartner, _MainFrm.lblTotalFeePartner, GetPlayerPaid(CInt(getPartnerId)))
                UpdateTotalFee(_MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1, GetPlayerPaid(getOpponent1))
                UpdateTotalFee(_MainFrm.ComboBumpsOppo2, _MainFrm.ComboWoodsOppo2, _MainFrm.checkPaidOppo2, _MainFrm.lblTotalFeeOppo2, GetPlayerPaid(getOpponent2))
            Else
                UpdateTotalFee(_MainFrm.ComboBumpsOppo1, _MainFrm.ComboWoodsOppo1, _MainFrm.checkPaidOppo1, _MainFrm.lblTotalFeeOppo1, GetPlayerPaid(getOpponent1))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub UpdateTotalFee(bumpCtrl As ComboBox, woodCtrl As ComboBox, checkCtrl As CheckBox, ByRef feeCtrl As Label, paid As Integer)
        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            feeCtrl.Text = CalcTotalFeeCtrl(bumpCtrl, woodCtrl, checkCtrl, feeCtrl, paid)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Disables the bump and wood combos while the box is checked or indeterminate, refreshes them,
    ''' and returns the sum of their shown texts; "03" and "02" return 5. The sum is taken in
    ''' Finally, so it is returned even after an error.
    ''' </summary>
    Private Function UpdateBumpWPCtrl(ByVal PlayerID As String, ByRef ctrlBumps As ComboBox, ByRef ctrlWoods As ComboBox, ByRef ctrlPaid As CheckBox) As Integer

        Try
            PlayerID = SmartFormat(PlayerID)
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If ctrlPaid.CheckState <> CheckState.Unchecked Then
                ctrlBumps.Enabled = False
                ctrlWoods.Enabled = False
            Else
                ctrlBumps.Enabled = True
                ctrlWoods.Enabled = True
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ctrlBumps.Refresh()
            ctrlWoods.Refresh()

            UpdateBumpWPCtrl = CInt(ctrlBumps.Text) + CInt(ctrlWoods.Text)
        End Try

    End Function

    ''' <summary>
    ''' Reads the integer from a bound KeyValuePair item; 0 when the list is empty or nothing is
    ''' selected.
    ''' </summary>
    Private Function GetValue(ByRef ctrl As ComboBox) As Integer
        Dim value As Integer = 0

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            If ctrl IsNot Nothing AndAlso ctrl.Items.Count > 0 Then
                If ctrl.SelectedItem IsNot Nothing Then
                    value = CType(ctrl.SelectedItem, KeyValuePair(Of String, Integer)).Value
                End If

            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetValue = value
        End Try
    End Function

    ''' <summary>
    ''' Starts the monitor refresh timer and stores the integer value of the bump selection.
    ''' </summary>
    Private Sub UpdateBumps(playerID As String, ByRef ctrlBumps As ComboBox)
        Try
            '== Start the Dual Monitor update Timer ==
            Controller.Singleton.SetDualUpdateTimer(True)

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Controller.Singleton.Helper.UpdatePlayerBumps(SmartFormat(playerID), GetValue(ctrlBumps))
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub UpdateWoods(playerID As String, ByRef ctrlWoods As ComboBox)
        Try
            '== Start the Dual Monitor update Timer ==
            Controller.Singleton.SetDualUpdateTimer(True)

            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            Controller.Singleton.Helper.UpdatePlayerWoods(SmartFormat(playerID), GetValue(ctrlWoods))
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub UpdatePlayerNameColor()
        Dim F As Boolean

        Try
            logMsg("cEnterScores: " & Reflection.MethodBase.GetCurrentMethod().Name)

            F = Controller.Singleton.Helper.isMissingData(_MainFrm.comboSelectRnd.Text)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Blinks the browser button. The Static flag keeps its value between ticks, alternating gold
    ''' with the controller's reset color, so at 500 ms per tick a full cycle takes one second.
    ''' </summary>
    Public Sub Timer1_Tick(sender As Object, e As System.EventArgs)
        Static isPlayerOrTeam As Boolean = True
        Try
            If isPlayerOrTeam Then
                _MainFrm.cmdBrowser.BackColor = Drawing.Color.Gold
            Else
                Controller.Singleton.ResetBtnColor()
            End If
            isPlayerOrTeam = Not isPlayerOrTeam
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
