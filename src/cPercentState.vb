''' <summary>
''' Keeps eight rows of percentage spinners on the main form in step with saved settings and with an
''' in-memory copy of the last applied values; row N holds N controls. Initialize gathers the
''' controls into per-row collections, fills them from settings by control name, then copies their
''' rounded values into _curPercentList, which getPercent and setPercent address by 1-based row.
''' Each ValueChanged handler calls UpdateRow for its row, which narrows every control's limits so
''' the row stays strictly descending and recolours the row's total label; Apply is enabled only
''' while every non-empty total reads 100. Apply persists the control values under both the control
''' names and curPercentRRCC keys, Cancel reloads the controls from settings, and Default loads the
''' dflt settings without saving.
''' </summary>
Public Class cPercentState
    Implements IDisposable
    Private _MainFrm As frmMain = Nothing
    ''' <summary>
    ''' Gates CheckAllTotals, which returns True while this is False; Initialize sets it before the
    ''' first load so the Apply button reflects the real totals from then on.
    ''' </summary>
    Private _formLoaded As Boolean = False
    Private exitCode As Boolean = True
    ''' <summary>
    ''' While True, UpdateRow skips AdjustMaxMin so a bulk load can assign values without each
    ''' control being clamped against neighbours that still hold old values; only the totals are
    ''' refreshed.
    ''' </summary>
    Private _suspendLimits As Boolean = False

    ''' <summary>
    ''' Row N (01..08) holds N controls, in the order Load_Controls adds them; that order is the
    ''' column index used by every other method and by the settings key names.
    ''' </summary>
    Private _PercentCtrlList01 As New GenCollection(Of NumericUpDown)
    Private _PercentCtrlList02 As New GenCollection(Of NumericUpDown)
    Private _PercentCtrlList03 As New GenCollection(Of NumericUpDown)
    Private _PercentCtrlList04 As New GenCollection(Of NumericUpDown)
    Private _PercentCtrlList05 As New GenCollection(Of NumericUpDown)
    Private _PercentCtrlList06 As New GenCollection(Of NumericUpDown)
    Private _PercentCtrlList07 As New GenCollection(Of NumericUpDown)
    Private _PercentCtrlList08 As New GenCollection(Of NumericUpDown)
    ''' <summary>
    ''' The eight row collections in row order, so index 0..7 selects a row; elements come back as
    ''' Object and are assigned to typed variables by the callers.
    ''' </summary>
    Private _PercentCtrlLists As New ArrayList

    ''' <summary>
    ''' One total label per row, index 0..7 matching _PercentCtrlLists.
    ''' </summary>
    Private _PercentTotalList As New GenCollection(Of Label)

    ' Current Settings
    Private _curPercentList01 As New List(Of Decimal)
    ''' <summary>
    ''' Each list mirrors one row of controls after LoadCurrentPercentages, holding rounded
    ''' whole-number values; it only changes on Apply, LoadCurrentPercentages, setPercent or
    ''' LoadCurrentPercent, not on every spinner edit.
    ''' </summary>
    Private _curPercentList02 As New List(Of Decimal)
    Private _curPercentList03 As New List(Of Decimal)
    Private _curPercentList04 As New List(Of Decimal)
    Private _curPercentList05 As New List(Of Decimal)
    Private _curPercentList06 As New List(Of Decimal)
    Private _curPercentList07 As New List(Of Decimal)
    Private _curPercentList08 As New List(Of Decimal)
    ''' <summary>
    ''' Filled by LoadCurrentPercentList with the eight row lists in order; it must be filled before
    ''' any method that indexes it, or those calls fail into ErrorRoutine.
    ''' </summary>
    Public _curPercentList As New ArrayList

    Private _Tooltip As New ToolTip

    ''' <summary>
    ''' Only stores the form; no controls are touched until Initialize runs.
    ''' </summary>
    Public Sub New(main As frmMain)
        _MainFrm = main
    End Sub

    Public Sub Initialize()
        ' The order matters: every later step indexes the control collections built by
        ' Load_Controls, and LoadCurrentPercentages indexes the outer list that
        ' LoadCurrentPercentList builds.
        Try
            ' Define Controls
            _formLoaded = True
            Load_Controls()

            ' Controls get their saved values first, so the in-memory lists filled below start
            ' from the saved state rather than the designer defaults.
            Load_Settings()

            Tooltips()
            LoadCurrentPercentList()

            LoadCurrentPercentages()
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Sub frmPercentSetup_Activated(sender As Object, e As EventArgs)
        ' Puts the cursor on the single control of the first row whenever the form is activated.
        _MainFrm.percent0101.Focus()
    End Sub

    Private Sub LoadCurrentPercentList()
        Try
            ' Cleared first so repeated calls still leave exactly eight entries, one per row.
            _curPercentList.Clear()
            _curPercentList.Add(_curPercentList01)
            _curPercentList.Add(_curPercentList02)
            _curPercentList.Add(_curPercentList03)
            _curPercentList.Add(_curPercentList04)
            _curPercentList.Add(_curPercentList05)
            _curPercentList.Add(_curPercentList06)
            _curPercentList.Add(_curPercentList07)
            _curPercentList.Add(_curPercentList08)

        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Public Sub LoadCurrentPercentages()
        Try
            ' Each row list is emptied and refilled, so afterwards its length equals that row's
            ' control count, e.g. row index 3 holds four values.
            For index = 0 To 7 Step 1
                Dim curList As List(Of Decimal) = _curPercentList(index)
                curList.Clear()
                curList.AddRange(GetList(index))
            Next
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Public Sub setFocusCtrl()
        _MainFrm.percent0101.Focus()
    End Sub
    Private Sub Tooltips()
        Try
            ' Sets the Tooltips for each control
            Dim ndx As Integer
            Dim curCtrlList As GenCollection(Of NumericUpDown)
            ' Every percentage control across all eight rows gets the same tooltip text.
            For index = 0 To 7 Step 1
                curCtrlList = _PercentCtrlLists(index)
                For ndx = 0 To curCtrlList.Count - 1
                    _Tooltip.SetToolTip(curCtrlList(ndx), "Enter Percentage")
                Next
            Next
            _Tooltip.SetToolTip(_MainFrm.btnDefault, "Load Default Percentages")
            _Tooltip.SetToolTip(_MainFrm.btnApply, "Apply current Percentages")
            _Tooltip.SetToolTip(_MainFrm.ButtonCancel, "Cancel, without saving changes")
            _Tooltip.SetToolTip(_MainFrm.btnHelpPercent, "Help")


        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub Load_Controls()
        Try


            ' Only the outer list is cleared; the row collections and the label list are appended
            ' to, so each call adds the same controls again.
            _PercentCtrlLists.Clear()
            _PercentCtrlList01.Add(_MainFrm.percent0101)

            _PercentCtrlLists.Add(_PercentCtrlList01)

            _PercentCtrlList02.Add(_MainFrm.percent0201)
            _PercentCtrlList02.Add(_MainFrm.percent0202)

            _PercentCtrlLists.Add(_PercentCtrlList02)

            _PercentCtrlList03.Add(_MainFrm.percent0301)
            _PercentCtrlList03.Add(_MainFrm.percent0302)
            _PercentCtrlList03.Add(_MainFrm.percent0303)

            _PercentCtrlLists.Add(_PercentCtrlList03)

            _PercentCtrlList04.Add(_MainFrm.percent0401)
            _PercentCtrlList04.Add(_MainFrm.percent0402)
            _PercentCtrlList04.Add(_MainFrm.percent0403)
            _PercentCtrlList04.Add(_MainFrm.percent0404)

            _PercentCtrlLists.Add(_PercentCtrlList04)

            _PercentCtrlList05.Add(_MainFrm.percent0501)
            _PercentCtrlList05.Add(_MainFrm.percent0502)
            _PercentCtrlList05.Add(_MainFrm.percent0503)
            _PercentCtrlList05.Add(_MainFrm.percent0504)
            _PercentCtrlList05.Add(_MainFrm.percent0505)

            _PercentCtrlLists.Add(_PercentCtrlList05)

            _PercentCtrlList06.Add(_MainFrm.percent0601)
            _PercentCtrlList06.Add(_MainFrm.percent0602)
            _PercentCtrlList06.Add(_MainFrm.percent0603)
            _PercentCtrlList06.Add(_MainFrm.percent0604)
            _PercentCtrlList06.Add(_MainFrm.percent0605)
            _PercentCtrlList06.Add(_MainFrm.percent0606)

            _PercentCtrlLists.Add(_PercentCtrlList06)

            _PercentCtrlList07.Add(_MainFrm.percent0701)
            _PercentCtrlList07.Add(_MainFrm.percent0702)
            _PercentCtrlList07.Add(_MainFrm.percent0703)
            _PercentCtrlList07.Add(_MainFrm.percent0704)
            _PercentCtrlList07.Add(_MainFrm.percent0705)
            _PercentCtrlList07.Add(_MainFrm.percent0706)
            _PercentCtrlList07.Add(_MainFrm.percent0707)

            _PercentCtrlLists.Add(_PercentCtrlList07)

            _PercentCtrlList08.Add(_MainFrm.percent0801)
            _PercentCtrlList08.Add(_MainFrm.percent0802)
            _PercentCtrlList08.Add(_MainFrm.percent0803)
            _PercentCtrlList08.Add(_MainFrm.percent0804)
            _PercentCtrlList08.Add(_MainFrm.percent0805)
            _PercentCtrlList08.Add(_MainFrm.percent0806)
            _PercentCtrlList08.Add(_MainFrm.percent0807)
            _PercentCtrlList08.Add(_MainFrm.percent0808)

            _PercentCtrlLists.Add(_PercentCtrlList08)

            ' Labels are added in row order so _PercentTotalList(i) is the total for
            ' _PercentCtrlLists(i).
            _PercentTotalList.Add(_MainFrm.percentTotal01)
            _PercentTotalList.Add(_MainFrm.percentTotal02)
            _PercentTotalList.Add(_MainFrm.percentTotal03)
            _PercentTotalList.Add(_MainFrm.percentTotal04)
            _PercentTotalList.Add(_MainFrm.percentTotal05)
            _PercentTotalList.Add(_MainFrm.percentTotal06)
            _PercentTotalList.Add(_MainFrm.percentTotal07)
            _PercentTotalList.Add(_MainFrm.percentTotal08)

        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub DefaultSetup()

        ' Set All values to their defaults
        _suspendLimits = True
        ' Limits stay suspended for the whole batch: each assignment raises ValueChanged, and
        ' without the flag a control could be clamped against a neighbour that has not received
        ' its default yet.
        UpdateValues(0, 0, My.Settings.dfltpercent0101)

        UpdateValues(1, 0, My.Settings.dfltpercent0201)
        UpdateValues(1, 1, My.Settings.dfltpercent0202)

        UpdateValues(2, 0, My.Settings.dfltpercent0301)
        UpdateValues(2, 1, My.Settings.dfltpercent0302)
        UpdateValues(2, 2, My.Settings.dfltpercent0303)

        UpdateValues(3, 0, My.Settings.dfltpercent0401)
        UpdateValues(3, 1, My.Settings.dfltpercent0402)
        UpdateValues(3, 2, My.Settings.dfltpercent0403)
        UpdateValues(3, 3, My.Settings.dfltpercent0404)

        UpdateValues(4, 0, My.Settings.dfltpercent0501)
        UpdateValues(4, 1, My.Settings.dfltpercent0502)
        UpdateValues(4, 2, My.Settings.dfltpercent0503)
        UpdateValues(4, 3, My.Settings.dfltpercent0504)
        UpdateValues(4, 4, My.Settings.dfltpercent0505)

        UpdateValues(5, 0, My.Settings.dfltpercent0601)
        UpdateValues(5, 1, My.Settings.dfltpercent0602)
        UpdateValues(5, 2, My.Settings.dfltpercent0603)
        UpdateValues(5, 3, My.Settings.dfltpercent0604)
        UpdateValues(5, 4, My.Settings.dfltpercent0605)
        UpdateValues(5, 5, My.Settings.dfltpercent0606)

        UpdateValues(6, 0, My.Settings.dfltpercent0701)
        UpdateValues(6, 1, My.Settings.dfltpercent0702)
        UpdateValues(6, 2, My.Settings.dfltpercent0703)
        UpdateValues(6, 3, My.Settings.dfltpercent0704)
        UpdateValues(6, 4, My.Settings.dfltpercent0705)
        UpdateValues(6, 5, My.Settings.dfltpercent0706)
        UpdateValues(6, 6, My.Settings.dfltpercent0707)

        UpdateValues(7, 0, My.Settings.dfltpercent0801)
        UpdateValues(7, 1, My.Settings.dfltpercent0802)
        UpdateValues(7, 2, My.Settings.dfltpercent0803)
        UpdateValues(7, 3, My.Settings.dfltpercent0804)
        UpdateValues(7, 4, My.Settings.dfltpercent0805)
        UpdateValues(7, 5, My.Settings.dfltpercent0806)
        UpdateValues(7, 6, My.Settings.dfltpercent0807)
        UpdateValues(7, 7, My.Settings.dfltpercent0808)
        _suspendLimits = False
        ' With the flag cleared, each row's limits are rebuilt from the finished values and its
        ' total label and the Apply button are refreshed; nothing is saved until Apply.
        For row As Integer = 0 To 7
            UpdateRow(row)
        Next

    End Sub

    Public Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Copies the spinner values into the in-memory lists before saving, so those lists are
        ' sized to match the controls and Save_Settings can overwrite their entries.
        LoadCurrentPercentages()
        Save_Settings()
        _MainFrm.tabPayout.SelectedIndex = 0   ' Change to first page
        _MainFrm.ReturnFromPercentSetup_Apply()
    End Sub

    Public Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Discards unapplied edits by reloading the controls from the saved settings; the
        ' in-memory lists keep the last applied values.
        Load_Settings()
        _MainFrm.tabPayout.SelectedIndex = 0   ' Change to first page
    End Sub

    Public Sub btnDefault_Click(sender As Object, e As EventArgs)
        DefaultSetup()
    End Sub

    Private Sub UpdateValues(listIndex As Integer, index As Integer, percent As Decimal)
        Try
            ' listIndex is the 0-based row and index the 0-based column within it.
            Dim ctrls As GenCollection(Of NumericUpDown) = _PercentCtrlLists(listIndex)

            ' NumericUpDown rejects a Value outside Minimum..Maximum, and AdjustMaxMin may have
            ' left narrow limits; widening to 0..100 first lets any default in that range be
            ' assigned. Example: a control limited to 31..100 could not take 20 without this
            ' reset.
            ctrls(index).Maximum = 100
            ctrls(index).Minimum = 0
            ctrls(index).Value = percent
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Public Function getPercent(list As Integer, itemIndex As Integer) As Decimal
        ' list is 1-based while itemIndex is 0-based, so getPercent(3, 2) reads the third value of
        ' the third row.
        Dim cnt As Integer = list - 1
        Dim ret As Decimal = 0
        Try
            ' Any row outside 1..8 or column outside the stored list returns 0 instead of failing.
            If cnt >= 0 AndAlso cnt <= 7 Then
                Dim curList As List(Of Decimal) = _curPercentList(cnt)
                If itemIndex >= 0 AndAlso itemIndex < curList.Count Then
                    ret = curList(itemIndex)
                End If
            End If
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            getPercent = ret
        End Try
    End Function

    Public Function setPercent(list As Integer, itemIndex As Integer, percent As Decimal) As Boolean
        Dim cnt As Integer = list - 1
        Dim ret As Boolean = False
        Try
            ' A percent outside 0..100 or an out-of-range position changes nothing and returns
            ' False. Only the in-memory list is written; the controls and settings stay as they
            ' were.
            If percent >= 0 AndAlso percent <= 100 Then
                If cnt >= 0 AndAlso cnt <= 7 Then
                    Dim curList As List(Of Decimal) = _curPercentList(cnt)
                    If itemIndex >= 0 AndAlso itemIndex < curList.Count Then
                        curList(itemIndex) = percent
                        ret = True
                    End If
                End If
            End If
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            setPercent = ret
        End Try
    End Function

    Private Function GetList(index As Integer) As List(Of Decimal)
        Dim ret As New List(Of Decimal)
        Dim ctrls As GenCollection(Of NumericUpDown)
        Try
            ' A row outside 0..7 yields an empty list, which LoadCurrentPercentages then stores as
            ' an empty row.
            If index >= 0 AndAlso index <= 7 Then
                ctrls = _PercentCtrlLists(index)
                For ctrlNdx As Integer = 0 To ctrls.Count - 1
                    ' Convert.ToInt32 rounds each spinner value to the nearest whole number, ties
                    ' to even, so the stored lists hold whole numbers even if the controls allow
                    ' decimals.
                    ret.Add(Convert.ToInt32(ctrls(ctrlNdx).Value))
                Next
            End If
            Return ret
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            GetList = ret
        End Try
    End Function

    'Row values should now equal '100'
    Private Function SumRow(index As Integer) As Integer
        Dim ret As Integer = 0
        Dim ctrls As GenCollection(Of NumericUpDown)
        Try
            ' No bounds check here; an invalid row index throws and the total stays 0 after
            ' ErrorRoutine runs.
            ctrls = _PercentCtrlLists(index)
            For ndx As Integer = 0 To ctrls.Count - 1
                ' The running sum is stored as an Integer, so any fractional control value is
                ' rounded at each step.
                ret = ret + ctrls(ndx).Value
            Next
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            SumRow = ret
        End Try
    End Function

    Private Sub AddRow(index As Integer)
        ' An out-of-range row leaves the labels alone but still refreshes the Apply button.
        If index >= 0 And index <= 7 Then
            Dim Total As Integer = SumRow(index)
            ' The label text carries the total that CheckAllTotals later parses back with CInt.
            _PercentTotalList(index).Text = Total
            ' Red for any total other than 100, e.g. 60 + 30 gives 90 and turns red; exactly 100
            ' turns green.
            If Total <> 100 Then
                _PercentTotalList(index).BackColor = Common.COLORRED
            Else
                _PercentTotalList(index).BackColor = Common.COLORGREEN
            End If
        End If
        UpdateApplyButton()
    End Sub

    Private Sub UpdateApplyButton()
        ' Apply is enabled only while all row totals pass CheckAllTotals.
        _MainFrm.btnApply.Enabled = CheckAllTotals()
    End Sub

    Private Function CheckAllTotals() As Boolean
        Dim ret As Boolean = True
        Try
            ' Before Initialize sets _formLoaded the result stays True, so nothing is disabled
            ' during construction.
            If _formLoaded Then
                For ndx As Integer = 0 To 7
                    ' A blank label is treated as passing; the first row whose total is not 100
                    ' ends the loop with False.
                    If _PercentTotalList(ndx).Text.Length > 0 Then
                        If CInt(_PercentTotalList(ndx).Text) <> 100 Then
                            ret = False
                            Exit For
                        End If
                    End If
                Next

            End If
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            CheckAllTotals = ret
        End Try
    End Function

    Private Sub AdjustMaxMin(index As Integer)
        Try
            Dim ctrls As GenCollection(Of NumericUpDown) = _PercentCtrlLists(index)
            Dim Maximumval As Integer
            Dim Minimumval As Integer
            Dim ctrlNdx As Integer
            Dim ndx As Integer
            ' ctrlNdx is the last column of the row; the loop works left to right across all
            ' columns.
            ctrlNdx = ctrls.Count - 1

            For ndx = 0 To ctrlNdx
                If ndx < ctrlNdx Then
                    ' Each control must stay above its right-hand neighbour and below its
                    ' left-hand one, which keeps the row strictly descending. Example for values
                    ' 50, 30, 20: column 0 gets 31..100, column 1 gets 21..49, column 2 gets
                    ' 0..29.
                    Minimumval = ctrls(ndx + 1).Value + 1
                Else
                    Minimumval = 0
                End If
                ' When a new Minimum is above the current value, NumericUpDown raises the value to
                ' that Minimum, which raises ValueChanged and re-enters UpdateRow for the same
                ' row.
                ctrls(ndx).Minimum = Minimumval
                If ndx > 0 Then
                    Maximumval = ctrls(ndx - 1).Value - 1
                Else
                    ' The first column is capped at 100 and the last column is floored at 0, the
                    ' full percentage range.
                    Maximumval = 100
                End If
                ctrls(ndx).Maximum = Maximumval
            Next
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub UpdateRow(index As Integer)
        ' Limits are only recomputed outside a bulk load; totals and the Apply button are
        ' refreshed in both cases.
        If Not _suspendLimits Then AdjustMaxMin(index)
        AddRow(index)
    End Sub

#Region "Control Events"

    ''' <summary>
    ''' Each handler maps its control to a 0-based row: the control's two-digit row number minus
    ''' one, so percent0101 updates row 0.
    ''' </summary>
    Public Sub percent0101_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(0)
    End Sub
    Public Sub percent0201_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(1)
    End Sub
    Public Sub percent0202_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(1)
    End Sub
    Public Sub percent0301_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(2)
    End Sub
    Public Sub percent0302_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(2)
    End Sub
    Public Sub percent0303_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(2)
    End Sub
    Public Sub percent0401_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(3)
    End Sub
    Public Sub percent0402_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(3)
    End Sub
    Public Sub percent0403_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(3)
    End Sub
    Public Sub percent0404_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(3)
    End Sub
    Public Sub percent0501_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(4)
    End Sub
    Public Sub percent0502_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(4)
    End Sub
    Public Sub percent0503_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(4)
    End Sub
    Public Sub percent0504_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(4)
    End Sub
    Public Sub percent0505_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(4)
    End Sub
    Public Sub percent0601_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(5)
    End Sub
    Public Sub percent0602_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(5)
    End Sub
    Public Sub percent0603_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(5)
    End Sub
    Public Sub percent0604_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(5)
    End Sub
    Public Sub percent0605_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(5)
    End Sub
    Public Sub percent0606_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(5)
    End Sub
    Public Sub percent0701_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(6)
    End Sub
    Public Sub percent0702_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(6)
    End Sub
    Public Sub percent0703_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(6)
    End Sub
    Public Sub percent0704_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(6)
    End Sub
    Public Sub percent0705_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(6)
    End Sub
    Public Sub percent0706_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(6)
    End Sub
    Public Sub percent0707_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(6)
    End Sub
    Public Sub percent0801_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
    Public Sub percent0802_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
    Public Sub percent0803_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
    Public Sub percent0804_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
    Public Sub percent0805_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
    Public Sub percent0806_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
    Public Sub percent0807_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
    ''' <summary>
    ''' All eight controls of the last row share row index 7.
    ''' </summary>
    Public Sub percent0808_ValueChanged(sender As Object, e As EventArgs)
        UpdateRow(7)
    End Sub
