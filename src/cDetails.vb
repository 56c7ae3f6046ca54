''' <summary>
''' Builds the game-detail list view on the main form, one row per player, with a cell per round, a
''' score sum, lone, bump and wood counts, the name and the player index. UpdateGameDetailGrid walks
''' the player name table and collects each round's cell text, up to the current round, into an
''' array. It passes that array to addGameDetailRecord, which writes the row. Entering the details
''' tab rebuilds the whole grid: the rows are cleared first, and the rebuild runs between
''' BeginUpdate and EndUpdate.
''' </summary>
Public Class cDetails
    Inherits cBaseListView

    ''' <summary>
    ''' Columns are created once here, and their order must match the subitem order that
    ''' addGameDetailRecord writes.
    ''' </summary>
    Public Sub New(ByVal _MainFrm As frmMain)
        MyBase.New(_MainFrm)
        Controller.PutColumnsOnGameDetailGrid(_MainFrm)
    End Sub
    Public Sub Column_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        MyBase.Column_Click(sender, e)
    End Sub
#Region "Details Tab"
    Public Sub PutColorOnDetailsView()
    End Sub
    Public Sub UpdateGameDetailGrid()
        Dim lonesNy As Integer
        Dim woodsNy As Integer
        Dim bumpsNy As Integer
        Dim strAllHolesThisPlayer As String
        Dim playerIDX As Integer
        Dim total As Integer
        Dim strHoleScore As String
        ' Slots 1 to 43 hold round cells and slot 0 is unused. The array is reused for every
        ' player without clearing, but only rounds up to CurrentRound are read back.
        Dim strHoleArray(43) As String
        Dim Y As Integer

        Try
            If Controller.DataFileLoaded = False Then Exit Sub
            _MainFrm.lvGameDetail.BeginUpdate()
            _MainFrm.lvGameDetail.Items.Clear()

            For Each name As String In Controller.Singleton.PlayerList.NameHash.Keys
                playerIDX = CInt(Controller.Singleton.PlayerList.NameHash(name))

                total = 0

                For Y = 1 To Controller.Singleton.Tournament.CurrentRound
                    ' These counts depend only on the player index, so each round recomputes the
                    ' same values.
                    bumpsNy = Controller.Singleton.Helper.GetBumps(playerIDX)
                    woodsNy = Controller.Singleton.Helper.GetWoods(playerIDX)
                    lonesNy = Controller.Singleton.Helper.GetLonesForPlayer(CStr(playerIDX))

                    ' The score lookup key is the formatted round number joined to the formatted
                    ' player index.
                    strAllHolesThisPlayer = Controller.SmartFormat(Y) & Controller.SmartFormat(playerIDX)

                    If Controller.Singleton.Helper.IsSittingOut(Y, Controller.SmartFormat(playerIDX)) = True Then
                        ' Bye points go to rounds already finished, or to the final round once the
                        ' tournament has stopped; a sat-out round still in play shows "--". With
                        ' CurrentRound 3 and TotalRounds 5 while running, round 2 gets ByePoints
                        ' and round 3 gets "--".
                        If Y < Controller.Singleton.Tournament.CurrentRound Or (Y = Controller.Singleton.Tournament.TotalRounds And Controller.Singleton.Tournament.IsRunning = False) Then
                            strHoleArray(Y) = CStr(Controller.Singleton.Tournament.ByePoints)
                        Else
                            strHoleArray(Y) = "--"
                        End If
                    Else
                        If Controller.Singleton.ScoreColl.ExistsKey1(strAllHolesThisPlayer) = True Then
                            strHoleScore = Controller.Singleton.ScoreColl.getScore1(strAllHolesThisPlayer)
                            ' An empty stored score displays as "00", which still parses as zero.
                            If Len(strHoleScore) = 0 Then strHoleScore = "00"
                            If IsNumeric(strHoleScore) = True Then
                                total = CInt(total + CInt(strHoleScore))
                            End If

                        Else
                            ' A missing score leaves a blank cell, which is not numeric and so
                            ' stays out of the row sum.
                            strHoleScore = ""
                        End If
                        strHoleArray(Y) = strHoleScore
                    End If
                Next

                addGameDetailRecord(strHoleArray, lonesNy, bumpsNy, woodsNy, playerIDX, name)
            Next

            AlternateColors(_MainFrm.lvGameDetail)

        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally
            _MainFrm.lvGameDetail.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Numeric cells are reformatted and summed, while text such as "--" or a blank is shown as is;
    ''' rounds after CurrentRound are left empty. With TotalRounds 4, CurrentRound 2 and cells "7"
    ''' and "--", the row shows the formatted 7, then "--", two blanks, and a sum of 7.
    ''' </summary>
    Public Sub addGameDetailRecord(ByVal scores() As String, ByVal lones As Integer, ByVal bumps As Integer, ByVal woods As Integer, ByVal id As Integer, ByVal plName As String)
        Try
            Dim sumScore As Integer = 0

            With _MainFrm.lvGameDetail
                Dim LVi As ListViewItem = .Items.Add(plName)
                LVi.Tag = id
                LVi.ToolTipText = Controller.Singleton.PlayerAlias.GetAlias(id)

                For i As Integer = 1 To Controller.Singleton.Tournament.TotalRounds
                    If Controller.Singleton.Tournament.CurrentRound >= i Then
                        If IsNumeric(scores(i)) = True Then
                            LVi.SubItems.Add(Controller.SmartFormat(scores(i)))
                            sumScore += CInt(scores(i))
                        Else
                            LVi.SubItems.Add(scores(i))
                        End If
                    Else
                        LVi.SubItems.Add("")
                    End If
                Next
                LVi.SubItems.Add(Controller.SmartFormat(sumScore))
                LVi.SubItems.Add(Controller.SmartFormat(lones))
                LVi.SubItems.Add(Controller.SmartFormat(bumps))
                LVi.SubItems.Add(Controller.SmartFormat(woods))
                LVi.SubItems.Add(plName)
                LVi.SubItems.Add(Controller.SmartFormat(id))

                LVi = Nothing

            End With
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Passes False to htmlTimerState before the rebuild, then gives the list keyboard focus.
    ''' </summary>
    Public Sub tbDetails_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            htmlTimerState(False)

            UpdateGameDetailGrid()

            _MainFrm.lvGameDetail.Focus()
        Catch ex As Exception
            ErrorRoutine(Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
#End Region
End Class
