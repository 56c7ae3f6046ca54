' Forwards the main form's control events to shared handler objects reached through Singleton
' (EnterScores, EntryFee, Results, Leader, Details, RosterView, PayoutState, PercentState) and
' through Controller.Preferences, so the form itself holds almost no logic. The score-entry
' combos, the paid check boxes and a few other inputs record the active control in
' Singleton.EnterScores.HasFocusCtrl: SetFocus stores it on GotFocus, Click or an arrow key, and
' RemoveFocus clears it to Nothing on LostFocus. Handlers for menus, list views and the roster run
' only while DataFileLoaded is true. The file also re-centres the window on resize, owner-draws
' tool tips, and exposes percent accessors that other code can call.
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each forwarding handler passes sender and e on unchanged, so the shared method can tell
    ''' which control raised the event and can read the event data.
    ''' </summary>
    Private Sub checkPaidPlayer_Click(sender As Object, e As EventArgs) Handles checkPaidPlayer.Click
        Singleton.EnterScores.checkPaidPlayer_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Click calls SetFocus as well as GotFocus does, so clicking a combo that already has focus
    ''' records it again.
    ''' </summary>
    Private Sub ComboScorePartner_Click(sender As Object, e As EventArgs) Handles ComboScorePartner.Click
        SetFocus(sender)
    End Sub

    ''' <summary>
    ''' The player, partner and two opponents each have score, bumps, woods and lones combos, and
    ''' each combo has its own method on EnterScores.
    ''' </summary>
    Private Sub ComboScorePartner_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboScorePartner.SelectedIndexChanged
        Singleton.EnterScores.ComboScorePartner_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub ComboBumpsPartner_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBumpsPartner.SelectedIndexChanged
        Singleton.EnterScores.ComboBumpsPartner_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub ComboBumpsPartner_Click(sender As Object, e As EventArgs) Handles ComboBumpsPartner.Click
    End Sub

    Private Sub ComboWoodsPartner_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboWoodsPartner.SelectedIndexChanged
        Singleton.EnterScores.ComboWoodsPartner_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ComboLonesPartner_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLonesPartner.SelectedIndexChanged
        Singleton.EnterScores.ComboLonesPartner_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when code assigns Checked, while Click fires only on user action.
    ''' A mouse click toggles Checked, raising CheckedChanged first and Click after it, so
    ''' EnterScores receives both calls for one click.
    ''' </summary>
    Private Sub checkPaidPartner_CheckedChanged(sender As Object, e As EventArgs) Handles checkPaidPartner.CheckedChanged
        Singleton.EnterScores.checkPaidPartner_CheckedChanged(sender, e)
    End Sub
    Private Sub checkPaidPartner_Click(sender As Object, e As EventArgs) Handles checkPaidPartner.Click
        Singleton.EnterScores.checkPaidPartner_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The first opponent's controls follow the same scheme as the partner's: Click and GotFocus
    ''' record the control, and SelectedIndexChanged and the paid check box events go to matching
    ''' EnterScores methods.
    ''' </summary>
    Private Sub ComboScoreOppo1_Click(sender As Object, e As EventArgs) Handles ComboScoreOppo1.Click
        SetFocus(sender)
    End Sub

    Private Sub ComboScoreOppo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboScoreOppo1.SelectedIndexChanged
        Singleton.EnterScores.ComboScoreOppo1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ComboBumpsOppo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBumpsOppo1.SelectedIndexChanged
        Singleton.EnterScores.ComboBumpsOppo1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ComboWoodsOppo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboWoodsOppo1.SelectedIndexChanged
        Singleton.EnterScores.ComboWoodsOppo1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ComboLonesOppo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLonesOppo1.SelectedIndexChanged
        Singleton.EnterScores.ComboLonesOppo1_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub checkPaidOppo1_CheckedChanged(sender As Object, e As EventArgs) Handles checkPaidOppo1.CheckedChanged
        Singleton.EnterScores.checkPaidOppo1_CheckedChanged(sender, e)
    End Sub
    Private Sub checkPaidOppo1_Click(sender As Object, e As EventArgs) Handles checkPaidOppo1.Click
        Singleton.EnterScores.checkPaidOppo1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Same scheme for the second opponent; only the order of the handlers in this block differs.
    ''' </summary>
    Private Sub ComboScoreOppo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboScoreOppo2.SelectedIndexChanged
        Singleton.EnterScores.ComboScoreOppo2_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub ComboScoreOppo2_Click(sender As Object, e As EventArgs) Handles ComboScoreOppo2.Click
        SetFocus(sender)
    End Sub

    Private Sub ComboBumpsOppo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBumpsOppo2.SelectedIndexChanged
        Singleton.EnterScores.ComboBumpsOppo2_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ComboWoodsOppo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboWoodsOppo2.SelectedIndexChanged
        Singleton.EnterScores.ComboWoodsOppo2_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub ComboLonesOppo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLonesOppo2.SelectedIndexChanged
        Singleton.EnterScores.ComboLonesOppo2_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub checkPaidOppo2_CheckedChanged(sender As Object, e As EventArgs) Handles checkPaidOppo2.CheckedChanged
        Singleton.EnterScores.checkPaidOppo2_CheckedChanged(sender, e)
    End Sub
    Private Sub checkPaidOppo2_Click(sender As Object, e As EventArgs) Handles checkPaidOppo2.Click
        Singleton.EnterScores.checkPaidOppo2_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Stores the raw sender (typed Object) and replaces any earlier value, so only one control is
    ''' recorded at a time. Moving focus from control A to control B raises A's LostFocus before B's
    ''' GotFocus, so the field ends up holding B rather than Nothing.
    ''' </summary>
    Sub SetFocus(sender As Object)
        Singleton.EnterScores.HasFocusCtrl = sender
    End Sub

    ''' <summary>
    ''' Sets the record to Nothing. Every LostFocus handler below calls this, so the record is empty
    ''' while focus is on a control that has no GotFocus handler here.
    ''' </summary>
    Private Sub RemoveFocus()
        Singleton.EnterScores.HasFocusCtrl = Nothing
    End Sub
    ''' <summary>
    ''' Each control from here on gets a GotFocus/LostFocus pair that brackets the time it holds
    ''' focus with SetFocus and RemoveFocus.
    ''' </summary>
    Private Sub comboSelectRnd_GotFocus(sender As Object, e As EventArgs) Handles comboSelectRnd.GotFocus
        SetFocus(sender)
    End Sub

    Private Sub comboSelectRnd_LostFocus(sender As Object, e As EventArgs) Handles comboSelectRnd.LostFocus
        RemoveFocus()
    End Sub


    Private Sub checkAll_GotFocus(sender As Object, e As EventArgs) Handles checkAll.GotFocus
        SetFocus(sender)
    End Sub

    Private Sub checkAll_LostFocus(sender As Object, e As EventArgs) Handles checkAll.LostFocus
        RemoveFocus()
    End Sub


    Private Sub comboTableNumber_GotFocus(sender As Object, e As EventArgs) Handles comboTableNumber.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboTableNumber_LostFocus(sender As Object, e As EventArgs) Handles comboTableNumber.LostFocus
        RemoveFocus()
    End Sub
    ''' <summary>
    ''' Key values 37 to 40 are Keys.Left, Keys.Up, Keys.Right and Keys.Down, so arrow-key browsing
    ''' of the table list records the combo again. For example, Down (40) passes the test and Enter
    ''' (13) does not. And evaluates both sides, which is harmless here.
    ''' </summary>
    Private Sub comboTableNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles comboTableNumber.KeyDown
        If (e.KeyValue >= 37) And (e.KeyValue <= 40) Then
            SetFocus(sender)
        End If
    End Sub
    Private Sub comboTableNumber_Click(sender As Object, e As EventArgs) Handles comboTableNumber.Click
        SetFocus(sender)
    End Sub

    Private Sub comboScorePlayer_GotFocus(sender As Object, e As EventArgs) Handles comboScorePlayer.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboScorePlayer_LostFocus(sender As Object, e As EventArgs) Handles comboScorePlayer.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboBumpsPlayer_GotFocus(sender As Object, e As EventArgs) Handles comboBumpsPlayer.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboBumpsPlayer_LostFocus(sender As Object, e As EventArgs) Handles comboBumpsPlayer.LostFocus
        RemoveFocus()
    End Sub
    Private Sub comboLonesPlayer_GotFocus(sender As Object, e As EventArgs) Handles comboLonesPlayer.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboLonesPlayer_LostFocus(sender As Object, e As EventArgs) Handles comboLonesPlayer.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboWoodsPlayer_GotFocus(sender As Object, e As EventArgs) Handles comboWoodsPlayer.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboWoodsPlayer_LostFocus(sender As Object, e As EventArgs) Handles comboWoodsPlayer.LostFocus
        RemoveFocus()
    End Sub

    Private Sub checkPaidPlayer_GotFocus(sender As Object, e As EventArgs) Handles checkPaidPlayer.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub checkPaidPlayer_LostFocus(sender As Object, e As EventArgs) Handles checkPaidPlayer.LostFocus
        RemoveFocus()
    End Sub

    Private Sub ComboScorePartner_GotFocus(sender As Object, e As EventArgs) Handles ComboScorePartner.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub ComboScorePartner_LostFocus(sender As Object, e As EventArgs) Handles ComboScorePartner.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboBumpsPartner_GotFocus(sender As Object, e As EventArgs) Handles ComboBumpsPartner.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboBumpsPartner_LostFocus(sender As Object, e As EventArgs) Handles ComboBumpsPartner.LostFocus
        RemoveFocus()
    End Sub
    Private Sub comboLonesPartner_GotFocus(sender As Object, e As EventArgs) Handles ComboLonesPartner.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboLonesPartner_LostFocus(sender As Object, e As EventArgs) Handles ComboLonesPartner.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboWoodsPartner_GotFocus(sender As Object, e As EventArgs) Handles ComboWoodsPartner.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboWoodsPartner_LostFocus(sender As Object, e As EventArgs) Handles ComboWoodsPartner.LostFocus
        RemoveFocus()
    End Sub

    Private Sub checkPaidPartner_GotFocus(sender As Object, e As EventArgs) Handles checkPaidPartner.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub checkPaidPartner_LostFocus(sender As Object, e As EventArgs) Handles checkPaidPartner.LostFocus
        RemoveFocus()
    End Sub


    Private Sub ComboScoreOppo1_GotFocus(sender As Object, e As EventArgs) Handles ComboScoreOppo1.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub ComboScoreOppo1_LostFocus(sender As Object, e As EventArgs) Handles ComboScoreOppo1.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboBumpsOppo1_GotFocus(sender As Object, e As EventArgs) Handles ComboBumpsOppo1.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboBumpsOppo1_LostFocus(sender As Object, e As EventArgs) Handles ComboBumpsOppo1.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboLonesOppo1_GotFocus(sender As Object, e As EventArgs) Handles ComboLonesOppo1.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboLonesOppo1_LostFocus(sender As Object, e As EventArgs) Handles ComboLonesOppo1.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboWoodsOppo1_GotFocus(sender As Object, e As EventArgs) Handles ComboWoodsOppo1.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboWoodsOppo1_LostFocus(sender As Object, e As EventArgs) Handles ComboWoodsOppo1.LostFocus
        RemoveFocus()
    End Sub

    Private Sub checkPaidOppo1_GotFocus(sender As Object, e As EventArgs) Handles checkPaidOppo1.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub checkPaidOppo1_LostFocus(sender As Object, e As EventArgs) Handles checkPaidOppo1.LostFocus
        RemoveFocus()
    End Sub

    Private Sub ComboScoreOppo2_GotFocus(sender As Object, e As EventArgs) Handles ComboScoreOppo2.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub ComboScoreOppo2_LostFocus(sender As Object, e As EventArgs) Handles ComboScoreOppo2.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboBumpsOppo2_GotFocus(sender As Object, e As EventArgs) Handles ComboBumpsOppo2.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboBumpsOppo2_LostFocus(sender As Object, e As EventArgs) Handles ComboBumpsOppo2.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboLonesOppo2_GotFocus(sender As Object, e As EventArgs) Handles ComboLonesOppo2.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboLonesOppo2_LostFocus(sender As Object, e As EventArgs) Handles ComboLonesOppo2.LostFocus
        RemoveFocus()
    End Sub

    Private Sub comboWoodsOppo2_GotFocus(sender As Object, e As EventArgs) Handles ComboWoodsOppo2.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub comboWoodsOppo2_LostFocus(sender As Object, e As EventArgs) Handles ComboWoodsOppo2.LostFocus
        RemoveFocus()
    End Sub

    Private Sub checkPaidOppo2_GotFocus(sender As Object, e As EventArgs) Handles checkPaidOppo2.GotFocus
        SetFocus(sender)
    End Sub
    Private Sub checkPaidOppo2_LostFocus(sender As Object, e As EventArgs) Handles checkPaidOppo2.LostFocus
        RemoveFocus()
    End Sub
    ''' <summary>
    ''' Centres the form on the primary screen's full bounds, taskbar included, whichever screen the
    ''' form is on. For a 1920x1080 screen and a 1000x700 form, wDiff is 920 and hDiff is 380, so
    ''' the location is (460, 190). CInt rounds halves to even, so a difference of 921 gives 460.5,
    ''' which becomes 460. A form larger than the screen gives negative coordinates, which puts its
    ''' top-left corner off screen.
    ''' </summary>
    Private Sub CenterForm(sender As Object, e As EventArgs)
        Dim ScreenWidth As Integer
        Dim ScreenHeight As Integer
        Dim wDiff As Integer
        Dim hDiff As Integer

        ScreenWidth = Screen.PrimaryScreen.Bounds.Width
        ScreenHeight = Screen.PrimaryScreen.Bounds.Height

        wDiff = ScreenWidth - Me.Width
        hDiff = ScreenHeight - Me.Height

        Me.Location = New Point(CInt(wDiff / 2), CInt(hDiff / 2))

    End Sub
    ''' <summary>
    ''' Re-centres only in the Normal state, so minimising or maximising leaves the position alone.
    ''' Setting Location raises Move, not Resize, so CenterForm does not call itself again. Each
    ''' size change in the Normal state, including dragging an edge, moves the window back to the
    ''' centre.
    ''' </summary>
    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Normal Then
            CenterForm(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Passes the form itself as well as the sender and paint arguments to the module-level
    ''' frmmainPaint routine.
    ''' </summary>
    Private Sub frmmain_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        frmmainPaint(Me, sender, e)
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only if the button is attached with AddHandler.
    ''' </summary>
    Private Sub btnFileAssoc_Click(sender As Object, e As EventArgs)
        Controller.Preferences.btnFileAssoc_Click(sender, e)
    End Sub
    ''' <summary>
    ''' ControlsSave and ControlsRestore both receive the form and its top-level Controls
    ''' collection.
    ''' </summary>
    Private Sub DisableButton_Click(sender As Object, e As EventArgs) Handles DisableButton.Click
        ControlsSave(Me, Me.Controls)
    End Sub

    Private Sub EnableButton_Click(sender As Object, e As EventArgs) Handles EnableButton.Click
        ControlsRestore(Me, Me.Controls)
    End Sub
    ''' <summary>
    ''' Empties the on-screen debug list and resets LogLineNum to 0, so line numbering restarts,
    ''' before ClearLog runs. Unlike the Clear Log menu item, this button does not check
    ''' DataFileLoaded.
    ''' </summary>
    Private Sub btnClearLog_Click(sender As Object, e As EventArgs) Handles btnClearLog.Click
        lbDebug.Items.Clear()
        LogLineNum = 0
        ClearLog()
    End Sub
    ''' <summary>
    ''' When focus leaves the property grid, colours are reloaded from settings. Invalidate then
    ''' queues a repaint, so frmmain_Paint redraws with the new colours.
    ''' </summary>
    Private Sub PropertyGrid_Leave(sender As Object, e As EventArgs) Handles PropertyGrid.Leave
        GetColorsFromSettings(Me)
        Me.Invalidate()
    End Sub
    Private Sub lblPlayerAlias_Click(sender As Object, e As EventArgs) Handles lblPlayerAlias.Click
    End Sub

    ''' <summary>
    ''' Fee selection changes are handled by Singleton.EntryFee, the same object that handles the
    ''' expenses button.
    ''' </summary>
    Private Sub cbBumpFee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbBumpFee.SelectedIndexChanged
        Singleton.EntryFee.cbBumpFee_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub cbWoodFee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbWoodFee.SelectedIndexChanged
        Singleton.EntryFee.cbWoodFee_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Both entry-mode menu items do nothing, and show no message, until a data file is loaded.
    ''' </summary>
    Private Sub NameEntryModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NameEntryModeToolStripMenuItem.Click
        If DataFileLoaded Then

            Controller.Preferences.NameEntryModeToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub TableEntryModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TableEntryModeToolStripMenuItem.Click
        If DataFileLoaded Then
            Controller.Preferences.TableEntryModeToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub ClearLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearLogToolStripMenuItem.Click

        If DataFileLoaded Then

            ClearLog()
        End If

    End Sub
    ''' <summary>
    ''' ItemCheck is raised before the item's check state changes; e.NewValue carries the state the
    ''' item is about to take.
    ''' </summary>
    Private Sub lvBumpView_Click(sender As Object, e As EventArgs) Handles lvBumpView.Click
        Singleton.Results.lvBumpView_Click(sender, e)
    End Sub
    Private Sub lvBumpView_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvBumpView.ItemCheck
        Singleton.Results.lvBumpView_ItemCheck(sender, e)
    End Sub

    ''' <summary>
    ''' The column click's e.Column index goes to the leader view's own Column_Click, and only once
    ''' data is loaded.
    ''' </summary>
    Private Sub lvLeaderView_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvLeaderView.ColumnClick

        If (DataFileLoaded) Then
            Singleton.Leader.Column_Click(sender, e)
        End If


    End Sub
    Private Sub lvGameDetail_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvGameDetail.ColumnClick

        If (DataFileLoaded) Then
            Singleton.Details.Column_Click(sender, e)
        End If

    End Sub

    Private Sub lvWinnerView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvWinnerView.SelectedIndexChanged
    End Sub

    Private Sub btnExpenses_Click(sender As Object, e As EventArgs) Handles btnExpenses.Click
        Singleton.EntryFee.btnExpenses_Click(sender, e)
    End Sub
    Private Sub cmdPause_Click(sender As Object, e As EventArgs) Handles cmdPause.Click
    End Sub
    ''' <summary>
    ''' Opens the player game dialog for the list's FocusedItem, not necessarily the row under the
    ''' pointer, using its Tag converted by CStr as PlayerID. A Nothing FocusedItem raises
    ''' NullReferenceException here. ShowDialog blocks until the dialog closes, and Using then
    ''' disposes it.
    ''' </summary>
    Private Sub lvGameDetail_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvGameDetail.MouseDoubleClick
        Using frm As New frmPlayerGame
            frm.PlayerID = CStr(CType(sender, ListView).FocusedItem.Tag())
            frm.ShowDialog()
        End Using
    End Sub
    Private Sub btnDataLocation_Click(sender As Object, e As EventArgs) Handles btnDataLocation.Click
        Controller.Preferences.btnDataLocation_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The roster's combo and mouse-tracking events reach RosterView only after a data file is
    ''' loaded.
    ''' </summary>
    Private Sub comboRosterPlayer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboRosterPlayer.SelectedIndexChanged
        If DataFileLoaded Then
            Singleton.RosterView.comboRosterPlayer_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub lvRoster_MouseLeave(sender As Object, e As EventArgs) Handles lvRoster.MouseLeave
        If DataFileLoaded Then
            Singleton.RosterView.lvRoster_MouseLeave(sender, e)
        End If
    End Sub
    Private Sub lvRoster_MouseMove(sender As Object, e As MouseEventArgs) Handles lvRoster.MouseMove
        If DataFileLoaded Then
            Singleton.RosterView.lvRoster_MouseMove(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Draw is raised only when ToolTip1 is owner-drawn. The text is drawn in black with
    ''' ToolTipFont inside the bounds set during Popup.
    ''' </summary>
    Private Sub ToolTip1_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ToolTip1.Draw
        e.DrawBackground()
        e.DrawBorder()
        e.Graphics.DrawString(e.ToolTipText, ToolTipFont, Brushes.Black, e.Bounds)
    End Sub
    ''' <summary>
    ''' Popup runs before Draw. Measuring the same text in the same ToolTipFont sizes the tip box to
    ''' fit its text.
    ''' </summary>
    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup
        e.ToolTipSize = TextRenderer.MeasureText(ToolTip1.GetToolTip(e.AssociatedControl), ToolTipFont)
    End Sub
    ''' <summary>
    ''' Unlike the other forwarders, this one passes neither sender nor e.
    ''' </summary>
    Private Sub cbPayouts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPayouts.SelectedIndexChanged
        Singleton.PayoutState.cbPayouts_click()


    End Sub
    ''' <summary>
    ''' Public, so code outside this form can trigger PayoutState's apply step.
    ''' </summary>
    Public Sub ReturnFromPercentSetup_Apply()

        Singleton.PayoutState.ReturnFromPercentSetup_Apply()

    End Sub
    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click

        Singleton.PayoutState.cmdClear_Click(sender, e)

    End Sub

    Private Sub cmdResetPayouts_Click(sender As Object, e As EventArgs) Handles cmdResetPayouts.Click

        Singleton.PayoutState.cmdResetPayouts_Click(sender, e)

    End Sub

    Private Sub chkDropCentsPO_CheckedChanged(sender As Object, e As EventArgs) Handles chkDropCentsPO.CheckedChanged

        Singleton.PayoutState.chkDropCentsPO_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' The drop-cents check box, the expense box and all eight payout boxes share one
    ''' PayoutState.KeyDown method, which can use sender to tell them apart.
    ''' </summary>
    Private Sub chkDropCentsPO_KeyDown(sender As Object, e As KeyEventArgs) Handles chkDropCentsPO.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)

    End Sub

    Private Sub txtExpense_GotFocus(sender As Object, e As EventArgs) Handles txtExpense.GotFocus

        Singleton.PayoutState.txtExpense_GotFocus(sender, e)

    End Sub

    ''' <summary>
    ''' Only this forwarder catches exceptions. Any error from PayoutState goes to ErrorRoutine
    ''' together with the name GetCurrentMethod returns here, which is "txtExpense_LostFocus".
    ''' </summary>
    Private Sub txtExpense_LostFocus(sender As Object, e As EventArgs) Handles txtExpense.LostFocus
        Try
            Singleton.PayoutState.txtExpense_LostFocus(sender, e)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)

        End Try

    End Sub
    ''' <summary>
    ''' Character input for the expense box goes to a separate KeyPress method, while its key-down
    ''' events use the shared KeyDown method.
    ''' </summary>
    Private Sub txtExpense_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtExpense.KeyPress

        Singleton.PayoutState.KeyPress(sender, e)
    End Sub

    Private Sub txtExpense_KeyDown(sender As Object, e As KeyEventArgs) Handles txtExpense.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)

    End Sub

    ''' <summary>
    ''' The KeyDown handlers for nmPayout1 to nmPayout8 all call the same PayoutState.KeyDown.
    ''' </summary>
    Private Sub nmPayout1_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout1.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)

    End Sub

    Private Sub nmPayout2_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout2.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)

    End Sub

    Private Sub nmPayout3_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout3.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)
    End Sub

    Private Sub nmPayout4_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout4.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)
    End Sub

    Private Sub nmPayout5_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout5.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)
    End Sub

    Private Sub nmPayout6_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout6.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)
    End Sub

    Private Sub nmPayout7_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout7.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)
    End Sub

    Private Sub nmPayout8_KeyDown(sender As Object, e As KeyEventArgs) Handles nmPayout8.KeyDown

        Singleton.PayoutState.KeyDown(sender, e)
    End Sub

    ''' <summary>
    ''' Unlike KeyDown, each payout box's LostFocus goes to its own numbered method on PayoutState.
    ''' </summary>
    Private Sub nmPayout1_LostFocus(sender As Object, e As EventArgs) Handles nmPayout1.LostFocus

        Singleton.PayoutState.nmPayout1_LostFocus(sender, e)

    End Sub

    Private Sub nmPayout2_LostFocus(sender As Object, e As EventArgs) Handles nmPayout2.LostFocus

        Singleton.PayoutState.nmPayout2_LostFocus(sender, e)

    End Sub

    Private Sub nmPayout3_LostFocus(sender As Object, e As EventArgs) Handles nmPayout3.LostFocus

        Singleton.PayoutState.nmPayout3_LostFocus(sender, e)

    End Sub

    Private Sub nmPayout4_LostFocus(sender As Object, e As EventArgs) Handles nmPayout4.LostFocus

        Singleton.PayoutState.nmPayout4_LostFocus(sender, e)

    End Sub

    Private Sub nmPayout5_LostFocus(sender As Object, e As EventArgs) Handles nmPayout5.LostFocus

        Singleton.PayoutState.nmPayout5_LostFocus(sender, e)

    End Sub

    Private Sub nmPayout6_LostFocus(sender As Object, e As EventArgs) Handles nmPayout6.LostFocus

        Singleton.PayoutState.nmPayout6_LostFocus(sender, e)

    End Sub

    Private Sub nmPayout7_LostFocus(sender As Object, e As EventArgs) Handles nmPayout7.LostFocus

        Singleton.PayoutState.nmPayout7_LostFocus(sender, e)

    End Sub

    Private Sub nmPayout8_LostFocus(sender As Object, e As EventArgs) Handles nmPayout8.LostFocus

        Singleton.PayoutState.nmPayout8_LostFocus(sender, e)

    End Sub

    ''' <summary>
    ''' These Validated and Validating handlers have no Handles clause and empty bodies, so they run
    ''' only if attached with AddHandler, and even then they do nothing.
    ''' </summary>
    Private Sub nmPayout1_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout2_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout3_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout4_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout5_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout6_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout7_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout8_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub nmPayout1_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub nmPayout2_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub nmPayout3_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub nmPayout4_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub nmPayout5_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub nmPayout6_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub nmPayout7_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    Private Sub nmPayout8_Validating(sender As Object, e As CancelEventArgs)

    End Sub

    ''' <summary>
    ''' A NumericUpDown raises ValueChanged when code assigns Value as well as when the user edits
    ''' it. Each box forwards to its own numbered method.
    ''' </summary>
    Private Sub nmPayout1_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout1.ValueChanged

        Singleton.PayoutState.nmPayout1_ValueChanged(sender, e)

    End Sub

    Private Sub nmPayout2_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout2.ValueChanged

        Singleton.PayoutState.nmPayout2_ValueChanged(sender, e)

    End Sub

    Private Sub nmPayout3_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout3.ValueChanged

        Singleton.PayoutState.nmPayout3_ValueChanged(sender, e)

    End Sub

    Private Sub nmPayout4_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout4.ValueChanged

        Singleton.PayoutState.nmPayout4_ValueChanged(sender, e)

    End Sub

    Private Sub nmPayout5_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout5.ValueChanged

        Singleton.PayoutState.nmPayout5_ValueChanged(sender, e)

    End Sub

    Private Sub nmPayout6_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout6.ValueChanged

        Singleton.PayoutState.nmPayout6_ValueChanged(sender, e)

    End Sub

    Private Sub nmPayout7_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout7.ValueChanged

        Singleton.PayoutState.nmPayout7_ValueChanged(sender, e)

    End Sub

    Private Sub nmPayout8_ValueChanged(sender As Object, e As EventArgs) Handles nmPayout8.ValueChanged

        Singleton.PayoutState.nmPayout8_ValueChanged(sender, e)

    End Sub
    ''' <summary>
    ''' No Handles clause is attached; when wired up, entering the percent control forwards to
    ''' PercentState's activation method.
    ''' </summary>
    Private Sub tbPercent_Enter(sender As Object, e As EventArgs)
        Singleton.PercentState.frmPercentSetup_Activated(sender, e)
    End Sub
    ''' <summary>
    ''' Public pass-through to PercentState, passing list and index on unchanged and returning its
    ''' Boolean result as is.
    ''' </summary>
    Public Function SetPercent(list As Integer, index As Integer, percent As Decimal) As Boolean

        Return Singleton.PercentState.setPercent(list, index, percent)


    End Function
    ''' <summary>
    ''' Reads one percent from PercentState, addressed by the same list and index pair that
    ''' SetPercent uses.
    ''' </summary>
    Public Function GetPercent(list As Integer, index As Integer) As Decimal


        Return Singleton.PercentState.getPercent(list, index)

    End Function
    ''' <summary>
    ''' SaveCurPercent and LoadCurPercent pass PercentState's Boolean results back unchanged.
    ''' </summary>
    Public Function SaveCurPercent() As Boolean


        Return Singleton.PercentState.SaveCurPercent()
    End Function
    Public Function LoadCurPercent() As Boolean


        Return Singleton.PercentState.LoadCurPercent()
    End Function

    ''' <summary>
    ''' The Apply, Cancel and Default buttons each forward to the matching PercentState handler with
    ''' the original sender and arguments.
    ''' </summary>
    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        Singleton.PercentState.btnApply_Click(sender, e)

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        Singleton.PercentState.ButtonCancel_Click(sender, e)
    End Sub

    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click

        Singleton.PercentState.btnDefault_Click(sender, e)
    End Sub
End Class
