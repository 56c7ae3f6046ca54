' Turns the tournament's payout amounts and sorted player scores into payout lists on the main
' form. RefreshTournamentPayout is the entry point, and its order matters. UpdateTournamentPayout
' first rebuilds the disbursement list and the tournament payout view. GetScores then groups the
' scores into ties when Refresh is set, and CalculatePayouts builds a cRounder from those two
' objects. UpdateListView and GetPayout read payouts from that cRounder, with the drop-cents box
' choosing which values are read, and Score holds one score value and how many entries share it.
Imports System.Windows.Forms

''' <summary>
''' The rounder, disbursement and score objects are replaced by new instances in their rebuild
''' methods rather than updated in place.
''' </summary>
Public Class cScoreState
    Private _MainFrm As frmMain
    Private RounderObj As cRounder
    Private DisbursementObj As cDisbursement
    Private _ScoreObj As cScores
    Private DefaultColor As Color
    Private _ToolTip As New ToolTip
    ''' <summary>
    ''' Refresh starts True so that the first payout refresh builds the score groups; when it is
    ''' False, RefreshTournamentPayout keeps the ScoreObj already set.
    ''' </summary>
    Private _Refresh As Boolean
    Public Property ScoreObj() As cScores
        Get
            Return _ScoreObj
        End Get
        Set(value As cScores)
            _ScoreObj = value
        End Set
    End Property
    Public Property Refresh() As Boolean
        Get
            Return _Refresh
        End Get
        Set(value As Boolean)
            _Refresh = value
        End Set
    End Property

    Public Sub New(ByVal main As frmMain)
        _MainFrm = main
        Refresh = True
    End Sub
    ''' <summary>
    ''' Must run once the form's controls exist; it records the default back color, ticks the
    ''' drop-cents box and attaches the tooltips.
    ''' </summary>
    Public Sub Initialize()
        DefaultColor = Control.DefaultBackColor
        SetCtrlValues()
        Tooltips()
    End Sub
    Private Sub Tooltips()
        Try
            _ToolTip.SetToolTip(_MainFrm.lblTotalPayout, "Total Tournament Payout")
            _ToolTip.SetToolTip(_MainFrm.chkDropCents, "Drop cents from payout")
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub SetCtrlValues()
        _MainFrm.chkDropCents.Checked = True
    End Sub
    Private Sub CalculatePayouts()
        Try
            If Not RounderObj Is Nothing Then
                RounderObj = Nothing
            End If
            ' Built fresh on each call from the current disbursements and score groups, so
            ' UpdateTournamentPayout and GetScores must have run first.
            RounderObj = New cRounder(DisbursementObj, ScoreObj)
            RounderObj.CalcPayouts(Controller.Singleton.PayoutCnt)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Merges runs of adjacent equal values into Score entries of value and run length, so only
    ''' sorted input groups every tie. Values 10, 10, 8 give (10, 2) then (8, 1), and 10, 8, 8 give
    ''' (10, 1) then (8, 2). An empty dictionary still yields one entry, score 0 with count 1.
    ''' </summary>
    Public Sub GetScores(ByVal sScores As Dictionary(Of Integer, Integer))
        Dim ScoreList As List(Of Score)
        Dim SingleScore As Score
        Dim prevScore As Integer = -1
        Dim tvalue As Integer
        Dim lscore As Integer = Nothing
        Dim scoreCount As Integer = 0
        Dim tieFlag As Boolean = False

        Try
            ScoreList = New List(Of Score)
            prevScore = -1
            scoreCount = 0
            tieFlag = False
            If Not ScoreObj Is Nothing Then
                ScoreObj = Nothing
            End If
            ScoreObj = New cScores

            ScoreList.Clear()

            For Each FoundScore As KeyValuePair(Of Integer, Integer) In sScores
                tvalue = FoundScore.Value

                ' The -1 sentinel makes the first value start the first run.
                If prevScore < 0 Then prevScore = FoundScore.Value

                If tvalue <> prevScore Then
                    SingleScore = New Score(prevScore, scoreCount)
                    ScoreList.Add(SingleScore)
                    prevScore = tvalue
                    scoreCount = 1
                    tieFlag = False
                Else
                    scoreCount += 1
                    tieFlag = True
                End If
                lscore = tvalue
            Next

            ' The final run is added after the loop; when it was a single new value, its count is
            ' 1.
            If tieFlag = False Then
                scoreCount = 1
            End If

            SingleScore = New Score(lscore, scoreCount)
            ScoreList.Add(SingleScore)

            ScoreObj.LoadScores(ScoreList)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub AddToTourneyLV(ByVal place As String, ByVal payout As String)
        Dim lvSubItems(1) As String
        Try
            lvSubItems(0) = place
            ' The payout string is parsed back to a Double before currency formatting.
            lvSubItems(1) = CurrencyFormat(CDbl(payout))

            Dim lvItem As New ListViewItem(lvSubItems)
            _MainFrm.lvTourneyPayout.Items.Add(lvItem)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub SumTourneyLV(ByVal payoutIndex As Integer)
        Dim lvSubItems(1) As String

        Try
            lvSubItems(0) = "Total"
            ' The Total row shows the sum held by DisbursementObj rather than a sum of the rows
            ' shown.
            lvSubItems(1) = CurrencyFormat(CDbl(DisbursementObj.sumList))

            Dim lvItem As New ListViewItem(lvSubItems)
            _MainFrm.lvTourneyPayout.Items.Add(lvItem)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub SumPlayerLV(ByVal count As Integer, ByVal totalAmt As Decimal)
        Dim lvSubItems(2) As String
        Dim index As Integer = count - 1
        Dim lvItem As ListViewItem

        Try
            ' Pads the winner list to eight rows before the Total row when count is at most eight:
            ' count 3 gives index 2 and five blank rows.
            If index < 8 Then
                For i As Integer = index To 6
                    _MainFrm.lvWinnerView.Items.Add("")
                Next
            End If

            lvSubItems(0) = "Total"
            lvSubItems(1) = CurrencyFormat(CDbl(totalAmt))
            lvSubItems(2) = ""

            lvItem = New ListViewItem(lvSubItems)
            _MainFrm.lvWinnerView.Items.Add(lvItem)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Public Function GetPayout(ByVal index As Integer) As String
        Dim retVal As String = ""

        Try
            ' The drop-cents state selects which set of payout values Value returns. If RounderObj
            ' is Nothing the call fails, and the result stays empty.
            retVal = CStr(RounderObj.Value(index, _MainFrm.chkDropCents.Checked))
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            ' Set in Finally; a failed lookup returns an empty string unformatted. The flags ask for a
            ' leading digit, parentheses for negatives and digit grouping.
            If retVal <> "" Then
                GetPayout = FormatCurrency(retVal, 2, TriState.True, TriState.True, TriState.True)
            Else
                GetPayout = retVal
            End If
        End Try
    End Function
    Private Sub UpdateListView()
        Dim playerTotal As Decimal = 0
        Dim index As Integer = -1
        Dim payout As Decimal = 0
        Dim lastPayout As Decimal = 0
        Dim bkCount As Integer = 0

        Try
            If RounderObj Is Nothing Then Exit Sub

            _MainFrm.lvWinnerView.Items.Clear()
            ' Dropping cents reads RoundCount values, otherwise PayoutCount values.
            If _MainFrm.chkDropCents.Checked = True Then
                bkCount = RounderObj.RoundCount
            Else
                bkCount = RounderObj.PayoutCount
            End If

            For i As Integer = 0 To bkCount - 1
                ' The place index advances only when the payout changes, so tied payouts share a
                ' place label and score: values 100, 50, 50, 20 map to places 0, 1, 1, 2. Rows
                ' past the last score group are skipped, and every shown row adds to the total.
                If lastPayout <> RounderObj.Value(i, _MainFrm.chkDropCents.Checked) Then
                    index += 1
                End If

                If index < ScoreObj.ScoreCount Then
                    payout = RounderObj.Value(i, _MainFrm.chkDropCents.Checked)
                    AddToPlayerLV(placeArray(index), CurrencyFormat(CDbl(CStr(payout))), CStr(ScoreObj(index).bk))
                    lastPayout = payout
                    playerTotal += payout
                End If
            Next
            ' Padding is based on the number of payout values, not on the number of rows shown.
            SumPlayerLV(bkCount, playerTotal)
            Controller.Singleton.Results.UpdatePayoutGrid()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Private Sub AddToPlayerLV(ByVal place As String, ByVal payout As String, ByVal scoreText As String)
        Dim lvSubItems(2) As String
        Try
            lvSubItems(0) = place
            lvSubItems(1) = payout
            lvSubItems(2) = scoreText

            Dim lvItem As New ListViewItem(lvSubItems)
            _MainFrm.lvWinnerView.Items.Add(lvItem)
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Private Sub UpdateTournamentPayout(ByVal payoutIndex As Integer)
        Try
            _MainFrm.lvTourneyPayout.Items.Clear()
            If Not Me.DisbursementObj Is Nothing Then
                DisbursementObj = Nothing
            End If
            DisbursementObj = New cDisbursement
            ' The loop is inclusive, so a payoutIndex of PayoutCnt - 1 lists PayoutCnt amounts,
            ' numbered from 1; a PayoutCnt of zero leaves only the Total row.
            For i As Integer = 0 To payoutIndex
                Me.AddToTourneyLV(Controller.SmartFormat(i + 1), CStr(Controller.Singleton(i)))
                Me.DisbursementObj.AddDisbursement(Controller.Singleton(i))
            Next
            SumTourneyLV(payoutIndex)
            Controller.Singleton.Results.UpdatePayoutGrid()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    Public Sub RefreshTournamentPayout()
        Try
            UpdateTournamentPayout(Controller.Singleton.PayoutCnt - 1)
            If Refresh = True Then
                GetScores(Controller.Singleton.SortedScores)
            End If
            CalculatePayouts()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
End Class
''' <summary>
''' One score group: bk is the shared score value, and Count is the number of entries holding it.
''' </summary>
Public Class Score
    Private _Score As Integer = 0
    Private _Count As Integer = 0

    Public Property bk() As Integer
        Get
            Return _Score
        End Get
        Set(value As Integer)
            _Score = value
        End Set
    End Property
    Public Property Count() As Integer
        Get
            Return _Count
        End Get
        Set(value As Integer)
            _Count = value
        End Set
    End Property
    Public Sub New(ByVal svalue As Integer, ByVal cvalue As Integer)
        bk = svalue
        Count = cvalue
    End Sub

End Class
