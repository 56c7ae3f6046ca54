' Drives the entry-fee tab: a checkbox list view with one row per player showing key, player id
' and paid state, plus the fee, expense, net-payout and bump/wood fee controls. Rows are rebuilt
' from the player list's name hash through addToEntryFee, which also writes each row's paid state
' back to the player list. While a row is being added, _bLoadingView keeps lvEntryFeeItemCheck
' from reacting to checks set by code. A user click goes the other way: lvEntryFeeItemCheck stores
' the new state with setPaid and queues UpdateEntryFee to rebuild the list from it. Fee and
' expense changes feed CalculateNetPayout, which reads the fee from EntryFee and the expense total
' back from txtExpense, so both must be set before it runs.
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Drawing

Public Class cEntryFee
    Inherits cBaseListView

    ''' <summary>
    ''' Fee per player; CalculateNetPayout multiplies it by the tournament's TotalPlort, so it must
    ''' be assigned before that call.
    ''' </summary>
    Private _EntryFee As Double
    ''' <summary>
    ''' Set True before each net recalculation or payout refresh in this class and never reset here.
    ''' </summary>
    Private _UpdatePayout As Boolean
    Private _UpdateCustom As Boolean
    ''' <summary>
    ''' Starts Descending so the first column click sorts ascending; it flips on every click,
    ''' whichever column is clicked.
    ''' </summary>
    Private sort_order As SortOrder = SortOrder.Descending
    ''' <summary>
    ''' Starts True and is set True while addToEntryFee adds a row, so the ItemCheck handler skips
    ''' checks set by code; it drops back to False after each add.
    ''' </summary>
    Private _bLoadingView As Boolean = True

    Public Property EntryFee As Double
        Get
            Return _EntryFee
        End Get
        Set(value As Double)
            _EntryFee = value
        End Set
    End Property

    Public Property UpdateCustom As Boolean
        Get
            Return _UpdateCustom
        End Get
        Set(value As Boolean)
            _UpdateCustom = value
        End Set
    End Property

    Public Property UpdatePayout As Boolean
        Get
            Return _UpdatePayout
        End Get
        Set(value As Boolean)
            _UpdatePayout = value
        End Set
    End Property

    ''' <summary>
    ''' Columns are set up before any rows are added. Tooltips are turned on because each row's
    ''' tooltip carries the player's alias.
    ''' </summary>
    Sub New(frm As frmMain)
        MyBase.New(frm)
        Controller.PutColumnsOnEntryFeeGrid(frm)
        _MainFrm.lvEntryFee.ShowItemToolTips = True
        ' this is to stop the Handler from updating the Grid
        UpdateCustom = False
    End Sub


    ''' <summary>
    ''' With state True, every player is listed as paid without asking. With False, the user
    ''' confirms first and, on Yes, every player is listed unpaid. In both cases addToEntryFee also
    ''' stores that state in the player list.
    ''' </summary>
    Public Sub UpdateEntryFeeAll(Optional ByVal state As Boolean = True)

        Dim Players As IDictionaryEnumerator
        Dim i As Integer

        Dim strItem(4) As String
        Dim ret As MsgBoxResult

        Try

            If state Then
                ret = MsgBoxResult.Yes
            Else
                ret = cTopMostMessageBox.Show("Lose your Data?", "Are you sure you want to clear your data", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question)
            End If

            If ret = MsgBoxResult.Yes Then

                _MainFrm.lvEntryFee.BeginUpdate()
                _MainFrm.lvEntryFee.Items.Clear()

                Players = Controller.Singleton.PlayerList.NameHash.GetEnumerator

                Do While Players.MoveNext


                    ' CInt(True) is -1 in VB, so Abs gives 1 for paid and 0 for unpaid, the same
                    ' "1"/"0" text that addToEntryFee tests.
                    i = Math.Abs(CInt(state))

                    strItem(0) = ""
                    ' Field order is blank, hash value (player id), hash key, alias, paid flag;
                    ' addToEntryFee reorders these into the columns.
                    strItem(1) = Players.Current.Value
                    strItem(2) = Players.Current.Key
                    strItem(3) = Controller.Singleton.PlayerAlias.GetAlias(Players.Current.value)
                    strItem(4) = CStr(i)

                    addToEntryFee(strItem)

                Loop

            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

        ' These run after the Try block, so the list is still recolored and redrawn when building
        ' fails.
        AlternateColors(_MainFrm.lvEntryFee)
        _MainFrm.lvEntryFee.EndUpdate()
        _MainFrm.lvEntryFee.Refresh()

    End Sub

    Public Sub UpdateEntryFee()

        ' A SelectedIndex below 1 covers both no selection (-1) and the first entry (0), and both
        ' count as no entry fee.
        Dim noEntryFee As Boolean = IIf(_MainFrm.cbEntryFee.SelectedIndex < 1, True, False)

        UpdateEntryFeeBase(noEntryFee)

        ' Collecting fees is disabled while no fee is chosen.
        _MainFrm.grpCollectEntryFee.Enabled = Not noEntryFee

    End Sub

    ''' <summary>
    ''' Rebuilds every row from the paid state already stored in the player list, so checks survive
    ''' the rebuild. The Finally block still ends the update and recolors if a row fails.
    ''' </summary>
    Private Sub UpdateEntryFeeBase(Optional noEntryFee As Boolean = True)

        Dim Players As IDictionaryEnumerator
        Dim i As Integer
        Dim strItem(4) As String
        Dim strEntryFee As String

        Try

            _MainFrm.lvEntryFee.BeginUpdate()
            _MainFrm.lvEntryFee.Items.Clear()

            Players = Controller.Singleton.PlayerList.NameHash.GetEnumerator

            Do While Players.MoveNext

                ' After a click that checks a row, getPaid returns 1, which becomes "1" and so a
                ' checked black row.
                i = Controller.Singleton.PlayerList.getPaid(Players.Current.value)

                strItem(0) = ""
                strEntryFee = Controller.SmartFormat(Players.Current.Value)
                strItem(1) = strEntryFee
                strItem(2) = Players.Current.Key
                strItem(3) = Controller.Singleton.PlayerAlias.GetAlias(Players.Current.value)
                strItem(4) = CStr(i)

                addToEntryFee(strItem)

            Loop
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            AlternateColors(_MainFrm.lvEntryFee)
            _MainFrm.lvEntryFee.EndUpdate()
            _MainFrm.lvEntryFee.Refresh()
        End Try


    End Sub

    ''' <summary>
    ''' Maps fields (blank, id, key, alias, paid) onto the columns blank, key, id, paid, with the
    ''' alias as tooltip. Only the text "1" counts as paid; anything else gives an unchecked red
    ''' row.
    ''' </summary>
    Private Sub addToEntryFee(ByVal fields() As String)

        Dim lvi As ListViewItem
        Dim strItems(4) As String
        Dim itemColor As Color

        Try
            ' Setting Checked below raises ItemCheck, and this flag makes the handler ignore it.
            _bLoadingView = True
            strItems(0) = fields(0)
            strItems(1) = fields(2)
            strItems(2) = fields(1)
            strItems(3) = fields(4)

            lvi = New ListViewItem(strItems)
            lvi.ToolTipText = fields(3)
            If fields(4) = "1" Then
                lvi.Checked = True
                itemColor = Color.Black
            Else
                lvi.Checked = False
                itemColor = COLORRED
            End If
            lvi.ForeColor = itemColor
            lvi = _MainFrm.lvEntryFee.Items.Add(lvi)
            ' Writes the shown state back to the player list, so rows built by UpdateEntryFeeAll
            ' also change the stored paid state. CInt throws on non-numeric text, which the Catch
            ' below handles.
            Controller.Singleton.PlayerList.setPaid(Controller.SmartFormat(fields(1)), CInt(fields(4)))
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            _bLoadingView = False
        End Try

    End Sub

    ''' <summary>
    ''' Returns the player's stored paid value converted to text.
    ''' </summary>
    Private Function GetPaidState(ByVal playerId As Integer) As String

        Dim bAmountPaid As String = ""

        bAmountPaid = Controller.Singleton.PlayerList.getPaid(playerId)

        Return bAmountPaid

    End Function

    ''' <summary>
    ''' Recolors only subitem 1, the key column: black when checked, red otherwise, without
    ''' rebuilding any rows.
    ''' </summary>
    Private Sub UpdateEntryFeeColors()

        Dim intIndex As Integer
        Dim itemColor As Color

        Try
            _MainFrm.lvEntryFee.BeginUpdate()
            With _MainFrm.lvEntryFee.Items
                For intIndex = 0 To .Count - 1
                    With .Item(intIndex)
                        If .Checked Then
                            itemColor = Color.Black
                        Else
                            itemColor = COLORRED
                        End If
                        .SubItems(1).ForeColor = itemColor
                    End With
                Next
            End With
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

        _MainFrm.lvEntryFee.EndUpdate()
        _MainFrm.lvEntryFee.Refresh()

    End Sub

    ''' <summary>
    ''' Handles a user's check click by storing the new CheckState as the paid value. Checked is 1
    ''' and Unchecked is 0, which matches the "1" test in addToEntryFee.
    ''' </summary>
    Public Sub lvEntryFeeItemCheck(ByVal sender As Object, e As ItemCheckEventArgs)

        Dim lv As ListView
        Dim playerId As Integer
        Dim lvi As ListViewItem
        Dim itemColor As Color

        Try
            ' this stops from beeing triggered every time
            ' a new player is being added to the list
            ' only when user clicks on checkbox
            ' did it this way so the lstview would not lose its formating
            ' when we used begin and end updates
            If Not _bLoadingView Then

                lv = CType(sender, ListView)
                If e.Index >= 0 Then
                    lvi = lv.Items(e.Index)
                    ' Subitem 2 holds the player id text placed there by addToEntryFee, and it is
                    ' converted implicitly to Integer.
                    playerId = lvi.SubItems(2).Text
                    Controller.Singleton.PlayerList.setPaid(Controller.SmartFormat(playerId), e.NewValue)
                    If e.NewValue = CheckState.Checked Then
                        itemColor = Color.Black
                    Else
                        itemColor = COLORRED
                    End If
                    lvi.ForeColor = itemColor
                End If
                ' The list is rebuilt only after setPaid has stored the new state, so getPaid
                ' returns the value just clicked, and only once the check itself is done: Mono
                ' still sets the clicked item's state after this handler returns.
                CType(sender, ListView).BeginInvoke(New MethodInvoker(AddressOf UpdateEntryFee))
            End If
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Column 0 holds only the checkbox and has blank text, so a click on it sorts on column 3, the
    ''' paid flag, instead.
    ''' </summary>
    Public Sub lvEntryFee_ColumnClick(sender As Object, e As ColumnClickEventArgs)

        Dim column As Integer

        If sort_order = SortOrder.Descending Then
            sort_order = SortOrder.Ascending
        Else
            sort_order = SortOrder.Descending
        End If

        If e.column = 0 Then
            column = 3
        Else
            column = e.column
        End If

        MyColumn_Click(sender, column, sort_order)

    End Sub

    ''' <summary>
    ''' Sorts on the paid column ascending, then reapplies AlternateColors to the new row order.
    ''' </summary>
    Private Sub SortOnPaid()

        Try

            _MainFrm.lvEntryFee.BeginUpdate()
            _MainFrm.lvEntryFee.ListViewItemSorter = New ListViewComparer(3, SortOrder.Ascending)
            _MainFrm.lvEntryFee.Sort()
            AlternateColors(_MainFrm.lvEntryFee)
            _MainFrm.lvEntryFee.EndUpdate()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try


    End Sub

    ''' <summary>
    ''' The selected item is a DictionaryEntry whose Value is the fee. EntryFee is set first because
    ''' CalculateNetPayout reads it, and the tournament's fee is set before RefreshPayout runs.
    ''' </summary>
    Public Sub cbEntryFee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim selectedFee As DictionaryEntry
        Dim dic As DictionaryEntry

        selectedFee = CType(CType(sender, ComboBox).SelectedItem, DictionaryEntry)

        Try

            EntryFee = CDbl(selectedFee.Value)

            CalculateNetPayout()

            Controller.Singleton.EntryFee.UpdateEntryFee()

            dic = CType(Me._MainFrm.cbEntryFee.SelectedItem, DictionaryEntry)

            Controller.Singleton.Tournament.EntryFee = CDbl(dic.Value)
            UpdatePayout = True
            Controller.Singleton.PayoutState.RefreshPayout()

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces all expenses with one amount: slots 0 through ExpenseCnt are cleared, then the last
    ''' slot gets otherExpense. With ExpenseCnt 3 and 25, slots 0 to 2 are 0, slot 3 is 25 and the
    ''' total is 25.
    ''' </summary>
    Public Sub UpdateExpense(ByVal otherExpense As Double)

        Dim i As Integer
        Dim customExpense As Integer
        Dim currency As String

        customExpense = Controller.Singleton.Tournament.ExpenseCnt
        Controller.Singleton.Tournament.Expenses = 0
        For i = 0 To Controller.Singleton.Tournament.ExpenseCnt
            Controller.Singleton.Tournament.Expense(i) = 0
        Next

        Controller.Singleton.Tournament.Expense(customExpense) = otherExpense
        Controller.Singleton.Tournament.Expenses = otherExpense
        currency = FormatCurrency(Controller.Singleton.Tournament.Expenses, 2)
        ' CalculateNetPayout reads the expense total back from this text, so it must be written
        ' first.
        _MainFrm.txtExpense.Text = currency
        UpdatePayout = True
        CalculateNetPayout()

    End Sub

    ''' <summary>
    ''' Opens the expense dialog preloaded with the current slots. On OK, each numeric entry
    ''' replaces its slot, and the total is the sum of all slots. A slot the dialog leaves
    ''' non-numeric keeps its old value and is still counted.
    ''' </summary>
    Public Sub btnExpenses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim newExpenseForm As New frmExpenses(_MainFrm)
        Dim expenseForm As frmExpenses = newExpenseForm
        Dim i As Integer
        Dim currency As String


        For i = 0 To Controller.Singleton.Tournament.ExpenseCnt
            If IsNumeric(Controller.Singleton.Tournament.Expense(i)) Then
                expenseForm.AddExpense(i, Controller.Singleton.Tournament.Expense(i))
            End If
        Next

        If expenseForm.ShowDialog = Windows.Forms.DialogResult.OK Then

            Controller.Singleton.Tournament.Expenses = 0

            For i = 0 To Controller.Singleton.Tournament.ExpenseCnt
                If IsNumeric(expenseForm(i)) Then
                    Controller.Singleton.Tournament.Expense(i) = CDbl(expenseForm(i))
                End If
                Controller.Singleton.Tournament.Expenses =
                    Controller.Singleton.Tournament.Expenses + Controller.Singleton.Tournament.Expense(i)
            Next
            currency = FormatCurrency(Controller.Singleton.Tournament.Expenses, 2)
            _MainFrm.txtExpense.Text = currency
            UpdatePayout = True
            CalculateNetPayout()
            Controller.Singleton.PayoutState.RefreshPayout()
        End If
        newExpenseForm.Close()
        newExpenseForm.Dispose()

        ' This runs whether the dialog was accepted or cancelled.
        Controller.Singleton.PayoutState.ApplyExpenses()

        expenseForm = Nothing

    End Sub

    ''' <summary>
    ''' Net is the fee times TotalPlort minus the expense text, and an empty text counts as 0. For
    ''' example, fee 10, TotalPlort 12 and expenses 25 give 95 on green, while expenses of 150 give
    ''' -30 on red.
    ''' </summary>
    Private Sub CalculateNetPayout()
        Dim expenses As Double = 0.0
        Dim net As Double
        Dim green As Color
        Dim red As Color
        Dim netColor As Color

        green = COLORGREEN
        red = COLORRED
        If Len(_MainFrm.txtExpense.Text) Then
            expenses = CDec(_MainFrm.txtExpense.Text)
        End If
        net = CDec(EntryFee) * CDec(Controller.Singleton.Tournament.TotalPlort) - expenses

        netColor = IIf(net >= 0.0, green, red)
        _MainFrm.lblNetPayout.BackColor = netColor
        _MainFrm.lblTotalPayout.BackColor = netColor
        _MainFrm.lblNetPayout.Text = FormatCurrency(net, 2)

    End Sub

    ''' <summary>
    ''' Stores the selected bump fee on the tournament, then recomputes the jackpot bumps.
    ''' </summary>
    Public Sub cbBumpFee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim bumpFee As DictionaryEntry
        bumpFee = CType(CType(sender, ComboBox).SelectedItem, DictionaryEntry)
        Controller.Singleton.Tournament.BumpFee = CDec(bumpFee.Value)
        Controller.Singleton.Helper.UpdateJackpotBumps()

    End Sub

    ''' <summary>
    ''' Follows the same pattern for the wood fee, then recomputes the jackpot woods.
    ''' </summary>
    Public Sub cbWoodFee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim bumpFee As DictionaryEntry
        bumpFee = CType(CType(sender, ComboBox).SelectedItem, DictionaryEntry)
        Controller.Singleton.Tournament.WoodFee = CDec(bumpFee.Value)
        Controller.Singleton.Helper.UpdateJackpotWoods()

    End Sub


End Class
