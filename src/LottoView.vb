''' <summary>
''' Shows a lotto tab: sixteen picture boxes on the main form display the drawn cards, and a list
''' view gives one row per player with their cards, the cards that matched the draw, an optional
''' bonus card, the best five-card hand and its score. The constructor gathers the picture boxes,
''' asks Controller to create the columns and loads every card image from embedded resources into an
''' image list keyed by file name. Those same file names are stored as sub-item text, so drawing a
''' cell just looks its text up in the list. UpdateLottoGrid rebuilds the rows and scores the
''' matched cards through GetHighestHand, which feeds card IDs to PokerHand, a five-card holder that
''' decodes IDs into rank and suit, sorts by rank and passes itself to PokerLogic for scoring. Both
''' the drawn cards and the grid are refreshed when the tab is entered, and only once a data file is
''' loaded.
''' </summary>
Public Class cLottoView
    Inherits cBaseListView

    Private _ExportFileName As String
    Private _PictureBoxCtrls As New GenCollection(Of PictureBox)
    Private sort_order As SortOrder = SortOrder.Descending
    ''' <summary>
    ''' Prebuilt click args for the rank column; the +1 is needed because column 0 holds the player
    ''' name, which puts each enum value one column to the right. UpdateLottoGrid passes this to
    ''' sort the rows by rank after every rebuild.
    ''' </summary>
    Private eRankColumn As Object = New ColumnClickEventArgs(eLottoView.rank + 1)
    ''' <summary>
    ''' Order of the sub-items after the name column: eight dealt cards, eight matched cards, the
    ''' bonus card, the hand text and the score. length equals rank, the last index, so Dim
    ''' desc(eLottoView.length) gives exactly one slot per value, 19 in all.
    ''' </summary>
    Public Enum eLottoView
        card1
        card2
        card3
        card4
        card5
        card6
        card7
        card8
        match1
        match2
        match3
        match4
        match5
        match6
        match7
        match8
        Bonus
        hand
        rank
        length = rank
    End Enum
    Private ImgList As New ImageList()
    Private executing_assembly As System.Reflection.Assembly = GetType(frmMain).Assembly
    Private my_namespace As String = executing_assembly.GetName.Name.ToString()
    ''' <summary>
    ''' Reused for every image resource read in LoadImages.
    ''' </summary>
    Private picture_stream As System.IO.Stream

    Public Sub New(ByVal _MainForm As frmMain)
        _MainFrm = _MainForm
        ImgList.ImageSize = New Size(57, 37)
        '
        ' add to array
        LoadPictureBoxControlArray()
        '
        ' display columns on listview
        Controller.PutColumnsOnLotto(_MainFrm)
        LoadImages()
    End Sub
    ''' <summary>
    ''' Order matters: UpdateDrawnCards puts the Nth drawn card into the Nth box added here,
    ''' starting at DrawnCard01.
    ''' </summary>
    Private Sub LoadPictureBoxControlArray()
        Try
            _PictureBoxCtrls.Clear()
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard01)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard02)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard03)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard04)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard05)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard06)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard07)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard08)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard09)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard10)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard11)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard12)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard13)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard14)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard15)
            _PictureBoxCtrls.Add(_MainFrm.DrawnCard16)
        Catch excp As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, excp)
        End Try
    End Sub
    Private Sub UpdateDrawnCards()
        Dim iter As Integer = 0

        ' Drawn cards fill the boxes in list order; boxes past the number of drawn cards keep
        ' whatever image they already had.
        For Each ID In Controller.Singleton.Tournament.LottoCards
            _PictureBoxCtrls(iter).Image = ImgList.Images(Common.GetImageName(ID, ".png"))
            iter += 1
        Next
    End Sub
    ''' <summary>
    ''' The first click sorts ascending, because the field starts at Descending and is flipped
    ''' before use; each later click reverses the order again.
    ''' </summary>
    Public Sub lvLottoView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)

        If sort_order = SortOrder.Descending Then
            sort_order = SortOrder.Ascending
        Else
            sort_order = SortOrder.Descending
        End If
        MyColumn_Click(sender, e.Column, sort_order)

    End Sub

    ''' <summary>
    ''' Each resource name is the assembly name, a dot and the file name, while the image key is the
    ''' bare file name. If any step fails, loading stops at that point, the error is reported, and
    ''' the remaining images are never added.
    ''' </summary>
    Private Sub LoadImages()
        Try
            Dim strImage As String
            '
            ' add blank card
            picture_stream = executing_assembly.GetManifestResourceStream(my_namespace & ".00BlankCard.png")
            ImgList.Images.Add("00BlankCard.png", System.Drawing.Image.FromStream(picture_stream))
            For Each strSuit In Constants.SuitArray

                ' {0:00} pads the rank, so 1 becomes "01" while 13 stays "13", and the suit string
                ' follows it.
                For rank As Integer = 1 To 13
                    strImage = String.Format("{0:00}{1}{2}", rank, strSuit, ".png")
                    picture_stream = executing_assembly.GetManifestResourceStream(my_namespace & "." & strImage)
                    ImgList.Images.Add(strImage, System.Drawing.Image.FromStream(picture_stream))
                Next
            Next
            ' then, red joker
            strImage = "99RedJoker.png"
            picture_stream = executing_assembly.GetManifestResourceStream(my_namespace & "." & strImage)
            ImgList.Images.Add(strImage, System.Drawing.Image.FromStream(picture_stream))

        Catch excp As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, excp)
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is drawn until a data file is loaded; the picture boxes are updated before the grid.
    ''' </summary>
    Public Sub tbLotto_Enter(sender As Object, e As System.EventArgs)
        Try
            If Controller.DataFileLoaded Then
                UpdateDrawnCards()
                UpdateLottoGrid()
            End If
        Catch excp As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, excp)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds every row from LottoList.IDHash, one row per key, whose value is that player's
    ''' cards, each with a Match flag. desc holds the sub-item text: indices 0-7 take every card,
    ''' 8-15 only the matched cards, 16 the bonus, 17 the hand and 18 the score. Card slots left
    ''' unused show the blank image name.
    ''' </summary>
    Public Sub UpdateLottoGrid()
        Dim PlayerName As String = ""
        Dim Cards As List(Of CardItem)
        Dim desc(eLottoView.length) As String
        Dim RichRow As Integer
        Dim MatchCount As Integer
        Dim CardIndex As Integer
        ' Nine slots hold up to eight matched IDs plus one trial bonus card; unused slots stay 0,
        ' which PokerHand.SetCard turns into a card with rank 0 and suit 0.
        Dim CardIDs(8) As Integer
        Dim playerID As String
        Dim hand As String = String.Empty
        Dim hasBonus As Object

        Try

            _MainFrm.lvLottoView.BeginUpdate()
            ' Having card ID 53 among the drawn cards switches on bonus scoring.
            hasBonus = IIf(Controller.Singleton.Tournament.LottoCards.Contains(53), True, False)
            _MainFrm.lvLottoView.Items.Clear()
            For Each el In Controller.Singleton.LottoList.IDHash

                playerID = Controller.SmartFormat(el.Key)
                '
                ' now check to see if player id in list
                PlayerName = ""
                ' Players missing from PlayerList still get a row, with an empty name.
                If Controller.Singleton.PlayerList.ContainsID(playerID) Then
                    PlayerName = Controller.Singleton.getPlayer(playerID)
                End If
                Cards = el.Value
                RichRow = 0
                MatchCount = 0
                CardIndex = 8
                ' This also sets the hand and rank slots to the blank name; they are overwritten
                ' below.
                SetArrayToEmpty(desc)
                '
                ' set card id tracker to empty
                Array.Clear(CardIDs, 0, CardIDs.Length)
                For Each item In Cards
                    desc(RichRow) = Common.GetImageName(item.CardID, ".png")
                    RichRow += 1
                    If item.Match Then
                        desc(CardIndex) = Common.GetImageName(item.CardID, ".png")
                        CardIndex += 1
                        CardIDs(MatchCount) = item.CardID
                        MatchCount += 1
                    End If
                Next

                ' Each of the 52 card IDs is tried in turn as the extra card and the best score is
                ' kept. For example, with 4 matches, 5 cards are scored 52 times, and desc(16)
                ' shows the bonus card that gave the top score. On a tie the first, lowest ID is
                ' kept.
                If hasBonus Then
                    ' have to pick best 5 from 8 plus each bonus card for 52 times
                    Dim score2 As Long = 0
                    Dim highest2 As Long = 0
                    Dim y As Integer
                    Dim c As Integer = MatchCount
                    ' add to # of cards
                    MatchCount += 1
                    ' Bonus card
                    For y = 1 To 52
                        CardIDs(c) = y
                        score2 = GetHighestHand(MatchCount, CardIDs, hand)
                        If score2 > highest2 Then
                            ' determine card, find in array.
                            desc(16) = Common.GetImageName(y, ".png")
                            highest2 = score2
                            desc(17) = hand
                        End If
                    Next
                    ' If no bonus choice scores above 0, the bonus and hand slots keep the blank
                    ' name and the score shows "0".
                    desc(eLottoView.rank) = CStr(highest2)
                Else
                    desc(eLottoView.rank) = CStr(GetHighestHand(MatchCount, CardIDs, hand))
                    desc(eLottoView.hand) = hand

                End If

                Dim itm As ListViewItem
                itm = _MainFrm.lvLottoView.Items.Add(PlayerName)
                ' CInt requires the key to convert to an integer.
                itm.ToolTipText = Controller.Singleton.PlayerAlias.GetAlias(CInt(el.Key))
                itm.SubItems.AddRange(desc)
            Next
            _MainFrm.lvLottoView.Refresh()

        Catch excp As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, excp)
        Finally
            ' sort, highest rank that matters.
            Column_Click_Rank(_MainFrm.lvLottoView, eRankColumn)
        End Try
        _MainFrm.lvLottoView.EndUpdate()
    End Sub
    ''' <summary>
    ''' Returns the best score over all five-card choices among the first matchCount IDs and writes
    ''' that hand's text to handAsStr; with fewer than five matches the cards are scored as a single
    ''' hand. In the combination branch, Highest starts at 0, so a score of 0 or less leaves
    ''' handAsStr unchanged. Errors are reported and the best score found so far is returned.
    ''' </summary>
    Private Function GetHighestHand(matchCount As Integer, cardIDs() As Integer, ByRef handAsStr As String) As Long
        '
        ' will be between 3 and 8 cards, the 8 card
        ' must pick from 8 cards
        Dim i As Integer
        Dim y As Integer
        Dim k As Integer
        Dim s As Integer
        Dim g As Integer
        Dim Highest As Long
        Dim Score As Long
        Dim hand As New PokerHand()
        Dim itmStr As String = String.Empty

        Try
            '
            ' normal case when 3 cards drawn
            If matchCount < 5 Then
                ' should not be more than five
                For idx = 0 To matchCount
                    hand.SetCard(idx, cardIDs(idx))
                Next
                Highest = hand.GetScore
                handAsStr = hand.GetHandAsString
            Else
                '
                ' players had more than 5 drawn cards, should be no more than 8
                Dim iMax As Integer
                ' Builds a string of position digits, for example "12345678" for 8 cards. With
                ' nine or fewer cards its length equals the card count, and each digit minus 1
                ' gives an index back into cardIDs.
                For idx = 1 To matchCount
                    itmStr &= idx
                Next
                iMax = itmStr.Length
                ' Five nested, strictly increasing indices enumerate every 5-card combination
                ' exactly once: 6 cards give 6 choices, 8 give 56 and 9 give 126.
                For i = 0 To iMax - 5
                    For y = i + 1 To iMax - 4
                        For k = y + 1 To iMax - 3
                            For s = k + 1 To iMax - 2
                                For g = s + 1 To iMax - 1
                                    hand.SetCard(0, cardIDs(CDbl(itmStr.Substring(i, 1)) - 1))
                                    hand.SetCard(1, cardIDs(CDbl(itmStr.Substring(y, 1)) - 1))
                                    hand.SetCard(2, cardIDs(CDbl(itmStr.Substring(k, 1)) - 1))
                                    hand.SetCard(3, cardIDs(CDbl(itmStr.Substring(s, 1)) - 1))
                                    hand.SetCard(4, cardIDs(CDbl(itmStr.Substring(g, 1)) - 1))
                                    Score = hand.GetScore
                                    If Score > Highest Then
                                        Highest = Score
                                        handAsStr = hand.GetHandAsString
                                    End If
                                Next
                            Next
                        Next
                    Next
                Next
            End If

        Catch excp As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, excp)
        End Try
        GetHighestHand = Highest
    End Function
    ''' <summary>
    ''' Fills every element with the blank card image name; a is late bound, so any array with a
    ''' length works.
    ''' </summary>
    Private Sub SetArrayToEmpty(ByRef a As Object)
        Dim i As Integer
        For i = 0 To a.length - 1
            a(i) = "00BlankCard.png"
        Next

    End Sub
    ''' <summary>
    ''' The name, hand and rank columns are drawn as text. Every other column treats its sub-item
    ''' text as an image-list key and draws a square image as tall as the row.
    ''' </summary>
    Public Sub lvLottoView_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs)
        '
        ' selected row
        Using brush As New SolidBrush(e.SubItem.ForeColor)
            ' code to draw background color if needed

            If (_MainFrm.lvLottoView.SelectedIndices.Contains(e.ItemIndex) And _MainFrm.lvLottoView.Focused) Then
                Using highlightBrush As New SolidBrush(Color.FromKnownColor(KnownColor.Highlight))
                    e.Graphics.FillRectangle(highlightBrush, e.Bounds)
                End Using
                brush.Color = Color.White
            End If

            Using stringFormat = New StringFormat()
                stringFormat.Alignment = StringAlignment.Near
                stringFormat.LineAlignment = StringAlignment.Center
                stringFormat.FormatFlags = StringFormatFlags.NoWrap
                stringFormat.Trimming = StringTrimming.EllipsisCharacter
                '
                ' force string in name, hand, and rank column
                If e.ColumnIndex = 0 Or e.ColumnIndex = eLottoView.rank + 1 Or e.ColumnIndex = eLottoView.hand + 1 Then
                    ' Text starts one row-height to the right, leaving a square gap at the left
                    ' edge of the cell.
                    Dim col0bounds As New Rectangle(e.Bounds.X + e.Bounds.Height, e.Bounds.Y + 0, e.Bounds.Width - e.Bounds.Height, e.Bounds.Height)
                    e.Graphics.DrawString(e.SubItem.Text, e.SubItem.Font, brush, col0bounds, stringFormat)
                Else
                    e.Graphics.DrawImage(ImgList.Images(e.SubItem.Text), e.Bounds.X, e.Bounds.Y, e.Bounds.Height, e.Bounds.Height)
                End If
            End Using

        End Using
    End Sub

End Class
'
' PokerHand class
Public Class PokerHand
    ''' <summary>
    ''' Set by GetScore and returned by GetHandAsString, so it always describes the most recent
    ''' scoring.
    ''' </summary>
    Private HandAsStr As String
    Private hand(4) As Card
    Private iDeck As New Deck
    Public Sub New()
        For i = 0 To 4
            hand(i) = New Card
        Next
    End Sub
    ''' <summary>
    ''' Replaces all five slots with cards drawn from this hand's own Deck.
    ''' </summary>
    Sub pullCards()
        For i = 0 To 4
            hand(i) = iDeck.pullCard()
        Next
    End Sub
    ''' <summary>
    ''' Every card is followed by ", ", including the last one.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim i As Integer
        Dim retstr As String

        retstr = String.Empty
        For i = 0 To 4
            retstr &= hand(i).ToString()
            retstr &= ", "
        Next
        Return retstr
    End Function
    ''' <summary>
    ''' IDs 1-52 decode as rank = id mod 13, with 0 read as 13, and suit = floor(id / 13) + 1, minus
    ''' 1 on multiples of 13. So 27 gives rank 1, suit 3, and 26 gives rank 13, suit 2. An ID of 0
    ''' or less stores rank 0 and suit 0.
    ''' </summary>
    Public Sub SetCard(index As Integer, id As Integer)

        Dim rank As Integer = 0
        Dim value As Integer = 0

        If id > 0 AndAlso (index >= 0 And index < 5) Then
            rank = id Mod 13
            If rank = 0 Then rank = 13
            value = Int(id / 13) + 1
            If id Mod 13 = 0 Then value -= 1
        End If
        hand(index).suit = value
        hand(index).rank = rank

    End Sub
    Private Sub DetermineSuitAndRank(id As Integer)
        Dim value As Integer
        Dim rank As Integer
        '
        ' increment card id, determine rank and suit of resulting card
        For id = 1 To 52
            rank = id Mod 13
            If rank = 0 Then rank = 13
            value = Int(id / 13) + 1
            If id Mod 13 = 0 Then value -= 1
        Next
    End Sub
    Function GetCardRank(index As Integer) As Integer
        Dim _rank As Integer

        _rank = 0
        If (index >= 0 And index < 5) Then
            _rank = hand(index).rank
        End If
        Return _rank
    End Function
    Function GetCardSuit(index As Integer) As Integer
        Dim _suit As Integer

        _suit = 0
        If (index >= 0 And index < 5) Then
            _suit = hand(index).suit
        End If
        Return _suit
    End Function
    Function isJacksOrBetter(index As Integer) As Boolean
        Dim _return As Boolean = False
        If index >= 0 And index < 5 Then
            _return = hand(index).isJacksOrBetter()
        End If
        Return _return
    End Function
    ''' <summary>
    ''' The five cards are sorted by rank first, so PokerLogic always sees them in ascending rank
    ''' order; the hand text it produces is cached for GetHandAsString.
    ''' </summary>
    Function GetScore() As Long
        Dim _score As Long
        Dim pokerLogic As New PokerLogic()
        '
        ' first sort
        SortHand()
        _score = pokerLogic.score(Me)
        HandAsStr = pokerLogic.GetHandAsString
        Return _score
    End Function
    Public Function GetHandAsString() As String
        Dim pHand As String
        pHand = HandAsStr
        Return pHand
    End Function
    Private Sub SortHand()
        Selectionsort(hand, 0, 4)
    End Sub
    ''' <summary>
    ''' Sorts ascending by rank only, and each suit moves with its rank. Values are copied between
    ''' the existing Card objects rather than swapping the objects, so each slot keeps its own
    ''' object. When ranks tie, the first card found stays in front.
    ''' </summary>
    Private Sub Selectionsort(ByVal List() As Card, ByVal min As Integer, ByVal max As Integer)
        Dim i As Integer
        Dim j As Integer

        Dim MinValue As New Card()
        Dim WhichPos As Integer
        For i = min To max - 1
            MinValue.rank = List(i).rank
            MinValue.suit = List(i).suit
            WhichPos = i
            For j = i + 1 To max
                If (List(j).rank) < (MinValue.rank) Then
                    MinValue.rank = List(j).rank
                    MinValue.suit = List(j).suit
                    WhichPos = j
                End If
            Next
            List(WhichPos).rank = List(i).rank
            List(WhichPos).suit = List(i).suit
            List(i).rank = MinValue.rank
            List(i).suit = MinValue.suit
        Next
    End Sub
End Class
