' Routes the main window's events to the objects that do the work. Tournament handlers forward to
' parts of the shared Singleton, and preference controls forward to Preferences. Startup runs the
' constructor and then Load. Load saves the control states, binds the settings to the property
' grid and loads a file named on the command line, then sets the initial states. The Singleton is
' made only in ResetAndLoad, once a chosen file exists, or on a drop before that. Tab and list
' handlers check DataFileLoaded before using it, while buttons, combos and timers call it directly
' and so assume it already exists.
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Dim ToolTipFont As New Font("Courier New", 20, FontStyle.Bold)

    ''' <summary>
    ''' Built once with the form, so each use of dlgHelp on this form instance refers to the same
    ''' dialog object.
    ''' </summary>
    Public dlgHelp As New DlgHelp

    ''' <summary>
    ''' Reads and writes the backing field with no check, so any integer, zero or negative included,
    ''' is stored as given.
    ''' </summary>
    Public Property frmEnterScoreHeight_Orig As Integer
        Get
            Return _frmEnterScoreHeight_Orig
        End Get
        Set(value As Integer)
            _frmEnterScoreHeight_Orig = value
        End Set
    End Property

    Public Sub New()

        Try
            InitializeComponent()
            ' The setting is read by name, so its value is converted to Boolean at run time. A
            ' value that can't convert throws and lands in the Catch below.
            If My.Settings("TipsTricks") Then
                DialogTips = New DlgTips(Me)
                DialogTips.ShowTips()
            End If
        Catch ex As Exception
            ' A failure here is reported and the constructor returns, leaving the form only as far
            ' built as InitializeComponent got.
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Exit Sub
        End Try

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub CreateSingleton()

        Try

            ' GetSingleton is handed this form and Init runs on every call, so a drop followed by
            ' a load calls Init again on whatever GetSingleton returns. If either throws, the
            ' error is reported and Singleton may be left unset or only partly set up.
            Singleton = cSingleton.GetSingleton(Me)
            Singleton.Init()

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub


    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Set the form caption with the version

        Try

            Me.Text = Me.Text & String.Format(" Version: {0}", My.Settings.Version)
            ' Runs before any load, including the command-line load below, which restores what
            ' this saves.
            ControlsSave(Me, Me.Controls)

            PropertyGrid.SelectedObject = My.Settings
            GetColorsFromSettings(Me)
            ' BrowsableAttributes limits the grid to the settings properties carrying the
            ' attributes in attrs.
            PropertyGrid.BrowsableAttributes = attrs

            LoadControlsPreFileLoad(Me)

            'get the initial XML file if passed from command prompt

            Dim cmdLine As String = Command()

            ' Command() returns everything after the program name as one string. Several arguments
            ' are therefore tested below as a single path and won't match a file.
            If cmdLine <> "" Then

                ' Quotes are stripped so that a path quoted because it contains spaces can still
                ' be found.
                cmdLine = cmdLine.Replace("""", "")
                ' Only the path's last four characters are upper-cased and compared with a dot
                ' plus EXT. A longer extension, or an EXT holding lower-case letters, never
                ' matches.
                If FileExists(cmdLine) AndAlso UCase(Strings.Right(cmdLine, 4)) = "." & EXT Then

                    LoadAndRestore(cmdLine)

                End If

            End If

            ' These run after any command-line load, so the initial states and hidden payout tab
            ' apply whether or not a file came in.
            SetInitialStates(Me)
            HidePayoutTab()

            SetMaxDropdown(Me.cbBumpFee)
            SetMaxDropdown(Me.cbWoodFee)
            SetMaxDropdown(Me.cmbPlayerName)
            SetMaxDropdown(Me.cbEntryFee)
            SetMaxDropdown(Me.comboRosterPlayer)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Exit Sub
        End Try


    End Sub

    Private Sub HidePayoutTab()
        ' Placing the control at y = -20 pushes its top 20 pixels above its container's client
        ' area.
        Me.tabPayout.Location = New Point(1, -20)
        tabRect = New Rectangle(tbMoney.Left, tbMoney.Top, tbMoney.Width, tbMoney.Height)

        ' Outside a control's region Windows neither paints nor hit-tests it. Only the rectangle
        ' with tbMoney's position and size stays visible and clickable.
        Me.tabPayout.Region = New Region(tabRect)

    End Sub

    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop

        ' A drop on a fresh window comes before the first load has made the singleton.
        If Singleton Is Nothing Then CreateSingleton()
        Singleton.Helper.frmMain_DragDrop(sender, e)

    End Sub

    Private Sub frmMain_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        '   Make sure that the data that is
        '   being dragged is what we
        '   require. If it is, set the 
        '   drag effect to Copy.

        If e.Data.GetDataPresent(DataFormats.FileDrop) Or e.Data.GetDataPresent("FileGroupDescriptor") Then
            ' Without Copy the effect stays None, and DragDrop is never raised. Only file drops
            ' and file-group descriptors get through to the Helper.
            e.Effect = DragDropEffects.Copy
        End If

    End Sub


    Private Sub cmdLoad_Click(sender As Object, e As EventArgs) Handles cmdLoad.Click

        LoadAndRestore("")

    End Sub

    ''' <summary>
    ''' Loads a tournament through LoadData (an empty filename asks for the file) and, after a
    ''' successful load, gives back the controls that frmMain_Load disabled with ControlsSave.
    ''' </summary>
    Public Function LoadAndRestore(filename As String) As Boolean
        If LoadData(filename) Then
            ControlsRestore(Me, Me.Controls)
            Return True
        End If
        Return False
    End Function

    Public Function ResetAndLoad(filename As String) As Boolean

        Dim x As Boolean = False

        Try

            ' Len of Nothing is 0 in VB, so Nothing also leads to the file prompt.
            If Len(filename) = 0 Then

                filename = GetXMLFile()

            End If

            ' If GetXMLFile gives back no existing file, nothing is created or read and the
            ' function returns False.
            If FileExists(filename) Then

                ' This form creates the singleton here, after the file is known to exist, and on a
                ' drop before the first load. The tab handlers below therefore check DataFileLoaded
                ' before touching Singleton.
                CreateSingleton()
                ' Singleton.ResetAndLoad runs only after LoadXMLFile succeeds. On a failed read
                ' the Singleton has still been created and initialised.
                If Singleton.xRead.LoadXMLFile(filename) Then

                    Singleton.ResetAndLoad(filename)
                    x = True

                End If

            End If


        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)

        Finally

            ' Assigning the function name in Finally sets the result on every path. It is True
            ' only when the file existed and both loads ran, and False after any exception.
            ResetAndLoad = x
        End Try

    End Function

    Private Sub cmdMoreLess_Click(sender As Object, e As EventArgs) Handles cmdMoreLess.Click

        ' There is no DataFileLoaded check here, so the Singleton must already exist when this
        ' button is clicked.
        Singleton.EnterScores.cmdMoreLess_Click(sender, e)

    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Runs for every close reason, before the reason test, and also when the close is later
        ' cancelled.
        SetDefaultColors()

        ' if user didn't click the x on the title bar of the form return
        If e.CloseReason <> CloseReason.UserClosing Then

            Exit Sub

        End If

        ' CloseReason.UserClosing also covers Alt+F4 and Close called from code, so those take
        ' this save path too.
        If DataFileLoaded Then
            'just call cmdExit_click as that routine checks for a file to save
            If Singleton.Helper.cmdExit_Click_Wrk() = DialogResult.Cancel Then
                ' Cancel from the exit prompt keeps the form open and skips Application.Exit.
                e.Cancel = True
                Exit Sub
            End If

            ' Application.Exit closes every open form and ends the message loop, not just this
            ' window.
            Application.Exit()

        Else

            Application.Exit()

        End If

    End Sub


    Private Sub lvEntryFee_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvEntryFee.ColumnClick

        ' Like the other list and tab handlers, this ignores the event until a file has been
        ' loaded.
        If DataFileLoaded Then

            Singleton.EntryFee.lvEntryFee_ColumnClick(sender, e)

        End If

    End Sub

    Private Sub cmdBrowser_Click(sender As Object, e As EventArgs) Handles cmdBrowser.Click

        Singleton.Leader.cmdBrowser_Click(sender, e)

    End Sub

    Private Sub lvAlias_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvAlias.ColumnClick

        If DataFileLoaded Then

            Singleton.PlayerAlias.lvColumn_Click(sender, e)

        End If

    End Sub

    Private Sub cmbPlayerName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlayerName.SelectedIndexChanged

        Singleton.PlayerAlias.cmbAliasPlayerNameClick(sender, e)

    End Sub

    Private Sub lvAlias_Click(sender As Object, e As EventArgs) Handles lvAlias.Click

        Singleton.PlayerAlias.lvAlias_Click(sender)

    End Sub

    Private Sub txtAliasCtrl_LostFocus(sender As Object, e As EventArgs) Handles txtAliasCtrl.LostFocus

        Singleton.PlayerAlias.txtAliasCtrl_LostFocus(sender, e)

    End Sub

    Private Sub txtAliasCtrl_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles txtAliasCtrl.PreviewKeyDown

        Select Case e.KeyCode
            ' Marking Tab as an input key stops the form from using it to move focus. KeyDown and
            ' KeyUp then receive it, and KeyUp hands it to PlayerAlias.
            Case Keys.Tab                                     ' The TAB key.
                e.IsInputKey = True                             ' Use the TAB key in code.
        End Select

    End Sub

    Private Sub txtAliasCtrl_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAliasCtrl.KeyDown

        Select Case e.KeyCode
            Case Keys.Return                                ' The ENTER key.
                ' SuppressKeyPress also marks the key handled, so Enter never reaches the box as a
                ' character.
                e.SuppressKeyPress = True                     ' Ignore the ENTER key.
        End Select

    End Sub


    Private Sub txtAliasCtrl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAliasCtrl.KeyPress

        Dim s As TextBox = sender

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar.Equals(ControlChars.Cr) Then
                ' Moves forward through tab stops, including nested ones, without wrapping. From
                ' the last tab stop focus stays where it is.
                Me.SelectNextControl(txtAliasCtrl, True, True, False, False)

                e.Handled = True

            End If
        End If

    End Sub

    Private Sub txtAliasCtrl_KeyUp(sender As Object, e As KeyEventArgs) Handles txtAliasCtrl.KeyUp

        Singleton.PlayerAlias.txtAliasCtrl_KeyUp(sender, e)

    End Sub

    Private Sub txtJackpotTitle_KeyUp(sender As Object, e As KeyEventArgs) Handles txtJackpotTitle.KeyUp

        Singleton.Jackpot.txtJackpotTitle_KeyUp(sender, e)

    End Sub

    Private Sub txtJackpotTitle_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJackpotTitle.KeyDown

        Select Case e.KeyCode
            Case Keys.Return                                ' The ENTER key.
                e.SuppressKeyPress = True                     ' Ignore the ENTER key.
                ' Enter is swallowed and a Tab is queued in its place. Focus moves on, which
                ' raises Leave and so the jackpot title's LostFocus handler.
                SendKeys.Send("{Tab}")
        End Select

    End Sub

    Private Sub txtJackpotTitle_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJackpotTitle.KeyPress

        Singleton.Jackpot.txtJackpotTitle_KeyPress(sender, e)

    End Sub

    Private Sub tbAlias_Enter(sender As Object, e As EventArgs) Handles tbAlias.Enter

        If DataFileLoaded Then

            Singleton.PlayerAlias.tbAlias_Enter(sender, e)

        End If

    End Sub

    Private Sub tbAlias_Leave(sender As Object, e As EventArgs) Handles tbAlias.Leave

        If DataFileLoaded Then

            Singleton.PlayerAlias.tbAlias_Leave(sender, e)

        End If
    End Sub

    Private Sub tbLoad_Enter(sender As Object, e As EventArgs) Handles tbLoad.Enter

        ' The Load button takes focus on every entry, before the loaded check.
        cmdLoad.Focus()

        If DataFileLoaded Then

            Singleton.EntryFee.UpdateEntryFee()

        End If

    End Sub

    Private Sub tabmain_Deselecting(sender As Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabMain.Deselecting

        ' During Deselecting, SelectedTab is still the tab being left, not the one being chosen.
        Dim TabIndex As TabPage = CType(sender, System.Windows.Forms.TabControl).SelectedTab

        If (DataFileLoaded = True And TabIndex Is tbLoad) Then

        End If
        ' Leaving the Scores tab lets its next Enter load it again (see tbScore_Enter).
        If TabIndex Is tbScore Then ScoreTabEntered = False

    End Sub


    Private Sub tbResults_Enter(sender As Object, e As EventArgs) Handles tbResults.Enter

        If DataFileLoaded Then

            Singleton.LottoView.tbLotto_Enter(sender, e)
            Singleton.Results.tbResults_Enter(sender, e)

        End If
    End Sub

    Private Sub tbLotto_Enter(sender As Object, e As EventArgs) Handles tbLotto.Enter

        If DataFileLoaded Then

            Singleton.LottoView.tbLotto_Enter(sender, e)


        End If
    End Sub


    Private Sub tbpref_Enter(sender As Object, e As EventArgs) Handles tbpref.Enter

        ' The preference handlers call Preferences rather than Singleton and have no
        ' DataFileLoaded check.
        Preferences.tbpref_Enter(sender, e)

    End Sub

    Private Sub tbScoreSettings_Enter(sender As Object, e As EventArgs) Handles tbScoreSettings.Enter

        Preferences.tbScoreSettings_Enter(sender, e)

    End Sub

    Private Sub tbUserSettings_Enter(sender As Object, e As EventArgs) Handles tbUserSettings.Enter

        Preferences.tbUserSettings_Enter(sender, e)

    End Sub

    Private Sub chkPrefTips_CheckStateChanged(sender As Object, e As EventArgs) Handles chkPrefTips.CheckStateChanged

        Preferences.chkPrefTips_CheckStateChanged(sender, e)

    End Sub

    Private Sub chkSettingShowProgress_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSettingShowProgress.CheckStateChanged

        Preferences.chkSettingShowProgress_CheckStateChanged(sender, e)

        If DataFileLoaded Then
            ' After the preference is stored, the HTML export is rebuilt for the current round,
            ' passed as a string. This happens only once a file is loaded.
            Singleton.Leader.UpdateHTMLExport(CStr(Singleton.Tournament.CurrentRound))
        End If

    End Sub

    Private Sub chkSettingShowBumps_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSettingShowBumps.CheckStateChanged

        Preferences.chkSettingShowBumps_CheckStateChanged(sender, e)

        If DataFileLoaded Then
            Singleton.Leader.UpdateHTMLExport(CStr(Singleton.Tournament.CurrentRound))
        End If

    End Sub

    Private Sub chkSettingShowLotto_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSettingShowLotto.CheckStateChanged

        Preferences.chkSettingShowLotto_CheckStateChanged(sender, e)

        If DataFileLoaded Then
            Singleton.Leader.UpdateHTMLExport(CStr(Singleton.Tournament.CurrentRound))
        End If

    End Sub

    Private Sub txtSettingByePoints_Validated(sender As Object, e As EventArgs) Handles txtSettingByePoints.Validated

        ' Only a value the user typed is stored; Mono validates every box when the form closes.
        If txtSettingByePoints.Modified Then
            Preferences.txtSettingByePoints_Validated(sender, e)
        End If

    End Sub

    Private Sub cbEntryFee_Leave(sender As Object, e As EventArgs) Handles cbEntryFee.Leave

        'since vb.net doesn't send the LostFocus event when entering text
        'a combobox and leaving via a tab vs mouse, use Leave instead of
        'LostFocus for the combo controls.

        Singleton.PayoutState.cbEntryFee_LostFocus(sender, e)

    End Sub

    Private Sub txtAliasCtrl_Leave(sender As Object, e As EventArgs) Handles txtAliasCtrl.Leave

        ' Leave and LostFocus both go to the same PlayerAlias handler. A normal exit from the box
        ' can therefore run it twice.
        Singleton.PlayerAlias.txtAliasCtrl_LostFocus(sender, e)

    End Sub

    Private Sub cbEntryFee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEntryFee.SelectedIndexChanged

        Singleton.EntryFee.cbEntryFee_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub lvEntryFee_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvEntryFee.ItemCheck
        'check or uncheck all entry fees
        Singleton.EntryFee.lvEntryFeeItemCheck(sender, e)

    End Sub

    Private Sub cmdClearAll_Click(sender As Object, e As EventArgs) Handles cmdClearAll.Click

        'get any changes from the lvEntryFee being displayed.  This call then calls the
        'UpdatePayout Routine & eventually the PayState

        Singleton.EntryFee.UpdateEntryFeeAll(False)

    End Sub

    Private Sub cmdSetAll_Click(sender As Object, e As EventArgs) Handles cmdSetAll.Click

        'get any changes from the lvEntryFee being displayed.  This call then calls the
        'UpdatePayout Routine & eventually the PayState

        Singleton.EntryFee.UpdateEntryFeeAll(True)

    End Sub


    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        Singleton.Helper.cmdSave_Click(sender, e)

    End Sub

    Private Sub cmdSaveAs_Click(sender As Object, e As EventArgs) Handles cmdSaveAs.Click

        Singleton.Helper.cmdSaveAs_Click(sender, e)

    End Sub

    Private Sub txtJackpotTitle_Leave(sender As Object, e As EventArgs) Handles txtJackpotTitle.Leave

        Singleton.Jackpot.txtJackpotTitle_LostFocus(sender, e)

    End Sub


    ''' <summary>
    ''' CheckedChanged fires for the radio button being cleared as well as the one being set. Each
    ''' theme switch therefore calls two of these handlers, and each handler must look at Checked.
    ''' </summary>
    Private Sub RadioDesert_CheckedChanged(sender As Object, e As EventArgs) Handles RadioDesert.CheckedChanged

        Preferences.RadioDesert_CheckedChanged(sender, e)

    End Sub

    Private Sub RadioOcean_CheckedChanged(sender As Object, e As EventArgs) Handles RadioOcean.CheckedChanged

        Preferences.RadioOcean_CheckedChanged(sender, e)

    End Sub

    Private Sub RadioUrban_CheckedChanged(sender As Object, e As EventArgs) Handles RadioUrban.CheckedChanged

        Preferences.RadioUrban_CheckedChanged(sender, e)

    End Sub

    Private Sub RadioCountry_CheckedChanged(sender As Object, e As EventArgs) Handles RadioCountry.CheckedChanged

        Preferences.RadioCountry_CheckedChanged(sender, e)

    End Sub

    Private Sub RadioMountain_CheckedChanged(sender As Object, e As EventArgs) Handles RadioMountain.CheckedChanged

        Preferences.RadioMountain_CheckedChanged(sender, e)

    End Sub

    Private Sub RadioGraybar_CheckedChanged(sender As Object, e As EventArgs) Handles RadioGraybar.CheckedChanged

        Preferences.RadioGraybar_CheckedChanged(sender, e)

    End Sub

    Private Sub RadioCustom_CheckedChanged(sender As Object, e As EventArgs) Handles RadioCustom.CheckedChanged

        Preferences.RadioCustom_CheckedChanged(sender, e)

    End Sub


    Private Sub GradientColor1_Click(sender As Object, e As EventArgs) Handles GradientColor1.Click

        Preferences.GradientColor1_Click(sender, e)

    End Sub

    Private Sub GradientColor2_Click(sender As Object, e As EventArgs) Handles GradientColor2.Click

        Preferences.GradientColor2_Click(sender, e)

    End Sub

    Private Sub ProgressBarColor1_Click(sender As Object, e As EventArgs) Handles ProgressBarColor1.Click

        Preferences.ProgressBarColor1_Click(sender, e)

    End Sub

    Private Sub ProgressBarColor2_Click(sender As Object, e As EventArgs) Handles ProgressBarColor2.Click

        Preferences.ProgressBarColor2_Click(sender, e)

    End Sub

    Private Sub pictureboxCustom1_Click(sender As Object, e As EventArgs) Handles pictureboxCustom1.Click

        Preferences.pictureboxCustom1_Click(sender, e)


    End Sub


    Private Sub pictureboxCustom2_Click(sender As Object, e As EventArgs) Handles pictureboxCustom2.Click

        Preferences.pictureboxCustom2_Click(sender, e)

    End Sub


    Private Sub comboColor1_Click(sender As Object, e As EventArgs) Handles comboColor1.Click

        ' Both colour combos share this handler and the DrawItem one, which can tell them apart
        ' only by sender.
        Preferences.ColorCombo_Click(sender)

    End Sub

    Private Sub comboColor2_Click(sender As Object, e As EventArgs) Handles comboColor2.Click

        Preferences.ColorCombo_Click(sender)

    End Sub


    Private Sub comboColor1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles comboColor1.DrawItem

        ' DrawItem is raised only when the combo's DrawMode is an owner-draw mode.
        Preferences.ColorCombo_DrawItem(sender, e)

    End Sub

    Private Sub comboColor2_DrawItem(sender As Object, e As DrawItemEventArgs) Handles comboColor2.DrawItem

        Preferences.ColorCombo_DrawItem(sender, e)

    End Sub


    Private Sub comboColor1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboColor1.SelectedIndexChanged

        Preferences.comboColor1_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub comboColor2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboColor2.SelectedIndexChanged

        Preferences.comboColor2_SelectedIndexChanged(sender, e)

    End Sub


    Private Sub btnColorRefresh_Click(sender As Object, e As EventArgs) Handles btnColorRefresh.Click

        Preferences.Button1_Click(sender, e)
    End Sub


    Private Sub optEnterMethodName_CheckedChanged(sender As Object, e As EventArgs) Handles optEnterMethodName.CheckedChanged

        Preferences.optEnterMethodName_CheckedChanged(sender, e)

    End Sub

    Private Sub optEnterMethodTable_CheckedChanged(sender As Object, e As EventArgs) Handles optEnterMethodTable.CheckedChanged

        Preferences.optEnterMethodTable_CheckedChanged(sender, e)

    End Sub

    Private Sub PropertyGrid_Click(sender As Object, e As EventArgs) Handles PropertyGrid.Click

        Preferences.PropertyGrid_Click(sender, e)

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click

        Singleton.Helper.cmdExit_Click(sender, e)

    End Sub

    Private Sub lblLorroren_Leader_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLorroren_Leader.LinkClicked, lblEuchrepad_Leader.LinkClicked
        Try
            ' Opens whatever the link's LinkData holds with its default handler. A failure to
            ' start one is passed to ErrorRoutine, as with the mail links.
            Process.Start(e.Link.LinkData.ToString)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub lblTimerEmail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblTimerEmail.LinkClicked
        Try
            ' The mailto URI opens the default mail program with the subject filled in. If no
            ' program is registered, Process.Start throws and the error is reported.
            Process.Start("mailto:support@mail.example?subject=Support from LeaderBoard Customer")
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Exit Sub
        End Try
    End Sub

    Private Sub lblScoresEmail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblScoresEmail.LinkClicked
        Try
            Process.Start("mailto:support@mail.example?subject=Support from LeaderBoard Customer")
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdPause_Click() Handles cmdPause.Click

        ' The caption decides the action. Any caption other than exactly "&Pause", where the
        ' ampersand marks the Alt+P access key, resumes instead of pausing.
        If cmdPause.Text = "&Pause" Then

            Singleton.Timer.PauseTournament()

        Else

            Singleton.Timer.ResumeTournament()

        End If

    End Sub

    Public Sub ResetPauseTimer()

        Singleton.Timer.cmdResetPauseTimer()

    End Sub

    Private Sub cmdbannerStartTimer_Click(sender As Object, e As EventArgs) Handles cmdbannerStartTimer.Click

        ' The banner button hides itself and then takes the same start path as the Start button.
        cmdbannerStartTimer.Visible = False
        Me.cmdTourneyStart_Click(sender, e)

    End Sub

    Private Sub cmdTourneyStart_Click(sender As Object, e As EventArgs) Handles cmdTourneyStart.Click

        Singleton.Timer.cmdTourneyStartClick()

    End Sub

    Private Sub RoundTimer_Tick(sender As Object, e As EventArgs) Handles RoundTimer.Tick

        ' The counter is advanced before it is read, so the label shows the time including this
        ' tick.
        Singleton.RoundTimer.Tick()

        lblRoundElapsed.Text = Singleton.RoundTimer.GetElapsed()

    End Sub

    Private Sub PauseTimer_Tick(sender As Object, e As EventArgs) Handles PauseTimer.Tick

        Singleton.PauseRoundTimer.Tick()
        lblPauseElapsed.Text = Singleton.PauseRoundTimer.GetElapsed()

    End Sub


    Private Sub TourneyTimer_Tick(sender As Object, e As EventArgs) Handles TourneyTimer.Tick

        ' The elapsed time is recomputed from the stored start time on each tick rather than being
        ' counted up.
        lblElapsedTime.Text = ElapsedTime(Singleton.Timer.StartTime, Date.Now)

    End Sub

    Private Sub CurrentTimer_Tick(sender As Object, e As EventArgs) Handles CurrentTimer.Tick

        ' "hh" is a 12-hour hour with no AM/PM marker, so 14:05 shows as 02:05.
        lblCurrentTime.Text = Format(TimeOfDay, "hh:mm")
        ' The first tick uses the designer's interval and every later one comes 15000 ms (15
        ' seconds) apart. The minutes shown can lag by up to that long.
        CType(sender, Windows.Forms.Timer).Interval = 15000
    End Sub


    Private Sub progressTimer_Tick(sender As Object, e As EventArgs) Handles progressTimer.Tick

        Singleton.Timer.ProgressTimerEvent()


    End Sub

    ''' <summary>
    ''' Under Mono every drop-down of a Scores combo raises tbScore.Enter again while the tab stays
    ''' selected; only an entry from another tab loads it, so a round chosen for editing stays.
    ''' </summary>
    Private ScoreTabEntered As Boolean

    Private Sub tbScore_Enter(sender As Object, e As EventArgs) Handles tbScore.Enter

        If DataFileLoaded AndAlso Not ScoreTabEntered Then
            ' The flag is set before the load is called, so another Enter raised while it runs
            ' does not load the tab again.
            ScoreTabEntered = True

            Singleton.EnterScores.tbScore_Enter(sender, e)

        End If

    End Sub


    Private Sub tbScore_Leave(sender As Object, e As EventArgs) Handles tbScore.Leave

        If DataFileLoaded Then

            Singleton.EnterScores.tbScore_Leave(sender, e)

        End If

    End Sub

    Private Sub tbPayout_Enter(sender As Object, e As EventArgs) Handles tbPayout.Enter

        If DataFileLoaded Then

            Singleton.PayoutState.tbPayout_Enter(sender, e)

        End If

    End Sub

    Private Sub tbPayout_Leave(sender As Object, e As EventArgs) Handles tbPayout.Leave

        If DataFileLoaded Then

            Singleton.PayoutState.tbPayout_Leave(sender, e)

        End If

    End Sub

    Private Sub tbLeaders_Enter(sender As Object, e As EventArgs) Handles tbLeaders.Enter

        If DataFileLoaded Then

            Singleton.Leader.tbLeaders_Enter(sender, e)

        End If
    End Sub


    Private Sub tbTimer_Enter(sender As Object, e As EventArgs) Handles tbTimer.Enter

        If DataFileLoaded Then

        End If

    End Sub

    Private Sub tbDetails_Enter(sender As Object, e As EventArgs) Handles tbDetails.Enter

        If DataFileLoaded Then

            Singleton.Details.tbDetails_Enter(sender, e)

        End If

    End Sub


    Private Sub tbRoster_Enter(sender As Object, e As EventArgs) Handles tbRoster.Enter

        If DataFileLoaded Then

            Singleton.RosterView.tbRoster_Enter(sender, e)

        End If


    End Sub

    Private Sub tbRoster_Leave(sender As Object, e As EventArgs) Handles tbRoster.Leave

        If DataFileLoaded Then

            Singleton.RosterView.tbRoster_Leave(sender, e)

        End If

    End Sub

    Private Sub checkAll_CheckedChanged(sender As Object, e As EventArgs) Handles checkAll.CheckedChanged

        Singleton.EnterScores.checkAll_CheckedChanged(sender, e)

    End Sub

    Private Sub comboSelectRnd_KeyDown(sender As Object, e As KeyEventArgs) Handles comboSelectRnd.KeyDown

        ' Key values 37 to 40 are the Left, Up, Right and Down arrows. Only those keys call
        ' SetFocus.
        If e.KeyValue >= 37 And e.KeyValue <= 40 Then

            SetFocus(sender)

        End If

    End Sub

    Private Sub comboSelectRnd_Click(sender As Object, e As EventArgs) Handles comboSelectRnd.Click

        SetFocus(sender)

    End Sub


    Private Sub comboSelectRnd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboSelectRnd.SelectedIndexChanged

        Singleton.EnterScores.comboSelectRnd_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub comboTableNumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboTableNumber.SelectedIndexChanged

        Singleton.EnterScores.comboTableNumber_SelectedIndexChanged(sender, e)

    End Sub


    Private Sub comboPlayerName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboPlayerName.SelectedIndexChanged

        Singleton.EnterScores.comboPlayerName_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub comboPlayerName_Click(sender As Object, e As EventArgs) Handles comboPlayerName.Click

        SetFocus(sender)

    End Sub

    Private Sub comboScorePlayer_Click(sender As Object, e As EventArgs) Handles comboScorePlayer.Click

        SetFocus(sender)

    End Sub


    Private Sub comboScorePlayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboScorePlayer.SelectedIndexChanged

        Singleton.EnterScores.comboScorePlayer_SelectedIndexChanged(sender, e)

    End Sub


    Private Sub comboBumpsPlayer_Click(sender As Object, e As EventArgs) Handles comboBumpsPlayer.Click

        ' Unlike the other player combos, whose Click calls SetFocus, this one's Click goes to
        ' EnterScores.
        Singleton.EnterScores.comboBumpsPlayer_Click(sender, e)

    End Sub


    Private Sub comboBumpsPlayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBumpsPlayer.SelectedIndexChanged

        Singleton.EnterScores.comboBumpsPlayer_SelectedIndexChanged(sender, e)

    End Sub



    Private Sub comboWoodsPlayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboWoodsPlayer.SelectedIndexChanged

        Singleton.EnterScores.comboWoodsPlayer_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub comboLonesPlayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboLonesPlayer.SelectedIndexChanged

        Singleton.EnterScores.comboLonesPlayer_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub checkPaidPlayer_CheckedChanged(sender As Object, e As EventArgs) Handles checkPaidPlayer.CheckedChanged

        ' There is no DataFileLoaded check, so this and the other score controls assume the
        ' Singleton exists.
        Singleton.EnterScores.checkPaidPlayer_CheckedChanged(sender, e)

    End Sub


End Class
