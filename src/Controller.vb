' Sets up and resets the main window's controls for a card tournament: it adds tooltips, fixes the
' ListView columns, clears labels before and after a data file is loaded, and paints a gradient
' background. Column headers depend on DataFileLoaded and on Singleton.Tournament, so calling the
' PutColumnsOn methods again after a load can change header text and the number of round columns.
' ControlsSave and ControlsRestore work as a pair through the shared ControlStateList: save
' disables controls and records them, and restore re-enables them and removes each record it
' applies. Settings changes are saved, shown in the property grid and repainted through
' UpdateSettings.
Imports System.ComponentModel
Imports System.Configuration
Imports System.Reflection

Module Controller
    ''' <summary>
    ''' Each ToolTip lives for the whole life of the module, so its text stays attached to its
    ''' control after Setup_ToolTips returns.
    ''' </summary>
    Private toolTip_Load As New Windows.Forms.ToolTip()
    Private toolTip_Save As New Windows.Forms.ToolTip()
    Private toolTip_Exit As New Windows.Forms.ToolTip()
    Private toolTip_Setup As New Windows.Forms.ToolTip()
    Private toolTip_SetAll As New Windows.Forms.ToolTip()
    Private toolTip_ClrAll As New Windows.Forms.ToolTip()
    Private toolTip_UpdateAlias As New Windows.Forms.ToolTip()
    Private toolTip_ShowMoreLess As New Windows.Forms.ToolTip()
    Private toolTip_TimerStart As New Windows.Forms.ToolTip()
    Private toolTip_TimerPause As New Windows.Forms.ToolTip()
    Private toolTip_TourneyTimerStart As New Windows.Forms.ToolTip()
    Private toolTip_DualMonitor As New Windows.Forms.ToolTip()
    Private toolTip_pictureboxCustom1 As New Windows.Forms.ToolTip()
    ''' <summary>
    ''' Setting Singleton is what lets getPlayerTitle, getShortPlayerTitle,
    ''' PutColumnsOnGameDetailGrid and PutColumnsOnRosterGrid read tournament data;
    ''' PutColumnsOnRosterGrid is the only method here that checks it for Nothing.
    ''' </summary>
    Property Singleton As cSingleton
    Property Preferences As cPreferences
    ''' <summary>
    ''' Set once by Startup from the form's size at that moment.
    ''' </summary>
    Property OrigWidth As Long
    Property OrigHeight As Long
    ''' <summary>
    ''' Holds ControlState records between a ControlsSave and the ControlsRestore that consumes
    ''' them; the key format is parent name, a colon, then the control name.
    ''' </summary>
    Public ControlStateList As New ArrayList
    Public Structure ControlState
        Public CtrlName As String
        Public state As Boolean
    End Structure

    Public Enum ETourneyTypeID
        ProgressiveID
        teamId
    End Enum

    ''' <summary>
    ''' Records the form size before anything else changes it, then attaches tooltips to controls on
    ''' the default frmMain instance rather than a passed form.
    ''' </summary>
    Public Sub Startup()
        OrigHeight = frmMain.Height
        OrigWidth = frmMain.Width
        Setup_ToolTips()
    End Sub

    ''' <summary>
    ''' Gates header text in the title functions and whether per-round columns are added to the game
    ''' detail grid.
    ''' </summary>
    Property DataFileLoaded As Boolean
    ''' <summary>
    ''' Hides the colour preference frame and both roster id labels; the final value written is
    ''' False.
    ''' </summary>
    Public Sub SetInitialStates(_MainFrm As frmMain)
        Dim value As Boolean = True
        value = False
        _MainFrm.frame_pref_colors.Visible = value
        _MainFrm.lblRosterId.Visible = value
        _MainFrm.lbllblRosterId.Visible = value
    End Sub

    ''' <summary>
    ''' Any exception here is passed to ErrorRoutine, so a paint failure is reported rather than
    ''' thrown out of the paint event.
    ''' </summary>
    Public Sub frmmainPaint(_MainFrm As frmMain, sender As Object, e As PaintEventArgs)
        Try
            Dim G As Graphics = e.Graphics
            Dim p1 As Point = _MainFrm.ClientRectangle.Location
            Dim p2 As New Point(_MainFrm.ClientRectangle.Right, _MainFrm.ClientRectangle.Bottom)
            ' The brush runs diagonally from the client area's top-left to its bottom-right, so a
            ' partial repaint of a small clip region still matches the gradient of a full repaint.
            Using b As New Drawing2D.LinearGradientBrush(p1, p2, GradientColor1, GradientColor2)
                ' Filling only e.ClipRectangle limits work to the invalidated area; the brush
                ' geometry, not the clip, fixes the colours at each point.
                G.FillRectangle(b, e.ClipRectangle)
            End Using
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each ToolTip gets ShowAlways so the hint appears even when the form is not the active
    ''' window, and IsBalloon False keeps the plain rectangular style.
    ''' </summary>
    Private Sub Setup_ToolTips()
        toolTip_Load.ShowAlways = True
        toolTip_Load.SetToolTip(frmMain.cmdLoad, "Load Tournament")
        toolTip_Load.IsBalloon = False
        toolTip_Save.ShowAlways = True
        toolTip_Save.SetToolTip(frmMain.cmdSave, "Save Tournament")
        toolTip_Save.IsBalloon = False
        toolTip_Exit.ShowAlways = True
        toolTip_Exit.SetToolTip(frmMain.cmdExit, "Exit Tournament")
        toolTip_Exit.IsBalloon = False
        toolTip_SetAll.ShowAlways = True
        toolTip_SetAll.SetToolTip(frmMain.cmdSetAll, "Set all players paid entry fee")
        toolTip_SetAll.IsBalloon = False
        toolTip_ClrAll.ShowAlways = True
        toolTip_ClrAll.SetToolTip(frmMain.cmdClearAll, "Set all players owe entry fee")
        toolTip_ClrAll.IsBalloon = False
        toolTip_TourneyTimerStart.ShowAlways = True
        toolTip_TourneyTimerStart.SetToolTip(frmMain.cmdbannerStartTimer, "Start Tournament Timer")
        toolTip_TourneyTimerStart.IsBalloon = False
        toolTip_DualMonitor.ShowAlways = True
        toolTip_DualMonitor.SetToolTip(frmMain.cmdBrowser, "View Leaders on second monitor")
        toolTip_DualMonitor.IsBalloon = False
        toolTip_UpdateAlias.ShowAlways = True
        toolTip_UpdateAlias.IsBalloon = False
        toolTip_ShowMoreLess.ShowAlways = True
        toolTip_ShowMoreLess.SetToolTip(frmMain.cmdMoreLess, "Show More or Less Detail")
        toolTip_ShowMoreLess.IsBalloon = False
        toolTip_TimerStart.ShowAlways = True
        toolTip_TimerStart.SetToolTip(frmMain.cmdTourneyStart, "Start/Stop Tournament Timer")
        toolTip_TimerStart.IsBalloon = False
        toolTip_TimerPause.ShowAlways = True
        toolTip_TimerPause.SetToolTip(frmMain.cmdPause, "Pause/Resume Tournament Timer")
        toolTip_TimerPause.IsBalloon = False

        ' One ToolTip instance holds the same hint for all four colour boxes; SetToolTip keeps a
        ' separate text per control, so each box shows its own entry.
        toolTip_pictureboxCustom1.ShowAlways = True
        toolTip_pictureboxCustom1.SetToolTip(frmMain.pictureboxCustom1, "Click to select color")
        toolTip_pictureboxCustom1.IsBalloon = False
        toolTip_pictureboxCustom1.ShowAlways = True
        toolTip_pictureboxCustom1.SetToolTip(frmMain.pictureboxCustom2, "Click to select color")
        toolTip_pictureboxCustom1.IsBalloon = False
        toolTip_pictureboxCustom1.ShowAlways = True
        toolTip_pictureboxCustom1.SetToolTip(frmMain.GradientColor1, "Click to select color")
        toolTip_pictureboxCustom1.IsBalloon = False
        toolTip_pictureboxCustom1.ShowAlways = True
        toolTip_pictureboxCustom1.SetToolTip(frmMain.GradientColor2, "Click to select color")
        toolTip_pictureboxCustom1.IsBalloon = False
    End Sub

    ''' <summary>
    ''' Builds every grid's columns and blanks the labels before any data exists; on any exception
    ''' the remaining steps are skipped and the error goes to ErrorRoutine.
    ''' </summary>
    Public Sub LoadControlsPreFileLoad(_MainFrm As frmMain)
        Try
            'leader grid
            PutColumnsOnPayoutGrid(_MainFrm)
            ' The grids that use getPlayerTitle get "Player Name" in their first column unless
            ' DataFileLoaded is already True with a team tournament.
            PutColumnsOnLeaderGrid(_MainFrm)
            PutColumnsOnWinnerGrid(_MainFrm)
            PutColumnsOnBumpGrid(_MainFrm)
            PutColumnsOnLoneGrid(_MainFrm)
            PutColumnsOnJackpotDetailsGrid(_MainFrm)
            PutColumnsOnLotto(_MainFrm)
            _MainFrm.lblResultJackpot.Text = ""
            'leader game detail grid
            PutColumnsOnGameDetailGrid(_MainFrm)
            'alias grid
            PutColumnsOnAliasGrid(_MainFrm)
            ' Blanking these labels here keeps leftover designer text from showing before a file
            ' is loaded.
            _MainFrm.lblErrorMsg.Text = ""

            'fill entry fee grid
            PutColumnsOnEntryFeeGrid(_MainFrm)

            ' With Singleton still Nothing, the roster grid gets the fixed three-opponent layout
            ' without id columns.
            PutColumnsOnRosterGrid(_MainFrm)

            'show a blank dual-monitor screen
            _MainFrm.xmlBrowser.Navigate("about:blank")

            'set up preference values
            Preferences = New cPreferences(_MainFrm)
            ' The new cPreferences is kept in the module-level Preferences property, replacing any
            ' earlier instance each time this runs.
            Preferences.InitControls()

            'set up timer display to local timer
            _MainFrm.lblCode.Text = ""
            ' Starts the form's local clock timer right away, independent of any loaded
            ' tournament.
            _MainFrm.CurrentTimer.Start()

            _MainFrm.lblTotalPlayers.Text = ""
            _MainFrm.lblTotalRounds.Text = ""

            'current player
            _MainFrm.lblSittingOutName1.Text = ""
            _MainFrm.lblSittingOutName2.Text = ""
            _MainFrm.lblSittingOutName3.Text = ""
            _MainFrm.lblPartnerName.Text = ""
            _MainFrm.lblOppo1Name.Text = ""
            _MainFrm.lblOppo2Name.Text = ""
            _MainFrm.lblTotalScorePlayer.Text = ""
            _MainFrm.lblTotalScorePartner.Text = ""
            _MainFrm.lblTotalScoreOppo1.Text = ""
            _MainFrm.lblTotalScoreOppo2.Text = ""
            _MainFrm.lblTotalFeePlayer.Text = ""
            _MainFrm.lblTotalFeePartner.Text = ""
            _MainFrm.lblTotalFeeOppo1.Text = ""
            _MainFrm.lblTotalFeeOppo2.Text = ""
            _MainFrm.txtExpense.Text = ""

            'batch entry
            _MainFrm.lblInputPath.Text = ""
            _MainFrm.lblInputFile.Text = ""
            _MainFrm.lblRecoveryFile.Text = ""

            'do total players, payouts, and net values control values
            _MainFrm.lbltwTotalPayout.Text = ""
            _MainFrm.lblRemainingPayout.Text = ""
            _MainFrm.lblTotalPayout.Text = ""
            _MainFrm.lblNetPayout.Text = ""

            ' The link area starts at character 0 and spans 17 characters of the label text, so
            ' only that part of the label is clickable.
            _MainFrm.lblLorroren_Leader.Links.Add(0, 17, "www.cardtally.example")

            _MainFrm.lblVersion.Text = $"{My.Settings.Version}"
            _MainFrm.lblScoreVersion.Text = $"{My.Settings.Version}"

            _MainFrm.lblRosterId.Text = ""
            ' Removing the debug tab at startup hides it from users; the page object itself is
            ' still referenced by the form field.
            _MainFrm.tabMain.TabPages.Remove(_MainFrm.tbDebug)

        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the columns on each call, so calling it again does not duplicate
    ''' columns.
    ''' </summary>
    Public Sub PutColumnsOnPayoutGrid(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Try
            oLV = _MainFrm.lvTourneyPayout
            _MainFrm.lvTourneyPayout.Columns.Clear()
            _MainFrm.lvTourneyPayout.FullRowSelect = True
            _MainFrm.lvTourneyPayout.GridLines = True
            _MainFrm.lvTourneyPayout.Columns.Add("Place", 50, HorizontalAlignment.Center)
            _MainFrm.lvTourneyPayout.Columns.Add("Payout", 153, HorizontalAlignment.Right)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The ten visible columns total 1155 pixels within a 1180-pixel control; the last three have
    ''' width 0, so they hold values such as the id without showing them.
    ''' </summary>
    Public Sub PutColumnsOnLeaderGrid(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Try
            oLV = _MainFrm.lvLeaderView
            oLV.Columns.Clear()
            oLV.Width = 1180
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.HideSelection = True
            ' getPlayerTitle decides whether this header reads "Player Name" or "Team Name".
            oLV.Columns.Add(getPlayerTitle(), 240, HorizontalAlignment.Left)
            oLV.Columns.Add("Place", 95, HorizontalAlignment.Center)
            oLV.Columns.Add("Payout", 110, HorizontalAlignment.Center)
            oLV.Columns.Add("Score", 95, HorizontalAlignment.Center)
            oLV.Columns.Add("Avg", 75, HorizontalAlignment.Center)
            oLV.Columns.Add("Lone", 95, HorizontalAlignment.Center)
            oLV.Columns.Add("Paid", 85, HorizontalAlignment.Center)
            oLV.Columns.Add("Total Due", 140, HorizontalAlignment.Center)
            oLV.Columns.Add("Bumps", 110, HorizontalAlignment.Center)
            oLV.Columns.Add("Woods", 110, HorizontalAlignment.Center)
            oLV.Columns.Add("ID", 0, HorizontalAlignment.Center)
            oLV.Columns.Add("Colorize", 0, HorizontalAlignment.Center)
            oLV.Columns.Add("Owe Money", 0, HorizontalAlignment.Center)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The five visible columns total 530 pixels within a width of 553; the ID column is hidden at
    ''' width 0.
    ''' </summary>
    Public Sub PutColumnsOnWinnerGrid(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Try
            oLV = _MainFrm.lvWinnerView
            oLV.Columns.Clear()
            oLV.Width = 553
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.HideSelection = True
            oLV.Columns.Add(getPlayerTitle(), 230, HorizontalAlignment.Left)
            oLV.Columns.Add("Payout", 100, HorizontalAlignment.Right)
            oLV.Columns.Add("Score", 70, HorizontalAlignment.Center)
            oLV.Columns.Add("Place", 70, HorizontalAlignment.Center)
            oLV.Columns.Add("Lone", 60, HorizontalAlignment.Center)
            oLV.Columns.Add("ID", 0, HorizontalAlignment.Center)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The wide name column (390) plus payout and lone columns fit within 573 pixels, and the ID
    ''' column is hidden.
    ''' </summary>
    Public Sub PutColumnsOnLoneGrid(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Try
            oLV = _MainFrm.lvLoneView
            oLV.Columns.Clear()
            oLV.Width = 573
            oLV.GridLines = True
            oLV.HideSelection = True
            oLV.FullRowSelect = True
            oLV.Columns.Add(getPlayerTitle(), 390, HorizontalAlignment.Left)
            oLV.Columns.Add("Pay Out", 100, HorizontalAlignment.Right)
            oLV.Columns.Add("Lone", 60, HorizontalAlignment.Center)
            oLV.Columns.Add("ID", 0, HorizontalAlignment.Center)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The only grid here with fixed headers and no player title, so it is unaffected by the
    ''' tournament type.
    ''' </summary>
    Public Sub PutColumnsOnJackpotDetailsGrid(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Try
            oLV = _MainFrm.lvJackpotDetail
            oLV.Columns.Clear()
            oLV.Width = 343
            oLV.GridLines = True
            oLV.HideSelection = True
            oLV.FullRowSelect = True
            oLV.Columns.Add("Item", 60, HorizontalAlignment.Center)
            oLV.Columns.Add("Count", 60, HorizontalAlignment.Center)
            oLV.Columns.Add("Amount", 110, HorizontalAlignment.Right)
            oLV.Columns.Add("Total", 100, HorizontalAlignment.Right)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checkboxes let the user tick rows directly; the name and alias columns share most of the
    ''' 1140-pixel width.
    ''' </summary>
    Public Sub PutColumnsOnBumpGrid(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Try
            oLV = _MainFrm.lvBumpView
            oLV.Columns.Clear()
            oLV.CheckBoxes = True
            oLV.Width = 1140
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.HideSelection = True
            oLV.Columns.Add(getPlayerTitle, 349, HorizontalAlignment.Left)
            oLV.Columns.Add("Alias", 349, HorizontalAlignment.Left)
            oLV.Columns.Add("Pay In", 220, HorizontalAlignment.Center)
            oLV.Columns.Add("Bump", 100, HorizontalAlignment.Center)
            oLV.Columns.Add("Wood", 100, HorizontalAlignment.Center)
            oLV.Columns.Add("ID", 0, HorizontalAlignment.Center)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The result has 1 name column, 8 C columns, 8 M columns and WC, Hand and Rank, which is 20
    ''' columns in all.
    ''' </summary>
    Public Sub PutColumnsOnLotto(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Dim x As Integer
        Try
            oLV = _MainFrm.lvLottoView
            oLV.Columns.Clear()
            oLV.Width = 1142
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.HideSelection = True
            oLV.Columns.Add(getPlayerTitle(), 130, HorizontalAlignment.Left)
            ' When the loop ends x has the value 8, which names the next column.
            For x = 1 To 7
                oLV.Columns.Add("C" & x, 40, HorizontalAlignment.Left)
            Next
            ' This adds "C8" at 50 pixels, wider than C1 through C7 at 40 each.
            oLV.Columns.Add("C" & x, 50, HorizontalAlignment.Left)
            ' The loop resets x, adding M1 through M8 at 45 pixels each.
            For x = 1 To 8
                oLV.Columns.Add("M" & x, 45, HorizontalAlignment.Left)
            Next
            oLV.Columns.Add("WC", 50, HorizontalAlignment.Left)
            oLV.Columns.Add("Hand", 155, HorizontalAlignment.Left)
            oLV.Columns.Add("Rank", 135, HorizontalAlignment.Left)
            oLV = Nothing
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The columns are cleared twice, once through the form field and once through oLV; both point
    ''' to the same ListView.
    ''' </summary>
    Public Sub PutColumnsOnAliasGrid(_MainFrm As frmMain)
        Try
            _MainFrm.lvAlias.Columns.Clear()
            Dim oLV As Windows.Forms.ListView
            oLV = _MainFrm.lvAlias
            oLV.Columns.Clear()
            oLV.Width = 725
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.Columns.Add("Paid", 64, HorizontalAlignment.Center)
            oLV.Columns.Add(getPlayerTitle, 320, HorizontalAlignment.Left)
            oLV.Columns.Add("Alias Name", 320, HorizontalAlignment.Left)
            oLV.Columns.Add("ID", 0, HorizontalAlignment.Center)
            oLV.Columns.Add("PdState", 0, HorizontalAlignment.Left)
            oLV.Columns.Add("NoEntryFee", 0, HorizontalAlignment.Left)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate bracket the rebuild so the grid does not redraw once per added
    ''' column.
    ''' </summary>
    Public Sub PutColumnsOnGameDetailGrid(_MainFrm As frmMain)
        Dim x As Integer
        Try
            _MainFrm.lvGameDetail.BeginUpdate()

            Dim oLV As ListView = _MainFrm.lvGameDetail
            oLV.Columns.Clear()
            oLV.Width = 1178
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.HideSelection = True
            oLV.Columns.Add(getPlayerTitle(), 315, HorizontalAlignment.Left)
            If DataFileLoaded Then
                ' With TotalRounds of 12 the headers read 01 through 12, giving 19 columns: name,
                ' 12 rounds, four totals, a second title column and the hidden ID.
                For x = 1 To Singleton.Tournament.TotalRounds
                    oLV.Columns.Add(SmartFormat(x), 70, HorizontalAlignment.Center)
                Next
            End If
            oLV.Columns.Add("Total", 100, HorizontalAlignment.Center)
            oLV.Columns.Add("Lone", 100, HorizontalAlignment.Center)
            oLV.Columns.Add("Bump", 100, HorizontalAlignment.Center)
            oLV.Columns.Add("Wood", 100, HorizontalAlignment.Center)
            oLV.Columns.Add(Format(getPlayerTitle(), ""), 300, HorizontalAlignment.Left)
            ' The trailing ID column has width 0 and is never shown.
            oLV.Columns.Add("ID", 0, HorizontalAlignment.Left)
            oLV = Nothing

            _MainFrm.lvGameDetail.Refresh()
            _MainFrm.lvGameDetail.EndUpdate()
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' MultiSelect is off and checkboxes are on, so a row's check state, not a multi-selection,
    ''' marks payment.
    ''' </summary>
    Public Sub PutColumnsOnEntryFeeGrid(_MainFrm As frmMain)
        Dim oLV As Windows.Forms.ListView
        Try
            oLV = _MainFrm.lvEntryFee
            oLV.Columns.Clear()
            oLV.MultiSelect = False
            ' The ID and PdState columns at width 0 hold row data without displaying it.
            oLV.CheckBoxes = True
            oLV.Width = 480
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.ShowItemToolTips = True
            oLV.HideSelection = True
            oLV.View = View.Details
            oLV.Columns.Add("Paid", 58, HorizontalAlignment.Center)
            oLV.Columns.Add(getPlayerTitle(), 400, HorizontalAlignment.Left)
            oLV.Columns.Add("ID", 0, HorizontalAlignment.Left)
            oLV.Columns.Add("PdState", 0, HorizontalAlignment.Left)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The starting widths are replaced inside the Try, so the values used are 0 for ID columns,
    ''' 340 per player and 1030 for a single opponent.
    ''' </summary>
    Public Sub PutColumnsOnRosterGrid(_MainFrm As frmMain)
        Dim noIDWidth As Integer = 50
        Dim playerWidth As Integer = 290
        Dim playerSingleWidth As Integer = 970
        Try
            ' Width 0 keeps each ID column present for the data layout while hiding it on screen.
            noIDWidth = 0
            playerWidth = 340
            playerSingleWidth = 940 + 90
            Dim oLV As Windows.Forms.ListView
            oLV = _MainFrm.lvRoster
            oLV.Columns.Clear()
            oLV.MultiSelect = False
            oLV.CheckBoxes = False
            oLV.Width = 1185
            oLV.GridLines = True
            oLV.FullRowSelect = True
            oLV.ShowItemToolTips = True
            oLV.HideSelection = True
            oLV.View = View.Details
            oLV.Columns.Add("Rnd", 60, HorizontalAlignment.Center)
            oLV.Columns.Add("Table", 80, HorizontalAlignment.Center)
            ' Before a tournament exists the grid uses three fixed-width player columns and no ID
            ' columns.
            If Singleton Is Nothing Then
                oLV.Columns.Add("Partner", 340, HorizontalAlignment.Left)
                oLV.Columns.Add("Opponent1", 340, HorizontalAlignment.Left)
                oLV.Columns.Add("Opponent2", 340, HorizontalAlignment.Left)
            Else
                ' Progressive layout: Rnd 60 plus Table 80 plus three 340-pixel players comes to
                ' 1160 of the 1185-pixel width.
                If Singleton.Tournament.isProgressive Then
                    oLV.Columns.Add("Partner", playerWidth, HorizontalAlignment.Left)
                    oLV.Columns.Add("ID", noIDWidth, HorizontalAlignment.Center)
                    oLV.Columns.Add("Opponent1", playerWidth, HorizontalAlignment.Left)
                    oLV.Columns.Add("ID", noIDWidth, HorizontalAlignment.Center)
                    oLV.Columns.Add("Opponent2", playerWidth, HorizontalAlignment.Left)
                    oLV.Columns.Add("ID", noIDWidth, HorizontalAlignment.Center)
                Else
                    ' Team layout: Rnd 60 plus Table 80 plus one 1030-pixel opponent comes to 1170
                    ' of the same width.
                    oLV.Columns.Add("Opponent", playerSingleWidth, HorizontalAlignment.Left)
                    oLV.Columns.Add("ID", noIDWidth, HorizontalAlignment.Center)
                End If
            End If
            oLV = Nothing
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes Object so it can be called on any control; anything that is not a ComboBox is left
    ''' unchanged.
    ''' </summary>
    Public Sub SetMaxDropdown(ctrl As Object)
        Try
            If TypeOf (ctrl) Is Windows.Forms.ComboBox Then
                CType(ctrl, ComboBox).MaxDropDownItems = 10
                CType(ctrl, ComboBox).DropDownHeight = 305
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the display for a newly loaded file: money and code fields turn red, timing labels
    ''' are cleared, and the pause button and both round and pause timers are turned off until the
    ''' tournament timer is started.
    ''' </summary>
    Public Sub LoadControlsPostFileLoad(_MainFrm As frmMain)
        Try
            _MainFrm.lblCode.ForeColor = COLORRED
            _MainFrm.cbEntryFee.ForeColor = COLORRED
            _MainFrm.txtExpense.ForeColor = COLORRED
            _MainFrm.cbBumpFee.ForeColor = COLORRED
            _MainFrm.cbWoodFee.ForeColor = COLORRED
            _MainFrm.lblResultJackpot.ForeColor = Color.Black
            _MainFrm.lblTotalPlayers.Text = ""
            _MainFrm.lblTotalRounds.Text = ""
            _MainFrm.lblCode.Text = ""
            _MainFrm.dtStartTime.Text = ""
            _MainFrm.lblFinishTime.Text = ""
            _MainFrm.lblElapsedTime.Text = ""
            _MainFrm.lblRoundElapsed.Text = ""
            _MainFrm.lblAvgRound.Text = ""
            _MainFrm.checkAll.Checked = False
            _MainFrm.cmdPause.Enabled = False
            _MainFrm.RoundTimer.Enabled = False
            _MainFrm.PauseTimer.Enabled = False

        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saving first means the property grid then shows the values just written to disk.
    ''' </summary>
    Public Sub UpdateSettings(_MainFrm As frmMain)
        My.Settings.Save()
        RefreshMyProperties(_MainFrm)
        ' Invalidate forces a repaint, so frmmainPaint draws the gradient again with any changed
        ' colour settings.
        _MainFrm.Invalidate()
    End Sub

    ''' <summary>
    ''' Binds the grid to the settings object and then limits it to user-scoped settings, so
    ''' application-scoped settings are hidden from editing.
    ''' </summary>
    Public Sub RefreshMyProperties(_MainFrm As frmMain)
        _MainFrm.PropertyGrid.SelectedObject = My.Settings
        Dim usa As UserScopedSettingAttribute = New UserScopedSettingAttribute
        Dim attrCollection As AttributeCollection = New AttributeCollection(usa)
        ' A PropertyGrid lists only properties that carry every attribute in BrowsableAttributes,
        ' which here is UserScopedSettingAttribute alone.
        _MainFrm.PropertyGrid.BrowsableAttributes = attrCollection
    End Sub

    ''' <summary>
    ''' Returns a two-digit string by way of the Finally block on every path, including after an
    ''' error.
    ''' </summary>
    Public Function SmartFormat(obj As Object) As String
        Dim x As Integer
        Try
            If TypeOf (obj) Is String Then
                ' Strings over two characters raise an error that the Catch sends to ErrorRoutine;
                ' x stays 0, so "123" yields "00".
                If CStr(obj).Length > 2 Then
                    Err.Raise(vbObjectError + 100, MethodBase.GetCurrentMethod().Name, "Value > 2 digits")
                ElseIf CStr(obj).Length > 0 Then
                    If IsNumeric(obj) Then
                        x = CType(obj, Integer)
                    Else
                        ' A non-numeric string such as "ab" also yields "00", and so does an empty
                        ' string, because x keeps its default of 0.
                        x = 0 'default
                    End If
                End If
            Else
                x = CType(obj, Integer)
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Format with "00" pads single digits, for example 5 becomes "05"; values of three or
            ' more digits keep all their digits.
            SmartFormat = Format$(x, "00")
        End Try
    End Function

    ''' <summary>
    ''' Disables every enabled, named control of a type not skipped below, recording each one so
    ''' ControlsRestore can re-enable it.
    ''' </summary>
    Public Sub ControlsSave(parent As Control, controls As Control.ControlCollection)
        Dim ctrlKey As String
        Try
            For Each ctrl As Control In controls
                ' The type-name checks are exact matches on GetType().Name, so LinkLabel needs its
                ' own test and a derived type with another name is not skipped; only enabled
                ' controls are recorded, so every saved state is True.
                If ctrl.Name <> String.Empty And (ctrl.GetType().Name <> "ListView" And ctrl.GetType().Name <> "Label" And ctrl.GetType().Name <> "Panel" And ctrl.GetType().Name <> "GroupBox" And ctrl.GetType().Name <> "TabPage" And ctrl.GetType().Name <> "TabControl" And ctrl.GetType().Name <> "LinkLabel") AndAlso ctrl.Enabled Then
                    ctrlKey = parent.Name & ":" & ctrl.Name
                    logMsg(ctrlKey & " Type= " & ctrl.GetType().Name)
                    Dim cs As New ControlState()
                    cs.state = ctrl.Enabled
                    cs.CtrlName = ctrlKey
                    ' These three controls are recorded but stay enabled, so the user can still
                    ' load a file or reach the data location while the rest of the form is locked.
                    If ctrl.Name <> "EnableButton" And ctrl.Name <> "cmdLoad" And ctrl.Name <> "btnDataLocation" Then
                        ctrl.Enabled = False
                    End If
                    ' Entries are appended here and removed by the restore that applies them. A
                    ' second save before a restore adds more entries, and restore applies the
                    ' first match for each key.
                    ControlStateList.Add(cs)
                End If
                ' Recursion runs for every control, skipped types included; passing ctrl.Parent
                ' means a nested control's key uses the name two levels up, and ControlsRestore
                ' builds keys the same way, so the two match.
                ControlsSave(ctrl.Parent, ctrl.Controls)
            Next
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the tree with the same filter and key scheme as ControlsSave, though without the
    ''' Enabled test, so currently disabled controls can be restored.
    ''' </summary>
    Public Sub ControlsRestore(parent As Control, controls As Control.ControlCollection)
        Dim ctrlKey As String
        Dim ctrl As Control
        Try
            For Each ctrl In controls
                ' Controls with no matching record are left as they are.
                If ctrl.Name <> String.Empty And (ctrl.GetType().Name <> "ListView" And ctrl.GetType().Name <> "Label" And ctrl.GetType().Name <> "Panel" And ctrl.GetType().Name <> "GroupBox" And ctrl.GetType().Name <> "TabPage" And ctrl.GetType().Name <> "TabControl" And ctrl.GetType().Name <> "LinkLabel") Then
                    ctrlKey = parent.Name & ":" & ctrl.Name
                    For Each cs As ControlState In ControlStateList
                        If cs.CtrlName.CompareTo(ctrlKey) = 0 Then
                            ctrl.Enabled = cs.state
                            ' Exit For straight after Remove is needed, because continuing an
                            ' ArrayList enumeration after the list changes throws an exception.
                            ControlStateList.Remove(cs)
                            Exit For
                        End If
                    Next
                End If
                ' Recurses with ctrl.Parent exactly as ControlsSave does, so nested keys are
                ' rebuilt the same way.
                ControlsRestore(ctrl.Parent, ctrl.Controls)
            Next
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns "Team Name" only when a file is loaded and the tournament is not progressive;
    ''' otherwise, and also when reading Singleton throws, it returns "Player Name".
    ''' </summary>
    Function getPlayerTitle() As String
        Dim title As String = "Player Name"
        Try
            If DataFileLoaded Then
                If Singleton.Tournament.isProgressive Then
                    title = "Player Name"
                Else
                    title = "Team Name"
                End If
            Else
                title = "Player Name"
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Assigning the result in Finally makes the function return the current title even
            ' when an exception was caught.
            getPlayerTitle = title
        End Try
    End Function

    ''' <summary>
    ''' An index of -1, meaning nothing selected, or 0, the first entry, both give False; only later
    ''' entries count as an entry fee.
    ''' </summary>
    Function IsEntryFee(_MainFrm As frmMain) As Boolean
        Dim result As Boolean = False
        Try
            ' IIf returns Object, and the assignment converts it back to Boolean.
            result = IIf(_MainFrm.cbEntryFee.SelectedIndex < 1, False, True)
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        Finally
            IsEntryFee = result
        End Try
    End Function

    ''' <summary>
    ''' Follows the same rules as getPlayerTitle but returns the one-word "Player" or "Team".
    ''' </summary>
    Function getShortPlayerTitle() As String
        Dim title As String = "Player"
        Try
            If DataFileLoaded Then
                If Singleton.Tournament.isProgressive Then
                    title = "Player"
                Else
                    title = "Team"
                End If
            Else
                title = "Player"
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod().Name, ex)
        Finally
            getShortPlayerTitle = title
        End Try
    End Function

End Module
