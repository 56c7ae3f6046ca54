''' <summary>
''' Drives newProgressBar1 on Controller.Singleton: UpdateProgressBars sets it to Maximum when
''' IsOver is True (the default), otherwise to the number of completed rounds once the tournament is
''' past round one. ClearProgressBar resets it to Minimum, and the frmMain arguments go unused.
''' </summary>
Module ProgressBarModule

    Public Sub ClearProgressBar(_MainFrm As frmMain)
        Controller.Singleton.newProgressBar1.Value = Controller.Singleton.newProgressBar1.Minimum
    End Sub

    Public Sub UpdateProgressBar(Optional IsOver As Boolean = True)
        If IsOver Then
            Controller.Singleton.newProgressBar1.Value = Controller.Singleton.newProgressBar1.Maximum
        Else
            If Controller.Singleton.Tournament.CurrentRound > 1 Then
                ' Round 3 sets the bar's value to 2, so Maximum must cover the completed rounds or
                ' the ProgressBar throws.
                Controller.Singleton.newProgressBar1.Value = (Controller.Singleton.Tournament.CurrentRound - 1)
                Dim prog As Integer = Fix(100.0 * (Controller.Singleton.Tournament.CurrentRound - 1) / Controller.Singleton.Tournament.TotalRounds)
            End If
        End If
    End Sub

    Public Sub UpdateProgressCurrentRnd(_MainFrm As frmMain)
    End Sub

    Public Sub UpdateProgressBars(_Mainfrm As frmMain, Optional IsOver As Boolean = True)
        UpdateProgressBar(IsOver)
        UpdateProgressCurrentRnd(_Mainfrm)
    End Sub

End Module
