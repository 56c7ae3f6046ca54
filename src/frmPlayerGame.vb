' Shows one player's or team's scorecard, one row per round, in a ListView, with a combo box to
' pick whose card is shown. On load the tournament's progressive flag is read first, because the
' label, the column layout and the row shape all branch on it. Then the columns are built, the
' combo is filled from the player list, and the current PlayerID is selected. Each combo selection
' sets PlayerID, rebuilds the grid through UpdatePlayerGameGrid and addGameDetailRecord, and sets
' the alias tooltip. Hovering over a grid cell shows the alias for the ID stored in that cell's
' Tag.
Option Explicit On


Public Class frmPlayerGame

    ''' <summary>
    ''' Creates the combo's alias tooltip before any selection event can use it, and passes the
    ''' combo to Controller.SetMaxDropdown.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RosterTooltip = New ToolTip
        RosterTooltip.ShowAlways = False
        RosterTooltip.UseFading = True

        Controller.SetMaxDropdown(cboPlayers)

    End Sub

    ''' <summary>
    ''' Set once in Load; PutColumnsOnPlayerGameView and addGameDetailRecord both read it, so the
    ''' columns and the subitems line up only when it does not change between those calls.
    ''' </summary>
    Public Property IsProgressive As Boolean
        Get
            Return _IsProgressive
        End Get
        Set
            _IsProgressive = Value
        End Set
    End Property

    Public Property PlayerID() As String
        Get
            Return _PlayerID
        End Get
        Set
            ' Every stored ID passes through SmartFormat, so the grid's score keys and alias
            ' lookups always see the formatted form, even when a caller assigns a raw value.
            _PlayerID = Controller.SmartFormat(Value)
        End Set
    End Property

    Private Property RosterTooltip() As ToolTip
        Get
            Return _ttip
        End Get
        Set
            _ttip = Value
        End Set
    End Property

    Private Sub frmPlayerGame_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.IsProgressive = Controller.Singleton.Tournament.isProgressive()

        If Me.IsProgressive() = True Then
            lblPlort.Text = "Player:"
        Else
            lblPlort.Text = "Team:"
        End If

        ' Columns must exist before rows are added, and PopulatePlort selects a player, which
        ' leads to the grid being filled.
        PutColumnsOnPlayerGameView()
        PopulatePlort()
        UpdatePlayerGameGrid()

    End Sub

    Private Sub PutColumnsOnPlayerGameView()
        Dim idWidth As Integer = 50

        Try
            ' The starting value of 50 is overwritten, so every ID column has zero width: it holds
            ' the number without showing it.
            idWidth = 0

            With lvPlayerScoreCard
                .Columns.Clear()
                .GridLines = True
                .FullRowSelect = True
                .HideSelection = True

                ' Progressive gives 9 columns, 55+3×265+0+90+90 = 1030 pixels wide;
                ' non-progressive gives 5, 55+515+0+90+90 = 750. This order must match the subitem
                ' order in addGameDetailRecord.
                .Columns.Add("Rnd", 55, HorizontalAlignment.Center)
                If (Me.IsProgressive() = True) Then
                    .Columns.Add("Partner", Me.playerWidth, HorizontalAlignment.Center)
                    .Columns.Add("ID", idWidth, HorizontalAlignment.Center)
                    .Columns.Add("Opponent1", Me.playerWidth, HorizontalAlignment.Center)
                    .Columns.Add("ID", idWidth, HorizontalAlignment.Center)
                    .Columns.Add("Opponent2", Me.playerWidth, HorizontalAlignment.Center)
                    .Columns.Add("ID", idWidth, HorizontalAlignment.Center)
                Else
                    .Columns.Add("Opponent", Me.teamWidth, HorizontalAlignment.Center)
                    .Columns.Add("ID", idWidth, HorizontalAlignment.Center)
                End If
                .Columns.Add("Score", 90, HorizontalAlignment.Center)
                .Columns.Add("Total", 90, HorizontalAlignment.Center)
            End With

        Catch ex As Exception

            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the labels and one row per round from 1 through the current round, with Total as a
    ''' running sum of the numeric scores.
    ''' </summary>
    Public Sub UpdatePlayerGameGrid()

        Dim tmpKEY As String
        Dim r As Integer
        Dim roundScoreCard As String
        Dim roundScore As String

        Dim opponent1ID As Integer
        Dim opponent1 As String = ""
        Dim opponent2ID As Integer
        Dim opponent2 As String = ""
        Dim partnerID As Integer
        Dim partner As String = ""
        Dim Total As Integer

        Try

            ' Both early exits happen before the list is cleared, so the previous rows stay. Exit
            ' Sub still runs the Finally block.
            If DataFileLoaded = False Then
                Exit Sub
            End If

            If Singleton.PlayerList.ContainsID(PlayerID) = False Then
                Exit Sub
            End If

            Singleton.getPlayer(PlayerID)
            lblPlayerID.Text = PlayerID
            lblBumps.Text = CStr(Controller.Singleton.Helper.GetBumps(CInt(PlayerID)))
            lblWoods.Text = CStr(Controller.Singleton.Helper.GetWoods(CInt(PlayerID)))
            lblLones.Text = CStr(Controller.Singleton.Helper.GetLones(CInt(PlayerID)))
            lblTotal.Text = CStr(Controller.Singleton.Helper.PlayerScore(PlayerID))
            lvPlayerScoreCard.BeginUpdate()
            lvPlayerScoreCard.Items.Clear()
            Total = 0

            ' Includes the current round, so an unscored current round still gets a row.
            For r = 1 To Singleton.Tournament.CurrentRound

                If Controller.Singleton.Helper.IsSittingOut(r, PlayerID) = True Then

                    'set bye score to bye points cell if round is either in the past or the last round of a completed tourney
                    If r < Singleton.Tournament.CurrentRound Or r = Singleton.Tournament.TotalRounds And Singleton.Tournament.IsRunning = False Then
                        roundScore = SmartFormat(Singleton.Tournament.ByePoints)
                    Else
                        'default to dashes
                        roundScore = "--"
                    End If

                    ' "--" is not numeric, so a bye in the current round adds nothing to the
                    ' total.
                    If IsNumeric(roundScore) Then Total = Total + CInt(roundScore)

                    addGameDetailRecord(SmartFormat(r), "--", 0, "--", 0, "--", 0, roundScore, SmartFormat(Total))

                Else
                    ' In the non-progressive branch, partner and opponent2 keep their initial ""
                    ' and 0, and addGameDetailRecord ignores them anyway.
                    If IsProgressive Then

                        partnerID = CInt(Singleton.RosterColl.getPartner(CStr(r), PlayerID))
                        opponent1ID = CInt(Singleton.RosterColl.getOpponent1(CStr(r), PlayerID))
                        opponent2ID = CInt(Singleton.RosterColl.getOpponent2(CStr(r), PlayerID))
                        partner = Singleton.getPlayer(CStr(partnerID))
                        opponent1 = Singleton.getPlayer(CStr(opponent1ID))
                        opponent2 = Singleton.getPlayer(CStr(opponent2ID))

                    Else
                        opponent1ID = CInt(Singleton.RosterColl.GetTeam(CStr(r), PlayerID))
                        opponent1 = Singleton.getPlayer(CStr(opponent1ID))

                    End If

                    ' The key is the formatted round and the player ID joined with no separator,
                    ' so it is found only if ScoreColl keys were built the same way.
                    tmpKEY = SmartFormat(r) + PlayerID

                    If Singleton.ScoreColl.ExistsKey1(tmpKEY) Then

                        roundScoreCard = Singleton.ScoreColl.getScore1(tmpKEY)
                        ' A stored but empty score shows as "00" and adds 0. A missing key shows a
                        ' blank cell and leaves the total unchanged.
                        If Len(roundScoreCard) = 0 Then roundScoreCard = "00"
                        If IsNumeric(roundScoreCard) Then Total = Total + CInt(roundScoreCard)

                    Else

                        roundScoreCard = ""

                    End If

                    addGameDetailRecord(SmartFormat(r), partner, partnerID, opponent1, opponent1ID, opponent2, opponent2ID, roundScoreCard, SmartFormat(Total))

                End If

            Next 'For r = 1 To Tournament.CurrentRound

        Catch ex As Exception

            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        Finally

            ' Runs after errors and early exits too, so whatever rows exist always get shaded
            ' before drawing resumes.
            AlternateColors(lvPlayerScoreCard)
            lvPlayerScoreCard.EndUpdate()

        End Try

    End Sub

    ''' <summary>
    ''' Each name subitem's Tag carries its numeric ID, which the grid's mouse-move handler passes
    ''' to GetAlias. The ID is also written as text into the hidden column that follows. In
    ''' non-progressive mode, partner and oppo2 are dropped.
    ''' </summary>
    Public Sub addGameDetailRecord(ByVal round As String, ByVal partner As String, ByVal partnerID As Integer, ByVal oppo1 As String, ByVal oppo1ID As Integer, ByVal oppo2 As String, ByVal oppo2ID As Integer, ByVal score As String, ByVal total As String)

        Try

            With lvPlayerScoreCard.Items

                Dim lvi As ListViewItem

                If IsProgressive Then

                    lvi = .Add(round)
                    lvi.SubItems.Add(partner).Tag = partnerID
                    lvi.SubItems.Add(CStr(partnerID))
                    lvi.SubItems.Add(oppo1).Tag = oppo1ID
                    lvi.SubItems.Add(CStr(oppo1ID))
                    lvi.SubItems.Add(oppo2).Tag = oppo2ID
                    lvi.SubItems.Add(CStr(oppo2ID))
                    lvi.SubItems.Add(score)
                    lvi.SubItems.Add(total)

                Else  'is non-progressive

                    lvi = .Add(round)
                    lvi.SubItems.Add(oppo1).Tag = oppo1ID
                    lvi.SubItems.Add(CStr(oppo1ID))
                    lvi.SubItems.Add(score)
                    lvi.SubItems.Add(total)

                End If

            End With

        Catch ex As Exception

            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Shades rows by index parity: rows 0, 2, 4… get AlternateColor1 and rows 1, 3, 5… get
    ''' AlternateColor2. Any sender that is not a ListView is ignored.
    ''' </summary>
    Private Sub AlternateColors(ByVal sender As Object)

        Dim I As Object

        Try

            If TypeOf sender Is ListView Then

                CType(sender, ListView).BeginUpdate()
                For I = 0 To sender.Items.Count - 1
                    'shading applied to cells
                    sender.Items(I).BackColor = IIf(I Mod 2 = 0, AlternateColor1, AlternateColor2)
                Next
                CType(sender, ListView).EndUpdate()

            End If

        Catch ex As Exception

            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        End Try

    End Sub

