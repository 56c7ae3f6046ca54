''' <summary>
''' Runs an alias-setup tab with a player combo box, an alias text box, a paid checkbox and a list
''' view of every player's name, alias, id and paid state. Entering the tab binds the combo to the
''' player list and rebuilds the list view, which happens only while the tab is active and a data
''' file is loaded. An alias is committed on Enter, Tab or lost focus: case-insensitive duplicates
''' are rejected, the alias is stored, the view is rebuilt and the combo moves to the first player
''' with no alias. Paid changes from the checkbox or from list-view item checks go to
''' PlayerList.setPaid, and two flags stop item-check events from writing back during a rebuild or
''' while one is already being handled.
''' </summary>
Public Class cPlayerAlias : Inherits cBaseListView
    ''' <summary>
    ''' Set True on tab enter and False on leave or construction; PopulatePlayerViewGrid,
    ''' PopulateAliasPlorte and UpdateAliasBase do nothing while it is False.
    ''' </summary>
    Private bTabActive As Boolean = False
    Private tmpPlayerList As cPlayerList
    ''' <summary>
    ''' Starts Descending, so the first header click sorts ascending.
    ''' </summary>
    Private sort_order As SortOrder = SortOrder.Descending
    ''' <summary>
    ''' Starts True so item checks raised before the first rebuild are ignored; addToAlias sets it
    ''' around each row it adds.
    ''' </summary>
    Private _bLoadingView As Boolean = True
    ''' <summary>
    ''' Stops lvAlias_ItemCheck from re-entering itself.
    ''' </summary>
    Private _bInItemCheck As Boolean = False

    ''' <summary>
    ''' Column positions in each list-view row and slots in the string array built by
    ''' UpdateAliasBase; addToAlias reads slots 3, 4 and 5 directly, which must stay ID, Paid and
    ''' EntryFee.
    ''' </summary>
    Enum FIELD
        Check
        Name
        AliasName
        ID
        Paid
        EntryFee
    End Enum
    ''' <summary>
    ''' The columns are created once here, and the tab starts inactive until tbAlias_Enter runs.
    ''' </summary>
    Public Sub New(_Mainfrm As frmMain)
        MyBase.New(_Mainfrm)
        PutColumnsOnAliasGrid(_Mainfrm)
        bTabActive = False
    End Sub

    Public Sub tbAlias_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            bTabActive = True
            PopulatePlayerViewGrid()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub tbAlias_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            bTabActive = False
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Public Sub lvColumn_Click(ByVal sender As Object, _
  ByVal e As System.Windows.Forms.ColumnClickEventArgs)

        Try
            ' Each click flips the direction, so repeated clicks on any header alternate ascending
            ' and descending.
            If sort_order = SortOrder.Descending Then
                sort_order = SortOrder.Ascending
            Else
                sort_order = SortOrder.Descending
            End If
            Dim column As Integer
            ' Column 0 holds only the checkbox with empty text, so a click there sorts on column
            ' 4, the Paid field.
            If e.Column = 0 Then
                column = 4      ' sort on Paid if they click on checkbox column
            Else
                column = e.Column
            End If

            MyColumn_Click(sender, column, sort_order)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Protected Overloads Sub Column_Click(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        Try
            MyBase.Column_Click(sender, e)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The lookup sits in Finally, so it runs even when SmartFormat throws; id then stays "" and
    ''' that empty id is looked up, overriding the "" default set in the Try.
    ''' </summary>
    Public Function GetAlias(playerId) As String
        Dim id As String = ""
        Try
            GetAlias = ""
            id = SmartFormat(playerId)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            GetAlias = Controller.Singleton.PlayerList.getAlias(id)
        End Try
    End Function

    Public Sub cmbAliasPlayerNameClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Loads the chosen player's alias and paid state into the editors, then puts the cursor in
        ' the alias box.
        Dim [item] As PlayerItem = sender.selecteditem
        Try
            UpdateAliasCtrl([item].ID)
            _MainFrm.txtAliasCtrl.Focus()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub chkPaidAlias_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' Maps the checkbox to 1 or 0 and applies it to the player selected in the combo;
            ' UpdatePaid then rebuilds the whole list.
            Dim paid As Integer = IIf(CType(sender, CheckBox).Checked = True, 1, 0)
            UpdatePaid(getPlayerId(), paid)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' e.NewValue is the state after the click; it is stored as the paid state and the row turns
    ''' black when checked or COLORRED otherwise, matching how addToAlias colours rows.
    ''' </summary>
    Public Sub lvAlias_ItemCheck(sender As Object, e As ItemCheckEventArgs)
        Try
            If Not _bLoadingView Then
                If Not _bInItemCheck Then
                    _bInItemCheck = True
                    Dim listView As ListView = CType(sender, ListView)
                    Dim c As Color
                    If e.Index >= 0 Then
                        Dim item As ListViewItem = listView.Items(e.Index)
                        If Not item Is Nothing Then
                            ' The ID column text is parsed and passed through SmartFormat, as
                            ' every other id lookup in this class does.
                            Dim playerId As Integer = CInt(item.SubItems(FIELD.ID).Text)
                            Controller.Singleton.PlayerList.setPaid(SmartFormat(playerId), e.NewValue)
                            If e.NewValue = CheckState.Checked Then
                                c = Color.Black
                            Else
                                c = COLORRED
                            End If
                            item.ForeColor = c
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Clears the guard on every exit path, including an exception.
            _bInItemCheck = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the focused row's name and alias into the editors, finding the combo entry by exact
    ''' name match.
    ''' </summary>
    Public Sub lvAlias_Click(sender)
        Try
            If _MainFrm.lvAlias.SelectedItems.Count > 0 Then
                Dim selectedItem As String = sender.Items(sender.FocusedItem.Index).SubItems(FIELD.Name).Text
                Dim selectedAlias As String = sender.Items(sender.FocusedItem.Index).SubItems(FIELD.AliasName).Text
                For Each [item] As PlayerItem In _MainFrm.cmbPlayerName.Items
                    If [item].Name = selectedItem Then
                        _MainFrm.cmbPlayerName.SelectedIndex = _MainFrm.cmbPlayerName.FindStringExact(selectedItem)
                        _MainFrm.txtAliasCtrl.Focus()
                        _MainFrm.txtAliasCtrl.Text = selectedAlias
                        _MainFrm.chkPaidAlias.Checked = [item].Paid

                        ' Selecting the whole alias lets typing replace it at once.
                        If (Not String.IsNullOrEmpty(_MainFrm.txtAliasCtrl.Text)) Then
                            _MainFrm.txtAliasCtrl.SelectionStart = 0
                            _MainFrm.txtAliasCtrl.SelectionLength = _MainFrm.txtAliasCtrl.Text.Length
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

    End Sub

    Public Sub txtAliasCtrl_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
        Try
            ' Tab also triggers LostFocus, so a commit can run twice; the second sees the stored
            ' alias equal to the text and does nothing.
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                UpdateAliasPlayerClick()
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub txtAliasCtrl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            UpdateAliasPlayerClick()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Enables every editor and builds the captions from the player titles.
    ''' </summary>
    Private Sub InitAliasControls()
        Try
            _MainFrm.txtAliasCtrl.Text = ""
            _MainFrm.cmbPlayerName.Enabled = True
            _MainFrm.lvAlias.Enabled = True
            _MainFrm.txtAliasCtrl.Enabled = True
            _MainFrm.chkPaidAlias.Enabled = True
            _MainFrm.frmAlias.Text = getShortPlayerTitle() + " Alias Setup"
            _MainFrm.lblAliasNames.Text = getPlayerTitle()
            _MainFrm.lblPlayerAlias.Text = getShortPlayerTitle() + " Alias"
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The combo is bound first so getPlayerId sees a selection; then the list is rebuilt and the
    ''' editors are loaded for that player.
    ''' </summary>
    Private Sub PopulatePlayerViewGrid()

        Try

            If bTabActive Then
                _MainFrm.cmbPlayerName.DataSource = Singleton.PlayerList
                _MainFrm.cmbPlayerName.DisplayMember = "Name"
                _MainFrm.cmbPlayerName.ValueMember = "ID"

                InitAliasControls()

                UpdateAliasBase()
                UpdateAliasCtrl(getPlayerId())

            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Trimmed text is compared with the stored alias ignoring case, so a case-only change is not
    ''' saved: stored "Bob" and typed " BOB " compare equal and nothing happens.
    ''' </summary>
    Private Sub UpdateAliasPlayerClick()
        Dim [alias] As String
        Try
            [alias] = Trim(_MainFrm.txtAliasCtrl.Text)
            If UCase([alias]) <> UCase(GetAlias(getPlayerId())) Then
                ' An empty alias skips the duplicate check, so clearing an alias is always
                ' accepted even when other aliases are empty. The player's own row can never be
                ' the match, because an unchanged alias has already been filtered out above.
                If Len([alias]) > 0 And IsDuplicateName([alias]) Then
                    _MainFrm.lblErrorMsg.Text = "Duplicate Name"
                Else
                    _MainFrm.lblErrorMsg.Text = ""
                    UpdateAlias()
                    UpdateAliasBase()
                    GetNextUnsetPlayerAlias()

                End If
                _MainFrm.txtAliasCtrl.Focus()
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns "00" when the combo is empty, has no selection or the lookup throws; UpdateAlias
    ''' treats "00" as no player.
    ''' </summary>
    Private Function getPlayerId() As String
        Dim playerId As String = "00"
        Try
            If _MainFrm.cmbPlayerName.Items.Count > 0 Then
                If _MainFrm.cmbPlayerName.SelectedIndex >= 0 Then
                    playerId = SmartFormat(CType(_MainFrm.cmbPlayerName.SelectedItem, PlayerItem).ID)
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
        getPlayerId = playerId
    End Function
    ''' <summary>
    ''' Selects the first player without an alias, or the first combo entry when every player has
    ''' one.
    ''' </summary>
    Private Sub PopulateAliasPlorte()
        Try
            If bTabActive Then
                If Not GetNextUnsetPlayerAlias() Then
                    If _MainFrm.cmbPlayerName.Items.Count <> 0 Then
                        _MainFrm.cmbPlayerName.SelectedIndex = 0

                    End If
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Scans the list view's alias column ignoring case and selects the first clashing row so the
    ''' user can see it; returns False for an empty list. An empty alias would match any empty alias
    ''' cell, so callers must check the length first.
    ''' </summary>
    Private Function IsDuplicateName(ByVal newAlias As String) As Boolean
        Dim item As String
        Try
            IsDuplicateName = False
            For Each row As ListViewItem In _MainFrm.lvAlias.Items
                item = row.SubItems(FIELD.AliasName).Text
                If UCase(newAlias) = UCase(item) Then
                    IsDuplicateName = True
                    row.Selected = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Function
    ''' <summary>
    ''' Callers may pass the String from getPlayerId; it is converted to Integer implicitly, so "00"
    ''' arrives as 0.
    ''' </summary>
    Private Sub UpdateAliasCtrl(ByVal id As Integer)

        Try
            _MainFrm.txtAliasCtrl.Text = GetAlias(SmartFormat(id))
            _MainFrm.chkPaidAlias.Checked = Singleton.PlayerList.getPaid(SmartFormat(id))

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the paid state, then rebuilds the list so colours, checkboxes and the Paid sort
    ''' reflect it.
    ''' </summary>
    Private Sub UpdatePaid(ByVal id As String, ByVal paidstate As Integer)

        Try
            Singleton.PlayerList.setPaid(SmartFormat(id), paidstate)
            UpdateAliasBase()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Private Sub UpdateAlias()

        Try
            Dim playerId As String = getPlayerId()
            If Not (playerId = "00") Then
                Singleton.PlayerList.setAlias(playerId, Trim(_MainFrm.txtAliasCtrl.Text))
            End If
            ' The refresh flag is raised even when no player was selected and nothing was stored.
            Singleton.LeaderviewRefresh = True
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once a combo entry with a zero-length alias is selected, even when no list row
    ''' matches its formatted id. Without such an entry the selection is left unchanged and the
    ''' result is False.
    ''' </summary>
    Private Function GetNextUnsetPlayerAlias() As Boolean
        Dim i As Integer
        Dim nextItem As ListViewItem
        Try
            GetNextUnsetPlayerAlias = False
            For i = 0 To _MainFrm.cmbPlayerName.Items.Count - 1
                Dim tmpObject As PlayerItem = _MainFrm.cmbPlayerName.Items.Item(i)
                If Len(tmpObject.plAlias) = 0 Then
                    _MainFrm.cmbPlayerName.SelectedIndex = i
                    GetNextUnsetPlayerAlias = True
                    nextItem = _MainFrm.lvAlias.FindItemWithText(SmartFormat(tmpObject.ID))
                    If nextItem Is Nothing Then
                        Exit For
                    Else
                        nextItem.Selected = True
                        nextItem.EnsureVisible()
                        _MainFrm.lvAlias.Select()
                        Exit For
                    End If
                End If

            Next
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Function

    ''' <summary>
    ''' With entry fees the checkbox column is 64 wide and each text column 320; without, the
    ''' checkbox column is hidden and its 64 pixels split between the text columns, 320 + 32 = 352,
    ''' so the total stays 704.
    ''' </summary>
    Private Sub UpdateCheckboxes()
        Try
            If IsEntryFee(_MainFrm) Then
                _MainFrm.lvAlias.Columns(0).Width = 64
                _MainFrm.lvAlias.Columns(1).Width = 320
                _MainFrm.lvAlias.Columns(2).Width = 320
            Else
                _MainFrm.lvAlias.Columns(0).Width = 0
                _MainFrm.lvAlias.Columns(1).Width = 352
                _MainFrm.lvAlias.Columns(2).Width = 352
            End If
            _MainFrm.lvAlias.CheckBoxes = IsEntryFee(_MainFrm)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Private Sub UpdateAliasBase()
        ' Six slots, 0 to 5, one per FIELD value.
        Dim st(5) As String

        Try
            ' Exit Sub inside the Try still runs the Finally block.
            If Not DataFileLoaded Or Not bTabActive Then Exit Sub
            _MainFrm.lvAlias.BeginUpdate()
            _MainFrm.lvAlias.Items.Clear()
            UpdateCheckboxes()
            ' NameHash pairs each player name (Key) with its id (Value).
            For Each [item] In Singleton.PlayerList.NameHash
                st(0) = ""
                st(FIELD.Name) = [item].Key
                st(FIELD.ID) = SmartFormat([item].Value)
                st(FIELD.AliasName) = Singleton.PlayerList.getAlias(st(FIELD.ID))
                ' Stored as text; addToAlias treats exactly "1" as paid and anything else as
                ' unpaid.
                st(FIELD.Paid) = Singleton.PlayerList.getPaid(SmartFormat(st(FIELD.ID)))
                ' The Boolean becomes "True" or "False", and addToAlias compares it with "True".
                st(FIELD.EntryFee) = IsEntryFee(_MainFrm)
                addToAlias(st)
            Next

            ' Sorting runs once after all rows are added, not per row.
            SortOnPaid()

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Runs on success and on error, so BeginUpdate above is always matched by EndUpdate.
            _MainFrm.lvAlias.Refresh()
            _MainFrm.lvAlias.EndUpdate()

        End Try
    End Sub


    ''' <summary>
    ''' Only when entry fees are on (slot 5 is "True") does a row get a check state and colour;
    ''' otherwise it keeps the default colour and stays unchecked. _bLoadingView is raised while the
    ''' row is added so lvAlias_ItemCheck does not write it back, and Finally lowers it afterwards.
    ''' </summary>
    Private Sub addToAlias(ByVal fields() As String)
        Try
            _bLoadingView = True
            Dim lvi As ListViewItem

            Dim c As Color
            lvi = New ListViewItem(fields)
            If fields(5) = "True" Then
                If fields(4) = "1" Then
                    lvi.Checked = True
                    c = Color.Black
                Else
                    lvi.Checked = False
                    c = COLORRED
                End If
                lvi.ForeColor = c
            End If
            _MainFrm.lvAlias.Items.Add(lvi)
            ' Stores the row's paid value again as an integer; a non-numeric Paid text throws here
            ' after the row has already been added.
            Singleton.PlayerList.setPaid(SmartFormat(fields(3)), CInt(fields(4)))
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            _bLoadingView = False
        End Try
    End Sub
    ''' <summary>
    ''' Sorts ascending on the Paid column whatever order the header clicks chose, then reapplies
    ''' alternating row colours because the row order has changed.
    ''' </summary>
    Private Sub SortOnPaid()
        Try
            _MainFrm.lvAlias.BeginUpdate()
            _MainFrm.lvAlias.ListViewItemSorter = New ListViewComparer(FIELD.Paid, SortOrder.Ascending)
            _MainFrm.lvAlias.Sort()
            AlternateColors(_MainFrm.lvAlias)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            _MainFrm.lvAlias.Refresh()
            _MainFrm.lvAlias.EndUpdate()
        End Try
    End Sub


End Class
