' Holds one shared instance of each tournament component (tournament data, helper, views, timers,
' payout and score state, XML reader and writer), all built against the same main form, plus the
' shared score and roster collections the rest of the program reads. GetSingleton creates the
' instance once under a lock, and the constructor records layout measurements from the form. Init
' then disposes and rebuilds every component, resets the collections and runs each component's
' InitControls. After a data file is read, ResetAndLoad resets the timer and runs
' PostFileLoadSetup, which pushes the tournament's values into the form's grids, fee combos,
' payout controls and labels. It ends by refreshing the second-monitor browser.
Imports System.Drawing
Imports System.Windows.Forms
Imports LeaderBoard.cTournament


Public Class cSingleton
    Private _MainFrm As frmMain
    ''' <summary>
    ''' Created with the instance; ResetAndLoad sets its range to 0 through the tournament's total
    ''' rounds before each progress update.
    ''' </summary>
    Public Property newProgressBar1 As New cProgressBar
    ''' <summary>
    ''' Assigned only inside GetSingleton, so once set it keeps the form passed on the first call
    ''' for the life of the process.
    ''' </summary>
    Private Shared _thisInstance As cSingleton
    Private _PayoutStateObj As cPayoutState
    Private _PercentStateObj As cPercentState
    Private _ScoreStateObj As cScoreState
    Dim _Alias As cPlayerAlias
    Private _Details As cDetails
    Private _EnterMethodChanged As Boolean
    Private _EntryFee As cEntryFee
    Private _EnterMethod As cEnterMethod
    Private _EnterScores As cEnterScores
    Dim _Helper As cHelper
    Private _Jackpot As cJackpot
    Private _RosterView As cRosterView
    ''' <summary>
    ''' Passed as the sender argument when PostFileLoadSetup calls the payout settings load handler
    ''' directly; myNullEvent is never assigned, so the event argument is Nothing.
    ''' </summary>
    Dim myNullObj = vbNull
    Dim myNullEvent As EventArgs
    Private _Leader As cLeaderView
    Dim _PauseRoundTimer As cBaseTimer
    Dim _PauseTournamentTimer As cBaseTimer
    Dim _PlayerList As cPlayerList
    Private _LottoView As cLottoView
    Private _LottoList As cLottoList
    Private _LottoPicker As cLottoPicker
    Private _Results As cResults
    Private _Roster As cRoster
    Private _Timer As cTimer
    Private _Tournament As cTournament
    Private _XMLRead As XMLRead
    Private _XMLWrite As XMLWrite
    Dim _RoundTimer As cBaseTimer
    ''' <summary>
    ''' Set by callers to ask for a second-monitor refresh; UpdateDualMonitor clears it before
    ''' refreshing, so each request is acted on at most once.
    ''' </summary>
    Private _RefreshDual As Boolean = False
    Dim _DataFileSaved As Boolean
    Dim _LeaderViewRefresh As Boolean
    Dim _PostLoadComplete As Boolean
    ''' <summary>
    ''' Captured in the constructor so ResetBtnColor can put the browser button back to the standard
    ''' control colour.
    ''' </summary>
    Dim DefaultColor As New Color
    Private _TournamentStarted As Boolean
    Private _strCurrentRound As String
    Private _Webrwsr As frmBrowser
    Private _SavePlayerId As String
    ''' <summary>
    ''' Records the player or team count at the time loadAdminPlayer last ran.
    ''' </summary>
    Private _PreviousPlort As Integer
    ''' <summary>
    ''' This and the following layout fields are written only by the constructor, through private
    ''' setters, from the form's initial control sizes.
    ''' </summary>
    Private _BoxRoundOrigTop As Long
    Private _Opponent_Top As Long
    Private _Opponent_Height As Long
    Private _OppoGroupBox_Height As Long
    Private _BoxCumOppo_Height As Long
    Private _BoxOweOppo_Height As Long
    Private _OpponentDelta As Long
    ''' <summary>
    ''' Maps a player rank to that player's score total; rebuilt from ScoreColl by
    ''' UpdateSortedScores.
    ''' </summary>
    Private _SortedScores As Dictionary(Of Integer, Integer)
    Public RosterColl As cRoster
    ''' <summary>
    ''' These public collections are replaced with new empty ones by ResetAllCollections at each
    ''' Init, so references kept from before an Init go stale.
    ''' </summary>
    Public RoundTableColl As Hashtable
    Public PlayerRoundTableColl As Hashtable
    Private _ScoreColl As cScoreList
    Public LoneColl As Dictionary(Of String, Integer)
    Public BumpColl As Dictionary(Of String, Integer)
    Public PlaceColl As cPlace
    ''' <summary>
    ''' Shared lock object that serialises GetSingleton, so two threads calling it at once cannot
    ''' both create an instance.
    ''' </summary>
    Private Shared PadLock As Object = New Object()

    ''' <summary>
    ''' Only the first call uses frm; every later call returns the existing instance and ignores the
    ''' form passed in.
    ''' </summary>
    Public Shared Function GetSingleton(ByVal frm As frmMain) As cSingleton
        SyncLock PadLock
            ' is this the first time the method has been called?
            If _thisInstance Is Nothing Then
                ' if so create a new instance of the class
                _thisInstance = New cSingleton(frm)
            End If
            ' return it, either way
            Return _thisInstance
        End SyncLock
    End Function

#Region "Properties"
    ''' <summary>
    ''' Private setter: only the constructor assigns it, from the opponent group box height minus
    ''' the bottom of the first opponent name label and a 10 pixel margin.
    ''' </summary>
    Public Property OpponentDelta As Long
        Get
            Return _OpponentDelta
        End Get
        Private Set(ByVal value As Long)
            _OpponentDelta = value
        End Set
    End Property

    Public Property OppoGroupBox_Height As Long
        Get
            Return _OppoGroupBox_Height
        End Get
        Private Set(ByVal value As Long)
            _OppoGroupBox_Height = value
        End Set
    End Property

    Public Property BoxCumOppo_Height As Long
        Get
            Return _BoxCumOppo_Height
        End Get
        Private Set(ByVal value As Long)
            _BoxCumOppo_Height = value
        End Set
    End Property

    Public Property BoxOweOppo_Height As Long
        Get
            Return _BoxOweOppo_Height
        End Get
        Private Set(ByVal value As Long)
            _BoxOweOppo_Height = value
        End Set
    End Property

    Public Property Opponent_Top As Long
        Get
            Return _Opponent_Top
        End Get
        Private Set(ByVal value As Long)
            _Opponent_Top = value
        End Set
    End Property

    Public Property Opponent_Height As Long
        Get
            Return _Opponent_Height
        End Get
        Private Set(ByVal value As Long)
            _Opponent_Height = value
        End Set
    End Property


    Public Property Webrwsr As frmBrowser
        Get
            Return _Webrwsr
        End Get
        Set(ByVal value As frmBrowser)
            _Webrwsr = value
        End Set
    End Property

    ''' <summary>
    ''' PostFileLoadSetup sets this to True just before calling UpdateDualMonitor, which clears it
    ''' again.
    ''' </summary>
    Public Property RefreshDual As Boolean
        Get
            Return _RefreshDual
        End Get
        Set(value As Boolean)
            _RefreshDual = value
        End Set
    End Property

    Public Property LeaderviewRefresh As Boolean
        Get
            Return _LeaderViewRefresh
        End Get
        Set(value As Boolean)
            _LeaderViewRefresh = value
        End Set
    End Property

    Public Property TournamentStarted As Boolean
        Get
            Return _TournamentStarted
        End Get
        Set(ByVal value As Boolean)
            _TournamentStarted = value
        End Set
    End Property

    Public Property DataFileSaved As Boolean
        Get
            Return _DataFileSaved
        End Get
        Set(ByVal value As Boolean)
            _DataFileSaved = value
        End Set
    End Property

    Public Property PostLoadComplete As Boolean
        Get
            Return _PostLoadComplete
        End Get
        Set(ByVal value As Boolean)
            _PostLoadComplete = value
        End Set
    End Property


    Public Property PayoutState As cPayoutState
        Get
            Return _PayoutStateObj
        End Get
        Set(ByVal value As cPayoutState)
            _PayoutStateObj = value
        End Set
    End Property

    Public Property PercentState As cPercentState
        Get
            Return _PercentStateObj
        End Get
        Set(ByVal value As cPercentState)
            _PercentStateObj = value
        End Set
    End Property

    Public Property ScoreState As cScoreState
        Get
            Return _ScoreStateObj
        End Get
        Set(ByVal value As cScoreState)
            _ScoreStateObj = value
        End Set
    End Property


    Public Property PlayerAlias() As cPlayerAlias
        Get
            Return _Alias
        End Get
        Set(ByVal value As cPlayerAlias)
            _Alias = value
        End Set
    End Property

    Public Property Details() As cDetails
        Get
            Return _Details
        End Get
        Set(ByVal value As cDetails)
            _Details = value
        End Set
    End Property
    Public Property Helper() As cHelper
        Get
            Return _Helper
        End Get
        Set(ByVal value As cHelper)
            _Helper = value
        End Set
    End Property

    Public Property Jackpot() As cJackpot
        Get
            Return _Jackpot
        End Get
        Set(ByVal value As cJackpot)
            _Jackpot = value
        End Set
    End Property

    Public Property Leader() As cLeaderView
        Get
            Return _Leader
        End Get
        Set(ByVal value As cLeaderView)
            _Leader = value
        End Set
    End Property

    Public Property RosterView() As cRosterView
        Get
            Return _RosterView
        End Get
        Set(ByVal value As cRosterView)
            _RosterView = value
        End Set
    End Property

    Public Property EntryFee() As cEntryFee
        Get
            Return _EntryFee
        End Get
        Set(ByVal value As cEntryFee)
            _EntryFee = value
        End Set
    End Property


    Public Property EnterMethod() As cEnterMethod
        Get
            Return _EnterMethod
        End Get
        Set(ByVal value As cEnterMethod)
            _EnterMethod = value
        End Set
    End Property

    Public Property EnterMethodChanged() As Boolean
        Get
            Return _EnterMethodChanged
        End Get
        Set(ByVal value As Boolean)
            _EnterMethodChanged = value
        End Set
    End Property


    Public Property EnterScores() As cEnterScores
        Get
            Return _EnterScores
        End Get
        Set(ByVal value As cEnterScores)
            _EnterScores = value
        End Set
    End Property

    Public Property PauseRoundTimer() As cBaseTimer
        Get
            Return _PauseRoundTimer
        End Get
        Set(ByVal value As cBaseTimer)
            _PauseRoundTimer = value
        End Set
    End Property

    Public Property PauseTournamentTimer() As cBaseTimer
        Get
            Return _PauseTournamentTimer
        End Get
        Set(ByVal value As cBaseTimer)
            _PauseTournamentTimer = value
        End Set
    End Property


    Public Property PlayerList() As cPlayerList
        Get
            Return _PlayerList
        End Get
        Set(ByVal value As cPlayerList)
            _PlayerList = value
        End Set
    End Property


    Public Property LottoView() As cLottoView
        Get
            Return _LottoView
        End Get
        Set(ByVal value As cLottoView)
            _LottoView = value
        End Set
    End Property

    Public Property LottoList() As cLottoList
        Get
            Return _LottoList
        End Get
        Set(ByVal value As cLottoList)
            _LottoList = value
        End Set
    End Property

    Public Property LottoPicker() As cLottoPicker
        Get
            Return _LottoPicker
        End Get
        Set(ByVal value As cLottoPicker)
            _LottoPicker = value
        End Set
    End Property

    Public Property Results() As cResults
        Get
            Return _Results
        End Get
        Set(ByVal value As cResults)
            _Results = value
        End Set
    End Property

    Public Property Roster() As cRoster
        Get
            Return _Roster
        End Get
        Set(ByVal value As cRoster)
            _Roster = value
        End Set
    End Property

    Public Property RoundTimer() As cBaseTimer
        Get
            Return _RoundTimer
        End Get
        Set(ByVal value As cBaseTimer)
            _RoundTimer = value
        End Set
    End Property

    Public Property ScoreColl() As cScoreList
        Get
            Return _ScoreColl
        End Get
        Set(ByVal value As cScoreList)
            _ScoreColl = value
        End Set
    End Property

    ''' <summary>
    ''' Holds whatever Helper.SortDictionaryDesc returned for the latest UpdateSortedScores call.
    ''' </summary>
    Public Property SortedScores As Dictionary(Of Integer, Integer)
        Get
            Return _SortedScores
        End Get
        Set(ByVal value As Dictionary(Of Integer, Integer))
            _SortedScores = value
        End Set
    End Property


    Public Property Timer() As cTimer
        Get
            Return _Timer
        End Get
        Set(ByVal value As cTimer)
            _Timer = value
        End Set
    End Property


    Public Property Tournament() As cTournament
        Get
            Return _Tournament
        End Get
        Set(ByVal value As cTournament)
            _Tournament = value
        End Set
    End Property

    ''' <summary>
    ''' Private setter: only InitInstance replaces the writer, disposing the previous one first.
    ''' </summary>
    Public Property xWrite() As XMLWrite
        Get
            Return _XMLWrite
        End Get
        Private Set(ByVal value As XMLWrite)
            _XMLWrite = value
        End Set
    End Property

    Public Property xRead() As XMLRead
        Get
            Return _XMLRead
        End Get
        Private Set(ByVal value As XMLRead)
            _XMLRead = value
        End Set
    End Property

    ''' <summary>
    ''' Reads through PayoutState, so it throws a NullReferenceException if used before InitInstance
    ''' has created the payout state.
    ''' </summary>
    Public ReadOnly Property PayoutCnt() As Integer
        Get
            Return PayoutState.PayoutCnt
        End Get
    End Property

    Public ReadOnly Property NetPayoutText() As String
        Get
            Return PayoutState.NetPayout.Text
        End Get
    End Property

    ''' <summary>
    ''' Default property, so the instance can be indexed directly: instance(2) returns the Value of
    ''' PayoutState.nmPayout(2); the index is passed through unchecked.
    ''' </summary>
    Default Public ReadOnly Property nmPayoutValue(ByVal index As Integer) As Decimal
        Get
            Return PayoutState.nmPayout(index).Value
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Captures control sizes from the form before any component exists. If any read fails, the
    ''' error is logged and later fields keep their defaults: DefaultColor stays an empty Color.
    ''' </summary>
    Public Sub New(ByVal frm As frmMain)
        Try
            _MainFrm = frm
            OppoGroupBox_Height = _MainFrm.OpponentGroupBox.Height
            Opponent_Top = _MainFrm.frmOpponent.Top
            Opponent_Height = _MainFrm.frmOpponent.Height
            BoxCumOppo_Height = _MainFrm.boxCumOppo.Height
            BoxOweOppo_Height = _MainFrm.boxOweOppo.Height
            ' For example, a group box 200 high with the label at Top 20 and Height 15 gives 200 -
            ' (20 + 15 + 10) = 155.
            OpponentDelta = _MainFrm.OpponentGroupBox.Height - (_MainFrm.lblOppo1Name.Top + _MainFrm.lblOppo1Name.Height + 10)

            DefaultColor = Control.DefaultBackColor
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#Region "Private"

    ''' <summary>
    ''' Checks the radio button that matches the saved color theme.
    ''' </summary>
    ''' 
    Private Sub SetColorPreferenceRadio()
        Dim colorPref As String = My.Settings.ColorTheme
        ' A setting that matches none of these names leaves every theme radio button as it was.
        Select Case colorPref
            Case "Desert"
                _MainFrm.RadioDesert.Checked = True
            Case "Ocean"
                _MainFrm.RadioOcean.Checked = True
            Case "Urban"
                _MainFrm.RadioUrban.Checked = True
            Case "Country"
                _MainFrm.RadioCountry.Checked = True
            Case "Mountain"
                _MainFrm.RadioMountain.Checked = True
            Case "Graybar"
                _MainFrm.RadioGraybar.Checked = True
            Case "Custom"
                _MainFrm.RadioCustom.Checked = True
        End Select
    End Sub


    ''' <summary>
    ''' Called from InitInstance once every component exists; it returns the form to its no-file
    ''' state and marks post-load setup as not complete.
    ''' </summary>
    Private Sub InitVariables()
        Try
            SetColorPreferenceRadio()
            PostLoadComplete = False

            _MainFrm.tabMain.SelectTab(0)
            _MainFrm.lblCode.Text = ""
            _MainFrm.lblTourneyTitle.Text = "Play Euchre and Play Often"
            _MainFrm.Text = _MainFrm.lblTourneyTitle.Text
            ' 3000 milliseconds, so the HTML timer ticks every three seconds.
            _MainFrm.HTML_Timer.Interval = 3000
            _MainFrm.optEnterMethodName.Checked = True
            DataFileLoaded = False
            EnterMethodChoice = eEnterMethod.em_NameMethod
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selects a fee entry in each combo by value, so the combos must already be filled;
    ''' PostFileLoadSetup runs loadBumpWPCombo before this for that reason.
    ''' </summary>
    Public Sub PopulateAdminControls()
        Try
            SetFeeCombo(_MainFrm.cbBumpFee, Singleton.Tournament.BumpFee)
            SetFeeCombo(_MainFrm.cbWoodFee, Singleton.Tournament.WoodFee)
            SetFeeCombo(_MainFrm.cbEntryFee, Singleton.Tournament.EntryFee)
            _MainFrm.txtExpense.Text = FormatCurrency(Singleton.Tournament.Expenses, , TriState.True, TriState.True)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Order matters: the tournament timer is reset before setup, the file labels are set after it,
    ''' and the progress bar range is set from TotalRounds only after setup has loaded the
    ''' tournament values.
    ''' </summary>
    Public Sub ResetAndLoad(ByVal fileName As String)
        Try
            Singleton.Timer.ResetTournament()
            Singleton.PostFileLoadSetup()
            Singleton.UpdateFileName(fileName)

            newProgressBar1.Minimum = 0
            newProgressBar1.Maximum = Singleton.Tournament.TotalRounds
            UpdateProgressBar(False)
            UpdateProgressCurrentRnd(_MainFrm)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the freshly loaded tournament into every dependent control. Any exception stops the
    ''' remaining steps and is logged, in which case PostLoadComplete stays False.
    ''' </summary>
    Public Sub PostFileLoadSetup()
        Try
            ' Marks the tournament as loaded, not running and not yet saved before any controls
            ' are filled.
            Singleton.Tournament.IsRunning = False
            DataFileLoaded = True
            DataFileSaved = False
            ' Grid columns are created first so the population calls further down have columns to
            ' fill.
            PutColumnsOnLeaderGrid(_MainFrm)
            PutColumnsOnWinnerGrid(_MainFrm)
            PutColumnsOnRosterGrid(_MainFrm)
            PutColumnsOnEntryFeeGrid(_MainFrm)
            PutColumnsOnGameDetailGrid(_MainFrm)
            PutColumnsOnAliasGrid(_MainFrm)
            Singleton.Helper.UpdateProgressBarColor()

            PopulateInTheHuntCombo(_MainFrm)

            '' tab:Settings - Scores
            Singleton.EnterScores.InitControls()
            _MainFrm.chkDrawJoker.Checked = True
            ' Runs the payout settings load handler directly with placeholder sender and event
            ' arguments, then overwrites its expense text with the tournament's stored expenses.
            Singleton.PayoutState.frmPayoutSettings_Load(myNullObj, myNullEvent)
            Singleton.PayoutState.Expense.Text = Singleton.Tournament.Expenses.ToString

            _MainFrm.lblCode.Text = Singleton.Tournament.TourneyCode
            _MainFrm.lblTourneyTitle.Text = Singleton.Tournament.TourneyTitle()
            _MainFrm.Text = _MainFrm.lblTourneyTitle.Text
            ' Len returns 0 for an empty or Nothing title, so jackpot labels are only refreshed
            ' when a title was loaded.
            If Len(Singleton.Tournament.JackpotTitle) > 0 Then
                _MainFrm.txtJackpotTitle.Text = Singleton.Tournament.JackpotTitle
                Singleton.Helper.UpdateJackpotLabels()
            End If

            Singleton.RosterView.PopulateRosterView()

            _MainFrm.cbEntryFee.Enabled = True
            _MainFrm.btnExpenses.Enabled = True
            _MainFrm.cbBumpFee.Enabled = True
            _MainFrm.cbWoodFee.Enabled = True
            _MainFrm.txtJackpotTitle.Enabled = True

            Singleton.Helper.ChangeRound()
            Singleton.Tournament.isProgressive()
            Singleton.RoundTimer.InitControls(True)
            Singleton.Leader.UpdateLeaderGridMain(Singleton.Tournament.CurrentRound)
            ProgressBarModule.UpdateProgressCurrentRnd(_MainFrm)
            ' Fee combos are filled before PopulateAdminControls selects the entries matching the
            ' loaded fees.
            loadBumpWPCombo()
            loadAdminControls()
            PopulateAdminControls()
            PopulateAliasPlayerView()
            PopulateEntryFeeView()
            ' Reformats the expense text that PopulateAdminControls has just written.
            _MainFrm.txtExpense.Text = CurrencyFormat(Singleton.Tournament.Expenses)
            _MainFrm.lblTotalRounds.Text = Singleton.Tournament.TotalRounds

            Singleton.SetPlayerAdminCtrl(Singleton.Tournament.TotalPlort)
            Singleton.Leader.ResizeControls()
            ClearProgressBar(_MainFrm)

            ' Set only after grids, combos and views are filled; InitVariables resets it to False.
            PostLoadComplete = True
            Me.UpdateBannerTimer()
            Me.TournamentStarted = False
            _MainFrm.cmdTourneyStart.Enabled = True
            _MainFrm.cmdPause.Text = "&Pause"
            _MainFrm.lblPauseElapsed.Text = ""
            Singleton.Results.UpdateJackpotDetailGrid()

            ' Both pause timers are created by ResetAllCollections, so these resets depend on Init
            ' having run first.
            Singleton.PauseRoundTimer.Reset()

            Singleton.PauseTournamentTimer.Reset()

            ' Copies each stored payout into its numeric control by index, from 0 to XMLPayoutCnt
            ' - 1, and runs the value-changed work for that index with the total count. With a
            ' count of 0 the loop does nothing.
            For counter = 0 To Singleton.Tournament.XMLPayoutCnt - 1
                PayoutState.nmPayout(counter).Value = Singleton.Tournament.XMLPayouts(counter)
                PayoutState.nmPayout_ValueChangedWork(Singleton.Tournament.XMLPayoutCnt, counter)
            Next

            Singleton.Timer.ProgressTimerEnable(False)
            ' The bye points come from the ByePoints user setting rather than from the file.
            Singleton.Tournament.ByePoints = My.Settings.Item("ByePoints").ToString
            ' The auto-update score panel is visible only for progressive tournaments, following
            ' whatever isProgressive returns.
            _MainFrm.panelScoreAutoUpdate.Visible = Singleton.Tournament.isProgressive()
            ' Requests a second-monitor refresh and acts on it immediately. UpdateDualMonitor
            ' consumes the flag even when the browser is closed.
            Singleton.RefreshDual = True
            UpdateDualMonitor()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Has no handler of its own, so a failure here propagates to the caller's Catch and stops
    ''' PostFileLoadSetup.
    ''' </summary>
    Private Sub PopulateInTheHuntCombo(_MainFrm As frmMain)
        _MainFrm.comboPrefHuntMax.Items.Clear()
        For i As Integer = 1 To Singleton.Tournament.TotalPlort
            ' Items run from "01" to the total player or team count, each padded to two digits.
            _MainFrm.comboPrefHuntMax.Items.Add(String.Format("{0:00}", i))
        Next
        ' The saved preference is capped at the last item. For example, 12 players with a
        ' preference of 20 gives Min(19, 11) = 11, selecting "12". With no players the index is
        ' -1, which clears the selection.
        _MainFrm.comboPrefHuntMax.SelectedIndex = Math.Min(My.Settings.InTheHuntMax - 1, Singleton.Tournament.TotalPlort - 1)
    End Sub

    ''' <summary>
    ''' Copies four preference check boxes into user settings by key; it does not call Save itself.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.Item("TipsTricks") = _MainFrm.chkPrefTips.Checked
        My.Settings.Item("ShowProgress") = _MainFrm.chkSettingShowProgress.Checked
        My.Settings.Item("ShowBumps") = _MainFrm.chkSettingShowBumps.Checked
        My.Settings.Item("ShowLotto") = _MainFrm.chkSettingShowLotto.Checked
    End Sub

