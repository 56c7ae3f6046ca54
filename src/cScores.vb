' Holds the distinct scores, each with the number of entrants sharing it, as the ranked groups the
' rounder walks. LoadScores sorts the incoming list with PayoutModule.sortScores, merges adjacent
' entries with equal bk into one Score whose count is their sum, and stores each through AddScore.
' AddScore re-sorts the list after every insert. The default property gives indexed access and
' returns a placeholder instead of failing on a bad index.
Imports System.Collections.Generic
Public Class cScores
    ''' <summary>
    ''' A public field, so outside code can change it without the re-sort that AddScore performs.
    ''' </summary>
    Public ScoreList As New List(Of Score)

    Public ReadOnly Property ScoreCount As Integer
        Get
            Return ScoreList.Count
        End Get
    End Property
    Public Function LoadScores(iScoreList As List(Of Score)) As Boolean


        LoadScores = True

        Dim index As Integer = 0 'index in temp score array
        Dim curScore As Integer = 0 'current score bk
        Dim curTotal As Integer = 0 'current score total
        Dim dirty As Boolean
        Dim tempscore As Score

        Try
            ' List.Sort reorders the caller's list in place, and the merge below joins only
            ' adjacent entries with the same bk.
            iScoreList.Sort(AddressOf PayoutModule.sortScores)      ' Sort Temp score array
            ClearScore()        ' Initialize members

            ' Build scorelist
            Do While index < iScoreList.Count      ' loop through temp score array
                ' Example: sorted input (90,1), (90,1), (85,1) yields (90,2) and (85,1). An empty
                ' input leaves dirty False and ScoreList empty.
                If index = 0 Then      ' initial score
                    curScore = iScoreList(0).bk     'set values
                    curTotal = iScoreList(0).Count
                    dirty = True
                Else
                    If iScoreList(index).bk = curScore Then   ' multicount same score
                        curTotal += iScoreList(index).Count
                        dirty = True
                    Else    ' New high score
                        tempscore = New LeaderBoard.Score(curScore, curTotal)
                        AddScore(tempscore)   ' Add score to list
                        curScore = iScoreList(index).bk
                        curTotal = iScoreList(index).Count
                        dirty = True
                    End If
                End If
                index += 1
            Loop
            ' A run is stored only when a different bk follows it, so the final run is added here
            ' after the loop.
            If dirty Then
                tempscore = New LeaderBoard.Score(curScore, curTotal)
                AddScore(tempscore)      ' put last item in scorelist
            End If
        Catch ex As Exception
            LoadScores = False
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Function
    Public Function ClearScore() As Boolean
        ClearScore = True
        Try
            ScoreList.Clear()   ' Clear the list
        Catch ex As Exception
            ClearScore = False
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Function
    Public Function AddScore(value As Score) As Boolean
        AddScore = True
        Try
            ScoreList.Add(value)                    ' Add Item, then sort
            ScoreList.Sort(AddressOf PayoutModule.sortScores)
        Catch ex As Exception
            AddScore = False
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Function
    Public Function AddScore(score As Integer, count As Integer) As Boolean
        AddScore = True
        Try
            Dim addvalue As New Score(score, count) ' Instantiate a value to add
            ' The result comes from the Score overload, so a failure reported there also returns
            ' False here.
            AddScore = AddScore(addvalue)           ' Add item, then sort
        Catch ex As Exception
            AddScore = False
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod.Name, ex)
        End Try
    End Function
    ' Get Score pair at index
    Default Public ReadOnly Property Score(index As Integer) As Score
        Get
            Dim returnValue As Score
            Dim blankItem As New Score(0, 1)

            If index >= 0 And index < ScoreList.Count Then
                returnValue = ScoreList(index)
            Else
                ' An out-of-range index returns a new Score(0, 1) instead of throwing, and callers
                ' cannot tell it from a real entry holding those values.
                returnValue = blankItem
            End If
            Return returnValue
        End Get
    End Property
End Class
