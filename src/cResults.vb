''' <summary>
''' Fills the results tab's list views on frmMain: the winner standings, the players or teams who
''' owe bump and wood money, the jackpot breakdown and the payout grid. tbResults_Enter runs a full
''' refresh once a data file is loaded, calling UpdateWinnerGrid, UpdateBumpGrid,
''' UpdateJackpotDetailGrid, UpdatePayoutGrid and then the jackpot update. Each Update method clears
''' its grid and rebuilds it from Controller.Singleton collections between BeginUpdate and
''' EndUpdate, then reapplies alternating row colors. Bump rows pass through addToBumpGrid, which
''' shares the ProcessCheck flag with lvBumpView_ItemCheck so that only checks made outside the fill
''' are written back through UpdatePlayerPaid.
''' </summary>
Public Class cResults
    Inherits cBaseListView
    ''' <summary>
    ''' Cleared only while addToBumpGrid checks a row, so rows checked while the grid is being
    ''' filled never reach UpdatePlayerPaid, and every other check does.
    ''' </summary>
    Private ProcessCheck As Boolean = True
    Private myColor As Color = Color.DarkRed
    ''' <summary>
    ''' Direction used for the next bump-grid column sort; each header click flips it first, so
    ''' starting at Descending makes the first click sort ascending.
    ''' </summary>
    Private sort_order As SortOrder = SortOrder.Descending


    ''' <summary>
    ''' Column headers for the winner, bump, payout and lotto grids are set here, before any Update
    ''' method adds rows.
    ''' </summary>
    Public Sub New(_MainFrm As frmMain)
        MyBase.New(_MainFrm)
        Controller.PutColumnsOnWinnerGrid(_MainFrm)
        Controller.PutColumnsOnBumpGrid(_MainFrm)
        Controller.PutColumnsOnPayoutGrid(_MainFrm)
        Controller.PutColumnsOnLotto(_MainFrm)
    End Sub

    ''' <summary>
    ''' No rows are built here; the payout grid only gets its alternating colors reapplied.
    ''' </summary>
    Public Sub UpdatePayoutGrid()
        AlternateColors(_MainFrm.lvTourneyPayout)
    End Sub

    ''' <summary>
    ''' Rebuilds the bump grid with one row for each player in NameHash who has at least one bump or
    ''' wood. BumpColl is keyed by the formatted player ID plus a two-digit suffix: "00" is the bump
    ''' count, "01" the wood count and "02" the paid flag. A missing key counts as "0".
    ''' </summary>
    Public Sub UpdateBumpGrid()
        Dim A As String
        Dim InfoPlayerID As String
        Dim InfoPlayerMoney As String
        Dim InfoPlayerBumpCount As String
        Dim InfoPlayerWoodCount As String
        Dim InfoPlayerOnHook As Boolean
        ' Slots: 0 name, 1 amount owed, 2 bumps, 3 wood, 4 player ID, 5 paid flag. addToBumpGrid
        ' reads them by index, so this order must match.
        Dim CellText(5) As String

        Try
            _MainFrm.lvBumpView.BeginUpdate()
            _MainFrm.lvBumpView.Items.Clear()

            ' Each entry's Key is the name and its Value is the ID, and rows are added in the
            ' enumerator's order.
            Dim iter As IDictionaryEnumerator = Controller.Singleton.PlayerList.NameHash.GetEnumerator
            Dim lv_player_row As Object
            While iter.MoveNext
                lv_player_row = iter.Current
                InfoPlayerID = Controller.SmartFormat(lv_player_row.Value)
                A = InfoPlayerID & "00"
                If Controller.Singleton.BumpColl.ContainsKey(A) Then
                    InfoPlayerBumpCount = Controller.Singleton.BumpColl(A)
                Else
                    InfoPlayerBumpCount = "0"
                End If

                A = InfoPlayerID & "01"
                If Controller.Singleton.BumpColl.ContainsKey(A) Then
                    InfoPlayerWoodCount = Controller.Singleton.BumpColl(A)
                Else
                    InfoPlayerWoodCount = "0"
                End If

                A = InfoPlayerID & "02"
                If Controller.Singleton.BumpColl.ContainsKey(A) Then
                    InfoPlayerMoney = Controller.Singleton.BumpColl(A)
                Else
                    InfoPlayerMoney = "0"
                End If

                ' A player is on the hook when either count is numeric and above zero, so 0 bumps
                ' and 2 wood still gives a row.
                If (((IsNumeric(InfoPlayerBumpCount)) And (CInt(InfoPlayerBumpCount) > 0)) _
                    Or ((IsNumeric(InfoPlayerWoodCount)) And (CInt(InfoPlayerWoodCount) > 0))) Then
                    InfoPlayerOnHook = True
                Else
                    InfoPlayerOnHook = False
                End If

                If InfoPlayerOnHook Then
                    CellText(0) = lv_player_row.Key
                    ' Owed amount = BumpFee × bumps + WoodFee × wood. For example, a fee of 1.00
                    ' with 3 bumps plus 0.50 with 2 wood gives 4.00, formatted with the default
                    ' digits, a leading zero and parentheses for negatives.
                    CellText(1) = FormatCurrency(Controller.Singleton.Tournament.BumpFee * CDec(InfoPlayerBumpCount) + Controller.Singleton.Tournament.WoodFee * CDec(InfoPlayerWoodCount), -1, TriState.True, TriState.True)
                    CellText(2) = InfoPlayerBumpCount
                    CellText(3) = InfoPlayerWoodCount
                    CellText(4) = InfoPlayerID
                    CellText(5) = InfoPlayerMoney
                    ' The same CellText array is reused for every player, and addToBumpGrid copies
                    ' its values into the new row before the next pass overwrites them.
                    addToBumpGrid(CellText)
                End If
            End While
        Catch excep As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, excep)
        Finally
            ' Because this is in Finally, the grid is unfrozen and recolored even when the loop
            ' fails partway.
            AlternateColors(_MainFrm.lvBumpView)
            _MainFrm.lvBumpView.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Adds one bump row from the UpdateBumpGrid slot layout. Tag keeps the player ID that
    ''' lvBumpView_ItemCheck later converts with CInt. The visible columns are name, alias, amount,
    ''' bumps, wood and ID. Paid rows start checked and black, and all other rows start red.
    ''' </summary>
    Public Sub addToBumpGrid(ByVal fields() As String)

        Dim myLvColor As Color
        Dim myitem As ListViewItem = _MainFrm.lvBumpView.Items.Add(fields(0))
        myitem.Tag = fields(4)

        ' fields(4) must be a numeric ID, because CInt is applied to it here and again for the
        ' alias column.
        myitem.ToolTipText = Controller.Singleton.PlayerAlias.GetAlias(CInt(fields(4)))
        ' Only the exact text "1" counts as paid.
        If fields(5) = "1" Then
            ' A tick set by code is not a user's, so ItemCheck must not act on it.
            ProcessCheck = False
            myitem.Checked = True
            ProcessCheck = True
            myLvColor = Color.Black
        Else
            myLvColor = COLORRED
        End If
        myitem.ForeColor = myLvColor
        myitem.SubItems.Add(Controller.Singleton.PlayerAlias.GetAlias(CInt(fields(4))))

        myitem.SubItems.Add(fields(1))
        myitem.SubItems.Add(fields(2))
        myitem.SubItems.Add(fields(3))
        myitem.SubItems.Add(fields(4))

        myitem = Nothing
        _MainFrm.lvBumpView.Refresh()
    End Sub

    ''' <summary>
    ''' Sets each row to green when checked and red otherwise. On error, control jumps to exitsub,
    ''' so EndUpdate still runs.
    ''' </summary>
    Public Sub UpdateBumpGridColors()
        On Error GoTo exitsub
        _MainFrm.lvBumpView.BeginUpdate()
        With _MainFrm.lvBumpView.Items
            For I As Integer = 0 To .Count - 1
                If .Item(I).Checked Then
                    .Item(I).ForeColor = COLORGREEN
                Else
                    .Item(I).ForeColor = COLORRED
                End If
            Next
        End With
        _MainFrm.lvBumpView.Refresh()
exitsub:
        _MainFrm.lvBumpView.EndUpdate()
    End Sub


    ''' <summary>
    ''' ScoreState.Refresh is held False for the whole rebuild and then set to True, whatever its
    ''' value was before.
    ''' </summary>
    Public Sub chkDropCents_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Controller.Singleton.ScoreState.Refresh = False
        UpdateWinnerGrid()
        Controller.Singleton.ScoreState.Refresh = True
    End Sub

    ''' <summary>
    ''' Walks SortedScores in order, where each key is a player ID and each value a score.
    ''' InfoPlayer is the zero-based position used to fetch that place's payout, PrevSortedCount is
    ''' the displayed rank, and non-blank payouts are summed into the total label.
    ''' </summary>
    Public Sub UpdateWinnerGrid()
        Dim InfoPlayer As Integer
        Dim InfoPlayerID As String
        Dim InfoPlayerLone As String
        Dim InfoPlayerLoneNum As Integer
        Dim InfoTotalPayout As Decimal
        Dim PrevScore As Integer
        Dim PrevSortedCount As Integer
        Dim InfoPlayerAlpha As String = ""
        Dim InfoPlayerPayout As String
        Dim CellText(5) As String

        Try
            _MainFrm.lvWinnerView.BeginUpdate()
            ' This must run before SortedScores is read so the rows match the current scores.
            Controller.Singleton.UpdateSortedScores()
            _MainFrm.lvWinnerView.Items.Clear()
            PrevScore = 0
            InfoPlayer = -1
            PrevSortedCount = 0

            For Each kv As KeyValuePair(Of Integer, Integer) In Controller.Singleton.SortedScores
                InfoPlayer += 1
                ' The payout is fetched by position, not by rank, so two players tied at rank 1
                ' get the payouts for positions 0 and 1.
                InfoPlayerPayout = Controller.Singleton.ScoreState.GetPayout(InfoPlayer)
                ' A blank payout becomes a single space so the cell is not empty; the Trim check
                ' below keeps it out of the total.
                If Len(InfoPlayerPayout) = 0 Then InfoPlayerPayout = " "
                ' The first row is rank 1; rank then advances only when the score changes. Scores
                ' 200, 200, 180 give ranks 1, 1, 2.
                If InfoPlayer = 0 OrElse PrevScore <> kv.Value Then PrevSortedCount += 1
                PrevScore = kv.Value
                InfoPlayerID = Controller.SmartFormat(kv.Key)
                InfoPlayerAlpha = ""
                ' The name column stays empty for an ID that is not in the player list.
                If Controller.Singleton.PlayerList.ContainsID(InfoPlayerID) Then
                    InfoPlayerAlpha = Controller.Singleton.getPlayer(InfoPlayerID)
                End If

                InfoPlayerLoneNum = 0
                ' The lone count is 0 when the ID has no LoneColl entry or its entry is not
                ' numeric.
                If Controller.Singleton.LoneColl.ContainsKey(InfoPlayerID) Then
                    InfoPlayerLone = Controller.Singleton.LoneColl(InfoPlayerID)
                    If IsNumeric(InfoPlayerLone) Then InfoPlayerLoneNum = CInt(InfoPlayerLone)
                End If

                CellText(0) = Controller.SmartFormat(kv.Key)
                CellText(1) = InfoPlayerAlpha
                CellText(2) = InfoPlayerPayout
                CellText(3) = kv.Value
                CellText(4) = Controller.SmartFormat(PrevSortedCount)
                CellText(5) = InfoPlayerLoneNum

                addToWinnerGrid(CellText)
                ' Only non-blank payouts are added, converted from text to Decimal. Payouts "50",
                ' " " and "25" give a total of 75.
                If Len(Trim(InfoPlayerPayout)) > 0 Then InfoTotalPayout = InfoTotalPayout + InfoPlayerPayout
            Next

            _MainFrm.lbltwTotalPayout.Text = CurrencyFormat(InfoTotalPayout)
            _MainFrm.lvWinnerView.Refresh()
            ' RefreshDual is set before UpdateDualMonitor is called.
            Controller.Singleton.RefreshDual = True
            Controller.Singleton.UpdateDualMonitor()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
        ' These lines sit outside the Try and the Catch does not rethrow, so the colors are
        ' applied and EndUpdate runs even after an error.
        AlternateColors(_MainFrm.lvWinnerView)
        _MainFrm.lvWinnerView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Adds one winner row in this column order: name, payout, score, rank, lone count, ID.
    ''' fields(0) must be a numeric ID for the tooltip alias.
    ''' </summary>
    Public Sub addToWinnerGrid(ByVal fields() As String)
        Dim myLvColor As Color

        ' Every branch picks black, so all winner rows share one color whatever the rank.
        If Not IsNumeric(fields(4)) Then
            myLvColor = Color.Black
        ElseIf CDec(fields(4)) > 0 Then
            myLvColor = Color.Black
        Else
            myLvColor = Color.Black
        End If

        Dim myitem As ListViewItem = _MainFrm.lvWinnerView.Items.Add(fields(1))
        myitem.ForeColor = myLvColor

        myitem.ToolTipText = Controller.Singleton.PlayerAlias.GetAlias(CInt(fields(0)))
        myitem.SubItems.Add(fields(2))
        myitem.SubItems.Add(fields(3))
        myitem.SubItems.Add(fields(4))
        myitem.SubItems.Add(fields(5))
        myitem.SubItems.Add(fields(0))
    End Sub

    ''' <summary>
    ''' The jackpot is total bump fines plus total wood fines, so 12.00 and 3.50 show 15.50. The
    ''' label text is copied to lblResultJackpot, and the detail grid gets Bump, Wood and Total rows
    ''' with count, fee and fine columns.
    ''' </summary>
    Public Sub UpdateJackpotDetailGrid()
        Try
            _MainFrm.lvJackpotDetail.BeginUpdate()
            Dim Total_Fines As Double = Controller.Singleton.Helper.TotalBumpFine() + Controller.Singleton.Helper.TotalWoodFine()
            ' Here no leading zero is forced, unlike the two-decimal amounts in the grid below.
            _MainFrm.lblJackPot.Text = FormatCurrency(Total_Fines, -1, TriState.False, TriState.True)
            _MainFrm.lblResultsJackpot.Text = Controller.Singleton.Tournament.JackpotTitle
            _MainFrm.lblResultJackpot.Text = _MainFrm.lblJackPot.Text
            _MainFrm.lvJackpotDetail.Items.Clear()
            With _MainFrm.lvJackpotDetail.Items
                Dim Item As ListViewItem = .Add("Bump")
                Item.SubItems.Add(Controller.Singleton.Helper.TotalBumps)
                Item.SubItems.Add(FormatCurrency(Controller.Singleton.Tournament.BumpFee, 2))
                Item.SubItems.Add(FormatCurrency(Controller.Singleton.Helper.TotalBumpFine, 2))

                Dim Item2 As ListViewItem = .Add("Wood")
                Item2.SubItems.Add(Controller.Singleton.Helper.TotalWood)
                Item2.SubItems.Add(FormatCurrency(Controller.Singleton.Tournament.WoodFee, 2))
                Item2.SubItems.Add(FormatCurrency(Controller.Singleton.Helper.TotalWoodFine, 2))

                Dim Item3 As ListViewItem = .Add("Total")
                Item3.SubItems.Add("")
                Item3.SubItems.Add("")
                Item3.SubItems.Add(FormatCurrency(Total_Fines, 2))
            End With
        Catch excep As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, excep)
        Finally
            _MainFrm.lvJackpotDetail.Refresh()
            AlternateColors(_MainFrm.lvJackpotDetail)
            _MainFrm.lvJackpotDetail.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the results tab is entered. It starts the HTML timer and titles the bump frame for
    ''' players or teams by progressive mode. All grids and the jackpot are rebuilt only when a data
    ''' file is loaded; otherwise they are left as they are.
    ''' </summary>
    Public Sub tbResults_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Try
            htmlTimerState(True)
            If Controller.Singleton.Tournament.isProgressive Then
                _MainFrm.frmResultsBumps.Text = "Players Who Owe Bump Money"
            Else
                _MainFrm.frmResultsBumps.Text = "Teams Who Owe Bump Money"
            End If

            If Controller.DataFileLoaded Then
                'Formatting jackpot values
                _MainFrm.lblResultJackpot.BackColor = AlternateColor1
                _MainFrm.lbltwTotalPayout.BackColor = AlternateColor1

                'Processing
                UpdateWinnerGrid()
                UpdateBumpGrid()
                UpdateJackpotDetailGrid()
                UpdatePayoutGrid()
                Controller.Singleton.Jackpot.UpdateJackpot()

            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Marks any check that follows a click as the user's.
    ''' </summary>
    Public Sub lvBumpView_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' A check that follows a click counts as a user action.
        ProcessCheck = True
    End Sub

    ''' <summary>
    ''' Writes a user's paid/unpaid change for a bump row to the helper and recolors the row: black
    ''' when checked, dark red otherwise. e.NewValue is passed as its CheckState number, so
    ''' Unchecked is 0 and Checked is 1.
    ''' </summary>
    Public Sub lvBumpView_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        Dim lv As ListView
        Dim InfoPlayerKey As Integer
        Dim myLvColor As Color = Color.DarkRed

        Try
            ' Every check counts as the user's except the ones addToBumpGrid sets; under Mono a
            ' tick on the check box raises no Click.
            If ProcessCheck Then
                lv = CType(sender, ListView)

                ' Events with a negative index or no actual change of state are ignored, so
                ' UpdatePlayerPaid is not called for them.
                If e.Index >= 0 And e.CurrentValue <> e.NewValue Then
                    ' The Tag holds the player ID text that addToBumpGrid stored.
                    InfoPlayerKey = CInt(lv.Items.Item(e.Index).Tag)
                    Controller.Singleton.Helper.UpdatePlayerPaid(InfoPlayerKey, CType(e.NewValue, UInteger))
                    If e.NewValue = CheckState.Checked Then myLvColor = Color.Black
                    lv.Items(e.Index).ForeColor = myLvColor
                End If
            End If
            ' This runs for every ItemCheck, including those raised by addToBumpGrid.
            Controller.Singleton.Helper.UpdateDual()
        Catch excep As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, excep)
        End Try
    End Sub


    Public Sub lvBumpView_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        Try
            If sort_order = SortOrder.Descending Then
                sort_order = SortOrder.Ascending
            Else
                sort_order = SortOrder.Descending
            End If
            ' MyColumn_Click receives the clicked column and the already flipped direction.
            MyColumn_Click(sender, e.Column, sort_order)
        Catch excep As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, excep)
        End Try
    End Sub

End Class
