' Loads a saved tournament from a data file into the shared Singleton objects and shows the raw
' text in the main form's browser. LoadXMLFile drives the load. PreLoadDocument parses the chosen
' file and reads only the TournamentInfo section. The user may then switch to a recovery file.
' LoadDocument parses the final file and runs the section readers in order: tournament info,
' payout, players, roster, scores, bumps and lones. LoadFile supplies the text for both passes,
' running it through Crypt when it is not plain XML. Each section reader clears its target
' collection first and reports its own errors, so one bad section does not stop the sections after
' it.
Imports System.Xml
Imports LeaderBoard.Controller

Public Class XMLRead
    Inherits cLeaderBase
    Implements IDisposable

    ''' <summary>
    ''' frm is handed to the cLeaderBase constructor; the methods below reach the form as _MainFrm.
    ''' </summary>
    Public Sub New(ByVal frm As frmMain)
        MyBase.New(frm)
    End Sub

    ''' <summary>
    ''' Returns True only when PreLoadDocument and then LoadDocument both succeed. If the preload
    ''' fails, nothing else runs and the result is False.
    ''' </summary>
    Public Function LoadXMLFile(ByVal filename As String) As Boolean
        Dim retValue As Boolean = False

        Dim newname As String = filename
        Try
            ' The preload puts the original file's tournament info in place before getRcvPath is
            ' called below.
            If PreLoadDocument(filename) Then
                ' Shows the recovery file only when this tournament is loaded from one.
                _MainFrm.lblRecoveryFile.Text = ""
                ' The prompt appears only when a file exists at the recovery path. Choosing No
                ' keeps newname as the original file.
                If FileExists(Singleton.Helper.getRcvPath) Then
                    If cTopMostMessageBox.Show("Recovery File Detected", "A Recovery File Exists" & vbCrLf & "Would you like to load from the Recovery file?" & vbCrLf & "Press Yes to load from Recovery File" & vbCrLf & "Press No to load from Original File", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                        newname = Singleton.Helper.getRcvPath()
                        _MainFrm.lblRecoveryFile.Text = newname
                    End If
                End If
                ' When the recovery file is chosen, this second pass sets Tournament.FileName to
                ' the recovery path, replacing the original name stored by the preload.
                retValue = LoadDocument(newname)

                ' SetHTMLFile runs after every attempt that got past the preload, even when
                ' LoadDocument returned False.
                Singleton.Leader.SetHTMLFile()
            End If

            LoadXMLFile = retValue
        Catch ex As Exception
            ' If SetHTMLFile throws, the result still reflects LoadDocument, which may already be
            ' True.
            cTopMostMessageBox.Show("Load Document", "The following error occured: " & vbCrLf & "Error # " & ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            LoadXMLFile = retValue
        End Try
    End Function

    ''' <summary>
    ''' Returns True once the text parses and tournament info has been read. A missing file makes
    ''' LoadFile return an empty string, and LoadXml rejects it, so the result is False and an error
    ''' box is shown.
    ''' </summary>
    Private Function PreLoadDocument(ByVal filename As String) As Boolean
        Dim retValue As Boolean = False
        Dim xmlDoc As XmlDocument

        Try
            xmlDoc = New XmlDocument()
            xmlDoc.LoadXml(LoadFile(filename))
            ' Only the TournamentInfo section is read here; players, roster and scores wait for
            ' LoadDocument.
            ProcessTourneyInfo(xmlDoc, filename)

            xmlDoc = Nothing
            retValue = True
            PreLoadDocument = retValue
        Catch ex As Exception
            cTopMostMessageBox.Show("Load Document", "PreLoadDocument: Error trying to load document: " & ex.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
            xmlDoc = Nothing
            PreLoadDocument = retValue
        End Try
    End Function

    ''' <summary>
    ''' Parses the file a second time, which may now be the recovery file, and rebuilds all
    ''' tournament state from it.
    ''' </summary>
    Private Function LoadDocument(ByVal datafile As String) As Boolean
        Dim retValue As Boolean = False
        Dim xmlDoc As XmlDocument

        Try
            xmlDoc = New XmlDocument
            xmlDoc.LoadXml(LoadFile(datafile))

            'TournamentInfo
            ProcessTourneyInfo(xmlDoc, datafile)

            ' Each Process method catches and reports its own exceptions. A failure in one section
            ' leaves the later sections running, and the success message below still appears.
            ProcessPayout(xmlDoc)
            ProcessPlayers(xmlDoc)
            ProcessRoster(xmlDoc)
            ProcessScores(xmlDoc)
            ProcessBumps(xmlDoc)
            ProcessLones(xmlDoc)

            cTopMostMessageBox.Show("File Load", "Data file loaded successfully", MessageBoxButtons.OK, MessageBoxIcon.Information)
            retValue = True

            ' LookForMatch runs only after ProcessPlayers has registered each player's lotto
            ' picks.
            Singleton.LottoList.LookForMatch()
            Singleton.Tournament.IsRunning = False

            LoadDocument = retValue
        Catch ex As Exception
            ' This path is reached only by a failure outside the section readers, such as parsing,
            ' because they handle their own errors.
            cTopMostMessageBox.Show("Load Document", "The following error occured: " & vbCrLf & "Error # " & Err.Number & vbCrLf & Err.Description, MessageBoxButtons.OK, MessageBoxIcon.Error)
            xmlDoc = Nothing
        Finally
            ' The Finally block returns retValue on both paths, so it stays False unless every
            ' step before the success message completed.
            LoadDocument = retValue
        End Try
    End Function

    'Method loads data file and decrypts if needed
    Private Function LoadFile(ByVal filename As String) As String
        Try
            If FileExists(filename) Then
                ' The current cursor is saved in CursorState so that both the success path and the
                ' Catch block can restore it after the wait cursor.
                CursorState = _MainFrm.Cursor
                _MainFrm.Cursor = Cursors.WaitCursor

                Dim fStream As IO.FileStream
                Dim reader As IO.BinaryReader
                Dim strData As String
                Dim pos As Long
                Dim fInfo As System.IO.FileInfo = New System.IO.FileInfo(filename)
                ' The file length in bytes is used as the number of characters to read.
                Dim numBytes As Long = fInfo.Length

                fStream = New IO.FileStream(filename, IO.FileMode.Open)
                reader = New IO.BinaryReader(fStream)
                ' The Finally block closes the stream even when ReadChars throws; the exception
                ' then reaches the outer Catch.
                Try
                    strData = New String(reader.ReadChars(CInt(numBytes)))
                Finally
                    fStream.Close()
                End Try

                ' Text whose first eight characters, uppercased, contain "XML" is taken as plain.
                ' For example, "<?xml ve" passes unchanged. Any other text goes through Crypt
                ' before parsing.
                If Not strData.Substring(0, 8).ToUpper.Contains("XML") Then
                    strData = Singleton.Helper.Crypt(strData)
                End If
                ' Characters before the first '<' are dropped. If there is no '<' at all, IndexOf
                ' gives -1, Substring throws, and the Catch block returns an empty string.
                pos = strData.IndexOf("<")
                ' The browser shows the same trimmed text that is returned to the parser.
                _MainFrm.xmlBrowser.DocumentText = strData.Substring(CInt(pos))
                LoadFile = strData.Substring(CInt(pos))

                _MainFrm.Cursor = CursorState

            Else
                LoadFile = ""

            End If

        Catch ex As Exception
            ' The second StackTrace, built from the exception, replaces the first. Its frame 0 is
            ' where the exception was thrown; the line number it reports is 0 when no debug
            ' symbols are present.
            Dim st As New Diagnostics.StackTrace(True)
            st = New Diagnostics.StackTrace(ex, True)
            _MainFrm.Cursor = CursorState
            cTopMostMessageBox.Show("Load File", "Error: " & ex.Message & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            LoadFile = ""
        End Try
    End Function

    ''' <summary>
    ''' On Error Resume Next makes each assignment independent. A missing child node or a value that
    ''' will not convert skips only that statement, and the earlier value of that property is kept.
    ''' </summary>
    Private Sub ProcessTourneyInfo(ByRef xmlDoc As XmlDocument, ByVal filename As String)
        On Error Resume Next

        Dim TourneyInfoElmnt As XmlElement

        ' The "//" XPath finds TournamentInfo at any depth; only the first match is used.
        TourneyInfoElmnt = xmlDoc.SelectSingleNode("//TournamentInfo")

        If TourneyInfoElmnt IsNot Nothing And TourneyInfoElmnt.HasChildNodes Then

            ' FileName records whichever file this pass was given, so the second pass overwrites
            ' the preload's value.
            Singleton.Tournament.FileName = filename
            ' The type string is applied first; isProgressive, used by CalculateTables and
            ' ProcessRoster, depends on the type set here.
            Singleton.Tournament.SetTourneyTypeFromStr(TourneyInfoElmnt.SelectSingleNode("TournamentType").InnerText)
            Singleton.Tournament.TourneyTitle = TourneyInfoElmnt.SelectSingleNode("Title").InnerText
            Singleton.Tournament.JackpotTitle = TourneyInfoElmnt.SelectSingleNode("JackpotTitle").InnerText
            Singleton.Tournament.BumpFee = CDec(TourneyInfoElmnt.SelectSingleNode("BumpFee").InnerText)
            Singleton.Tournament.WoodFee = CDec(TourneyInfoElmnt.SelectSingleNode("WoodFee").InnerText)
            Singleton.Tournament.EntryFee = CDec(TourneyInfoElmnt.SelectSingleNode("EntryFee").InnerText)
            Singleton.Tournament.LottoIndex = CInt(TourneyInfoElmnt.SelectSingleNode("LottoIndex").InnerText)
            ' LottoPicks is a comma-separated list turned into an integer array, e.g. "3,7,12"
            ' becomes {3, 7, 12}. A non-numeric entry makes the whole statement fail, leaving
            ' LottoCards unchanged.
            Singleton.Tournament.LottoCards = Array.ConvertAll(Split(TourneyInfoElmnt.SelectSingleNode("LottoPicks").InnerText, ","), Function(str As String) CInt(str))
            Singleton.Tournament.Expenses = CDec(TourneyInfoElmnt.SelectSingleNode("Expenses").InnerText)

            ' Expense slots 0 to 4 hold rental, food, prize, snack and other, in that order.
            Singleton.Tournament.Expense(0) = CDec(TourneyInfoElmnt.SelectSingleNode("Expense_Rental").InnerText)
            Singleton.Tournament.Expense(1) = CDec(TourneyInfoElmnt.SelectSingleNode("Expense_Food").InnerText)
            Singleton.Tournament.Expense(2) = CDec(TourneyInfoElmnt.SelectSingleNode("Expense_Prize").InnerText)
            Singleton.Tournament.Expense(3) = CDec(TourneyInfoElmnt.SelectSingleNode("Expense_Snack").InnerText)
            Singleton.Tournament.Expense(4) = CDec(TourneyInfoElmnt.SelectSingleNode("Expense_Other").InnerText)

            Singleton.Tournament.TourneyCode = TourneyInfoElmnt.SelectSingleNode("TourneyCode").InnerText

            Singleton.Tournament.SupportDir = TourneyInfoElmnt.SelectSingleNode("SupportDir").InnerText

            ' The TotalPlayers element is stored in TotalPlort, which CalculateTables reads.
            Singleton.Tournament.TotalPlort = CInt(TourneyInfoElmnt.SelectSingleNode("TotalPlayers").InnerText)
            Singleton.Tournament.TotalRounds = CInt(TourneyInfoElmnt.SelectSingleNode("TotalRounds").InnerText)
            Singleton.Tournament.Lotto = CInt(TourneyInfoElmnt.SelectSingleNode("Lotto").InnerText)

            Dim xNode As XmlNode
            ' CurrentRound is optional. When it is absent, the tournament keeps its current round
            ' value.
            xNode = TourneyInfoElmnt.SelectSingleNode("CurrentRound")
            If xNode IsNot Nothing Then
                Singleton.Tournament.CurrentRound = CInt(TourneyInfoElmnt.SelectSingleNode("CurrentRound").InnerText)
            End If
            xNode = Nothing

            ' TotalTables is derived last because it needs both TotalPlort and the tournament type
            ' already set above.
            Singleton.Tournament.TotalTables = CInt(CalculateTables())
        End If
    End Sub

    ''' <summary>
    ''' Reads payouts only along FeesPayout/Payout/Payouts, and only when Payouts has at least one
    ''' Value child. If any level is missing, the XMLPayout values are left as they were.
    ''' </summary>
    Private Sub ProcessPayout(ByRef xmlDoc As XmlDocument)
        Try
            Dim FeeElmnt As XmlElement
            Dim PayElmnt, PayoutElmnt As XmlElement
            Dim X As Integer

            FeeElmnt = xmlDoc.SelectSingleNode("//FeesPayout")

            If FeeElmnt IsNot Nothing Then
                If FeeElmnt.HasChildNodes Then
                    PayElmnt = CType(FeeElmnt.SelectSingleNode("Payout"), XmlElement)

                    If PayElmnt IsNot Nothing AndAlso PayElmnt.HasChildNodes Then
                        PayoutElmnt = CType(PayElmnt.SelectSingleNode("Payouts"), XmlElement)
                        If PayoutElmnt IsNot Nothing AndAlso PayoutElmnt.HasChildNodes Then
                            If CType(PayoutElmnt.SelectSingleNode("Value"), XmlElement) IsNot Nothing Then
                                'Need to Process Payouts
                                PayoutElmnt = CType(PayElmnt.SelectSingleNode("Payouts"), XmlElement)
                                If PayoutElmnt IsNot Nothing And PayoutElmnt.HasChildNodes Then
                                    ' The Count attribute must be numeric. If it is absent,
                                    ' GetAttribute gives an empty string, CInt throws, and the
                                    ' Catch block reports it.
                                    Singleton.Tournament.XMLPayoutCnt = CInt(PayoutElmnt.GetAttribute("Count"))

                                    X = 0
                                    ' Every child of Payouts is stored in document order from
                                    ' index 0, not only Value elements. For example, children 100,
                                    ' 60 and 40 fill XMLPayouts(0) to XMLPayouts(2), so the array
                                    ' needs at least that many slots.
                                    For Each Payout As Object In PayoutElmnt.ChildNodes
                                        Singleton.Tournament.XMLPayouts(X) = CDbl(Payout.innertext)
                                        X += 1
                                    Next Payout

                                End If
                            End If
                        End If
                    End If
                    PayoutElmnt = Nothing
                End If
                PayElmnt = Nothing
            End If
        Catch ex As Exception
            Dim st As New Diagnostics.StackTrace(True)
            st = New Diagnostics.StackTrace(ex, True)
            cTopMostMessageBox.Show("ProcessPayout", "Error: " & ex.Message & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Progressive tournaments seat four players per table; other types divide TotalPlort by two.
    ''' Int truncates, so 18 gives Int(4.5) = 4 progressive tables, or 9 otherwise.
    ''' </summary>
    Private Function CalculateTables()
        If Singleton.Tournament.isProgressive Then
            Return CInt(Int(Singleton.Tournament.TotalPlort / 4))
        End If
        Return CInt(Int(Singleton.Tournament.TotalPlort / 2))

    End Function

    ''' <summary>
    ''' Rebuilds the player list from PlayerKeys. An entry is added only when it has both PlayerName
    ''' and PlayerID; any other entry is skipped silently.
    ''' </summary>
    Private Sub ProcessPlayers(ByRef xmlDoc As XmlDocument)
        Try
            Dim PlyrLstElmnt, PlyrElmnt As XmlElement

            Dim PlayerName As String
            Dim PlayerID As Integer
            Dim Alias_Renamed As String = ""
            Dim LottoPicks As String

            ' The list is cleared first, so players from a previously loaded tournament do not
            ' remain.
            ResetPlayerCollection()

            PlyrLstElmnt = xmlDoc.SelectSingleNode("//PlayerKeys")

            If PlyrLstElmnt IsNot Nothing Then
                If PlyrLstElmnt.HasChildNodes Then
                    For Each PlyrElmnt In PlyrLstElmnt.ChildNodes
                        If PlyrElmnt IsNot Nothing And PlyrElmnt.HasChildNodes Then
                            Dim LottoElmnt, PlyrNameElmnt, PlyrIDElmnt, AliasElmnt As XmlElement
                            Dim PaidElmnt As XmlElement
                            Dim Iswaiver As Integer

                            LottoElmnt = CType(PlyrElmnt.SelectSingleNode("Lotto"), XmlElement)
                            PlyrNameElmnt = CType(PlyrElmnt.SelectSingleNode("PlayerName"), XmlElement)
                            PlyrIDElmnt = CType(PlyrElmnt.SelectSingleNode("PlayerID"), XmlElement)
                            AliasElmnt = CType(PlyrElmnt.SelectSingleNode("PlayerAlias"), XmlElement)
                            PaidElmnt = CType(PlyrElmnt.SelectSingleNode("PlayerPaid"), XmlElement)

                            If PlyrNameElmnt IsNot Nothing And PlyrIDElmnt IsNot Nothing Then

                                PlayerName = PlyrNameElmnt.InnerText
                                PlayerID = CInt(PlyrIDElmnt.InnerText)

                                If AliasElmnt IsNot Nothing Then
                                    Alias_Renamed = AliasElmnt.InnerText
                                Else
                                    Alias_Renamed = ""
                                End If
                                ' A missing PlayerPaid element counts as 0. The value is passed as
                                ' the fourth argument of PlayerList.Add.
                                If PaidElmnt IsNot Nothing Then
                                    Iswaiver = CInt(PaidElmnt.InnerText)
                                Else
                                    Iswaiver = 0
                                End If

                                Singleton.PlayerList.Add(PlayerName, PlayerID, Alias_Renamed, Iswaiver)

                                ' Lotto picks are registered by player ID only after the player
                                ' has been added, and only when a Lotto element exists.
                                If LottoElmnt IsNot Nothing Then
                                    LottoPicks = LottoElmnt.InnerText
                                    Singleton.LottoList.AddLottoByID(PlayerID, LottoPicks)
                                End If
                            End If
                            PlyrNameElmnt = Nothing
                            PlyrIDElmnt = Nothing
                            AliasElmnt = Nothing
                            LottoElmnt = Nothing
                        End If
                    Next PlyrElmnt
                End If
                PlyrLstElmnt = Nothing
            End If

        Catch ex As Exception
            Dim st As New Diagnostics.StackTrace(True)
            st = New Diagnostics.StackTrace(ex, True)
            cTopMostMessageBox.Show("ProcessPlayers", "Error: " & ex.Message & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Rounds are numbered by position, starting at 1, counting only round elements that have
    ''' children. Tables are renumbered from 1 within each round. Each table fills either Players
    ''' (four IDs) or Teams (two IDs), depending on the tournament type read earlier.
    ''' </summary>
    Private Sub ProcessRoster(ByRef xmlDoc As XmlDocument)
        Try
            Dim RosterElmnt, RoundElmnt, Tables, Table As XmlElement
            Dim PlayersElmnt, TeamElmnt As XmlElement
            Dim Player, Team As XmlElement
            Dim Round As Integer
            Dim tableNo As Integer
            Dim x As Integer
            Dim Players(3) As Integer
            Dim Teams(1) As Integer

            Round = 0
            tableNo = 0

            ' All three roster-derived collections are emptied before any round is added.
            Singleton.RosterColl.Clear()
            ResetRoundTableCollection()
            ResetPlayerRoundTableCollection()

            RosterElmnt = xmlDoc.SelectSingleNode("//RosterRounds")

            If RosterElmnt IsNot Nothing Then
                If RosterElmnt.HasChildNodes Then
                    For Each RoundElmnt In RosterElmnt.ChildNodes
                        If RoundElmnt IsNot Nothing And RoundElmnt.HasChildNodes Then
                            Round += 1
                            tableNo = 0
                            Tables = CType(RoundElmnt.SelectSingleNode("Tables"), XmlElement)
                            If Tables IsNot Nothing AndAlso Tables.HasChildNodes Then
                                For Each Table In Tables.ChildNodes
                                    If Table IsNot Nothing And Table.HasChildNodes Then
                                        tableNo += 1
                                        ' x restarts at -1 for each table, so the first ID of
                                        ' every table lands at index 0.
                                        x = -1
                                        If Singleton.Tournament.isProgressive Then
                                            ' In a progressive table, each child is a team whose
                                            ' Players children are appended in order. For example,
                                            ' two teams of two fill Players(0) to Players(3).
                                            For Each Team In Table.ChildNodes
                                                PlayersElmnt = CType(Team.SelectSingleNode("Players"), XmlElement)
                                                If PlayersElmnt IsNot Nothing AndAlso PlayersElmnt.HasChildNodes Then
                                                    For Each Player In PlayersElmnt.ChildNodes
                                                        x += 1
                                                        Players(x) = CInt(Player.InnerText)
                                                    Next Player
                                                End If
                                                PlayersElmnt = Nothing
                                            Next Team
                                        Else
                                            TeamElmnt = CType(Table.SelectSingleNode("Teams"), XmlElement)
                                            If TeamElmnt IsNot Nothing And Table.HasChildNodes Then
                                                For Each Team In TeamElmnt.ChildNodes
                                                    x += 1
                                                    Teams(x) = CInt(Team.InnerText)
                                                Next Team
                                            End If
                                            TeamElmnt = Nothing
                                        End If
                                        ' The same array is handed to all three collections, so
                                        ' each receives identical IDs for this round and table.
                                        If Singleton.Tournament.isProgressive Then
                                            Singleton.RosterColl.AddPlayers(Round, Players)
                                            AddPlayersToRoundTableCollection(Round, tableNo, Players)
                                            AddPlayersToPlayerRoundTableCollection(Round, tableNo, Players)
                                        Else
                                            Singleton.RosterColl.AddTeams(Round, Teams)
                                            AddTeamsToRoundTableCollection(Round, tableNo, Teams)
                                            AddTeamsToTeamRoundTableCollection(Round, tableNo, Teams)
                                        End If
                                    End If
                                Next Table
                            End If
                        End If
                        Tables = Nothing
                    Next RoundElmnt
                End If
                RosterElmnt = Nothing
            End If
        Catch ex As Exception
            Dim st As New Diagnostics.StackTrace(True)
            st = New Diagnostics.StackTrace(ex, True)
            cTopMostMessageBox.Show("ProcessRoster", "Error: " & ex.Message & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each key joins the round/table key with a seat key from KeyBuilder(X, y). player(0) to
    ''' player(3) map to seats (1,1), (1,2), (2,1) and (2,2), and the array must hold at least four
    ''' entries.
    ''' </summary>
    Private Sub AddPlayersToRoundTableCollection(ByVal round As Integer, ByVal table As Integer, ByRef player() As Integer)
        Dim rtKey, plyrKey, rtPlyKey As String
        Dim cnt As Integer = 0

        rtKey = Singleton.Helper.KeyBuilder(round, table, "")
        For X = 1 To 2
            For y = 1 To 2
                plyrKey = Singleton.Helper.KeyBuilder(X, y, "")
                rtPlyKey = rtKey & plyrKey
                Singleton.RoundTableColl.Add(rtPlyKey, SmartFormat(player(cnt)))
                cnt += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' The key is the round/table key followed by SmartFormat of the team slot, 1 or 2. team(0)
    ''' goes to slot 1 and team(1) to slot 2.
    ''' </summary>
    Private Sub AddTeamsToRoundTableCollection(ByVal round As Integer, ByVal table As Integer, ByRef team() As Integer)
        Dim rtKey, teamsKey, rtTmKey As String
        Dim cnt As Integer = 0

        rtKey = Singleton.Helper.KeyBuilder(round, table, "")
        For y = 1 To 2
            teamsKey = SmartFormat(y)
            rtTmKey = rtKey & teamsKey
            Singleton.RoundTableColl.Add(rtTmKey, SmartFormat(team(cnt)))
            cnt += 1
        Next
    End Sub

    ''' <summary>
    ''' This builds the reverse lookup. The key KeyBuilder(playerID, round) maps to the formatted
    ''' table number, giving the table where each of the four players sits in that round.
    ''' </summary>
    Private Sub AddPlayersToPlayerRoundTableCollection(ByVal round As Integer, ByVal table As Integer, ByRef player() As Integer)
        Dim plrKey As String
        Dim cnt As Integer = 0

        For X = 1 To 2
            For y = 1 To 2
                plrKey = Singleton.Helper.KeyBuilder(player(cnt), round, "")
                Singleton.PlayerRoundTableColl.Add(plrKey, SmartFormat(table))
                cnt += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Team IDs go into the same PlayerRoundTableColl as player IDs, keyed by team ID and round,
    ''' with the table number as the value.
    ''' </summary>
    Private Sub AddTeamsToTeamRoundTableCollection(ByVal round As Integer, ByVal table As Integer, ByRef team() As Integer)
        Dim teamKey As String
        Dim cnt As Integer = 0

        For y = 1 To 2
            teamKey = Singleton.Helper.KeyBuilder(team(cnt), round, "")
            Singleton.PlayerRoundTableColl.Add(teamKey, SmartFormat(table))
            cnt += 1
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds scores from the children of Scores/Players, each holding Round, PlayerID and Score.
    ''' Any missing field defaults to 0, and setScore is still called for every child, including an
    ''' empty one, which is stored as (0, 0, 0).
    ''' </summary>
    Private Sub ProcessScores(ByRef xmlDoc As XmlDocument)
        Dim ScoreElmnt, PlyrScorElmnt, RoundScoreElmnt As XmlElement
        Dim RoundElmnt, PlayerIDElmnt, ScoreValElmnt As XmlElement
        Dim Round As Integer
        Dim plyrID As Integer
        Dim ScoreValue As Integer

        Try
            ResetScoreCollection()
            ScoreElmnt = xmlDoc.SelectSingleNode("//Scores")

            If ScoreElmnt IsNot Nothing Then
                If ScoreElmnt.HasChildNodes Then
                    PlyrScorElmnt = CType(ScoreElmnt.SelectSingleNode("Players"), XmlElement)
                    ' PlyrScorElmnt is used without a null check. If Scores has children but no
                    ' Players element, the Catch block below handles it.
                    For Each RoundScoreElmnt In PlyrScorElmnt.ChildNodes
                        Round = 0
                        plyrID = 0
                        ScoreValue = 0
                        If RoundScoreElmnt IsNot Nothing And RoundScoreElmnt.HasChildNodes Then
                            RoundElmnt = CType(RoundScoreElmnt.SelectSingleNode("Round"), XmlElement)
                            PlayerIDElmnt = CType(RoundScoreElmnt.SelectSingleNode("PlayerID"), XmlElement)
                            ScoreValElmnt = CType(RoundScoreElmnt.SelectSingleNode("Score"), XmlElement)

                            If RoundElmnt IsNot Nothing Then
                                Round = CInt(RoundElmnt.InnerText)
                            End If
                            If PlayerIDElmnt IsNot Nothing Then
                                plyrID = CInt(PlayerIDElmnt.InnerText)
                            End If
                            If ScoreValElmnt IsNot Nothing Then
                                ScoreValue = CInt(ScoreValElmnt.InnerText)
                            End If
                        End If

                        AddToScoreCollection(Round, plyrID, ScoreValue)

                        RoundElmnt = Nothing
                        PlayerIDElmnt = Nothing
                        ScoreValElmnt = Nothing
                    Next RoundScoreElmnt
                    PlyrScorElmnt = Nothing
                End If
                ScoreElmnt = Nothing
            End If

        Catch ex As Exception
            RoundElmnt = Nothing
            PlayerIDElmnt = Nothing
            ScoreValElmnt = Nothing
            PlyrScorElmnt = Nothing
            ScoreElmnt = Nothing
            Dim st As New Diagnostics.StackTrace(True)
            st = New Diagnostics.StackTrace(ex, True)
            cTopMostMessageBox.Show("ProcessScores", "Error: " & ex.Message & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AddToScoreCollection(ByVal round As Integer, ByVal player As Integer, ByVal score As Integer)
        Singleton.ScoreColl.setScore(round, player, score)
    End Sub

    ''' <summary>
    ''' Rebuilds bump data from the children of Bumps/Players. Missing PlayerID, Bump, Wood or Paid
    ''' values default to 0, and every child is applied, even one without fields.
    ''' </summary>
    Private Sub ProcessBumps(ByRef xmlDoc As XmlDocument)
        Dim BumpsElmnt, PlayerElmnt As XmlElement
        Dim BumpPlayers As XmlElement
        Dim PlyrIDElmnt, BumpElmnt, WoodElmnt, PaidElmnt As XmlElement
        Dim bmpPlayer As Integer = 0
        Dim BmpValue, WPValue, iPaid As Integer

        Try
            ResetBumpCollection()
            BumpsElmnt = xmlDoc.SelectSingleNode("//Bumps")

            If BumpsElmnt IsNot Nothing Then
                If BumpsElmnt.HasChildNodes Then
                    BumpPlayers = CType(BumpsElmnt.SelectSingleNode("Players"), XmlElement)
                    If BumpPlayers IsNot Nothing AndAlso BumpPlayers.HasChildNodes Then
                        For Each PlayerElmnt In BumpPlayers.ChildNodes
                            bmpPlayer = 0
                            BmpValue = 0
                            WPValue = 0
                            iPaid = 0
                            If PlayerElmnt IsNot Nothing And PlayerElmnt.HasChildNodes Then
                                PlyrIDElmnt = CType(PlayerElmnt.SelectSingleNode("PlayerID"), XmlElement)
                                BumpElmnt = CType(PlayerElmnt.SelectSingleNode("Bump"), XmlElement)
                                WoodElmnt = CType(PlayerElmnt.SelectSingleNode("Wood"), XmlElement)
                                PaidElmnt = CType(PlayerElmnt.SelectSingleNode("Paid"), XmlElement)
                                If PlyrIDElmnt IsNot Nothing Then
                                    bmpPlayer = CInt(PlyrIDElmnt.InnerText)
                                End If
                                If BumpElmnt IsNot Nothing Then
                                    BmpValue = CInt(BumpElmnt.InnerText)
                                End If
                                If WoodElmnt IsNot Nothing Then
                                    WPValue = CInt(WoodElmnt.InnerText)
                                End If
                                If PaidElmnt IsNot Nothing Then
                                    iPaid = CInt(PaidElmnt.InnerText)
                                End If
                            End If
                            AddToBumpCollection(bmpPlayer, BmpValue, WPValue, iPaid) 'Add to BumpColl
                            PlyrIDElmnt = Nothing
                            BumpElmnt = Nothing
                            WoodElmnt = Nothing
                            PaidElmnt = Nothing
                        Next PlayerElmnt
                    End If
                    BumpPlayers = Nothing
                End If
                BumpsElmnt = Nothing
            End If

        Catch ex As Exception
            PlyrIDElmnt = Nothing
            BumpElmnt = Nothing
            WoodElmnt = Nothing
            PaidElmnt = Nothing
            BumpPlayers = Nothing
            BumpsElmnt = Nothing
            Dim st As New Diagnostics.StackTrace(True)
            st = New Diagnostics.StackTrace(ex, True)
            cTopMostMessageBox.Show("ProcessBumps", "Error: " & ex.Message & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' One entry updates three separate per-player values, bumps, woods and paid, through the
    ''' Helper, in that order.
    ''' </summary>
    Private Sub AddToBumpCollection(ByVal player As Integer, ByVal BmpValue As Integer, ByVal WPValue As Integer, ByVal iPaid As Integer)
        Singleton.Helper.UpdatePlayerBumps(player, BmpValue)
        Singleton.Helper.UpdatePlayerWoods(player, WPValue)
        Singleton.Helper.UpdatePlayerPaid(player, iPaid)

    End Sub

    ''' <summary>
    ''' Rebuilds lone values from the children of Lones/Players. A missing PlayerID or Lone defaults
    ''' to 0, and every child is still applied.
    ''' </summary>
    Private Sub ProcessLones(ByRef xmlDoc As XmlDocument)
        Dim LonesElmnt, PlayersElmnt, PlayerElmnt As XmlElement
        Dim PlyrIDElmnt, LoneElmnt As XmlElement
        Dim plyrID As Integer = 0
        Dim loneValue As Integer

        Try
            ResetLoneCollection()
            LonesElmnt = xmlDoc.SelectSingleNode("//Lones")

            If LonesElmnt IsNot Nothing Then
                If LonesElmnt.HasChildNodes Then
                    PlayersElmnt = CType(LonesElmnt.SelectSingleNode("Players"), XmlElement)
                    If PlayersElmnt IsNot Nothing AndAlso PlayersElmnt.HasChildNodes Then
                        For Each PlayerElmnt In PlayersElmnt.ChildNodes
                            plyrID = 0
                            loneValue = 0
                            If PlayerElmnt IsNot Nothing And PlayerElmnt.HasChildNodes Then
                                PlyrIDElmnt = CType(PlayerElmnt.SelectSingleNode("PlayerID"), XmlElement)
                                LoneElmnt = CType(PlayerElmnt.SelectSingleNode("Lone"), XmlElement)
                                If PlyrIDElmnt IsNot Nothing Then
                                    plyrID = CInt(PlyrIDElmnt.InnerText)
                                End If
                                If LoneElmnt IsNot Nothing Then
                                    loneValue = CInt(LoneElmnt.InnerText)
                                End If
                            End If
                            AddToLoneCollection(plyrID, loneValue) 'Add to Lone Coll
                            PlyrIDElmnt = Nothing
                            LoneElmnt = Nothing
                        Next PlayerElmnt
                    End If
                    PlayersElmnt = Nothing
                End If
                LonesElmnt = Nothing
            End If

        Catch ex As Exception
            PlyrIDElmnt = Nothing
            LoneElmnt = Nothing
            PlayersElmnt = Nothing
            LonesElmnt = Nothing
            Dim st As New Diagnostics.StackTrace(True)
            st = New Diagnostics.StackTrace(ex, True)
            cTopMostMessageBox.Show("ProcessLones", "Error: " & ex.Message & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub AddToLoneCollection(ByVal player As Integer, ByVal loneValue As Integer)
        Singleton.Helper.UpdatePlayerLone(player, loneValue)
    End Sub

    Private Sub ResetPlayerCollection()
        Singleton.PlayerList.Clear()
    End Sub

    ''' <summary>
    ''' Removal runs by index from Count down to 1, so each removal leaves the lower indexes
    ''' unchanged until they are reached.
    ''' </summary>
    Private Sub ResetRoundTableCollection()
        Dim X As Integer

        If Singleton.RoundTableColl.Count > 0 Then
            For X = Singleton.RoundTableColl.Count To 1 Step -1
                Singleton.RoundTableColl.Remove(X)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Uses the same backward index loop as ResetRoundTableCollection, for the player-to-table
    ''' lookup.
    ''' </summary>
    Private Sub ResetPlayerRoundTableCollection()
        Dim X As Integer

        If Singleton.PlayerRoundTableColl.Count > 0 Then
            For X = Singleton.PlayerRoundTableColl.Count To 1 Step -1
                Singleton.PlayerRoundTableColl.Remove(X)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the Scores collection held inside ScoreColl, not ScoreColl itself.
    ''' </summary>
    Private Sub ResetScoreCollection()
        If Singleton.ScoreColl.Scores.Count > 0 Then
            Singleton.ScoreColl.Scores.Clear()
        End If
    End Sub

    Private Sub ResetBumpCollection()
        If Singleton.BumpColl.Count > 0 Then
            Singleton.BumpColl.Clear()
        End If

    End Sub

    Private Sub ResetLoneCollection()
        If Singleton.LoneColl.Count > 0 Then
            Singleton.LoneColl.Clear()
        End If
    End Sub

#Region "IDisposable Support"
    ''' <summary>
    ''' Set to True by the first Dispose call and never reset.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' No resources are released here; the only effect of disposing is setting the flag.
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' SuppressFinalize stops the garbage collector from running a finalizer for this object
        ' after an explicit Dispose.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
