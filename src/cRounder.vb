' Turns a ranked set of scores and a disbursement schedule into per-place payouts, then moves
' leftover cents and dollars between entries. CalcPayouts fills PayoutList from the disbursement
' object and splits one place's money evenly across tied entrants. It then calls Roundup. Roundup
' records the gap between the scheduled total and the payout total in fractionalCents, and
' FindCents rebuilds RoundupList from PayoutList with whole dollars kept and cents pooled into
' looseChange. The passes then walk the score groups and give each member of a tie the same
' addition. Both lists are instance state, so Value, RoundCount and PayoutCount reflect the last
' CalcPayouts call.
Imports System.Math
Public Class cRounder
    ''' <summary>
    ''' Read only: its default indexer gives the amount for a place and its sumList gives the
    ''' scheduled total.
    ''' </summary>
    Dim DisbursementObj As cDisbursement
    Dim _ScoreObj As cScores
    ''' <summary>
    ''' One entry per paid entrant in score order; a tie of n adds n equal entries, so it can hold
    ''' more entries than the Payouts argument.
    ''' </summary>
    Dim PayoutList As New List(Of Decimal)
    Dim _count As Integer
    ''' <summary>
    ''' Working copy built by FindCents, index-aligned with PayoutList; the passes add dollars or
    ''' cents to its entries.
    ''' </summary>
    Dim RoundupList As New List(Of Decimal)
    ''' <summary>
    ''' Pool of unassigned money that the passes draw down as they add to RoundupList.
    ''' </summary>
    Dim _looseChange As Decimal
    Dim _fractionalCents As Decimal

    Sub New(DisburseObj As cDisbursement, ScoreObj As cScores)
        DisbursementObj = DisburseObj
        _ScoreObj = ScoreObj
    End Sub
    Public ReadOnly Property ScoreObj As cScores
        Get
            Return _ScoreObj
        End Get
    End Property
    Public ReadOnly Property RoundCount As Integer
        Get
            Return RoundupList.Count
        End Get
    End Property
    Public Property looseChange As Decimal
        Get
            Return _looseChange
        End Get
        Private Set(value As Decimal)
            ' Every assignment, including each looseChange -= x in the passes, goes through
            ' Roundit, so the stored pool is always the Roundit result.
            _looseChange = Roundit(value)
        End Set
    End Property
    Public Property fractionalCents As Decimal
        Get
            Return _fractionalCents
        End Get
        Private Set(ByVal value As Decimal)
            _fractionalCents = Roundit(value)
        End Set
    End Property
    Public ReadOnly Property PayoutCount As Integer
        Get
            Return PayoutList.Count
        End Get
    End Property
    ''' <summary>
    ''' Clears Payout Table
    ''' </summary>
    Public Function ClearPayout() As Boolean
        ' The result is True unless List.Clear throws; in that case ErrorRoutine gets the method
        ' name and the result is False.
        ClearPayout = True
        Try
            PayoutList.Clear()
        Catch ex As Exception
            ClearPayout = False
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Function
    Public Function AddPayout(ByVal value As Decimal) As Boolean
        AddPayout = True
        Try
            PayoutList.Add(value)
        Catch ex As Exception
            AddPayout = False
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Function
    ''' <summary>
    ''' Takes list of decimals and totals them
    ''' </summary>
    Private Function sumList(ByVal ilist As List(Of Decimal)) As Decimal
        ' Each entry goes through Roundit before it is added, so the total matches the rounded
        ' values handed out; if an exception occurs, the partial sum is returned.
        Try
            sumList = 0
            For j As Integer = 0 To ilist.Count - 1
                sumList += Roundit(ilist(j))
            Next
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Function
    ''' <summary>
    ''' Finds the fractional cents to be added back into the list
    ''' </summary>
    Private Sub FindFractionalCents()
        Dim RawDisbursement As Decimal = 0
        Dim RawPayout As Decimal = 0

        ' The scheduled total minus the rounded payouts is the amount rounding left unpaid;
        ' FindCents adds it to the loose change.
        RawDisbursement = DisbursementObj.sumList
        RawPayout = sumList(PayoutList)
        fractionalCents = Roundit(RawDisbursement - RawPayout)
    End Sub
    ''' <summary>
    ''' Finds Whole dollars and moves them to the front of the list
    ''' storing whole dollar amounts in the front of the
    ''' rounding list. Finds remainder of payout and adds them to the payout total
    ''' so they can be passed later.
    ''' </summary>
    Private Function FindCents(ByVal PayoutList As List(Of Decimal))
        Dim score As Decimal = 0
        Dim curScore As Decimal = 0
        Dim whole As Decimal = 0
        Dim cents As Decimal = 0
        Try
            ' Rebuilds RoundupList from scratch so that its indexes match PayoutList one to one.
            Clear()
            For j As Integer = 0 To PayoutList.Count - 1
                score = Roundit(PayoutList(j))
                ' Example with values Roundit leaves unchanged: 25.75 puts 25 into RoundupList and
                ' adds 0.75 to cents; 0.40 goes in as 0.40 and adds nothing to cents, so payouts
                ' under a dollar keep their value in the list.
                If score >= 1 Then
                    whole = Truncate(score)
                    Add(whole)
                    cents += Roundit(score - whole)
                Else
                    Add(Roundit(score))
                End If
            Next
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        Finally
            ' Set in Finally, so even after an exception the result is the pooled cents plus
            ' fractionalCents; FindFractionalCents must therefore run first.
            FindCents = cents + fractionalCents
        End Try
    End Function
    ''' <summary>
    ''' Gets the nth element of the Payout Table
    ''' </summary>
    Default Public Property Payout(ByVal index As Integer) As Decimal
        Get
            ' -1 marks an index outside PayoutList; Value passes it on as an ordinary number.
            Dim returnValue As Decimal = -1
            Try
                If index >= 0 And index < PayoutList.Count Then
                    returnValue = PayoutList(index)
                End If
            Catch ex As Exception
                ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            Finally
                Payout = returnValue
            End Try
        End Get
        Set(ByVal value As Decimal)
            ' Only indexes 0 to 7 are written, the same bound Roundup uses when it walks the
            ' groups.
            If index >= 0 And index <= 7 Then
                PayoutList(index) = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets the nth Element of the Roundup table
    ''' </summary>
    Private Property RndPayout(ByVal index As Integer) As Decimal
        Get
            ' The getter returns -1 for an index outside RoundupList and the setter ignores such
            ' an index, so RndPayout(i) += x past the end leaves the list unchanged.
            Dim returnValue As Decimal = -1
            Try
                If index >= 0 And index < RoundupList.Count Then
                    returnValue = RoundupList(index)
                End If
            Catch ex As Exception
                ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            Finally
                RndPayout = returnValue
            End Try
        End Get
        Set(ByVal value As Decimal)
            Try
                If index >= 0 And index < RoundupList.Count Then
                    RoundupList(index) = value
                End If
            Catch ex As Exception
                ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
            End Try
        End Set
    End Property

    Public Function Value(ByVal index As Integer, Optional dropcents As Boolean = False) As Decimal
        Value = 0
        Try
            ' Both lists are checked against RoundCount. With dropcents the RoundupList entry is
            ' read, otherwise the unadjusted PayoutList entry, and either goes through Truncit; an
            ' index at or past RoundCount gives 0.
            If index < RoundCount Then
                If dropcents Then
                    Value = Truncit(RndPayout(index))
                Else
                    Value = Truncit(Payout(index))
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Function
    ''' <summary>
    ''' CalcPayouts is the main sub which takes the scores and disbursements
    ''' and does the scores and disbursements dependent actions by calling other routines
    ''' in the module
    ''' </summary>
    Public Sub CalcPayouts(ByVal Payouts As Integer)
        Dim counter = 0
        Dim score = 0
        Dim scoreCount As Integer
        Dim curScore As Decimal = 0
        Dim tiePayout As Decimal
        Dim counttotal As Integer = 0
        Dim NonRounded As Decimal = 0
        Try
            ClearPayout()
            Clear()
            ' With no scores the payouts and RoundupList stay empty and Roundup is skipped.
            If ScoreObj.ScoreCount = 0 Then Exit Sub
            ' counter is the place index into the disbursement and score is the group index into
            ' ScoreObj; each iteration consumes one score group and moves counter on by its tie
            ' count.
            While counter < Payouts
                If score < ScoreObj.ScoreCount Then
                    scoreCount = ScoreObj(score).Count           ' Get count for score
                    If scoreCount = 1 Then               ' No Ties
                        AddPayout(DisbursementObj(counter))
                    Else                                  ' We have ties
                        ' Example: Payouts 3, disbursements 50, 30, 20, groups of counts 1 and 2;
                        ' the tie at counter 1 sums places 1 and 2 into 50 and adds Roundit(25)
                        ' twice. With groups 1, 1, 2 the Min cap sums only place 2 and adds two
                        ' entries of Roundit(10), giving four payouts.
                        counttotal = counter + scoreCount - 1
                        curScore = 0                                ' Running total at 
                        For j As Integer = counter To Min(counttotal, Payouts - 1)
                            curScore += DisbursementObj(j)            ' current position.
                        Next
                        tiePayout = Roundit(curScore / scoreCount)     ' Split evenly and round
                        For j As Integer = counter To counttotal
                            AddPayout(tiePayout)                       ' put scores into execution
                            NonRounded += tiePayout
                        Next
                    End If
                End If
                ' Advances by the tie count of the last group read, which ends the loop once
                ' counter reaches Payouts.
                counter += scoreCount
                score += 1
            End While
            ' Roundup reads PayoutList, so it runs only after every group has been added.
            Roundup()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Do Roundup logic
    ''' </summary>
    Private Sub Roundup()
        Dim counter As Integer = 0
        Dim scoreCount As Integer = 0
        Try
            ' Must come before FindCents, which adds fractionalCents into the pool it returns.
            FindFractionalCents()                                               ' find fractional cents
            Dim CurIndex As Integer = 0
            looseChange = FindCents(PayoutList)                                 ' Find whole dollars
            ' Groups are walked in score order, with CurIndex as the first list index of each
            ' group; a group starting past index 7 ends the walk.
            Dim upperbnd As Integer = ScoreObj.ScoreCount - 1                   ' Do PassOne
            For counter = 0 To upperbnd
                If CurIndex > 7 Then Exit For
                scoreCount = ScoreObj(counter).Count
                PassOne(CurIndex, scoreCount, PayoutList)
                CurIndex += scoreCount
            Next
            ' Whole dollars still pooled after PassOne are shared again by PassTwo; otherwise
            ' PassThree spreads the remaining cents.
            If looseChange >= 1 Then                                            ' Do Passtwo
                CurIndex = 0
                For counter = 0 To upperbnd
                    If CurIndex > 7 Then Exit For
                    scoreCount = ScoreObj(counter).Count
                    PassTwo(CurIndex, scoreCount, PayoutList)
                    CurIndex += scoreCount
                Next
            Else                                                                ' Do PassThree
                CurIndex = 0
                For counter = 0 To upperbnd
                    If CurIndex > 7 Then Exit For
                    scoreCount = ScoreObj(counter).Count
                    PassThree(CurIndex, scoreCount, PayoutList)
                    CurIndex += scoreCount
                Next
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Clears RoundUp Table
    ''' </summary>
    Public Sub Clear()
        Try
            RoundupList.Clear()
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Adds value to Roundup Table
    ''' </summary>
    Public Sub Add(ByVal value As Decimal)
        Try
            RoundupList.Add(value)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' First loop through list
    ''' </summary>
    Private Sub PassOne(ByVal curIndex As Integer, ByVal tieCount As Integer, ByRef payoutList As List(Of Decimal))
        Try            ' Select method based on count of tied scores
            ' Only the group's first entry is tested, because tied entries hold the same value.
            ' The cents step runs only when that entry is under one dollar, while MethodTwo runs
            ' for every group.
            If RndPayout(curIndex) < 1 Then MethodOne(tieCount, curIndex, payoutList)
            MethodTwo(tieCount, curIndex, payoutList)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Second loop through list
    ''' </summary>
    Private Sub PassTwo(ByVal curIndex As Integer, ByVal tieCount As Integer, ByRef payoutList As List(Of Decimal))
        Try
            Dim testvalue As Integer
            ' Whole-dollar share per tied entry: looseChange 5.60 with a tie of 2 gives
            ' Truncate(2.80) = 2 to each entry and leaves 1.60 in the pool.
            testvalue = Truncate(Truncate(looseChange / tieCount))
            If testvalue > 0 Then
                For index As Integer = curIndex To curIndex + tieCount - 1
                    RndPayout(index) += testvalue
                    looseChange -= testvalue
                Next
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Third loop through list
    ''' </summary>
    Private Sub PassThree(ByVal curIndex As Integer, ByVal tieCount As Integer, ByRef payoutList As List(Of Decimal))
        Try
            If RndPayout(curIndex) < 1 Then MethodThree(tieCount, curIndex, payoutList)

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Private Sub MethodOne(ByVal tiecount As Integer, ByVal curIndex As Integer, ByVal payoutList As List(Of Decimal))
        Dim addvalue As Decimal
        Dim loosechangecount As Decimal
        Dim testValue As Decimal
        Try
            If HasCents(RndPayout(curIndex)) Then                                   ' No whole numbers in score
                loosechangecount = Roundit(looseChange / tiecount)                  ' Split evenly and round
                addvalue = DollarCentsDiff(FindDollarCents(RndPayout(curIndex)))    ' Find the amount that can be
                testValue = loosechangecount                                        ' between next whole and current score

                ' The group is raised only if each entry's share of the pool covers addvalue;
                ' otherwise it is left alone, so tied entries stay equal.
                If testValue >= addvalue Then
                    For index As Integer = curIndex To curIndex + tiecount - 1
                        RndPayout(index) += addvalue
                        looseChange -= addvalue
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Private Sub MethodTwo(ByVal tiecount As Integer, ByVal curIndex As Integer, ByVal payoutList As List(Of Decimal))
        Dim addvalue As Integer = 0
        Dim testValue As Integer = 0
        Try
            Dim endindex As Integer = curIndex + tiecount - 1
            Dim startIndex As Integer = curIndex
            ' Hands out the whole-dollar share first: looseChange 7.30 for a single entry adds 7
            ' and leaves 0.30.
            testValue = Truncate(Truncate(looseChange / tiecount))
            If testValue > 0 Then
                For index As Integer = startIndex To endindex
                    RndPayout(index) += testValue
                    looseChange -= testValue
                Next
            End If
            ' Share recomputed from the reduced pool. The FindDifference result is added to every
            ' tied entry only when it is positive, is not Integer.MaxValue and is no larger than
            ' that share.
            testValue = Truncate(Truncate(looseChange / tiecount))
            addvalue = FindDifference(RndPayout(curIndex))
            If addvalue <> Integer.MaxValue AndAlso testValue >= addvalue Then              ' Find difference between score and top
                startIndex = curIndex                               '  of the range
                endindex = curIndex + tiecount - 1
                If addvalue > 0 Then
                    For index As Integer = startIndex To endindex
                        RndPayout(index) += addvalue
                        looseChange -= addvalue
                    Next
                End If
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Private Sub MethodThree(ByVal tiecount As Integer, ByVal curIndex As Integer, ByVal payoutList As List(Of Decimal))
        Dim loosechangecount As Decimal
        Try
            If HasCents(RndPayout(curIndex)) Then
                ' Reached only when the pool is under one dollar; a single entry takes the whole
                ' pool, and each sum goes through Roundit again.
                loosechangecount = Roundit(looseChange / tiecount)           ' Split value evenly betwwen scores
                For index As Integer = curIndex To curIndex + tiecount - 1
                    RndPayout(index) = Roundit(RndPayout(index) + loosechangecount)
                    looseChange -= loosechangecount
                Next
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
End Class