#Region "Logic"
    Private Sub PopulatePlort()

        ' PlayerID is copied before binding because assigning a DataSource can raise
        ' SelectedIndexChanged, which overwrites PlayerID through SetComboToolTip.
        Dim pid As String = PlayerID

        cboPlayers.DataSource = New BindingSource(GetPlayerData(), Nothing)
        cboPlayers.DisplayMember = "Name"
        cboPlayers.ValueMember = "ID"

        ' Select the current player from the combo
        SetPlayerIndex(pid)

    End Sub

    ''' <summary>
    ''' Both branches copy every entry of PlayerList in the same way, keeping its ID and Name and
    ''' passing "" and 0 for the other two arguments.
    ''' </summary>
    Private Function GetPlayerData() As cPlayerList

        If IsProgressive Then
            Return PopulatePlayers()
        Else
            Return PopulateTeams()
        End If

    End Function

    Private Sub ClearPlayerCombo()

        ' The list is a shared field that both populate functions refill, so clearing it first
        ' keeps entries from being appended twice.
        tmpPlayerList.Clear()

    End Sub

    Private Function PopulatePlayers() As cPlayerList

        Try

            ClearPlayerCombo()

            If Controller.Singleton.PlayerList IsNot Nothing Then

                For Each item As PlayerItem In Singleton.PlayerList

                    Dim where As String = item.Name
                    Dim itemID As String = SmartFormat(item.ID)

                    tmpPlayerList.Add(New PlayerItem(item.ID, where, "", 0))
                Next

            End If

        Catch ex As Exception

            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        Finally

            ' Assigned in Finally, so a list that is partly filled when an error occurs is still
            ' returned and bound.
            PopulatePlayers = tmpPlayerList

        End Try

    End Function

    Private Function PopulateTeams() As cPlayerList


        Try

            ClearPlayerCombo()

            If Controller.Singleton.PlayerList IsNot Nothing Then

                For Each item As PlayerItem In Singleton.PlayerList

                    Dim where As String = item.Name
                    Dim itemID As String = SmartFormat(item.ID)

                    tmpPlayerList.Add(New PlayerItem(item.ID, where, "", 0))
                Next

            End If

        Catch ex As Exception

            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        Finally

            PopulateTeams = tmpPlayerList

        End Try

    End Function

    ''' <summary>
    ''' Selects the combo item whose numeric ID equals pid. For example, pid "7" with item IDs 3, 7,
    ''' 9 selects index 1. When pid is zero or below, or no item matches, index 0 is chosen.
    ''' </summary>
    Private Sub SetPlayerIndex(ByVal pid As String)

        ' Converted before the Try, so a pid that cannot convert to an integer throws to the
        ' caller instead of reaching ErrorRoutine.
        Dim r As Integer = CInt(pid)

        Try

            pid = Controller.SmartFormat(pid)

            If r > 0 Then

                ' Look for the partner
                Dim bfound As Boolean = False
                For h As Integer = 0 To cboPlayers.Items.Count - 1
                    If DirectCast(cboPlayers.Items(h), PlayerItem).ID = r Then
                        cboPlayers.SelectedIndex = h
                        bfound = True
                        Exit For
                    End If
                Next  'For h as Integer = 0 to cboPlayers.Items.Count - 1

                If Not bfound Then
                    ' Select the first item if we could not find one
                    cboPlayers.SelectedIndex = 0
                End If

            Else

                ' Select the first item if nothing else was selected
                cboPlayers.SelectedIndex = 0

            End If

        Catch ex As Exception

            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        End Try

    End Sub

    ''' <summary>
    ''' This event is the only path that refreshes the grid after the user picks another player.
    ''' </summary>
    Private Sub cboPlayers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPlayers.SelectedIndexChanged

        SetComboToolTip()

    End Sub

    ''' <summary>
    ''' Reads the selected PlayerItem, makes its ID current, rebuilds the scorecard, then sets the
    ''' combo tooltip to that player's alias.
    ''' </summary>
    Private Sub SetComboToolTip()
        'show alias tooltip when hovering over combo
        Dim player As PlayerItem = CType(cboPlayers.SelectedItem, PlayerItem)
        PlayerID = SmartFormat(player.ID())
        UpdatePlayerGameGrid()
        RosterTooltip.SetToolTip(cboPlayers, GetAlias(PlayerID))

    End Sub

    ''' <summary>
    ''' Takes an Object because it receives both PlayerID strings and subitem Tags holding integer
    ''' IDs.
    ''' </summary>
    Public Function GetAlias(playerId As Object) As String
        Dim strPlayerID As String = ""
        Try
            GetAlias = ""
            strPlayerID = SmartFormat(playerId)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodInfo.GetCurrentMethod().Name, ex)

        Finally
            'get the player alias from the player list
            GetAlias = Singleton.PlayerList.getAlias(strPlayerID)
        End Try


    End Function

    ''' <summary>
    ''' A separate tooltip for the grid, so grid hover tips do not replace the combo's tooltip text.
    ''' </summary>
    Private t As New ToolTip
    Private Sub lvPlayerScoreCard_MouseMove(sender As Object, e As MouseEventArgs) Handles lvPlayerScoreCard.MouseMove
        ' Static values persist between events: lastMouse skips work while the pointer has not
        ' moved, and lastItem and lastSubItem stop the tip reappearing on the same cell.
        Static lastMouse As Point = New Point(-1, -1)
        Static lastItem As String = ""
        Static lastSubItem As String = ""

        Dim lv = TryCast(sender, ListView)
        If lv IsNot Nothing Then
            ' MousePosition is in screen coordinates, so it is converted to the list's client
            ' coordinates before the hit test and for the tip position.
            If Not lastMouse = MousePosition Then

                Dim info = lv.HitTest(lv.PointToClient(MousePosition))
                With info
                    ' Cells are compared by text, not position, so moving between two cells with
                    ' the same row text and the same cell text does not show a new tip.
                    If .SubItem IsNot Nothing AndAlso
                            Not String.IsNullOrEmpty(.SubItem.Text) AndAlso
                            (lastItem <> .Item.Text Or lastSubItem <> .SubItem.Text) Then
                        lastItem = .Item.Text
                        lastSubItem = .SubItem.Text
                        t.ShowAlways = False
                        t.UseFading = True
                        ' The tip uses the cell's Tag as the ID and stays up for 5000
                        ' milliseconds.
                        t.Show(GetAlias(.SubItem.Tag), .Item.ListView, .Item.ListView.PointToClient(MousePosition), 5000)
                    End If
                End With
                lastMouse = MousePosition

            End If
        End If

    End Sub

#End Region 'Logic

    ''' <summary>
    ''' Shared by PopulatePlayers and PopulateTeams and bound as the combo's data.
    ''' </summary>
    Dim tmpPlayerList As New cPlayerList
    Private _PlayerID As String
    Private _IsProgressive As Boolean '//store whether tournament is progressive
    Private _SavePlayerId As String
    Private _ttip As ToolTip
    ''' <summary>
    ''' Width of each of the three name columns in progressive mode; teamWidth is the single
    ''' opponent column in non-progressive mode.
    ''' </summary>
    Private playerWidth As Integer = 265
    Private teamWidth As Integer = 515
End Class