#End Region

    Public Function GetCurPropertyName(list As Integer, item As Integer) As String
        ' Both numbers are written as two digits, so (3, 2) gives "curPercent0302"; callers pass
        ' 1-based row and column.
        Dim ret As String = String.Format("curPercent{0:00}{1:00}", list, item)
        Return ret
    End Function

    Public Function SaveCurPercent() As Boolean
        Dim ret As Boolean = False
        Try
            ' Loop creating a unique name for each settings value and saving its value
            Dim propName As String
            Dim row As Integer
            Dim col As Integer
            Dim curList As List(Of Decimal)
            ' Row and column are shifted to 1-based before building the key, matching
            ' GetCurPropertyName.
            For ctrlsNdx As Integer = 0 To 7
                row = ctrlsNdx + 1
                curList = _curPercentList(ctrlsNdx)
                For ndx As Integer = 0 To curList.Count - 1
                    col = ndx + 1
                    propName = GetCurPropertyName(row, col)
                    ' Writes only to the in-memory settings; persisting to disk needs
                    ' My.Settings.Save, which Save_Settings calls after this.
                    My.Settings(propName) = curList(ndx)
                Next
            Next
            ' True means every row was written without an exception.
            ret = True
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            SaveCurPercent = ret
        End Try
    End Function

    Public Function LoadCurPercent() As Boolean
        ' Make sure the current Percentages are defined with settings ...
        Dim tst As Integer = CInt(My.Settings(GetCurPropertyName(1, 1)))
        ' In that case the present spinner values are saved first, so the read below finds real
        ' values under every curPercent key.
        If tst < 0 Then
            Save_Settings()
        End If
        LoadCurPercent = LoadCurrentPercent()
    End Function

    Public Function LoadCurrentPercent() As Boolean
        Dim ret As Boolean = False
        Try
            Dim propName As String
            Dim row As Integer
            Dim col As Integer
            Dim curList As List(Of Decimal)
            For ctrlsNdx As Integer = 0 To 7
                row = ctrlsNdx + 1
                curList = _curPercentList(ctrlsNdx)
                ' Only entries that already exist are overwritten; a row list that is still empty
                ' reads nothing, so LoadCurrentPercentages must have sized the lists first.
                For ndx As Integer = 0 To curList.Count - 1
                    col = ndx + 1
                    propName = GetCurPropertyName(row, col)
                    ' CDec converts whatever type the setting holds into the Decimal stored in the
                    ' row list.
                    curList(ndx) = CDec(My.Settings(propName))
                Next
            Next
            ret = True
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            LoadCurrentPercent = ret
        End Try
    End Function

    Private Sub Save_Settings()
        Dim ctrls As GenCollection(Of NumericUpDown)
        Dim propName As String = ""
        Try
            Dim row As Integer
            Dim col As Integer
            Dim curList As List(Of Decimal)
            For ctrlsNdx As Integer = 0 To 7
                row = ctrlsNdx + 1
                curList = _curPercentList(ctrlsNdx)
                ctrls = _PercentCtrlLists(ctrlsNdx)
                ' Each control is written twice: under its own Name, which Load_Settings reads
                ' back, and under the curPercent key for its row and column.
                For ndx As Integer = 0 To ctrls.Count - 1
                    col = ndx + 1
                    propName = ctrls(ndx).Name
                    ' CInt stores the spinner value as a whole number under the control's name.
                    My.Settings(propName) = CInt(ctrls(ndx).Value)
                    propName = GetCurPropertyName(row, col)
                    ' Assigns by position, so the row list must already hold at least as many
                    ' entries as the row has controls.
                    curList(ndx) = ctrls(ndx).Value
                    My.Settings(propName) = ctrls(ndx).Value
                Next
            Next
            ' Writes the curPercent keys again from the row lists just updated, then the settings
            ' are persisted.
            SaveCurPercent()
            My.Settings.Save()
        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub Load_Settings()
        Dim ctrls As GenCollection(Of NumericUpDown)

        Dim propName As String = ""
        Try


            ' Suspends limit updates during the loop for the same reason as DefaultSetup.
            _suspendLimits = True
            For ctrlsNdx As Integer = 0 To 7
                ctrls = _PercentCtrlLists(ctrlsNdx)
                For ndx As Integer = 0 To ctrls.Count - 1
                    propName = ctrls(ndx).Name
                    ' The limits are reset before each value is assigned, for the same reason as
                    ' in UpdateValues. Each assignment raises ValueChanged; the row's limits are
                    ' re-tightened once every value is loaded.
                    ctrls(ndx).Maximum = 100
                    ctrls(ndx).Minimum = 0
                    ' The setting is looked up by the control's Name, the key Save_Settings
                    ' writes, and converted with CInt.
                    ctrls(ndx).Value = CInt(My.Settings(propName))
                Next
            Next
            ' With all values in place, each row gets its descending limits, total label colour
            ' and Apply state rebuilt.
            _suspendLimits = False
            For ctrlsNdx As Integer = 0 To 7
                UpdateRow(ctrlsNdx)
            Next

        Catch ex As Exception
            Common.ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            ' Cleared again here so an exception part-way through the load cannot leave limit
            ' updates switched off.
            _suspendLimits = False
        End Try
    End Sub
#Region "IDisposable Support"
    ''' <summary>
    ''' Set after the first Dispose so later calls do not dispose the tooltip again.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Releases the owned tooltip and records that Dispose has been called.
        If Not Me.disposedValue Then
            ' The tooltip is the only resource this class creates and releases; the form and its
            ' controls are left alone.
            If disposing Then
                _Tooltip.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Suppressing finalization leaves disposal to this explicit call.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
