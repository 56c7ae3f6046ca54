''' <summary>
''' Tells the room that a round is over. It is shown after the round has been advanced, so with
''' IsOver False the previous round is the one finished; with IsOver True the tournament is over.
''' </summary>
Public Class frmAutoAdvance
    Public Property IsOver As Boolean

    Public Sub UpdateForm()
        With Controller.Singleton.Tournament
            If IsOver Then
                lblMessage.Text = "The tournament is over."
            Else
                lblMessage.Text = String.Format("Round {0} is over." & vbCrLf & "Round {1} of {2} starts now.",
                                                .CurrentRound - 1, .CurrentRound, .TotalRounds)
            End If
        End With
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
