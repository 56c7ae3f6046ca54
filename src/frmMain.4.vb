' Routes this form's control events to handler objects on Controller.Singleton, such as
' PercentState, PayoutState, PlayerAlias, Results, LottoView, LottoPicker and EnterScores, mostly
' by passing sender and event args through unchanged. Several forwards first check
' Controller.DataFileLoaded, so events that fire before a data file is loaded are dropped rather
' than reaching objects that need file data. A few handlers do their own work here: a percentage
' help dialog, Enter-key focus movement, digit-only key filtering, clamping the start time to the
' current time of day before recomputing estimates, saving a hunt preference, and colour feedback
' for the auto-add checkbox. The last handler is the designer's Dispose override for the component
' container.
Imports System.ComponentModel

Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub btnHelpPercent_Click(sender As Object, e As EventArgs) Handles btnHelpPercent.Click
        ' The shared dialog gets its title and content set on every click, just before the modal
        ' ShowDialog, so whatever an earlier caller left in it is overwritten.
        dlgHelp.Title = "Setup Percentages"

        ' Each sentence ends with vbCrLf so the dialog shows one rule per line.
        Dim sContent As String = "The percentages section allow you to customize your payouts." & vbCrLf
        sContent += "All payouts must add up to 100%." & vbCrLf
        dlgHelp.Content = sContent
        dlgHelp.ShowDialog()
    End Sub


    ''' <summary>
    ''' Each percent control's ValueChanged goes to the PercentState method with the same name, and
    ''' nothing else happens here. There are 36 of these handlers: the first two digits run 01 to
    ''' 08, and the last two run from 01 up to the first pair. Adding a control takes both a Handles
    ''' entry here and a matching method on PercentState.
    ''' </summary>
    Private Sub percent0101_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0101.ValueChanged
        Controller.Singleton.PercentState.percent0101_ValueChanged(sender, e)
    End Sub
    Private Sub percent0201_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0201.ValueChanged
        Controller.Singleton.PercentState.percent0201_ValueChanged(sender, e)
    End Sub
    Private Sub percent0202_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0202.ValueChanged
        Controller.Singleton.PercentState.percent0202_ValueChanged(sender, e)
    End Sub
    Private Sub percent0301_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0301.ValueChanged
        Controller.Singleton.PercentState.percent0301_ValueChanged(sender, e)
    End Sub
    Private Sub percent0302_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0302.ValueChanged
        Controller.Singleton.PercentState.percent0302_ValueChanged(sender, e)
    End Sub
    Private Sub percent0303_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0303.ValueChanged
        Controller.Singleton.PercentState.percent0303_ValueChanged(sender, e)
    End Sub
    Private Sub percent0401_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0401.ValueChanged
        Controller.Singleton.PercentState.percent0401_ValueChanged(sender, e)
    End Sub
    Private Sub percent0402_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0402.ValueChanged
        Controller.Singleton.PercentState.percent0402_ValueChanged(sender, e)
    End Sub
    Private Sub percent0403_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0403.ValueChanged
        Controller.Singleton.PercentState.percent0403_ValueChanged(sender, e)
    End Sub
    Private Sub percent0404_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0404.ValueChanged
        Controller.Singleton.PercentState.percent0404_ValueChanged(sender, e)
    End Sub
    Private Sub percent0501_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0501.ValueChanged
        Controller.Singleton.PercentState.percent0501_ValueChanged(sender, e)
    End Sub
    Private Sub percent0502_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0502.ValueChanged
        Controller.Singleton.PercentState.percent0502_ValueChanged(sender, e)
    End Sub
    Private Sub percent0503_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0503.ValueChanged
        Controller.Singleton.PercentState.percent0503_ValueChanged(sender, e)
    End Sub
    Private Sub percent0504_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0504.ValueChanged
        Controller.Singleton.PercentState.percent0504_ValueChanged(sender, e)
    End Sub
    Private Sub percent0505_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0505.ValueChanged
        Controller.Singleton.PercentState.percent0505_ValueChanged(sender, e)
    End Sub
    Private Sub percent0601_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0601.ValueChanged
        Controller.Singleton.PercentState.percent0601_ValueChanged(sender, e)
    End Sub
    Private Sub percent0602_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0602.ValueChanged
        Controller.Singleton.PercentState.percent0602_ValueChanged(sender, e)
    End Sub
    Private Sub percent0603_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0603.ValueChanged
        Controller.Singleton.PercentState.percent0603_ValueChanged(sender, e)
    End Sub
    Private Sub percent0604_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0604.ValueChanged
        Controller.Singleton.PercentState.percent0604_ValueChanged(sender, e)
    End Sub
    Private Sub percent0605_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0605.ValueChanged
        Controller.Singleton.PercentState.percent0605_ValueChanged(sender, e)
    End Sub
    Private Sub percent0606_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0606.ValueChanged
        Controller.Singleton.PercentState.percent0606_ValueChanged(sender, e)
    End Sub
    Private Sub percent0701_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0701.ValueChanged
        Controller.Singleton.PercentState.percent0701_ValueChanged(sender, e)
    End Sub
    Private Sub percent0702_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0702.ValueChanged
        Controller.Singleton.PercentState.percent0702_ValueChanged(sender, e)
    End Sub
    Private Sub percent0703_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0703.ValueChanged
        Controller.Singleton.PercentState.percent0703_ValueChanged(sender, e)
    End Sub
    Private Sub percent0704_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0704.ValueChanged
        Controller.Singleton.PercentState.percent0704_ValueChanged(sender, e)
    End Sub
    Private Sub percent0705_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0705.ValueChanged
        Controller.Singleton.PercentState.percent0705_ValueChanged(sender, e)
    End Sub
    Private Sub percent0706_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0706.ValueChanged
        Controller.Singleton.PercentState.percent0706_ValueChanged(sender, e)
    End Sub
    Private Sub percent0707_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0707.ValueChanged
        Controller.Singleton.PercentState.percent0707_ValueChanged(sender, e)
    End Sub
    Private Sub percent0801_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0801.ValueChanged
        Controller.Singleton.PercentState.percent0801_ValueChanged(sender, e)
    End Sub
    Private Sub percent0802_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0802.ValueChanged
        Controller.Singleton.PercentState.percent0802_ValueChanged(sender, e)
    End Sub
    Private Sub percent0803_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0803.ValueChanged
        Controller.Singleton.PercentState.percent0803_ValueChanged(sender, e)
    End Sub
    Private Sub percent0804_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0804.ValueChanged
        Controller.Singleton.PercentState.percent0804_ValueChanged(sender, e)
    End Sub
    Private Sub percent0805_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0805.ValueChanged
        Controller.Singleton.PercentState.percent0805_ValueChanged(sender, e)
    End Sub
    Private Sub percent0806_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0806.ValueChanged
        Controller.Singleton.PercentState.percent0806_ValueChanged(sender, e)
    End Sub
    Private Sub percent0807_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0807.ValueChanged
        Controller.Singleton.PercentState.percent0807_ValueChanged(sender, e)
    End Sub
    Private Sub percent0808_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles percent0808.ValueChanged
        Controller.Singleton.PercentState.percent0808_ValueChanged(sender, e)
    End Sub

    Private Sub lblNetPayout_TextChanged(sender As Object, e As EventArgs) Handles lblNetPayout.TextChanged

    End Sub

    ''' <summary>
    ''' Only forwarded once a data file is loaded. A toggle made before that is ignored by Results,
    ''' and this handler does not replay it later.
    ''' </summary>
    Private Sub chkDropCents_CheckedChanged(sender As Object, e As EventArgs) Handles chkDropCents.CheckedChanged
        If Controller.DataFileLoaded Then
            Controller.Singleton.Results.chkDropCents_CheckedChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the item's checked state changes, so the handler on PlayerAlias has
    ''' to read the new state from e.NewValue, not from the item itself. This forward has no
    ''' DataFileLoaded guard.
    ''' </summary>
    Private Sub lvAlias_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvAlias.ItemCheck
        Controller.Singleton.PlayerAlias.lvAlias_ItemCheck(sender, e)
    End Sub

    Private Sub chkPaidAlias_CheckStateChanged(sender As Object, e As EventArgs) Handles chkPaidAlias.CheckStateChanged
        Controller.Singleton.PlayerAlias.chkPaidAlias_CheckStateChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Enter (Cr) moves focus with SelectNextControl starting from txtAliasCtrl rather than from
    ''' the checkbox. It goes forward, stops only on tab stops, skips nested children and does not
    ''' wrap, so focus lands on whatever follows txtAliasCtrl in the tab order.
    ''' </summary>
    Private Sub chkPaidAlias_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles chkPaidAlias.KeyPress
        Dim cbaid As CheckBox = sender

        If Char.IsControl(e.KeyChar) Then
            If e.KeyChar.Equals(ControlChars.Cr) Then

                SelectNextControl(txtAliasCtrl, True, True, False, False)

                ' Marking the key handled keeps the checkbox from processing Enter itself. All
                ' other keys, including other control characters, fall through untouched.
                e.Handled = True
                Return

            End If

        End If
    End Sub

    ''' <summary>
    ''' Each tick goes unguarded to EnterScores, so that handler has to cope with ticks that arrive
    ''' before any data is loaded.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Controller.Singleton.EnterScores.Timer1_Tick(sender, e)
    End Sub

    ''' <summary>
    ''' The setup button goes to PayoutState, not to PercentState like the percent controls.
    ''' </summary>
    Private Sub btnPercentSetup_Click(sender As Object, e As EventArgs) Handles btnPercentSetup.Click
        Controller.Singleton.PayoutState.btnPercentSetup_Click(sender, e)
    End Sub

    Private Sub lblAvgRound_TextChanged(sender As Object, e As EventArgs) Handles lblAvgRound.TextChanged

    End Sub

    Private Sub lblFinishTime_TextChanged(sender As Object, e As EventArgs) Handles lblFinishTime.TextChanged

    End Sub

    Private Sub dtStartTime_Validated(sender As Object, e As EventArgs) Handles dtStartTime.Validated

    End Sub

    Private Sub dtStartTime_ValueChanged(sender As Object, e As EventArgs) Handles dtStartTime.ValueChanged
        ' Building the TimeSpan from hour, minute and second drops milliseconds. For example, at
        ' 14:30:15.700 the value is 14:30:15, and a picked time of 15:00 becomes today's picker
        ' date plus 14:30:15.
        Dim tsNow As TimeSpan = New TimeSpan(DateTime.Now.Hour, DateTime.Now.Minute, DateTime.Now.Second)

        'September 2018  make sure that the start time is before now.  If it is not then set it to the current time
        If (dtStartTime.Value.TimeOfDay >= tsNow) Then
            ' Assigning Value can raise ValueChanged again. On that nested pass the time equals
            ' tsNow, so the same value is assigned again and the work below runs once for the
            ' nested pass and once more for the outer one.
            dtStartTime.Value = dtStartTime.Value.Date + tsNow
        End If
        ' The start time is pushed to the Timer first and the labels are computed afterwards, so
        ' both Helper calculations run after the Timer has the clamped value. lblFinishTime copies
        ' lblEstFinish so the two labels never disagree.
        Controller.Singleton.Timer.UpdateStartTime(dtStartTime.Value)
        lblAvgRound.Text = Controller.Singleton.Helper.CalcAvgRound()
        lblEstFinish.Text = Controller.Singleton.Helper.CalcEstFinish()
        lblFinishTime.Text = lblEstFinish.Text
    End Sub

    Private Sub comboScorePlayer_TabIndexChanged(sender As Object, e As EventArgs) Handles comboScorePlayer.TabIndexChanged

    End Sub

    Private Sub comboScorePlayer_Validating(sender As Object, e As CancelEventArgs) Handles comboScorePlayer.Validating
    End Sub


    Private Sub lvBumpView_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvBumpView.ColumnClick
        Controller.Singleton.Results.lvBumpView_ColumnClick(sender, e)
    End Sub

    Private Sub TabCtrlWinners_TabIndexChanged(sender As Object, e As EventArgs) Handles TabCtrlWinners.TabIndexChanged

    End Sub

    ''' <summary>
    ''' The sub-items are drawn by LottoView's handler, while column headers are left to the system
    ''' (see the DrawColumnHeader handler below).
    ''' </summary>
    Private Sub lvLottoView_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs) Handles lvLottoView.DrawSubItem
        Controller.Singleton.LottoView.lvLottoView_DrawSubItem(sender, e)
    End Sub

    Private Sub lvLottoView_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles lvLottoView.DrawColumnHeader
        ' In an owner-drawn ListView the headers are not painted unless this handler draws them,
        ' so DrawDefault hands header painting back to the control.
        e.DrawDefault = True
    End Sub

    Private Sub lvLottoView_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvLottoView.ColumnClick
        Controller.Singleton.LottoView.lvLottoView_ColumnClick(sender, e)
    End Sub

    Private Sub btnDrawCard_Click(sender As Object, e As EventArgs) Handles btnDrawCard.Click
        Controller.Singleton.LottoPicker.btnDrawCard_Click(sender, e)
    End Sub
    Private Sub btnResetLotto_Click(sender As Object, e As EventArgs) Handles btnResetLotto.Click
        Controller.Singleton.LottoPicker.btnResetLotto_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Entering the draw tab asks LottoPicker to prepare, but only once a data file is loaded.
    ''' </summary>
    Private Sub tbLottoDraw_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles tbLottoDraw.Enter
        If (Controller.DataFileLoaded) Then
            Controller.Singleton.LottoPicker.tbLottoDraw_Enter(sender, e)
        End If
    End Sub

    Private Sub TabCtrlWinners_Enter(sender As Object, e As EventArgs) Handles TabCtrlWinners.Enter

    End Sub

    Private Sub tbLotto_Leave(sender As Object, e As EventArgs) Handles tbLotto.Leave

    End Sub
    ''' <summary>
    ''' There is no Handles clause, so this runs only if attached with AddHandler. When it does run,
    ''' it forwards only after a data file is loaded.
    ''' </summary>
    Private Sub btnPokerRank_Click(sender As Object, e As EventArgs)
        If (Controller.DataFileLoaded) Then
            Controller.Singleton.LottoPicker.btnPokerRank_Click(sender, e)
        End If
    End Sub

    Private Sub comboPrefHuntMax_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboPrefHuntMax.SelectedIndexChanged
        ' The preference is saved even when no file is loaded. CInt turns a Nothing selection into
        ' 0.
        My.Settings.InTheHuntMax = CInt(comboPrefHuntMax.SelectedItem)
        If (Controller.DataFileLoaded) Then
            ' With a file loaded, the HTML export is rebuilt for the tournament's current round so
            ' the new maximum shows up at once.
            Controller.Singleton.Leader.UpdateHTMLExport(Controller.Singleton.Tournament.CurrentRound)
        End If
    End Sub

    Private Sub chkDrawJoker_CheckedChanged(sender As Object, e As EventArgs) Handles chkDrawJoker.CheckedChanged
        ' The joker option reaches LottoPicker only with a file loaded. Before that, the checkbox
        ' state changes but nothing else sees it.
        If (Controller.DataFileLoaded) Then

            Controller.Singleton.LottoPicker.chkDrawJoker_CheckedChanged(sender, e)

        End If
    End Sub


    Private Sub BackgroundWorker3_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker3.DoWork

    End Sub

    Private Sub txtExpense_Validated(sender As Object, e As EventArgs) Handles txtExpense.Validated
        ' The payout is refreshed before expenses are applied to it. Validated runs only after
        ' focus leaves and validation succeeds, so typing alone does not trigger this. Mono also
        ' validates it when the form closes, maybe before any file is loaded.
        If DataFileLoaded Then
            Controller.Singleton.PayoutState.RefreshPayout()

            Controller.Singleton.PayoutState.ApplyExpenses()
        End If
    End Sub

    Private Sub txtSettingByePoints_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSettingByePoints.KeyPress
        ' Allowing control characters keeps Backspace and similar keys working. Only KeyPress is
        ' filtered, so pasted text is not checked here. Char.IsDigit also accepts Unicode decimal
        ' digits from scripts other than ASCII 0 to 9.
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            ' Stop the character from being entered into the control.
            e.Handled = True
        End If
    End Sub

    Private Sub chkAutoAddPartner_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAutoAddPartner.CheckStateChanged
        ' The panel is green-yellow while auto-add is checked and red otherwise. The checkbox text
        ' switches between black and white to stay readable on each background. IIf evaluates both
        ' branches and returns Object, which is converted back to Color on assignment.
        panelScoreAutoUpdate.BackColor = IIf(chkAutoAddPartner.Checked, Color.GreenYellow, Color.Red)
        chkAutoAddPartner.ForeColor = IIf(chkAutoAddPartner.Checked, Color.Black, Color.White)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws. When disposing is False, the managed components are left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