#End Region

#Region "File input - output routines"

    ''' <summary>
    ''' Returns the directory part of the path, or an empty string after logging if the file
    ''' information cannot be read; the Finally block assigns the result in both cases.
    ''' </summary>
    Private Function GetFilePath(fullname) As String
        Dim path As String = ""
        Try
            path = My.Computer.FileSystem.GetFileInfo(fullname).DirectoryName
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetFilePath = path
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as GetFilePath, returning only the file name with extension, or an empty string
    ''' on failure.
    ''' </summary>
    Private Function GetFileName(fullname) As String
        Dim name As String = ""
        Try
            name = My.Computer.FileSystem.GetFileInfo(fullname).Name
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetFileName = name
        End Try
    End Function


    ''' <summary>
    ''' Shows the loaded file's folder and name in two separate labels.
    ''' </summary>
    Public Sub UpdateFileName(ByVal fullname As String)
        _MainFrm.lblInputPath.Text = GetFilePath(fullname)
        _MainFrm.lblInputFile.Text = GetFileName(fullname)
    End Sub

#End Region

#Region "Monitor"

    ''' <summary>
    ''' The refresh runs only when a browser window exists and a refresh was requested. The flag is
    ''' cleared first, so a request is discarded if the browser reports its state as off.
    ''' </summary>
    Public Sub UpdateDualMonitor()
        Try
            'browser for second monitor
            If _Webrwsr IsNot Nothing And _RefreshDual Then
                _RefreshDual = False
                If _Webrwsr.getState Then
                    Leader.cmdBrowser_Click_Wrk()
                End If

            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "Admin"

    Private Sub PopulateEntryFeeView()
        Try
            EntryFee.UpdateEntryFee()  ''populate round 1 button, 2 tables, individuals, table num
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub PopulateAliasPlayerView()
        Try

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the banner to its pre-start look: the estimated-finish labels are hidden and the
    ''' start-timer button is shown and enabled.
    ''' </summary>
    Private Sub UpdateBannerTimer()
        Try
            _MainFrm.lblEstFinishLabel.Visible = False
            _MainFrm.lblEstFinish.Visible = False
            _MainFrm.cmdbannerStartTimer.Visible = True
            _MainFrm.cmdbannerStartTimer.Enabled = True
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub SetPlayerAdminCtrl(ByVal totalPlorte As Integer)
        Try
            ' The integer count is implicitly converted to text for the label.
            _MainFrm.lblTotalPlayers.Text = totalPlorte
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the player name for the id, or "00" if the lookup throws.
    ''' </summary>
    Public Function getPlayer(ByVal id As String) As String
        Dim _Player As String = "00"
        Try
            _Player = Singleton.PlayerList.getName(id)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            getPlayer = _Player
        End Try
    End Function

    ''' <summary>
    ''' Returns the lotto value for the id, or "0" if the lookup throws.
    ''' </summary>
    Public Function getLotto(ByVal id As String) As String
        Dim _Lotto As String = "0"
        Try
            _Lotto = Singleton.LottoList.getLotto(id)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            getLotto = _Lotto
        End Try
    End Function

    ''' <summary>
    ''' Items must be DictionaryEntry values with a numeric Value, as the load combo routines create
    ''' them. The comparison is late-bound, so other item types raise an error that is logged.
    ''' </summary>
    Public Sub SetFeeCombo(ByRef cmbo As ComboBox, ByVal fee As Double)
        Try
            'loop thru combo contents looking for something greater than or equal to the fee amount,
            'set that as the selected item
            For Each item As DictionaryEntry In cmbo.Items
                ' Selects the first entry at or above the fee. For example, a bump fee of 0.12
                ' selects $0.15. A fee above every entry leaves the current selection unchanged.
                If item.Value >= fee Then
                    cmbo.SelectedItem = item
                    Exit For
                End If
            Next
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub


    Public Sub updatePlortControls(index As Integer)
        Try
            Dim plortChoice As String
            Dim TeamChoice As String

            ' Index 1 selects a team tournament; 0 and any other value, including a type id this
            ' code does not know, fall back to progressive.
            Select Case index
                Case 0
                    TeamChoice = "Progressive"
                    plortChoice = "Players"
                    Singleton.Tournament.SetTypeProgressive()
                Case 1
                    TeamChoice = "Team"
                    plortChoice = "Teams"
                    Singleton.Tournament.SetTypeTeam()
                Case Else
                    TeamChoice = "Progressive"
                    plortChoice = "Players"
                    Singleton.Tournament.SetTypeProgressive()
            End Select

            _MainFrm.lblDashboardPlort.Text = "Total " + plortChoice + ":"
            _MainFrm.frmTournament.Text = TeamChoice + " Tournament"
            loadAdminPlayer()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Records the current count before any change. When no data file is loaded it also calls
    ''' isProgressive, whose result is not used here.
    ''' </summary>
    Public Sub loadAdminPlayer()
        Try
            _PreviousPlort = Singleton.Tournament.TotalPlort

            If Not DataFileLoaded Then
                Singleton.Tournament.isProgressive()
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the tournament type id and passes it to updatePlortControls, so the labels and
    ''' tournament type follow the loaded file.
    ''' </summary>
    Public Sub loadAdminControls()
        Try
            loadAdminRound()
            Dim updateIndex As Integer
            updateIndex = Singleton.Tournament.GetTypeID()
            updatePlortControls(updateIndex)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    Private Sub loadAdminRound()
    End Sub

    ''' <summary>
    ''' Rebuilds all three fee combos; PostFileLoadSetup runs this before PopulateAdminControls
    ''' selects the loaded fees.
    ''' </summary>
    Public Sub loadBumpWPCombo()
        Try
            loadBumpCombo()
            loadWoodCombo()
            loadEntryFeeCombo()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub loadBumpCombo()
        Try
            Dim iRow As Integer
            ' Each item is a DictionaryEntry whose Key is the formatted currency text shown in the
            ' list and whose Value is the amount SetFeeCombo compares.
            _MainFrm.cbBumpFee.DisplayMember = "Key"
            _MainFrm.cbBumpFee.ValueMember = "Value"
            Dim bumpFee As Decimal = 0
            Dim penny As Integer = 0
            _MainFrm.cbBumpFee.Items.Clear()
            With _MainFrm.cbBumpFee.Items
                ' The amount is kept as a whole number of pennies and divided by 100, so repeated
                ' steps do not accumulate decimal error. These 21 entries run from $0.00 to $1.00
                ' in 5 cent steps.
                For iRow = 0 To 20
                    .Add(New DictionaryEntry(FormatCurrency(bumpFee, , TriState.True, TriState.True), bumpFee))
                    penny += 5
                    bumpFee = penny / 100
                Next
                ' Jumps to $2.00 and adds four whole-dollar entries, $2.00 to $5.00, so no bump
                ' fee between $1.00 and $2.00 can be chosen; 25 entries in all.
                bumpFee = 2
                penny = 200
                For iRow = 0 To 3
                    .Add(New DictionaryEntry(FormatCurrency(bumpFee, , TriState.True, TriState.True), bumpFee))
                    penny += 100
                    bumpFee = penny / 100
                Next
            End With
            _MainFrm.cbBumpFee.MaxDropDownItems = 8
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub loadWoodCombo()
        Try
            Dim iRow As Integer
            _MainFrm.cbWoodFee.DisplayMember = "Key"
            _MainFrm.cbWoodFee.ValueMember = "Value"
            Dim woodFee As Decimal = 0
            Dim penny As Integer = 0
            _MainFrm.cbWoodFee.Items.Clear()

            With _MainFrm.cbWoodFee.Items
                ' 20 entries from $0.00 to $0.95 in 5 cent steps; the loop leaves the next value
                ' at $1.00.
                For iRow = 0 To 19
                    .Add(New DictionaryEntry(FormatCurrency(woodFee, 2), woodFee))
                    penny += 5
                    woodFee = penny / 100
                Next
                ' 8 entries from $1.00 to $4.50 in 50 cent steps; the last pass leaves the next
                ' value at $5.00.
                For iRow = 0 To 7
                    .Add(New DictionaryEntry(FormatCurrency(woodFee, 2), woodFee))
                    penny += 50
                    woodFee = penny / 100
                Next
                ' 6 entries from $5.00 to $10.00 in whole dollars, giving 34 wood fee entries in
                ' all.
                For iRow = 0 To 5
                    .Add(New DictionaryEntry(FormatCurrency(woodFee, 2), woodFee))
                    penny += 100
                    woodFee = penny / 100
                Next
            End With

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub loadEntryFeeCombo()
        Try
            Dim iRow As Integer
            _MainFrm.cbEntryFee.DisplayMember = "Key"
            _MainFrm.cbEntryFee.ValueMember = "Value"
            ' Held as Double, unlike the Decimal used by the bump and wood combos, so entry fee
            ' Values compare as Double in SetFeeCombo.
            Dim entryFee As Double = 0
            Dim penny As Integer = 0
            _MainFrm.cbEntryFee.Items.Clear()

            With _MainFrm.cbEntryFee.Items
                ' 10 entries from $0 to $9 in one-dollar steps; the loop leaves the next value at
                ' $10.
                For iRow = 0 To 9
                    .Add(New DictionaryEntry(FormatCurrency(entryFee, 2), entryFee))
                    penny += 100
                    entryFee = penny / 100
                Next
                ' 19 entries from $10 to $100 in five-dollar steps, since 10 + 18 × 5 = 100,
                ' giving 29 entry fee entries.
                For iRow = 0 To 18
                    .Add(New DictionaryEntry(FormatCurrency(entryFee, 2), entryFee))
                    penny += 500
                    entryFee = penny / 100
                Next
            End With
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "InstanceInit"

    ''' <summary>
    ''' InitInstance must run first because InitControls calls into the objects it creates. If
    ''' InitInstance fails partway, its own handler logs the error, and a component left Nothing
    ''' then fails inside InitControls, which this handler logs.
    ''' </summary>
    Public Sub Init()
        Try
            Me.InitInstance()
            Me.InitControls()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each component is disposed if present and then recreated against the main form, so Init can
    ''' be called again to rebuild everything from scratch.
    ''' </summary>
    Private Sub InitInstance()
        Try

            ' Controller.Startup runs before any component is created.
            Controller.Startup()

            If Tournament IsNot Nothing Then Tournament.Dispose()
            Tournament = New cTournament(_MainFrm)

            If Me.Helper IsNot Nothing Then Helper.Dispose()
            Helper = New cHelper(_MainFrm)
            If Details IsNot Nothing Then Details.Dispose()
            Details = New cDetails(_MainFrm)

            If EntryFee IsNot Nothing Then EntryFee.Dispose()
            EntryFee = New cEntryFee(_MainFrm)

            If EnterMethod IsNot Nothing Then EnterMethod.Dispose()
            EnterMethod = New cEnterMethod(_MainFrm)

            'initialize the state table for Payout Window, will change based on State variables
            If PayoutState IsNot Nothing Then PayoutState.Dispose()
            PayoutState = New cPayoutState(_MainFrm)
            PayoutState.Initialize()

            ' ScoreState and LottoPicker are dropped by setting them to Nothing rather than by
            ' Dispose before being recreated.
            If ScoreState IsNot Nothing Then
                ScoreState = Nothing
            End If

            ScoreState = New cScoreState(_MainFrm)
            ScoreState.Initialize()

            ' In name-entry mode the player combo stretches to the score combo; otherwise it stops
            ' at the table combo. Both keep the gap that separates the table combo from the score
            ' combo. For example, with the name combo at Left 10, the table combo at Left 200 and
            ' Width 50 and the score combo at Left 260, the gap is 10, giving a width of 240 or
            ' 180.
            If _MainFrm.optEnterMethodName.Checked Then
                frmMain.lblTable.Visible = False
                frmMain.comboPlayerName.Width = _MainFrm.comboScorePlayer.Left - _MainFrm.comboPlayerName.Left - (_MainFrm.comboScorePlayer.Left - (_MainFrm.comboTableNumber.Left + _MainFrm.comboTableNumber.Width))
            Else
                frmMain.lblTable.Visible = True
                frmMain.comboPlayerName.Width = _MainFrm.comboTableNumber.Left - _MainFrm.comboPlayerName.Left - (_MainFrm.comboScorePlayer.Left - (_MainFrm.comboTableNumber.Left + _MainFrm.comboTableNumber.Width))
            End If

            If _EnterScores IsNot Nothing Then _EnterScores.Dispose()
            _EnterScores = New cEnterScores(_MainFrm)

            If _Jackpot IsNot Nothing Then _Jackpot.Dispose()
            _Jackpot = New cJackpot(_MainFrm)

            If _Leader IsNot Nothing Then _Leader.Dispose()
            _Leader = New cLeaderView(_MainFrm)

            If _Alias IsNot Nothing Then _Alias.Dispose()
            _Alias = New cPlayerAlias(_MainFrm)

            If PlayerList IsNot Nothing Then PlayerList.Dispose()
            PlayerList = New cPlayerList

            If LottoView IsNot Nothing Then LottoView.Dispose()
            LottoView = New cLottoView(_MainFrm)

            If LottoList IsNot Nothing Then LottoList.Dispose()
            LottoList = New cLottoList

            If LottoPicker IsNot Nothing Then LottoPicker = Nothing
            LottoPicker = New cLottoPicker(_MainFrm)

            If _RosterView IsNot Nothing Then _RosterView.Dispose()
            _RosterView = New cRosterView(_MainFrm)

            If Results IsNot Nothing Then Results.Dispose()
            Results = New cResults(_MainFrm)

            If Roster IsNot Nothing Then Roster.Dispose()
            Roster = New cRoster(_MainFrm)

            If Timer IsNot Nothing Then Timer.Dispose()
            Timer = New cTimer(_MainFrm)

            If xRead IsNot Nothing Then xRead.Dispose()
            xRead = New XMLRead(_MainFrm)

            If RoundTimer IsNot Nothing Then RoundTimer.Dispose()
            RoundTimer = New cBaseTimer(_MainFrm)

            If xWrite IsNot Nothing Then xWrite.Dispose()
            xWrite = New XMLWrite(_MainFrm)

            ' Runs only after every component exists, then fills post-load controls, and resets
            ' the shared collections last.
            InitVariables()

            LoadControlsPostFileLoad(_MainFrm)
            ResetAllCollections()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Calls InitControls on twelve components in a fixed order. EnterScores and RoundTimer are
    ''' initialised later, from PostFileLoadSetup, instead of here.
    ''' </summary>
    Sub InitControls()
        Try
            Tournament.InitControls()
            Helper.InitControls()
            Details.InitControls()
            EntryFee.InitControls()
            EnterMethod.InitControls()
            Jackpot.InitControls()
            Leader.InitControls()
            PlayerAlias.InitControls()
            Results.InitControls()
            RosterView.InitControls()
            xRead.InitControls()
            xWrite.InitControls()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces every shared collection and both pause timers with new empty instances. RosterColl
    ''' is a separate cRoster from the Roster property.
    ''' </summary>
    Private Sub ResetAllCollections()
        Try
            SortedScores = New Dictionary(Of Integer, Integer)
            PauseTournamentTimer = New cBaseTimer(_MainFrm)
            PauseRoundTimer = New cBaseTimer(_MainFrm)
            PlaceColl = New cPlace(_MainFrm)
            RosterColl = New cRoster(_MainFrm)
            RoundTableColl = New Hashtable
            PlayerRoundTableColl = New Hashtable
            ScoreColl = New cScoreList
            LoneColl = New Dictionary(Of String, Integer)
            BumpColl = New Dictionary(Of String, Integer)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "Refresh"

    ''' <summary>
    ''' Does nothing when no browser window has been assigned.
    ''' </summary>
    Public Sub RefreshMonitor()
        Try
            If Webrwsr IsNot Nothing Then
                Webrwsr.RefreshScreen()
            End If

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each rank from 1 to the total count, sums that rank's scores over rounds 1 to the
    ''' current round, counting a missing round key as 0. For example, scores of 12, missing and 9
    ''' give 21. Keys are unique ranks, so Add cannot collide.
    ''' </summary>
    Public Sub UpdateSortedScores()
        Try
            Dim tempDic As New Dictionary(Of Integer, Integer)
            Dim score As Integer
            ' The old dictionary is emptied before being replaced, so any code still holding it
            ' sees no entries. The call throws if ResetAllCollections has not run, and that error
            ' is logged.
            SortedScores.Clear()
            For rank = 1 To Tournament.TotalPlort
                score = 0
                For rnd As Integer = 1 To Tournament.CurrentRound
                    Dim rndPlrRnk As String = Helper.KeyBuilder(rnd, rank, "")
                    If ScoreColl.ExistsKey1(rndPlrRnk) Then
                        score += ScoreColl.getScore1(rndPlrRnk)
                    End If
                Next
                tempDic.Add(rank, score)
            Next
            SortedScores = Helper.SortDictionaryDesc(tempDic)
            ' Payout refresh runs after SortedScores holds the new totals.
            ScoreState.RefreshTournamentPayout()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

#End Region

#Region "Dual Monitor"
    ''' <summary>
    ''' Restores the colour captured in the constructor and returns the button to visual-style
    ''' drawing.
    ''' </summary>
    Public Sub ResetBtnColor()
        _MainFrm.cmdBrowser.BackColor = DefaultColor
        _MainFrm.cmdBrowser.UseVisualStyleBackColor = True
    End Sub

    ''' <summary>
    ''' Starts or stops the dual-monitor update timer; stopping it also resets the browser button's
    ''' colour.
    ''' </summary>
    Public Sub SetDualUpdateTimer(state As Boolean)
        _MainFrm.Timer1.Enabled = state
        If Not state Then
            ResetBtnColor()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Forwards the message unchanged to Common.logMsg.
    ''' </summary>
    Public Sub logMsg(msg As String)
        Common.logMsg(msg)
    End Sub
End Class
