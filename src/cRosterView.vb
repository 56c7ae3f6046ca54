''' <summary>
''' Drives the roster tab of the main form: a player combo box bound to the tournament's player
''' list, and a list view that shows, round by round, the table and the partner and opponents that
''' player meets. Choosing a player or entering the tab first stores the normalized player ID and
''' then rebuilds the grid from it, so the ID must be set before UpdateRosterGrid runs.
''' PopulateRosterView records whether the tournament is progressive, and that flag decides both
''' what the grid looks up and whether rows carry eight or four cells. Player-name cells keep that
''' player's ID in their Tag, and the hover handler turns it into an alias tooltip.
''' </summary>
Public Class cRosterView
    Inherits cBaseListView

    Private _PlayerID As String
    ''' <summary>
    ''' Set from the tournament in PopulateRosterView; it picks the partner-and-two-opponents layout
    ''' or the single-team layout in UpdateRosterGrid and addGameDetailRecord.
    ''' </summary>
    Private _IsProgressive As Boolean
    Private _ttip As ToolTip

    Private Const VISIBLECNT As Integer = 15

    ''' <summary>
    ''' Separate from RosterTooltip: this one pops up over list cells, while RosterTooltip is
    ''' attached to the combo box.
    ''' </summary>
    Private hoverTooltip As New ToolTip

    Public Sub New(_Mainfrm As frmMain)
        MyBase.New(_Mainfrm)
        ' RosterTooltip is created here and used only for the combo box hint in SetComboToolTip.
        RosterTooltip = New ToolTip
        RosterTooltip.ShowAlways = False
        RosterTooltip.UseFading = True
    End Sub
    Public Property IsProgressive As Boolean
        Get
            Return _IsProgressive
        End Get
        Set(value As Boolean)
            _IsProgressive = value
        End Set
    End Property

    Public Property PlayerID As String
        Get
            Return _PlayerID
        End Get
        Set(value As String)
            ' Every stored ID passes through SmartFormat, so the label and the lookups see one
            ' format whatever the caller supplied.
            _PlayerID = SmartFormat(value)
        End Set
    End Property


    Private Property RosterTooltip As ToolTip
        Get
            Return _ttip
        End Get
        Set(value As ToolTip)
            _ttip = value
        End Set
    End Property

    Public Overrides Sub InitControls()
        ' Clears the player ID label until UpdateRosterGrid fills it for a known player.
        _MainFrm.lblRosterId.Text = ""
    End Sub

    ''' <summary>
    ''' Column click event handler.  Used by roster view to sort data.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub lvColumn_Click(sender As Object, e As ColumnClickEventArgs)
        MyBase.Column_Click(sender, e)
    End Sub

    '
    ' Inherit column click events to sort colums    
    ' Column header click handler.
    ' 
    Protected Sub Column_Click(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs)
        MyBase.Column_Click(sender, e)
    End Sub


    Public Sub PopulateRosterView()
        Try
            IsProgressive = Singleton.Tournament.isProgressive()
            ' The combo box shows player names, while its selected item stays the bound list entry
            ' that getPlayerId reads the ID from.
            _MainFrm.comboRosterPlayer.DataSource = Singleton.PlayerList
            _MainFrm.comboRosterPlayer.DisplayMember = "Name"
            _MainFrm.comboRosterPlayer.ValueMember = "ID"
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Sub comboRosterPlayer_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        SetComboToolTip()
    End Sub

    Private Sub SetComboToolTip()
        ' Stored first because UpdateRosterGrid and the alias lookup below both read PlayerID
        ' instead of taking it as an argument.
        PlayerID = getPlayerId() 'Save current player ID
        UpdateRosterGrid()
        RosterTooltip.SetToolTip(_MainFrm.comboRosterPlayer, GetAlias(PlayerID))
    End Sub

    Private Function getPlayerId() As String
        ' Returned unchanged when there is no selection, or when reading the selection throws,
        ' since the exception is reported and swallowed.
        Dim result As String = "00"

        Try
            If _MainFrm.comboRosterPlayer.Items.Count > 0 Then
                If _MainFrm.comboRosterPlayer.SelectedIndex >= 0 Then
                    ' The cast relies on the combo box being bound to PlayerList, whose items are
                    ' PlayerItem objects.
                    result = SmartFormat(DirectCast(_MainFrm.comboRosterPlayer.SelectedItem, PlayerItem).ID)
                End If
            Else
                result = SmartFormat(DirectCast(_MainFrm.comboRosterPlayer.SelectedItem, PlayerItem).ID)
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

        Return result
    End Function

    Public Function GetAlias(ByVal playerId As Object) As String
        Dim result As String
        Dim id As String = ""
        Try
            result = ""
            id = SmartFormat(playerId)
        Catch ex As System.Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Runs in Finally, so an alias lookup is attempted even if formatting failed; in that
            ' case id is still the empty string.
            result = Singleton.PlayerList.getAlias(id)
        End Try


        Return result

    End Function

    '
    ' Sort a Hashtable by Value, then by Key
    '
    Private Function SortHashtable(ByVal oHash As Hashtable) As DataView

        ' Columns are added without a type, so both hold strings and the sort is textual: values
        ' "10" and "9" come out as "10" first, then "9".
        Dim dt As New DataTable()
        dt.Columns.Add(New DataColumn("key"))
        dt.Columns.Add(New DataColumn("value"))

        Dim oEnumerator As System.Collections.IDictionaryEnumerator = oHash.GetEnumerator()
        While oEnumerator.MoveNext()
            Dim de As System.Collections.DictionaryEntry = oEnumerator.Current
            Dim drNew As DataRow = dt.NewRow()
            drNew("key") = de.Key
            drNew("value") = de.Value
            dt.Rows.Add(drNew)
        End While
        Dim view As DataView = New DataView(dt)
        view.Sort = "value ASC, key ASC"
        Return view
    End Function

    Public Sub UpdateRosterGrid()
        Dim i As Integer
        Dim partnerId As Integer
        Dim oppo1ID As Integer
        Dim opp2ID As Integer

        Dim partner As String = ""
        Dim oppo1 As String = ""
        Dim oppo2 As String = ""
        Dim woods As String = ""
        Dim key As String = ""

        Try
            ' Either guard leaves the grid as it was, but the Finally block still runs EndUpdate
            ' and AlternateColors.
            If Not DataFileLoaded Then Return
            If Not Singleton.PlayerList.ContainsID(PlayerID) Then Exit Sub
            Singleton.getPlayer(PlayerID)
            'Update summary
            _MainFrm.lblRosterId.Text = PlayerID
            _MainFrm.lblRosterId.Text = SmartFormat(PlayerID)

            'Update games played
            woods = Singleton.Helper.GetWoods(PlayerID)

            _MainFrm.lvRoster.BeginUpdate()
            _MainFrm.lvRoster.Items.Clear()
            ' One row per round from 1 to TotalRounds; rounds the player sits out get a row of
            ' "--" so every round keeps a row.
            For i = 1 To Singleton.Tournament.TotalRounds

                If Singleton.Helper.IsSittingOut(i, PlayerID) Then
                    addGameDetailRecord(SmartFormat(i), "--", "--", "--", "--", "--", "--", "--")
                Else
                    If IsProgressive Then
                        partnerId = Singleton.RosterColl.getPartner(i, PlayerID)
                        oppo1ID = Singleton.RosterColl.getOpponent1(i, PlayerID)
                        opp2ID = Singleton.RosterColl.getOpponent2(i, PlayerID)
                        partner = Singleton.getPlayer(partnerId)
                        oppo1 = Singleton.getPlayer(oppo1ID)
                        oppo2 = Singleton.getPlayer(opp2ID)
                    Else
                        ' Only the opposing team is looked up here; partner stays empty and
                        ' partnerId zero, and addGameDetailRecord does not use them in this
                        ' layout.
                        oppo1ID = Singleton.RosterColl.GetTeam(i, PlayerID)
                        oppo1 = Singleton.getPlayer(oppo1ID)
                    End If
                    key = Singleton.Helper.KeyBuilder(PlayerID, i, "")
                    If Singleton.Helper.Exists(key, Singleton.PlayerRoundTableColl) Then
                        woods = Singleton.PlayerRoundTableColl(key)
                    End If
                    ' The Integer IDs are converted to strings by the call, so the ID cells hold
                    ' plain numbers.
                    addGameDetailRecord(SmartFormat(i), SmartFormat(woods), partner, partnerId, oppo1, oppo1ID, oppo2, opp2ID)
                End If
            Next

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            _MainFrm.lvAlias.Refresh()
            _MainFrm.lvAlias.EndUpdate()
            ' Colors are applied before EndUpdate, so the list repaints once with the final
            ' striping.
            AlternateColors(_MainFrm.lvRoster)
            _MainFrm.lvRoster.EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Add record to ListView Roster
    ''' </summary>
    ''' <param name="round"></param>
    ''' <param name="table"></param>
    ''' <param name="partner"></param>
    ''' <param name="partnerID"></param>
    ''' <param name="oppo1"></param>
    ''' <param name="oppo1ID"></param>
    ''' <param name="oppo2"></param>
    ''' <param name="oppo2ID"></param>
    ''' <remarks></remarks>
    Public Sub addGameDetailRecord(ByVal round As String, ByVal table As String, ByVal partner As String, ByVal partnerID As String, ByVal oppo1 As String, ByVal oppo1ID As String, ByVal oppo2 As String, ByVal oppo2ID As String)
        Try
            ' The layout must match the list view's columns. Progressive rows have eight cells
            ' (round, table, partner and its ID, then two opponents each with its ID), and other
            ' rows have four.
            With _MainFrm.lvRoster.Items
                If IsProgressive Then
                    With .Add(round)
                        .SubItems.Add(table)
                        ' The Tag on each name cell holds that player's ID, which
                        ' lvRoster_MouseMove passes to GetAlias; the separate ID cells carry no
                        ' Tag.
                        .SubItems.Add(partner).Tag = partnerID
                        .SubItems.Add(partnerID)
                        .SubItems.Add(oppo1).Tag = oppo1ID
                        .SubItems.Add(oppo1ID)
                        .SubItems.Add(oppo2).Tag = oppo2ID
                        .SubItems.Add(oppo2ID)
                    End With
                Else
                    With .Add(round)
                        .SubItems.Add(table)
                        .SubItems.Add(oppo1).Tag = oppo1ID
                        .SubItems.Add(oppo1ID)
                    End With
                End If
            End With
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try


    End Sub

    Public Sub tbRoster_Enter(sender As Object, e As System.EventArgs)
        Try
            ' Same sequence as SetComboToolTip without the tooltip, plus the label prefixed by
            ' getShortPlayerTitle.
            _MainFrm.lblRosterPlayer.Text = getShortPlayerTitle() & ": "
            PlayerID = getPlayerId() 'Save current player
            UpdateRosterGrid()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Public Sub tbRoster_Leave(sender As Object, e As System.EventArgs)
    End Sub

    Public Sub lvRoster_MouseLeave(sender As Object, e As System.EventArgs)
    End Sub

    '
    ' Show the alias of the player under the mouse as a tooltip.  The tooltip is
    ' only shown again when the mouse has moved onto a different item or sub item,
    ' so that small mouse moves do not make the tooltip vanish.
    '
    Public Sub lvRoster_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim senderCtrl As ListView
        ' Static locals keep their values between calls on this instance, remembering the last
        ' screen position and the row and cell text already shown.
        Static lastPosition As Point = New Point(-1, -1)
        Static lastValue1 As String = ""
        Static lastValue2 As String = ""

        senderCtrl = TryCast(sender, ListView)
        If senderCtrl Is Nothing Then Return
        ' Control.MousePosition is in screen coordinates; an unchanged position means there is
        ' nothing new to hit-test.
        If lastPosition = Control.MousePosition Then Return
        Dim sui As ListViewHitTestInfo = senderCtrl.HitTest(senderCtrl.PointToClient(Control.MousePosition))
        With sui
            If .SubItem IsNot Nothing Then
                If Not String.IsNullOrEmpty(.SubItem.Text) Then
                    ' Example: moving from round 3's partner cell to its first-opponent cell
                    ' changes the cell text and shows a new tooltip, while moving inside one cell
                    ' does not. These values are not cleared when the pointer leaves the rows, so
                    ' coming back to the last cell shows nothing.
                    If (lastValue1 <> .Item.Text) Or (lastValue2 <> .SubItem.Text) Then
                        lastValue1 = .Item.Text
                        lastValue2 = .SubItem.Text
                        hoverTooltip.ShowAlways = False
                        hoverTooltip.UseFading = True
                        ' Shown for 5000 ms at the pointer's client position; the cell's Tag is
                        ' the player ID set by addGameDetailRecord.
                        hoverTooltip.Show(GetAlias(.SubItem.Tag), .Item.ListView, .Item.ListView.PointToClient(Control.MousePosition), 5000)
                    End If
                End If
            End If
            ' Updated even when no cell is under the pointer, so the next move is compared against
            ' this position.
            lastPosition = Control.MousePosition
        End With

    End Sub


End Class
