''' <summary>
''' Holds one score string per round and player, keyed by KeyBuilder and kept in key order.
''' </summary>
Public Class cScoreList

    Private _Scores As SortedList(Of String, String)

    Public Sub New()
        Scores = New SortedList(Of String, String)
    End Sub

    Public Property Scores As SortedList(Of String, String)
        Get
            Return _Scores
        End Get
        Private Set(value As SortedList(Of String, String))
            _Scores = value
        End Set
    End Property

    Public Sub Add(key As String, value As String)
        Try
            ' A duplicate key throws, and the error is reported here while the existing score is
            ' kept. Use setScore to replace a score.
            Scores.Add(key, value)
        Catch ex As System.Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Function getScore1(key As String) As String
        If Scores.ContainsKey(key) Then
            Return Scores.Item(key)
        Else
            Return ""
        End If
    End Function

    Public Function getScore2(round As String, id As String) As String
        ' The key is built round first, then ID; it must match the order used in setScore.
        Dim key As String = Singleton.Helper.KeyBuilder(round, id, "")
        Return getScore1(key)
    End Function

    Public Sub setScore(round As String, playerId As String, score As String)
        Dim key As String
        Try
            key = Singleton.Helper.KeyBuilder(round, playerId, "")
            ' Removing a key that is absent does not throw, so this turns the add below into a
            ' replace.
            Scores.Remove(key) 'Remove it regardless, just need to be clear that it no longer exits
            ' A score of Nothing or "" leaves the entry removed, which clears the score.
            If Len(score) > 0 Then
                Scores.Add(key, SmartFormat(score))
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Function Exists(ByVal key As String) As Boolean
        ' If ContainsKey throws, for example on a Nothing key, the function returns False.
        On Error Resume Next
        Exists = Scores.ContainsKey(key)
    End Function
    '''
    ''' ResultSet Operations
    '''

    ''' <summary>
    ''' Determine the number of scores needed 
    ''' </summary>
    ''' <param name="rnd">Current round</param>
    ''' <param name="maxPlayers">Total players in tournament</param>
    ''' <returns>Returns numbers of scores needed</returns>
    ''' <remarks>
    ''' Loops through the number of players (Min 1 to Max).  For each player 
    ''' we check to see if the player is sitting out that round, if so, then 
    ''' players is removed from the total number as you don't count them as 
    ''' needing a score increment, and are not counted. If not sitting our, then we check
    ''' to see if the player has a score, and if not, adds to need in count.
    ''' 
    ''' </remarks>
    Public Function GetNeededScores(ByVal rnd As Integer, ByVal maxPlayers As Integer) As Integer
        Dim temp As Integer
        Dim result As Integer

        Try
            result = 0
            ' Players are numbered 1 to maxPlayers. Example: 8 players, 1 sitting out and 5 scored
            ' gives 2 needed; maxPlayers 0 gives 0.
            For temp = 1 To maxPlayers
                If (Not (Singleton.Helper.IsSittingOut(rnd, SmartFormat(temp))) And Not ExistsKey3(rnd, temp)) Then
                    result += 1
                End If
            Next
        Catch ex As System.Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Set in Finally, so after an error the count reached so far is returned.
            GetNeededScores = result
        End Try

    End Function

    Public Function ExistsKey1(key As String) As Boolean
        ExistsKey1 = Exists(key)
    End Function

    Public Function ExistsKey2(ByVal round As String, ByVal playerId As String) As Boolean
        ExistsKey2 = ExistsKey1(Singleton.Helper.KeyBuilder(round, playerId, ""))
    End Function

    Public Function ExistsKey3(rnd As Integer, idVal As Integer) As Boolean
        Dim strRnd, strId As String

        ' The numbers are passed through SmartFormat before the key is built.
        strRnd = SmartFormat(rnd)
        strId = SmartFormat(idVal)
        ExistsKey3 = ExistsKey2(strRnd, strId)
    End Function

End Class
