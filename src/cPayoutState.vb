' Drives the payout tab of the main form. It wraps eight numeric payout boxes and eight percent
' labels, and computes the total payout as Tournament.TotalPlort times the selected entry fee less
' expenses. It keeps each payout, its percent and the remaining and net labels in step with a
' cPayouts store indexed by payout count and place. Most events funnel into RefreshControls, which
' recomputes the total and then runs cbPayouts_click to enable, reload, order-check and total the
' active boxes. LoadControls must run before any member that reads the control lists.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Strings

Public Class cPayoutState : Implements IDisposable

    ''' <summary>
    ''' Form whose controls this class reads and writes; it is set once in the constructor and never
    ''' replaced.
    ''' </summary>
    Private _MainFrm As frmMain
    ''' <summary>
    ''' True while a close is being confirmed or has been accepted. The LostFocus and ValueChanged
    ''' paths return early while it is set, and it goes back to False when the user cancels the
    ''' close.
    ''' </summary>
    Private frmClosing As Boolean
    ''' <summary>
    ''' Shared tooltip for all payout controls; it is released in Dispose(True).
    ''' </summary>
    Private _Tooltip As New ToolTip
    ''' <summary>
    ''' Stays False until frmPayoutSettings_Load has loaded settings. Until then LoadPayouts,
    ''' cbPayouts_click and chkDropCentsPO_CheckedChanged do nothing, so events raised while the
    ''' form is being set up leave the payouts alone.
    ''' </summary>
    Private mblnFormActivated As Boolean = False
    ''' <summary>
    ''' Index i holds the box for place i + 1, filled in order by LoadControls. The nmPayout
    ''' property hands these out as cnumupdwn100.
    ''' </summary>
    Private _nmPayoutList As New GenCollection(Of NumericUpDown)
    ''' <summary>
    ''' Percent labels in the same place order as _nmPayoutList, so the same index addresses a box
    ''' and its label.
    ''' </summary>
    Private _PercentLabelList As New GenCollection(Of Label)

    Private _Expense As TextBox
    ''' <summary>
    ''' Backs the TotalPayout property, and LoadControls points it at lblTotalPayout. The
    ''' lblNetPayout label is held in _NetPayout instead.
    ''' </summary>
    Private _lblNetPayout As Label
    Private _RemainingPayout As Label
    Private _NetPayout As Label

    Private _nmPlayers As NumericUpDown
    Private _PayoutObj As cPayouts
    ''' <summary>
    ''' True while code, rather than the user, is setting payout boxes. nmPayout_ValueChanged then
    ''' only refreshes the remaining payout and does not write the box back to _PayoutObj or
    ''' recompute its percent.
    ''' </summary>
    Private _bLoadingPayouts As Boolean = False

    '' these three variables hold the values when an textbox gets Focus
    Private _ExpenseTmp As Decimal = Decimal.MaxValue
    ''' <summary>
    ''' Decimal.MaxValue as the starting value differs from any real amount, so a LostFocus that
    ''' runs before any GotFocus still counts as a change.
    ''' </summary>
    Private _EntryFeeTmp As Decimal = Decimal.MaxValue
    Private _TotalPayoutTmp As Decimal = Decimal.MaxValue

    ''' <summary>
    ''' Only wires the form and creates the store, handing it this instance. Initialize must be
    ''' called afterwards before any control list is used.
    ''' </summary>
    Public Sub New(ByVal frm As frmMain)
        Me._MainFrm = frm
        _PayoutObj = New cPayouts(Me)
        ' Page 0 is the payout page; btnPercentSetup_Click switches to page 1.
        _MainFrm.tabPayout.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Recomputes everything whenever the page is entered, so changes made elsewhere, such as a new
    ''' player count, show up here.
    ''' </summary>
    Public Sub tbPayout_Enter(sender As Object, e As EventArgs)
        RefreshControls()
    End Sub

    Public Sub tbPayout_Leave(sender As Object, e As EventArgs)
        Dim msg1 As String
        Dim msg2 As String
        msg1 = "ALERT - You have "
        msg2 = "-allocated your payouts - please adjust so the Remaining Payout is $0.00"
        ' Parses the label text through the registered PayoutState rather than Me. Any negative
        ' amount warns of over-allocation and any positive amount warns of under-allocation, even
        ' a single cent, while zero shows nothing.
        If CDec(Controller.Singleton.PayoutState.RemainingPayout.Text) < 0 Then
            cTopMostMessageBox.Show("Check Payouts", msg1 & "over" & msg2, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        If CDec(Controller.Singleton.PayoutState.RemainingPayout.Text) > 0 Then
            cTopMostMessageBox.Show("Check Payouts", msg1 & "under" & msg2, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' LoadControls comes first because Tooltips and every later member index the control lists.
    ''' </summary>
    Public Sub Initialize()
        Try
            LoadControls()

            ' Only a default; Load_PayoutSettings later overwrites it from the saved setting.
            Me._MainFrm.chkDropCentsPO.Checked = True
            ' Captures the payout box's untouched back color before any validation colors it.
            ' VerifyAllPayouts and EnablePayouts restore valid boxes to this color.
            COLORTEXTBOX = Me._MainFrm.nmPayout1.BackColor
            Tooltips()

            ' A zero total keeps HaveData False, so the payout boxes stay inactive until an entry
            ' fee produces a positive total.
            Me.TotalPayout.Text = CurrencyFormat("0")
            Me._MainFrm.lblRemainingPayout.Text = ""
            Me._MainFrm.lblNetPayout.Text = ""

            loadPayoutCombo()

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo with "00" through "08", so each item's index equals its payout count. For
    ''' example, index 3 shows "03", and PayoutCnt turns that into 3.
    ''' </summary>
    Private Sub loadPayoutCombo()
        Me._MainFrm.cbPayouts.Items.Clear()
        For i As Integer = 0 To 8
            Me._MainFrm.cbPayouts.Items.Add(Format(i, "00"))
        Next
    End Sub

    ''' <summary>
    ''' Replaces any previous cPercentState, disposing it first so only one instance exists. It then
    ''' loads the saved settings, lays out the active boxes and finally activates the form.
    ''' </summary>
    Public Sub frmPayoutSettings_Load(sender As Object, e As EventArgs)
        Try
            If Controller.Singleton.PercentState IsNot Nothing Then
                Controller.Singleton.PercentState.Dispose()
                Controller.Singleton.PercentState = Nothing
            End If
            Controller.Singleton.PercentState = New cPercentState(Me._MainFrm)
            Controller.Singleton.PercentState.Initialize()
            Load_PayoutSettings()
            EnablePayouts()
            cbPayouts_click()
            ' This flag is set only after the settings are loaded. On a first load the
            ' cbPayouts_click call just above returns without work, and the RefreshControls below
            ' is the pass that fills the boxes.
            mblnFormActivated = True
            RefreshControls()

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads _nmPayoutList by index, so it depends on LoadControls having filled all MAX_PAYOUTS
    ''' entries.
    ''' </summary>
    Private Sub Tooltips()
        Try
            For i As Integer = 0 To MAX_PAYOUTS - 1
                _Tooltip.SetToolTip(_nmPayoutList(i), "Enter Payout Data")
            Next
            _Tooltip.SetToolTip(Me._MainFrm.btnExpenses, "Enter Expenses via worksheet")
            _Tooltip.SetToolTip(Me._MainFrm.txtExpense, "Enter Expenses")
            _Tooltip.SetToolTip(Me._MainFrm.cbPayouts, "Enter the number of payouts")
            _Tooltip.SetToolTip(Me._MainFrm.lblNetPayout, "The total payout")
            _Tooltip.SetToolTip(Me._MainFrm.cmdResetPayouts, "Reset Payouts")
            _Tooltip.SetToolTip(Me._MainFrm.cmdClear, "Clear Payouts")
            _Tooltip.SetToolTip(Me._MainFrm.txtJackpotTitle, "Personalize Title for Jackpot")
            _Tooltip.SetToolTip(Me._MainFrm.cbBumpFee, "Enter Bump Fee")
            _Tooltip.SetToolTip(Me._MainFrm.cbWoodFee, "Enter Woodpecker Fee")
            _Tooltip.SetToolTip(Me._MainFrm.btnPercentSetup, "Customize your payout percentages")
            ' SetToolTip replaces earlier text for the same control, so lblNetPayout shows this
            ' second text.
            _Tooltip.SetToolTip(Me._MainFrm.lblNetPayout, "Total Payout minus Remaining Payout")
            _Tooltip.SetToolTip(Me._MainFrm.lblRemainingPayout, "Remaining Payout")
            _Tooltip.SetToolTip(Me._MainFrm.chkDropCentsPO, "Drop cents from payout")
            _Tooltip.SetToolTip(Me._MainFrm.cbEntryFee, "Choose Entry Fee")
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Both lists are cleared before they are filled, so calling this again rebuilds the place
    ''' mapping instead of adding duplicates. The order of the Add calls fixes which box is place 1
    ''' through 8.
    ''' </summary>
    Public Sub LoadControls()
        Try
            Me.Expense = Me._MainFrm.txtExpense
            Me.RemainingPayout = Me._MainFrm.lblRemainingPayout
            ' The total-payout label is stored through the TotalPayout property, whose backing
            ' field is _lblNetPayout.
            Me.TotalPayout = Me._MainFrm.lblTotalPayout
            Me.NetPayout = Me._MainFrm.lblNetPayout

            _PercentLabelList.Clear()
            _PercentLabelList.Add(Me._MainFrm.lblPercent1)
            _PercentLabelList.Add(Me._MainFrm.lblPercent2)
            _PercentLabelList.Add(Me._MainFrm.lblPercent3)
            _PercentLabelList.Add(Me._MainFrm.lblPercent4)
            _PercentLabelList.Add(Me._MainFrm.lblPercent5)
            _PercentLabelList.Add(Me._MainFrm.lblPercent6)
            _PercentLabelList.Add(Me._MainFrm.lblPercent7)
            _PercentLabelList.Add(Me._MainFrm.lblPercent8)

            Me._nmPayoutList.Clear()
            _nmPayoutList.Add(Me._MainFrm.nmPayout1)
            _nmPayoutList.Add(Me._MainFrm.nmPayout2)
            _nmPayoutList.Add(Me._MainFrm.nmPayout3)
            _nmPayoutList.Add(Me._MainFrm.nmPayout4)
            _nmPayoutList.Add(Me._MainFrm.nmPayout5)
            _nmPayoutList.Add(Me._MainFrm.nmPayout6)
            _nmPayoutList.Add(Me._MainFrm.nmPayout7)
            _nmPayoutList.Add(Me._MainFrm.nmPayout8)

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub btnHelpPayout_Click(sender As Object, e As EventArgs)
        Me._MainFrm.dlgHelp.Title = "Payout Settings"
        Dim strContent As String

        ' Builds the help text line by line with vbNewLine and shows it in the form's shared help
        ' dialog.
        strContent = "Payout Calculator is a handy tool to assist in all of your tournaments." & vbNewLine
        strContent += "Enter expenses, number of players, entry fee and number of payouts." & vbNewLine
        strContent += "You can use the predefined percentages or define your own by pressing 'Setup %'." & vbNewLine
        strContent += "After you have the payouts set up, then click the 'Enter Scores' button." & vbNewLine & vbNewLine
        strContent += "All payouts must be in descending order."
        Me._MainFrm.dlgHelp.Content = strContent
        Me._MainFrm.dlgHelp.ShowDialog()

    End Sub

    ''' <summary>
    ''' The flag is raised before the confirmation box appears. Any LostFocus or ValueChanged
    ''' handler that runs while the box is up returns early instead of writing payouts.
    ''' </summary>
    Public Sub PayoutSettings_FormClosing(sender As Object, e As FormClosingEventArgs)
        Try
            frmClosing = True
            Dim result As MsgBoxResult = cTopMostMessageBox.Show("Confirm", "Do you want to close?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = MsgBoxResult.Yes Then
                ' On Yes, settings are saved before the main form is disposed. On No, the flag is
                ' cleared and the close is cancelled, and any other result leaves the flag set.
                Save_PayoutSettings()
                Me._MainFrm.Dispose()
            ElseIf result = MsgBoxResult.No Then
                frmClosing = False
                e.Cancel = True
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public ReadOnly Property MainFrm As frmMain
        Get
            Return _MainFrm
        End Get
    End Property

    Public Property NetPayout As Label
        Get
            Return _NetPayout
        End Get
        Private Set(value As Label)
            _NetPayout = value
        End Set
    End Property

    ''' <summary>
    ''' Passed as the third indexer argument whenever a payout is read from _PayoutObj for display,
    ''' so the boxes follow the checkbox.
    ''' </summary>
    Public ReadOnly Property dropCents As Boolean
        Get
            Return Me._MainFrm.chkDropCentsPO.Checked
        End Get
    End Property

    ''' <summary>
    ''' Exposes lblTotalPayout. Its text is a currency string that HaveData, GetRemainingPayout,
    ''' UpdateNetPayout and UpdateValues parse back into numbers.
    ''' </summary>
    Public Property TotalPayout As Label
        Get
            Return _lblNetPayout
        End Get
        Private Set(value As Label)
            _lblNetPayout = value
        End Set
    End Property

    Public Property RemainingPayout As Label
        Get
            Return _RemainingPayout
        End Get
        Private Set(value As Label)
            _RemainingPayout = value
            RemainingPayout.Text = value.Text
        End Set
    End Property

    Public Property Expense As TextBox
        Get
            Return _Expense
        End Get
        Private Set(value As TextBox)
            _Expense = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when nothing is selected; otherwise the combo text such as "05" converts to 5.
    ''' Callers use PayoutCnt - 1 as the store's count index, which gives -1 for zero payouts, and
    ''' LoadPayouts guards against that.
    ''' </summary>
    Public ReadOnly Property PayoutCnt As Integer
        Get
            If Me._MainFrm.cbPayouts.SelectedIndex < 0 Then
                Return 0
            Else
                Return Me._MainFrm.cbPayouts.Text
            End If
        End Get
    End Property

    ''' <summary>
    ''' The default indexer over the percent labels. Outside 0 to MAX_PAYOUTS - 1, get returns
    ''' Nothing and set is ignored.
    ''' </summary>
    Default Public Property percentText(index As Integer) As String
        Get
            If index >= 0 And index <= MAX_PAYOUTS - 1 Then
                Return _PercentLabelList(index).Text
            End If
            Return Nothing
        End Get
        Set(value As String)
            If index >= 0 And index <= MAX_PAYOUTS - 1 Then
                ' The value goes through CvrtIntFromPercent and is shown with no decimal places
                ' and a trailing percent sign.
                _PercentLabelList(index).Text = String.Format("{0:0}%", CvrtIntFromPercent(value))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same bounds rule as percentText. The setter swaps the control stored at that place in
    ''' _nmPayoutList.
    ''' </summary>
    Public Property nmPayout(index As Integer) As cnumupdwn100
        Get
            If index >= 0 And index <= MAX_PAYOUTS - 1 Then
                Return _nmPayoutList(index)
            End If
            Return Nothing
        End Get
        Set(ctrl As cnumupdwn100)
            If index >= 0 And index <= MAX_PAYOUTS - 1 Then
                _nmPayoutList(index) = ctrl
            End If
        End Set
    End Property

    Public ReadOnly Property PayoutObj As cPayouts
        Get
            Return _PayoutObj
        End Get
    End Property

    Public Sub Save_PayoutSettings()
        Try

            ' Expense is saved as a decimal parsed from the formatted text, next to the payout
            ' count and the drop-cents flag. The form's percent table goes through SaveCurPercent
            ' before My.Settings.Save commits the settings.
            My.Settings.Item("txtExpense") = CvrtToDec(Me.Expense.Text)
            My.Settings.Item("cbPayouts") = Me.PayoutCnt
            My.Settings.Item("chkDropCents") = Me._MainFrm.chkDropCentsPO.Checked

            Me._MainFrm.SaveCurPercent()
            My.Settings.Save()

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub Load_PayoutSettings()
        Try

            ' The payout count comes from the tournament's XMLPayoutCnt, not from the saved
            ' cbPayouts setting. Because each item's index equals its count, this selects the
            ' matching item.
            Me._MainFrm.cbPayouts.SelectedIndex = Controller.Singleton.Tournament.XMLPayoutCnt

            Me._MainFrm.chkDropCentsPO.Checked = CBool(My.Settings.Item("chkDropCents"))
            Me.Expense.Text = CurrencyFormat(CvrtFromDec(My.Settings.Item("txtExpense")))

            ' The boxes are refreshed before LoadCurPercent restores the form's saved percentages.
            RefreshControls()

            Me._MainFrm.LoadCurPercent()

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    Public Sub RefreshPayout()
        ' Flags the leaderview for refresh, then recomputes through the registered PayoutState
        ' instance.
        Controller.Singleton.LeaderviewRefresh = True

        Controller.Singleton.PayoutState.lblTotalPayout_TextChanged()

        Controller.Singleton.PayoutState.RefreshPayouts()

    End Sub

    Public Sub ApplyExpenses()
        RefreshControls()
    End Sub

    Public Sub lblTotalPayout_TextChanged()
        RefreshControls()
    End Sub

    ''' <summary>
    ''' Takes the total label minus the rounded sum of all eight boxes, then rounds the result. For
    ''' example, a total of 500 with boxes of 250, 150 and 100 gives 0. It returns 0 when HaveData
    ''' is False or an error is logged.
    ''' </summary>
    Public Function GetRemainingPayout() As Decimal
        GetRemainingPayout = 0
        Dim Remainpayout As Decimal = 0
        Dim TtlPayout As Decimal = 0
        Try
            If HaveData() Then
                TtlPayout = TotalPayout.Text
                If IsNumeric(TtlPayout) Then
                    Remainpayout = Roundit(TtlPayout - sumPayouts())
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            ' Sits in Finally so the function returns whatever was computed even when parsing
            ' failed part way.
            GetRemainingPayout = Remainpayout
        End Try
    End Function
    ' Updates the label Remaining Payout.
    Public Function UpdateRemainingPayout() As Decimal
        ' Buckets the remainder in whole cents. From 0 to 99 cents, such as 0.75 to 75, it shows
        ' gray "Unallocated", which covers cents dropped by rounding. Below 0, such as -0.01 to
        ' -1, it shows red "Over Allocated". From 100 cents up, such as 1.00, it shows green
        ' "Under Allocated".
        UpdateRemainingPayout = 0
        Dim remainpayout As Decimal = 0
        Try
            If HaveData() Then
                remainpayout = GetRemainingPayout()
                If CLng(remainpayout * 100) >= 0 AndAlso CLng(remainpayout * 100) < 100 Then
                    Me._MainFrm.lblAllocatedPayout.Text = "Unallocated Payout"
                    RemainingPayout.BackColor = Color.LightGray
                    RemainingPayout.ForeColor = Color.Black
                ElseIf CLng(remainpayout * 100) < 0 Then
                    Me._MainFrm.lblAllocatedPayout.Text = "Over Allocated"
                    RemainingPayout.BackColor = COLORRED
                    RemainingPayout.ForeColor = Color.White
                Else
                    Me._MainFrm.lblAllocatedPayout.Text = "Under Allocated"
                    RemainingPayout.BackColor = COLORGREEN
                    RemainingPayout.ForeColor = Color.White
                End If
            Else
                ' Without data every box is zeroed. The ValueChanged handlers this may raise
                ' return early because HaveData is False.
                For Each npayout As NumericUpDown In _nmPayoutList
                    npayout.Value = 0
                Next
            End If
            ' Written before UpdateNetPayout because that method reads RemainingPayout.Text.
            RemainingPayout.Text = CurrencyFormat(CStr(remainpayout))
            UpdateNetPayout()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            ' Runs in Finally so the second display is refreshed even when the update above
            ' failed.
            UpdateRemainingPayout = remainpayout
            Controller.Singleton.RefreshDual = True
            Controller.Singleton.UpdateDualMonitor()
        End Try
    End Function

    ''' <summary>
    ''' Net equals total minus the remainder only when the remainder is positive; otherwise it
    ''' equals the total. For example, a total of 500 with 20 remaining gives 480, and with -10
    ''' remaining gives 500. Without data the label shows a formatted zero and keeps its old color.
    ''' </summary>
    Public Sub UpdateNetPayout()
        Dim netPayoutValue As Decimal = 0
        Dim totalPayoutValue As Decimal = 0
        Dim remainderPayout As Decimal = 0
        Try
            If HaveData() Then
                totalPayoutValue = TotalPayout.Text
                If RemainingPayout.Text.Length > 0 AndAlso CDec(Me.RemainingPayout.Text) > 0 Then
                    remainderPayout = CDec(Me.RemainingPayout.Text)
                    netPayoutValue = totalPayoutValue - remainderPayout
                Else
                    netPayoutValue = totalPayoutValue
                End If
                If CLng(netPayoutValue * 100) < 0 Then
                    NetPayout.BackColor = COLORRED
                Else
                    NetPayout.BackColor = COLORGREEN
                End If
            End If

            NetPayout.Text = CurrencyFormat(netPayoutValue)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Skips work when the total is zero or less, which also avoids dividing by zero. The label
    ''' gets the rounded percent, while the form's SetPercent gets the unrounded value keyed by
    ''' payout count and place.
    ''' </summary>
    Private Sub UpdatePercent(ByVal index As Integer, ByVal payout As Decimal, ByVal totalPayout As Decimal)

        Dim percent As Decimal = 0
        Try
            If totalPayout > 0 Then
                percent = MakePercent(payout, totalPayout)
                percentText(index) = CStr(Roundit(percent))
                _MainFrm.SetPercent(Me.PayoutCnt, index, percent)

            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' With data, it enables the active boxes. Without data, it disables and zeroes them and their
    ''' labels. A count of zero still touches box 0 because start falls back to 0.
    ''' </summary>
    Private Sub UpdatePayoutState()
        Dim enabled As Boolean = False

        Try
            If HaveData() Then
                enabled = True
            End If
            Dim start As Integer
            If PayoutCnt > 0 Then
                start = PayoutCnt - 1
            Else
                start = 0
            End If

            ' Marks the zeroing as programmatic so ValueChanged does not write zeros back to the
            ' store.
            _bLoadingPayouts = True
            For i As Integer = 0 To start
                nmPayout(i).Enabled = enabled

                If Not enabled Then
                    nmPayout(i).SetValue = 0
                    percentText(i) = "0"
                End If
            Next
            _bLoadingPayouts = False

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Total equals TotalPlort times the selected fee minus expenses, floored at zero. For example,
    ''' 40 times 25 minus 100 gives 900. When the entry fee combo is at index 0 or below, the label
    ''' is left unchanged, and HaveData treats that as no data.
    ''' </summary>
    Private Sub UpdateTotalPayout()
        Dim expenseValue As Decimal = 0
        Dim netPayoutValue As Decimal = 0
        Try
            ' An empty expense box counts as zero expenses.
            If Me.Expense.Text.Length > 0 Then
                expenseValue = CDec(Me.Expense.Text)
            End If

            If Me._MainFrm.cbEntryFee.SelectedIndex > 0 Then
                netPayoutValue = (Controller.Singleton.Tournament.TotalPlort * CDec(Me._MainFrm.cbEntryFee.SelectedItem.Value)) - expenseValue
                If netPayoutValue < 0 Then netPayoutValue = 0
                TotalPayout.Text = CurrencyFormat(CStr(netPayoutValue))
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a percent into money: a total of 900 at 40 percent stores 360 in _PayoutObj with True
    ''' as the third argument. The box then shows the value read back through PayoutValue, so the
    ''' drop-cents setting applies to the display.
    ''' </summary>
    Private Sub UpdateValues(ByVal index As Integer, ByVal percent As Decimal)
        Dim payout As Decimal
        Try
            If index >= 0 AndAlso index <= MAX_PAYOUTS - 1 Then
                If HaveData() Then
                    payout = CDec(TotalPayout.Text) * (percent / 100)

                    Dim tmpCnt As Integer = PayoutCnt - 1
                    _PayoutObj(tmpCnt, index, True) = payout
                    _nmPayoutList(index).Value = PayoutValue(index)
                    percentText(index) = CStr(percent)
                End If
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a box is strictly below the one before it and strictly above the one after it,
    ''' within the active count. Ties fail, so boxes of 300, 300 and 100 mark the first two boxes
    ''' bad. The first box has no predecessor and the last active box has no successor to compare.
    ''' </summary>
    Private Function VerifyPayout(ByVal index As Integer) As Boolean
        VerifyPayout = True
        Dim indexPrev As Integer = index - 1
        Dim indexNext As Integer = index + 1

        Try
            If (indexPrev < 0) Then
                indexPrev = index
            End If
            If (indexNext > PayoutCnt - 1) Then
                indexNext = index
            End If


            If (indexPrev <> index AndAlso _nmPayoutList(indexPrev).Value <= _nmPayoutList(index).Value) Then
                VerifyPayout = False
            End If

            If indexNext <> index AndAlso _nmPayoutList(indexNext).Value >= _nmPayoutList(index).Value Then
                VerifyPayout = False
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Checks every active place without stopping at the first failure, so every out-of-order box
    ''' turns red. It returns False if any one fails.
    ''' </summary>
    Private Function VerifyAllPayouts() As Boolean
        VerifyAllPayouts = True
        Try
            For i As Integer = 0 To PayoutCnt - 1
                If VerifyPayout(i) Then
                    nmPayout(i).BackColor = COLORTEXTBOX
                    nmPayout(i).ForeColor = Color.Black
                Else
                    nmPayout(i).BackColor = COLORRED
                    nmPayout(i).ForeColor = Color.White
                    VerifyAllPayouts = False
                End If
            Next

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Function

    Public Sub lnkContactUs_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Opens the comment mail with only a subject filled in.
        SendMail("info@payoutcalc.example", "", "", "PayoutCalc Comments", "")
    End Sub

    ''' <summary>
    ''' Each present field is appended with a leading "&amp;", and the first "&amp;" is then turned
    ''' into "?". For example, a subject of "Hi" alone gives "mailto:" plus the address plus
    ''' "?Subject=Hi". The finished mailto string is passed to Process.Start.
    ''' </summary>
    Public Sub SendMail(ByVal mail_to As String, _
                        Optional ByVal mail_cc As String = "", _
                        Optional ByVal mail_bcc As String = "", _
                        Optional ByVal mail_subject As String = "", _
                        Optional ByVal mail_body As String = "")
        Dim s_parameters As String = ""

        Try
            ' Len returns an Integer, and a nonzero length counts as True, so empty arguments are
            ' left out of the query.
            If Len(mail_cc) Then
                s_parameters = s_parameters & "&CC=" & ReplaceSpecialCharacters(mail_cc)
            End If
            If Len(mail_bcc) Then
                s_parameters = s_parameters & "&BCC=" & ReplaceSpecialCharacters(mail_bcc)
            End If
            If Len(mail_subject) Then
                s_parameters = s_parameters & "&Subject=" & ReplaceSpecialCharacters(mail_subject)
            End If
            If Len(mail_body) Then
                s_parameters = s_parameters & "&Body=" & ReplaceSpecialCharacters(mail_body)
            End If
            If Len(s_parameters) Then Mid(s_parameters, 1, 1) = "?"

            System.Diagnostics.Process.Start("mailto:" & mail_to & s_parameters)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Percent-encodes characters below a space, above "~", and the "&amp;" that would split the
    ''' query. For example, "&amp;" becomes "%26" and a line feed becomes "%0A". Spaces and other
    ''' printable characters are copied unchanged. After an error it returns what was built so far.
    ''' </summary>
    Private Function ReplaceSpecialCharacters(ByVal txt As String) As String
        ReplaceSpecialCharacters = ""
        Dim i As Integer
        Dim S2 As String
        Try
            For i = 1 To Len(txt)
                S2 = Mid$(txt, i, 1)
                If S2 < " " Or S2 > "~" Or S2 = "&" Then
                    S2 = Right$("00" & Hex$(Asc(S2)), 2)
                    ReplaceSpecialCharacters = ReplaceSpecialCharacters & "%" & S2
                Else
                    ReplaceSpecialCharacters = ReplaceSpecialCharacters & S2
                End If
            Next

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Function

    Public Sub btnEnterScores_Click(sender As Object, e As EventArgs)
        Try
            ' The remainder is computed before the order check, and both checks must pass before
            ' settings are saved.
            Dim remainpayout As Decimal = GetRemainingPayout()
            If VerifyAllPayouts() = False Then
                cTopMostMessageBox.Show("Payouts", "Payouts must be in descending order", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Accepts 0 to 99 cents left over. For example, 0.50 saves, while 1.00 or -0.01 shows
            ' the range message.
            If CLng(remainpayout * 100) < 0 Or CLng(remainpayout * 100) >= 100 Then
                cTopMostMessageBox.Show("Remaining Payout", "Remaining Payout must be in the range $0.00 to $0.99", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Save_PayoutSettings()
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub btnPercentSetup_Click(sender As Object, e As EventArgs)
        Me._MainFrm.tabPayout.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Reloads each active box from the store with the new drop-cents setting. The flag is raised
    ''' around every single write so ValueChanged does not store the re-rounded display value back.
    ''' </summary>
    Public Sub chkDropCentsPO_CheckedChanged(sender As Object, e As EventArgs)
        If mblnFormActivated Then
            For start As Integer = 0 To PayoutCnt - 1
                _bLoadingPayouts = True
                nmPayout(start).SetValue = PayoutValue(start)
                _bLoadingPayouts = False
            Next
            Controller.Singleton.RefreshDual = True
            Controller.Singleton.UpdateDualMonitor()
        End If
    End Sub

    Public Sub cmdResetPayouts_Click(sender As Object, e As EventArgs)
        Try

            ' The form's percentages are restored first, then the store is recomputed and the
            ' boxes reloaded, refreshed and recolored in that order.
            Me._MainFrm.LoadCurPercent()
            _PayoutObj.UpdateAllPayouts()
            LoadPayouts()
            cbPayouts_click()
            VerifyAllPayouts()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub cmdClear_Click(sender As Object, e As EventArgs)
        Try
            ' Focus moves to the button first, so a payout box being edited loses focus and its
            ' LostFocus work runs before the values are cleared.
            Me._MainFrm.cmdClear.Focus()

            EnablePayouts()
            ResetPayoutColor()

            For i As Integer = 0 To PayoutCnt - 1
                nmPayout(i).SetValue = 0
                percentText(i) = "0"
            Next
            UpdateRemainingPayout()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' A player-count change alters the total, so it takes the full refresh path.
    ''' </summary>
    Public Sub nmPlayers_ValueChanged(sender As Object, e As EventArgs)
        Try
            RefreshControls()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    Private Sub txtExpense_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            ' Turns Enter into Tab so the user steps to the next field. SuppressKeyPress keeps the
            ' Enter key itself from being processed further.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtTotalPayout_KeyDown(sender As Object, e As KeyEventArgs)
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the remaining payout on every key release so the labels follow typing.
    ''' </summary>
    Public Sub KeyUp(sender As Object, e As KeyEventArgs)
        Try
            UpdateRemainingPayout()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    Private Sub txtExpense_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            ' Keystrokes pass through NumericCheck before they reach the box.
            NumericCheck(sender, e)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            NumericCheck(sender, e)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub txtTotalPayout_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        NumericCheck(sender, e)
    End Sub

    ''' <summary>
    ''' An empty box counts as "0". The text is reformatted as currency, and only when the amount
    ''' differs from the one remembered at GotFocus is it sent to EntryFee.UpdateExpense and the tab
    ''' refreshed. For example, changing 100 to 150 triggers both, while leaving 100 triggers
    ''' neither.
    ''' </summary>
    Public Sub txtExpense_LostFocus(sender As Object, e As EventArgs)
        Dim expenseText As String = "0"
        Try
            If CType(sender, TextBox).Text.Length > 0 Then
                expenseText = (CType(sender, TextBox).Text)
            End If
            Me.Expense.Text = CurrencyFormat(expenseText)

            If (_ExpenseTmp <> CDec(Me.Expense.Text)) Then
                Controller.Singleton.EntryFee.UpdateExpense(CType(Me.Expense.Text, Double))
                RefreshControls()
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub cbEntryFee_LostFocus(sender As Object, e As EventArgs)
        Try
            ' Same order as RefreshPayouts: total first, then the store and boxes, then the shared
            ' layout refresh.
            UpdateTotalPayout()
            UpdatePayouts()
            cbPayouts_click()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub RefreshPayouts()
        ' The total is recomputed first because LoadPayouts and cbPayouts_click decide through
        ' HaveData, which reads the total label.
        UpdateTotalPayout()
        UpdatePayouts()
        cbPayouts_click()
    End Sub

    ''' <summary>
    ''' Recomputes every stored payout, then copies the active ones into the boxes.
    ''' </summary>
    Private Sub UpdatePayouts()
        _PayoutObj.UpdateAllPayouts()
        LoadPayouts()
    End Sub

    ''' <summary>
    ''' Remembers the amount for the change test in txtExpense_LostFocus and shows it as a plain
    ''' number for editing. Selecting all makes typing replace the old value.
    ''' </summary>
    Public Sub txtExpense_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        _ExpenseTmp = CvrtToDec(CType(sender, TextBox).Text)
        Me.Expense.Text = (_ExpenseTmp)

        CType(sender, TextBox).SelectAll()

    End Sub

    ''' <summary>
    ''' Same pattern as the expense box, applied to the total label and _TotalPayoutTmp.
    ''' </summary>
    Public Sub txtTotalPayoutGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        _TotalPayoutTmp = CvrtToDec(CType(sender, TextBox).Text)
        Me.TotalPayout.Text = (_TotalPayoutTmp)
        CType(sender, TextBox).SelectAll()
    End Sub

    ''' <summary>
    ''' Writes the box's current value into the store under the active payout count and this place.
    ''' </summary>
    Private Function UpdatePayout(ByVal index As Integer) As Boolean
        UpdatePayout = False
        Try
            If index >= 0 And index <= MAX_PAYOUTS - 1 Then
                Dim tmpCnt As Integer = PayoutCnt - 1
                _PayoutObj(tmpCnt, index, True) = nmPayout(index).Value
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Stores the edited value, then redisplays it as read back through dropCents. It rechecks
    ''' ordering for all boxes and updates this place's percent against the current total.
    ''' </summary>
    Private Sub nmPayoutLostFocus(index As Integer)
        Try
            If Not frmClosing Then
                If HaveData() Then
                    UpdatePayout(index)
                    nmPayout(index).Value = PayoutValue(index)
                    VerifyAllPayouts()
                    UpdatePercent(index, nmPayout(index).Value, CvrtToDec(TotalPayout.Text))
                End If
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each wrapper maps its box to a zero-based place: nmPayout1 is place 0 through nmPayout8 at
    ''' place 7.
    ''' </summary>
    Public Sub nmPayout1_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(0)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub nmPayout2_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(1)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub nmPayout3_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(2)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub nmPayout4_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(3)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub nmPayout5_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(4)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub nmPayout6_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(5)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub nmPayout7_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(6)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub nmPayout8_LostFocus(sender As Object, e As EventArgs)
        Try
            nmPayoutLostFocus(7)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ordering colors are refreshed on every change. User edits write through to the store and
    ''' percents, while programmatic loads, marked by _bLoadingPayouts, only update the remaining
    ''' payout.
    ''' </summary>
    Private Sub nmPayout_ValueChanged(ByVal index As Integer)
        Try
            If Not frmClosing Then
                If HaveData() Then
                    VerifyAllPayouts()
                    Dim prevcnt As Integer = PayoutCnt - 1

                    If Not _bLoadingPayouts Then
                        nmPayout_ValueChangedWork(PayoutCnt, index)

                    Else
                        UpdateRemainingPayout()

                    End If

                End If
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the payout count as a parameter and uses count minus one as the store index. It then
    ''' writes the box value into the store, recomputes this place's percent against the total
    ''' label, and refreshes the remaining and net labels.
    ''' </summary>
    Public Sub nmPayout_ValueChangedWork(ByVal payoutCnt As Integer, ByVal index As Integer)

        Dim tmpCnt As Integer
        Dim totalPayoutText As String

        tmpCnt = payoutCnt - 1
        _PayoutObj(tmpCnt, index, True) = nmPayout(index).Value

        totalPayoutText = Me.TotalPayout.Text

        UpdatePercent(index, nmPayout(index).Value, CvrtToDec(totalPayoutText))

        UpdateRemainingPayout()

    End Sub


    ''' <summary>
    ''' Same zero-based mapping as the LostFocus wrappers.
    ''' </summary>
    Public Sub nmPayout1_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(0)
    End Sub

    Public Sub nmPayout2_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(1)
    End Sub

    Public Sub nmPayout3_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(2)
    End Sub

    Public Sub nmPayout4_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(3)
    End Sub

    Public Sub nmPayout5_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(4)
    End Sub

    Public Sub nmPayout6_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(5)
    End Sub

    Public Sub nmPayout7_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(6)
    End Sub

    Public Sub nmPayout8_ValueChanged(sender As Object, e As EventArgs)
        nmPayout_ValueChanged(7)
    End Sub


    ''' <summary>
    ''' Reads the stored payout for the active count, rounded according to dropCents. It returns 0
    ''' for an index outside 0 to MAX_PAYOUTS - 1 or after a logged error.
    ''' </summary>
    Private Function PayoutValue(ByVal index As Integer) As Decimal
        PayoutValue = 0
        Dim payout As Decimal = 0
        Try
            If index >= 0 And index <= MAX_PAYOUTS - 1 Then
                Dim tmpCnt As Integer = PayoutCnt - 1
                payout = _PayoutObj(tmpCnt, index, dropCents)
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            PayoutValue = payout
        End Try
    End Function

    ''' <summary>
    ''' Sums all eight boxes, each rounded, not just the active ones. EnablePayouts zeroes the boxes
    ''' past the active count, so in practice only active places contribute.
    ''' </summary>
    Private Function sumPayouts() As Decimal
        Try
            sumPayouts = 0
            For pay As Integer = 0 To MAX_PAYOUTS - 1
                sumPayouts += Roundit(_nmPayoutList(pay).Value)
            Next

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Function

    ''' <summary>
    ''' The common refresh: recompute the total, then rebuild the boxes and labels through
    ''' cbPayouts_click.
    ''' </summary>
    Private Sub RefreshControls()
        Try
            UpdateTotalPayout()
            cbPayouts_click()

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Restores only the back color of the active boxes, using the color captured in Initialize.
    ''' </summary>
    Private Sub ResetPayoutColor()
        For i As Integer = 0 To PayoutCnt - 1
            _nmPayoutList(i).BackColor = COLORTEXTBOX
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the store, then sets each active place from the form's percentage table for the
    ''' current count.
    ''' </summary>
    Private Sub LoadPercentages()

        Try
            _PayoutObj.UpdateAllPayouts()

            For start As Integer = 0 To PayoutCnt - 1
                UpdateValues(start, _MainFrm.GetPercent(PayoutCnt, start))
            Next

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the boxes and the remaining payout only when there is a positive total and a chosen
    ''' entry fee.
    ''' </summary>
    Private Sub Preload()

        Try
            If HaveData() Then
                LoadPayouts()
                UpdateRemainingPayout()
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Data exists only with a positive total label and an entry fee beyond index 0. The length
    ''' test comes first, and AndAlso stops there, so CDec never sees an empty string. Text that
    ''' cannot parse is logged and yields False.
    ''' </summary>
    Private Function HaveData() As Boolean
        HaveData = False
        Try
            If TotalPayout.Text.Length > 0 AndAlso CDec(TotalPayout.Text) > 0 AndAlso Me._MainFrm.cbEntryFee.SelectedIndex > 0 Then
                Return True
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' A request to enable is honored only with data; without data the control is left as it is. A
    ''' request to disable is always applied.
    ''' </summary>
    Private Sub SetPayoutCtrlState(ByVal index As Integer, ByVal state As Boolean)
        Dim enabled As Boolean = True
        Try
            If index >= 0 And index <= MAX_PAYOUTS - 1 Then
                If state = True Then
                    If Not HaveData() Then
                        enabled = False
                    End If
                End If

                If enabled Then
                    nmPayout(index).Enabled = state
                End If

            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The first loop enables places 0 through PayoutCnt, and the second disables and zeroes from
    ''' PayoutCnt through 7. With 3 payouts, boxes 0 to 2 end enabled and 3 to 7 end zeroed. With 0
    ''' payouts, all are disabled. With 8, place 8 is ignored by SetPayoutCtrlState and the second
    ''' loop is empty.
    ''' </summary>
    Private Sub EnablePayouts()
        Try
            Dim start As Integer
            If PayoutCnt > 0 Then
                start = PayoutCnt
            Else
                start = 0
            End If

            For i As Integer = 0 To start
                SetPayoutCtrlState(i, True)
            Next
            ' Zeroing unused boxes is programmatic, so ValueChanged must not store these zeros.
            _bLoadingPayouts = True
            For i As Integer = start To MAX_PAYOUTS - 1
                _nmPayoutList(i).BackColor = COLORTEXTBOX
                SetPayoutCtrlState(i, False)
                _nmPayoutList(i).Value = 0
                percentText(i) = "0"
            Next
            _bLoadingPayouts = False
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' After the percent setup page applies, the stored payouts and boxes are rebuilt from the new
    ''' percentages.
    ''' </summary>
    Public Sub ReturnFromPercentSetup_Apply()
        UpdatePayouts()
    End Sub

    Public Sub LoadPayouts()
        Dim tmpCnt As Integer
        Dim pCnt As Integer = PayoutCnt - 1


        Try
            If mblnFormActivated Then
                If HaveData() Then
                    ' Guards the store's count index, so a count of zero, which gives -1, loads
                    ' nothing.
                    If pCnt >= 0 And pCnt <= MAX_PAYOUTS - 1 Then
                        tmpCnt = PayoutCnt - 1
                        _bLoadingPayouts = True
                        Dim totalPayoutValue As Double = CDec(TotalPayout.Text)

                        For i As Integer = 0 To pCnt
                            ' Each active box gets the stored value rounded by dropCents, and its
                            ' label gets the form's percentage for this count and place.
                            nmPayout(i).SetValue = _PayoutObj(tmpCnt, i, dropCents)
                            percentText(i) = CStr(_MainFrm.GetPercent(PayoutCnt, i))

                        Next

                        _bLoadingPayouts = False
                    End If

                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Order matters. EnablePayouts zeroes unused places, Preload fills active ones,
    ''' VerifyAllPayouts recolors them, and UpdateRemainingPayout totals them, before the second
    ''' display is refreshed.
    ''' </summary>
    Public Sub cbPayouts_click()
        Try
            If mblnFormActivated Then
                EnablePayouts()
                Preload()
                VerifyAllPayouts()
                UpdateRemainingPayout()
                Controller.Singleton.RefreshDual = True
                Controller.Singleton.UpdateDualMonitor()
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub



    Private origRegion As Drawing.Region
    Private tabRect As Drawing.Rectangle


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the tooltip is released, and only on an explicit Dispose. The flag is set
        ' afterwards so later calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                _Tooltip.Dispose()
            End If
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
