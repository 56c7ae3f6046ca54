' Maintains the leader list view on the main form and writes the same standings to an HTML page.
' Both paths walk Singleton.SortedScores in order, after refreshing it through
' Singleton.UpdateSortedScores. Shared ByRef counters (player count, place, tie count and previous
' score) turn that order into tied places. BuildEntry fills a 13-slot array for the grid, and
' BuildLeftEntry fills a 7-slot array for the HTML sections. UpdateHTMLExport assembles the page
' by calling matched Begin/Content/End steps on lb_HTML in a fixed order, and only then calls
' EndHTML and WriteHTML. The constructor records the two grid heights that ResizeLeader switches
' between, depending on whether the sitting-out box is shown.
Imports System.Drawing.Color
Imports System.IO
Public Class cLeaderView
    Inherits cBaseListView
    Private _ExportFileName As String
    ''' <summary>
    ''' Click arguments for column index 3, replayed through Column_Click_Score after every grid
    ''' rebuild so the freshly filled list is sorted on that column again.
    ''' </summary>
    Private eScoreColumn = New ColumnClickEventArgs(3)
    Private lb_HTML As HTML_Export

    ''' <summary>
    ''' Grid height captured in the constructor before any resizing; it is used again whenever the
    ''' sitting-out box is visible.
    ''' </summary>
    Private _orig_lvLeaderViewHeight As Long
    Private _orig_boxLocatePlayerTop As Long

    ''' <summary>
    ''' Grid height that makes lvLeaderView reach down to the bottom edge of boxSittingOut; it is
    ''' used when the box is hidden, so the grid takes over its space.
    ''' </summary>
    Private _DeltaLeader As Long
    Public Property ExportFileName As String
        Get
            Return _ExportFileName
        End Get
        Set(ByVal value As String)
            _ExportFileName = value
        End Set
    End Property
    ''' <summary>
    ''' Order matters here: SaveOrigSizes must read the designer height before ResizeLeader changes
    ''' it, and CalculateDeltas must fill _DeltaLeader before ResizeLeader uses it.
    ''' </summary>
    Public Sub New(_MainFrm As frmMain)
        MyBase.New(_MainFrm)
        SaveOrigSizes()
        lb_HTML = New HTML_Export(_MainFrm)
        PutColumnsOnLeaderGrid(_MainFrm)
        _MainFrm.lvLeaderView.ShowItemToolTips = True

        CalculateDeltas()
        ResizeLeader()

    End Sub

    Public Sub Column_Click(sender As Object, e As ColumnClickEventArgs)
        MyBase.Column_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Shadows hides the base member of the same name, so callers holding a cLeaderView reach this
    ''' wrapper, which forwards to the base version.
    ''' </summary>
    Public Shadows Sub Column_Click_Score(sender As Object, e As ColumnClickEventArgs)
        MyBase.Column_Click_Score(sender, e)

    End Sub


    Private Sub DataFileLoadedx()
        SetHTMLFile()
    End Sub
    Public Function GetHTMLpath() As String
        ' Relies on SetHTMLFile having set ExportFileName first; only then does the path name this
        ' tournament's page inside the temp directory.
        Return Path.Combine(Common.GetTempDir(), ExportFileName)
    End Function
    Public Sub SetHTMLFile()
        Try
            ' The name is a fixed prefix, then the tournament code, then ".html"; a code of "T7",
            ' for example, ends the name with "T7.html".
            ExportFileName = "EuchrePad" + Singleton.Tournament.TourneyCode & ".html"
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' ResizeLeader reads HaveExtraPlayers before DetermineSittingOutPlayers runs in this call, so
    ''' the layout follows the sitting-out state as it stood beforehand.
    ''' </summary>
    Public Sub ResizeControls()
        ResizeLeader()
        Singleton.Helper.DetermineSittingOutPlayers()
    End Sub
    Private Sub ResizeLeader()
        Try


            ' With extra players, the box is shown and the grid returns to its original height.
            ' Otherwise the box is hidden and the grid stretches over the box's area.
            If Singleton.Helper.HaveExtraPlayers Then
                _MainFrm.boxSittingOut.Visible = True
                _MainFrm.lvLeaderView.Height = _orig_lvLeaderViewHeight

            Else
                _MainFrm.boxSittingOut.Visible = False
                _MainFrm.lvLeaderView.Height = _DeltaLeader

            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    Private Sub CalculateDeltas()

        ' Distance from the grid's top to the box's bottom edge. Example: box Top 400 and Height
        ' 100 with grid Top 50 gives 450, so the grid's bottom lands at 500, level with the box's
        ' bottom.
        _DeltaLeader = _MainFrm.boxSittingOut.Top + _MainFrm.boxSittingOut.Height - _MainFrm.lvLeaderView.Top

    End Sub
    Private Sub SaveOrigSizes()
        _orig_lvLeaderViewHeight = _MainFrm.lvLeaderView.Height

    End Sub
    Private Sub RestoreControlSizes()
        _orig_lvLeaderViewHeight = _orig_lvLeaderViewHeight
    End Sub
    Private Sub SelectRowInLeaderGrid(playername As String)
        Try


            ' Arguments are: no subitem search, start at index 0, prefix match. The first row
            ' whose name text begins with playername is found. Names marked with a leading "* " do
            ' not start with the plain name.
            Dim itm As ListViewItem = _MainFrm.lvLeaderView.FindItemWithText(playername, False, 0, True)
            If itm IsNot Nothing Then
                ' Only moves focus to the row; selection is left as it was.
                _MainFrm.lvLeaderView.FocusedItem = itm
            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The grid is rebuilt before the HTML page. Each step refreshes the sorted scores itself.
    ''' </summary>
    Public Sub UpdateLeaderGridMain(currentRnd As String)
        Try


            UpdateLeaderGrid()
            UpdateHTMLExport(currentRnd)
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Re-entrancy guard for UpdateHTMLExport. It is set while the page is being assembled and
    ''' cleared both on success and in the Catch, so a failure cannot leave later exports blocked.
    ''' </summary>
    Private _updatingFile As Boolean
    Public Sub UpdateHTMLExport(currentRnd As String)
        Try


            ' Nothing is exported until a data file is loaded.
            If Not DataFileLoaded Then
                Exit Sub
            End If
            ' A second call that arrives while a page is still being built returns at once instead
            ' of interleaving output in lb_HTML.
            If _updatingFile Then Exit Sub
            ' Must run before the Content methods below, because each of them walks
            ' Singleton.SortedScores.
            Singleton.UpdateSortedScores()
            _updatingFile = True

            Dim htmlEnabled As Boolean = _MainFrm.HTML_Timer.Enabled

            ' Section order: top-left winners, then the optional lone and bump blocks, then the
            ' center non-winners, then the optional lotto block. EndHTML and WriteHTML close and
            ' write the file last.
            lb_HTML.BeginLeftTopHTML(My.Settings.ShowProgress, currentRnd, Singleton.Helper.GetJackpot)
            lb_HTML.BeginTopLeftWinnerHTML()
            ContentTopLeftHTML()
            lb_HTML.EndLeftTopHTML()

            If My.Settings.ShowBumps Then
                lb_HTML.BeginLeftBottomLoneHTML()
                ContentBottomLeftLoneHTML()
                lb_HTML.EndLeftHTML()
                lb_HTML.BeginRightBumpWoodHTML(currentRnd, Singleton.Helper.GetJackpot)
                ContentBumpsHTML()
                lb_HTML.EndRightBumpsHTML()
            End If

            lb_HTML.BeginCenterNonWinnerHTML()
            ContentCenterNonWinnerHTML()
            lb_HTML.EndCenterHTML()

            ' With And, both operands are evaluated. The lotto block appears only when the
            ' tournament's Lotto value is exactly 1 and the ShowLotto setting is on.
            If Singleton.Tournament.Lotto = 1 And My.Settings.ShowLotto Then
                lb_HTML.BeginLottoHTML()
                ContentLottoHTML()
                lb_HTML.EndLottoHTML()
            End If

            lb_HTML.EndHTML()
            lb_HTML.WriteHTML()
            _updatingFile = False

            Singleton.RefreshMonitor()

        Catch ex As Exception
            _updatingFile = False
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Emits one winner row for each player that BuildLeftEntry reports as paying. payoutIdx
    ''' advances only on those rows, so the nth paying player is matched with payout n and also gets
    ''' row index n.
    ''' </summary>
    Public Sub ContentTopLeftHTML()
        Try

            ' Bounds of 6 give indices 0 to 6, the seven slots BuildLeftEntry writes.
            Dim scoreArray(6) As String

            Dim player As Integer = 0
            Dim Place As Integer = 0
            Dim tiecnt As Integer = 0
            Dim PreviousScore As Integer = 0
            Dim payoutIdx As Integer = 0
            For Each vp As KeyValuePair(Of Integer, Integer) In Singleton.SortedScores
                ' When BuildLeftEntry returns False, payoutIdx stays put, so the next player in
                ' score order is offered the same payout.
                If BuildLeftEntry(vp.Key, vp.Value, scoreArray, 0, player, Place, tiecnt, Singleton.ScoreState.GetPayout(payoutIdx), PreviousScore) Then
                    Me.lb_HTML.CreateLeftWinnerCircleTableRow(scoreArray, payoutIdx)
                    payoutIdx += 1
                End If

            Next
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the top-left walk with fresh counters, so places and payout matching come out the
    ''' same. Players that do not pay go to the center list instead. Because maxWinner starts at 1,
    ''' an InTheHuntMax of 5 lets exactly five rows through, with cntNonWin giving row indexes 0 to
    ''' 4.
    ''' </summary>
    Public Sub ContentCenterNonWinnerHTML()
        Try

            Dim maxWinner As Integer = 1
            Dim cntNonWin As Integer = 0

            Dim scoreArray(6) As String

            Dim player As Integer = 0
            Dim Place As Integer = 0
            Dim tiecnt As Integer = 0
            Dim PreviousScore As Integer = 0
            Dim payoutIdx As Integer = 0
            For Each vp As KeyValuePair(Of Integer, Integer) In Singleton.SortedScores
                If BuildLeftEntry(vp.Key, vp.Value, scoreArray, 0, player, Place, tiecnt, Singleton.ScoreState.GetPayout(payoutIdx), PreviousScore) Then
                    payoutIdx += 1

                Else
                    ' Once the cap is reached, the remaining non-paying players are still walked
                    ' so places stay correct, but no more rows are written.
                    If maxWinner <= My.Settings.InTheHuntMax Then
                        maxWinner += 1
                        lb_HTML.CreateCenterNonWinnerTableRow(scoreArray, cntNonWin)
                        cntNonWin += 1
                    End If
                End If
            Next

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a table of every player with a positive bump or wood count, together with the amount
    ''' owed. The rows are sorted by amount due, highest first, then by name, and one right-hand
    ''' bump row is emitted per table row.
    ''' </summary>
    Public Sub ContentBumpsHTML()
        Dim bDt As New DataTable

        ' The view is bound to the table before any columns or rows exist. It still reflects rows
        ' added later, and its sort is applied once the table is filled.
        Dim bDv As DataView = New DataView(bDt)
        Dim playerName As String = String.Empty

        Dim bumpcnt As Integer
        Dim loneCnt As Integer
        Dim woodCnt As Integer
        Dim key As String
        Dim lonecnt_str As String
        Dim bumpCnt_str As String
        Dim wood_str As String
        Dim bumpNameCnt As Integer
        Try
            bumpNameCnt = 0
            ' Create new columns and add them to the DataTable.
            bDt.Columns.Add("Name", GetType(String))
            bDt.Columns.Add("Due", GetType(Decimal))
            bDt.Columns.Add("DueStr", GetType(String))
            bDt.Columns.Add("Bump", GetType(String))
            bDt.Columns.Add("Wood", GetType(String))
            bDt.Columns.Add("Paid", GetType(String))

            For Each VP As Object In Singleton.PlayerList.NameHash
                ' The enumerated entry is late-bound; its Value is passed through SmartFormat and
                ' converted to an Integer player ID.
                Dim PlayerID As Integer = SmartFormat(VP.Value)

                key = Singleton.Helper.KeyBuilder(PlayerID, "")

                If Singleton.PlayerList.ContainsID(key) Then
                    playerName = Singleton.getPlayer(key)
                End If

                If Singleton.LoneColl.ContainsKey(key) Then
                    lonecnt_str = Singleton.LoneColl(key)
                    If IsNumeric(lonecnt_str) Then
                        loneCnt = CInt(lonecnt_str)
                    End If
                End If
                ' BumpColl holds three values per player, under KeyBuilder suffixes "00" (bump
                ' count), "01" (wood count) and "02" (paid flag). A missing key leaves the value
                ' at 0.
                key = Singleton.Helper.keyBuilder(PlayerID, "00")
                bumpcnt = 0
                If Singleton.BumpColl.ContainsKey(key) Then
                    bumpcnt = Singleton.BumpColl(key)

                End If

                key = Singleton.Helper.keyBuilder(PlayerID, "01")
                woodCnt = 0
                If Singleton.BumpColl.ContainsKey(key) Then
                    woodCnt = Singleton.BumpColl(key)
                End If

                key = Singleton.Helper.keyBuilder(PlayerID, "02")
                Dim paid As Integer = 0
                If Singleton.BumpColl.ContainsKey(key) Then
                    paid = Singleton.BumpColl(key)
                End If

                ' The " 00" pattern gives a leading space and two digits; for example, 3 becomes "
                ' 03".
                bumpCnt_str = Format(bumpcnt, " 00")
                wood_str = Format(woodCnt, " 00")
                Dim paid_str As String
                ' Only a stored value of exactly 1 counts as paid.
                paid_str = IIf(paid = 1, "Y", "N")
                ' Example: BumpFee 2.00 with 3 bumps plus WoodFee 1.00 with 1 wood gives 7.00 due.
                Dim amt As Decimal = (Singleton.Tournament.BumpFee * bumpcnt) + (Singleton.Tournament.WoodFee * woodCnt)

                ' Players with neither bumps nor wood are left out of the table.
                If bumpcnt > 0 Or woodCnt > 0 Then
                    bDt.Rows.Add(playerName, amt, FormatCurrency(amt), bumpCnt_str, wood_str, paid_str)

                End If
            Next
            ' Sorts on Due descending, then name ascending. Two players each owing 7.00 are
            ' therefore listed alphabetically, below anyone owing more.
            bDv.Sort = "Due DESC, NAME ASC"
            ' Loop through each row in view, and print out the values.
            Console.WriteLine(vbLf & "Rows in sorted order" & vbLf & " Due " & vbTab & vbTab & " Name")

            Dim myrowView As DataRowView
            For Each myrowView In bDv
                ' bumpNameCnt gives each emitted row its zero-based position in the sorted order.
                lb_HTML.CreateRightBumpTableRow(myrowView, bumpNameCnt)
                bumpNameCnt += 1
                Console.WriteLine(" {0} " & vbTab & " {1}", myrowView("Name"), myrowView("DueStr"))
            Next
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the sorted lone list and the jackpot payouts first; the loop then reads both. For
    ''' each entry with a positive numeric value it builds five fields: key, name, jackpot amount,
    ''' value, and a Y/N flag for a positive amount.
    ''' </summary>
    Public Sub ContentBottomLeftLoneHTML()

        Try
            Dim loners(4) As String
            Dim key As String
            Dim loneName As String
            Dim loneScoreRefID As Object

            Dim i As Integer = 0
            Singleton.Jackpot.UpdateSortedLones()
            Singleton.Jackpot.CalculateJackpotPayouts()
            Dim z As Integer = 0

            For Each loneScoreRefID In Singleton.Jackpot.SortedLones
                key = SmartFormat(loneScoreRefID.key)
                loneName = Singleton.PlayerList.getName(key)
                loners(0) = key
                loners(1) = loneName
                ' z advances only for entries with a positive value, so payouts are handed out in
                ' qualifying order. Example: values 0, 4, 2 skip the first entry; the second reads
                ' Jackpot(0) and the third reads Jackpot(1).
                loners(2) = Singleton.Jackpot(z)
                loners(3) = loneScoreRefID.value
                If IsNumeric(loners(3)) Then
                    If CInt(loners(3)) > 0 Then
                        z += 1
                        If IsNumeric(loners(2)) Then
                            If CDec(loners(2)) > CDec(0) Then
                                loners(4) = "Y"
                            Else
                                loners(4) = "N"
                            End If
                        Else
                            ' A non-numeric jackpot amount is shown as a zero amount and flagged
                            ' "N".
                            loners(2) = "$0.0"
                            loners(4) = "N"
                        End If

                        Me.lb_HTML.CreateBottomLeftLoneTableRow(loners, i)
                        i += 1
                    End If
                End If

            Next
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Builds 16 image tags from LottoCards(0) through LottoCards(15) and hands them to lb_HTML as
    ''' one row. Do...Loop While tests after the body, so the count runs from 0 to 15.
    ''' </summary>
    Private Sub ContentLottoHTML()
        Dim cardVal As Integer
        Dim s As String = String.Empty
        Dim cardname As String
        Dim cardfPath As String
        Dim i As Integer = 0
        Do
            cardVal = Singleton.Tournament.LottoCards(i)
            ' A card value of 0 shows the red card back. Any other value is mapped to a small
            ' image by Common.GetImageName.
            If cardVal = 0 Then
                cardname = "CardBackRedSmall.png"
            Else
                cardname = Common.GetImageName(cardVal, "Small.png")
            End If
            cardfPath = Path.Combine(Common.GetTempDir(), cardname)
            ' Each tag is preceded by three tabs and followed by two non-breaking spaces and a
            ' CRLF. The image path points into the temp directory.
            s += String.Format("{0}<IMG STYLE = border: none;width:75;height:108 SRC= ""{1}"" ALT=LottoCard>&nbsp;&nbsp;{2}", vbTab & vbTab & vbTab, cardfPath, vbCrLf)
            i = i + 1

        Loop While (i < 16)
        Me.lb_HTML.CreateLottoRow(s)
    End Sub
    ''' <summary>
    ''' Fills the 13 grid fields for one player: 0 ID, 1 name, 2 score, 3 score per round, 4 lone
    ''' count, 5 bump count, 6 wood count, 7 payout, 8 payout Y/N, 9 place, 10 paid Y/N, 11
    ''' True/False for any bump or wood, 12 amount due. Place and tie state carry over between calls
    ''' through the ByRef arguments.
    ''' </summary>
    Private Sub BuildEntry(PlayerID As Integer, Score As Integer, ByRef fields() As String, cnt As Integer, ByRef player As Integer, ByRef Place As Integer, ByRef tieCnt As Integer, payOut As String, ByRef previousScore As Integer)
        Dim key As String
        Dim rnd As Integer
        Dim intLone As String
        Dim Name As String = ""
        Dim updated As Boolean = False
        Try

            ' An empty payout becomes a space. A space is not numeric, so it falls into the
            ' zero-payout branch below.
            If Len(payOut) = 0 Then payOut = " "

            Dim intScore As Integer = Score

            ' Competition ranking. For scores 30, 30, 25: the first player gets place 1. The
            ' second matches the previous score, so the tie count goes to 1 and the place stays 1.
            ' The third differs, so the place becomes 1+1+1=3 and the tie count resets.
            If player = 0 OrElse previousScore <> Score Then
                Place += 1
                Place += tieCnt
                tieCnt = 0
            Else
                tieCnt += 1
            End If
            previousScore = Score

            key = Singleton.Helper.KeyBuilder(PlayerID, "")
            If Singleton.PlayerList.ContainsID(key) Then
                Name = Singleton.getPlayer(key)
            End If

            Dim intlonecnt As Integer = 0
            If Singleton.LoneColl.ContainsKey(key) Then
                intLone = Singleton.LoneColl(key)
                If IsNumeric(intLone) Then
                    intlonecnt = CInt(intLone)
                End If
            End If

            key = Singleton.Helper.keyBuilder(PlayerID, "00")
            Dim bumpcnt As Integer = 0
            If Singleton.BumpColl.ContainsKey(key) Then
                bumpcnt = Singleton.BumpColl(key)

            End If

            key = Singleton.Helper.keyBuilder(PlayerID, "01")
            Dim woodCnt As Integer = 0
            If Singleton.BumpColl.ContainsKey(key) Then
                woodCnt = Singleton.BumpColl(key)
            End If

            key = Singleton.Helper.keyBuilder(PlayerID, "02")
            Dim paid As Integer = 0
            If Singleton.BumpColl.ContainsKey(key) Then
                paid = Singleton.BumpColl(key)
            End If

            Dim bumpCnt_str, wood_str, paid_str As String
            bumpCnt_str = Format(bumpcnt, " 00")
            wood_str = Format(woodCnt, " 00")
            paid_str = IIf(paid = 1, "Y", "N")
            ' fields holds strings, so the Boolean becomes "True" or "False"; addToLeaderGrid
            ' reads it back with CBool.
            fields(11) = IIf(bumpcnt > 0 Or woodCnt > 0, True, False)


            ' if active player
            Dim roundPlayed As Integer = Singleton.Tournament.CurrentRound
            ' The per-round divisor is the current round. It drops by one when the player has no
            ' score in the current round yet and the round is above 1. Example: round 4, total 60,
            ' no round-4 score gives 60/3 = 20.0.
            If Not Singleton.Helper.HasScore(PlayerID, Singleton.Tournament.CurrentRound) Then
                If Singleton.Tournament.CurrentRound > 1 Then
                    roundPlayed = Singleton.Tournament.CurrentRound - 1
                End If
            End If
            Dim adjScore As Double = (intScore / roundPlayed)


            rnd = Singleton.Tournament.CurrentRound
            key = Singleton.Helper.KeyBuilder(Singleton.Tournament.CurrentRound, PlayerID, "")
            Dim CommentID As Integer
            ' A player with a current-round score gets no marker. Otherwise a roster entry for
            ' this round marks the name with a leading "* ". Progressive tournaments look up that
            ' entry with the extra "01" suffix.
            If Singleton.ScoreColl.existsKey1(key) Then
                CommentID = Singleton.ScoreColl.getScore1(key)
            Else
                If Singleton.Tournament.isProgressive Then
                    If Singleton.RosterColl.ContainsKey(Singleton.Helper.KeyBuilder(rnd, PlayerID, "01")) Then
                        updated = True
                    End If

                Else
                    If Singleton.RosterColl.ContainsKey(Singleton.Helper.KeyBuilder(rnd, PlayerID)) Then
                        updated = True
                    End If
                End If
            End If
            If updated Then Name = "* " + Name

            fields(0) = SmartFormat(PlayerID)
            fields(1) = Trim(Name)
            fields(2) = intScore
            ' One decimal place; for example, 20 becomes "20.0".
            fields(3) = Format(adjScore, "0.0")
            fields(4) = SmartFormat(intlonecnt)
            ' The padded strings convert back to integers; for example, " 03" becomes 3 before
            ' SmartFormat.
            fields(5) = SmartFormat(CInt(bumpCnt_str))
            fields(6) = SmartFormat(CInt(wood_str))
            ' AndAlso keeps CDec from running on text that is not numeric.
            If IsNumeric(payOut) AndAlso CDec(payOut) > 0 Then
                fields(7) = payOut
                fields(8) = "Y"
            Else
                fields(7) = "$0.00"
                fields(8) = "N"
            End If
            fields(9) = Place
            fields(10) = paid_str
            ' The amount due is recomputed from fields 5 and 6 with the same fees as the bump
            ' table. For example, 2 bumps at 2.00 plus 0 wood gives 4.00.
            fields(12) = FormatCurrency((Singleton.Tournament.BumpFee * CDec(fields(5))) + (Singleton.Tournament.WoodFee * CDec(fields(6))))
            player += 1

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same placing, name lookup and marker rules as BuildEntry, but fills seven slots: 0 ID, 1
    ''' name, 2 payout, 3 place, 4 score, 5 lone count, 6 payout Y/N. The result is assigned in
    ''' Finally, so an exception still returns False unless the paying branch had already run.
    ''' </summary>
    Private Function BuildLeftEntry(PlayerID As Integer, Score As Integer, ByRef fields() As String, cnt As Integer, ByRef player As Integer, ByRef Place As Integer, ByRef tiecnt As Integer, payOut As String, ByRef previousScore As Integer) As Boolean
        Dim key As String
        Dim rnd As Integer
        Dim intLone As String
        Dim Name As String = ""
        Dim updated As Boolean = False
        Dim payoutPay As Boolean = False
        Dim scoreVal As Integer
        Try

            If Len(payOut) = 0 Then payOut = " "
            scoreVal = (Score)
            If player = 0 OrElse previousScore <> Score Then
                Place += 1
                Place += tiecnt
                tiecnt = 0
            Else
                tiecnt += 1
            End If
            previousScore = Score

            key = Singleton.Helper.KeyBuilder(PlayerID, "")
            If Singleton.PlayerList.ContainsID(key) Then
                Name = Singleton.getPlayer(key)
            End If

            Dim intlonecnt As Integer = 0
            If Singleton.LoneColl.ContainsKey(key) Then
                intLone = Singleton.LoneColl(key)
                If IsNumeric(intLone) Then
                    intlonecnt = CInt(intLone)
                End If
            End If

            ' if active player
            Dim roundPlayed As Integer = Singleton.Tournament.CurrentRound
            If Not Singleton.Helper.HasScore(PlayerID, Singleton.Tournament.CurrentRound) Then
                If Singleton.Tournament.CurrentRound > 1 Then
                    roundPlayed = Singleton.Tournament.CurrentRound - 1
                End If
            End If

            rnd = Singleton.Tournament.CurrentRound
            key = Singleton.Helper.KeyBuilder(Singleton.Tournament.CurrentRound, PlayerID, "")
            Dim CommentID As Integer
            If Singleton.ScoreColl.existsKey1(key) Then
                CommentID = Singleton.ScoreColl.getScore1(key)
            Else
                If Singleton.Tournament.isProgressive Then
                    If Singleton.RosterColl.ContainsKey(Singleton.Helper.KeyBuilder(rnd, PlayerID, "01")) Then
                        updated = True
                    End If

                Else
                    If Singleton.RosterColl.ContainsKey(Singleton.Helper.KeyBuilder(rnd, PlayerID)) Then
                        updated = True
                    End If
                End If
            End If

            If updated Then Name = "* " + Name

            fields(0) = SmartFormat(PlayerID)
            fields(1) = Trim(Name)
            fields(4) = scoreVal
            fields(5) = SmartFormat(intlonecnt)

            ' When PayoutCnt is 0, every player counts as paying and keeps payOut unchanged. In
            ' that case the center non-winner list gets no rows.
            If Singleton.PayoutCnt = 0 OrElse (IsNumeric(payOut) AndAlso CDec(payOut) > 0) Then
                fields(2) = payOut
                fields(6) = "Y"
                payoutPay = True
            Else
                fields(2) = "$0.00"
                fields(6) = "N"
            End If

            fields(3) = Place
            player += 1


        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            BuildLeftEntry = payoutPay
        End Try

    End Function
    ''' <summary>
    ''' Fills six slots for a bump-style row: 0 ID, 1 name, 2 amount due, 3 bump count, 4 wood
    ''' count, 5 paid Y/N. It returns True when the player has any bump or wood.
    ''' </summary>
    Private Function BuildRightEntry(PlayerID As Integer, ByRef fields() As String, cnt As Integer) As Boolean
        Dim key As String
        Dim intLone As String
        Dim Name As String = ""
        Dim completeBorder As Boolean = False
        Try

            key = Singleton.Helper.KeyBuilder(PlayerID, "")
            If Singleton.PlayerList.ContainsID(key) Then
                Name = Singleton.getPlayer(key)
            End If

            Dim intlonecnt As Integer = 0
            If Singleton.LoneColl.ContainsKey(key) Then
                intLone = Singleton.LoneColl(key)
                If IsNumeric(intLone) Then
                    intlonecnt = CInt(intLone)
                End If
            End If


            key = Singleton.Helper.keyBuilder(PlayerID, "00")
            Dim bumpcnt As Integer = 0
            If Singleton.BumpColl.ContainsKey(key) Then
                bumpcnt = Singleton.BumpColl(key)

            End If

            key = Singleton.Helper.keyBuilder(PlayerID, "01")
            Dim woodCnt As Integer = 0
            If Singleton.BumpColl.ContainsKey(key) Then
                woodCnt = Singleton.BumpColl(key)
            End If

            key = Singleton.Helper.keyBuilder(PlayerID, "02")
            Dim paid As Integer = 0
            If Singleton.BumpColl.ContainsKey(key) Then
                paid = Singleton.BumpColl(key)
            End If
            Dim bumpCnt_str, wood_str, paid_str As String
            bumpCnt_str = Format(bumpcnt, " 00")
            wood_str = Format(woodCnt, " 00")
            paid_str = IIf(paid = 1, "Y", "N")
            completeBorder = IIf(bumpcnt > 0 Or woodCnt > 0, True, False)

            ' if active player
            Dim roundPlayed As Integer = Singleton.Tournament.CurrentRound

            key = Singleton.Helper.KeyBuilder(Singleton.Tournament.CurrentRound, PlayerID, "")
            fields(0) = SmartFormat(PlayerID)
            fields(1) = Trim(Name)
            fields(3) = SmartFormat(CInt(bumpCnt_str))
            fields(4) = SmartFormat(CInt(wood_str))
            fields(5) = paid_str

            fields(2) = FormatCurrency((Singleton.Tournament.BumpFee * CDec(fields(3))) + (Singleton.Tournament.WoodFee * CDec(fields(4))))

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            BuildRightEntry = completeBorder
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the grid from the sorted scores. Items are added with sorting off, so they arrive
    ''' in score order. The Finally block always recolors, re-sorts on column 3 and calls EndUpdate,
    ''' so painting resumes even after an error.
    ''' </summary>
    Public Sub UpdateLeaderGrid()
        Dim offset As Integer
        ' One array is reused for every player; BuildEntry overwrites all 13 slots each time.
        Dim scoreArray(12) As String

        Try
            With _MainFrm


                Dim leaderPlayer As Integer = 0
                Dim leaderPlace As Integer = 0
                Dim leaderTieCnt As Integer = 0
                Dim PreviousScore_empty As Integer = 0

                .lvLeaderView.BeginUpdate()

                Singleton.UpdateSortedScores()
                _MainFrm.lvLeaderView.Items.Clear()
                .lvLeaderView.Sorting = SortOrder.None

                For Each vp As KeyValuePair(Of Integer, Integer) In Singleton.SortedScores
                    ' offset starts at 0 and advances for every player. It serves as both the
                    ' payout index and the row index for alternating colors, unlike the HTML walk,
                    ' which advances only on paying players.
                    BuildEntry(vp.Key, vp.Value, scoreArray, 0, leaderPlayer, leaderPlace, leaderTieCnt, Singleton.ScoreState.GetPayout(offset), PreviousScore_empty)
                    addToLeaderGrid(scoreArray, offset)
                    offset += 1
                Next

            End With
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            With _MainFrm
                .lvLeaderView.Refresh()
                AlternateColors(.lvLeaderView)
                Column_Click_Score(.lvLeaderView, eScoreColumn)
                .lvLeaderView.EndUpdate()

            End With

        End Try

    End Sub

    ''' <summary>
    ''' Maps fields to subitems: 1 place, 2 payout, 3 score (from fields 2), 4 score per round, 5
    ''' fields 4, 6 paid Y/N, 7 amount due, 8 fields 5, 9 fields 6, 10 ID, 11 payout Y/N, 12 the
    ''' True/False flag. The locals lone, bump, wood and paid read fields 2, 4, 5 and 6, falling
    ''' back to 0 when the text is not numeric.
    ''' </summary>
    Private Sub addToLeaderGrid(fields() As String, index As Integer)
        Try

            Dim foreclr As System.Drawing.Color
            Dim playerID As String
            Dim lone As Integer
            Dim place As Integer
            Dim game As Double
            Dim bump As Integer
            Dim wood As Integer
            Dim paid As Integer
            playerID = SmartFormat(CInt(fields(0)))
            If IsNumeric(fields(2)) Then
                lone = CInt(fields(2))
            Else
                lone = 0
            End If
            If IsNumeric(fields(9)) Then
                place = CInt(fields(9))
            End If

            If IsNumeric(fields(3)) Then
                game = CInt(fields(3))
            End If

            If IsNumeric(fields(4)) Then
                bump = CInt(fields(4))
            Else
                bump = 0
            End If
            If IsNumeric(fields(5)) Then
                wood = CInt(fields(5))
            Else
                wood = 0
            End If
            If IsNumeric(fields(6)) Then
                paid = CInt(fields(6))
            Else
                paid = 0
            End If
            Dim itm = _MainFrm.lvLeaderView.Items.Add(Trim(fields(1)))
            With itm
                ' Even row indexes take AlternateColor1 and odd ones AlternateColor2, giving
                ' striped rows.
                Dim AltColor As Color = IIf(((index Mod 2) = 0), Common.AlternateColor1, Common.AlternateColor2)
                ' Must be False so the per-subitem colors set below take effect.
                .UseItemStyleForSubItems = False
                ' The tooltip shows the player's alias; ShowItemToolTips was switched on in the
                ' constructor.
                .ToolTipText = Singleton.PlayerAlias.GetAlias(CInt(playerID))
                .Tag = playerID
                .SubItems.Add(place) 'Place
                .SubItems.Add(fields(7)) 'Pay
                .SubItems.Add(lone) 'Point score
                .SubItems.Add(fields(3)) 'Score per round played
                .SubItems.Add(bump) 'Lone Score
                .SubItems.Add(fields(10)) 'paid
                .SubItems.Add(fields(12)) 'Amount Due
                .SubItems.Add(wood)
                .SubItems.Add(paid)
                .SubItems.Add(fields(0))
                .SubItems.Add(fields(8))
                .SubItems.Add(fields(11))


                ' Subitems 1 to 5 and 11 turn green for players with a payout ("Y" in fields 8);
                ' otherwise they are black.
                If fields(8) = "Y" Then
                    foreclr = Common.COLORGREEN
                Else
                    foreclr = Color.Black

                End If
                .SubItems(1).ForeColor = foreclr
                .SubItems(1).BackColor = AltColor
                .SubItems(2).ForeColor = foreclr
                .SubItems(2).BackColor = AltColor
                .SubItems(3).ForeColor = foreclr
                .SubItems(3).BackColor = AltColor
                .SubItems(4).ForeColor = foreclr
                .SubItems(4).BackColor = AltColor
                .SubItems(5).ForeColor = foreclr
                .SubItems(5).BackColor = AltColor

                .SubItems(11).ForeColor = foreclr
                .SubItems(11).BackColor = AltColor

                foreclr = Color.Black
                ' Subitems 6 to 9 are black when there is no bump or wood, green when it is paid,
                ' and red when it is still unpaid.
                If CBool(fields(11)) Then
                    If fields(10) = "Y" Then
                        foreclr = Common.COLORGREEN
                    Else
                        foreclr = Common.COLORRED
                    End If
                End If

                .SubItems(6).ForeColor = foreclr
                .SubItems(6).BackColor = AltColor
                .SubItems(7).ForeColor = foreclr

                .SubItems(7).BackColor = AltColor
                .SubItems(8).ForeColor = foreclr
                .SubItems(8).BackColor = AltColor
                .SubItems(9).ForeColor = foreclr
                .SubItems(9).BackColor = AltColor

                ' The ID column stays black whatever the player's state.
                .SubItems(10).ForeColor = Color.Black
                .SubItems(10).BackColor = AltColor
            End With
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recolors the rows already in the grid from their own subitem text: subitem 11 drives the
    ''' payout color, and subitems 12 and 6 drive the amounts-owed color. Painting is suspended
    ''' until the Finally block.
    ''' </summary>
    Private Sub UpdateLeaderGridColors()
        Dim foreclr As System.Drawing.Color
        With _MainFrm
            Try


                .lvLeaderView.BeginUpdate()
                With .lvLeaderView.Items
                    For zz As Integer = 0 To .Count - 1
                        With .Item(zz)

                            If String.Compare(.SubItems(11).Text, "Y") = 0 Then
                                foreclr = Common.COLORGREEN
                            Else
                                foreclr = Black
                            End If

                            .ForeColor = foreclr

                            .SubItems(1).ForeColor = foreclr

                            .SubItems(2).ForeColor = foreclr
                            .SubItems(3).ForeColor = foreclr
                            .SubItems(4).ForeColor = foreclr
                            .SubItems(5).ForeColor = foreclr
                            .SubItems(11).ForeColor = foreclr

                            foreclr = Black
                            If String.Compare(.SubItems(12).Text, "Y") = 0 Then
                                If String.Compare(.SubItems(6).Text, "Y") = 0 Then
                                    foreclr = Common.COLORGREEN
                                Else
                                    foreclr = Common.COLORRED
                                End If
                            End If

                            .SubItems(6).ForeColor = foreclr

                            .SubItems(7).ForeColor = foreclr
                            .SubItems(8).ForeColor = foreclr
                            .SubItems(9).ForeColor = foreclr
                            .SubItems(12).ForeColor = foreclr
                        End With
                    Next
                End With
            Catch ex As Exception
                Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            Finally
                With _MainFrm
                    .lvLeaderView.Refresh()
                    .lvLeaderView.EndUpdate()
                End With
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Regenerates the page when the export file already exists, and turns off the dual update
    ''' timer. It then shows the browser form, loads the page into it and turns the HTML timer on.
    ''' </summary>
    Public Sub cmdBrowser_Click_Wrk()
        Try
            If Common.CheckFile(GetHTMLpath) Then
                UpdateHTMLExport(Singleton.Tournament.CurrentRound)
            End If

            Singleton.SetDualUpdateTimer(False)

            ' A closed form is disposed and cannot be shown again, so a new one is created in that
            ' case as well as when none exists.
            If Singleton.Webrwsr Is Nothing Then
                Singleton.Webrwsr = New frmBrowser()
            ElseIf Singleton.Webrwsr.IsDisposed Then
                Singleton.Webrwsr = New frmBrowser()
            End If
            Singleton.Webrwsr.Show()
            Singleton.Webrwsr.setFile(GetHTMLpath())
            Singleton.RefreshMonitor()
            Common.htmlTimerState(True)
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Public Sub cmdBrowser_Click(sender As Object, e As EventArgs)
        cmdBrowser_Click_Wrk()

    End Sub
    ''' <summary>
    ''' Turns the HTML timer off while the leader tab is active. Once a data file is loaded, it
    ''' clears the refresh flag and rebuilds the grid through Singleton.Leader before giving the
    ''' grid focus.
    ''' </summary>
    Public Sub tbLeaders_Enter(sender As Object, e As System.EventArgs)
        Try

            Common.htmlTimerState(False)
            If DataFileLoaded Then
                Singleton.LeaderviewRefresh = False
                Singleton.Leader.UpdateLeaderGrid()
            End If

            _MainFrm.lvLeaderView.Focus()
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
End Class
