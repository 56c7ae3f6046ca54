''' <summary>
''' These tests run each body on the shared UI thread through Ui.Run, where modal dialogs are
''' answered automatically. They check three things: settings saved by one MySettings instance are
''' read back by a new one; the tips dialog steps forward and back and stores the next tip index on
''' close; the debug log file and its list box number their lines and clear together.
''' MySettings.Default and the log file are shared state that carries between tests.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub SettingsSurviveARestart()
        Ui.Run(Sub()
                   ' A first run: no saved settings yet.
                   File.Delete(Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.PerUserRoamingAndLocal).FilePath)
                   Dim firstRun As New Global.LeaderBoard.My.MySettings()
                   firstRun.ByePoints = "05"
                   firstRun.CustomColor1 = Drawing.Color.Teal
                   firstRun.Save()
                   ' Read as the next start reads them.
                   Dim restarted As New Global.LeaderBoard.My.MySettings()
                   Assert.Equal("05", restarted.ByePoints)
                   ' ToArgb compares only the channel values, so Teal read back as a plain ARGB
                   ' color still matches.
                   Assert.Equal(Drawing.Color.Teal.ToArgb(), restarted.CustomColor1.ToArgb())
                   ' One not assigned in this run keeps its value too.
                   Assert.Equal(firstRun.GradientColor2.ToArgb(), restarted.GradientColor2.ToArgb())
                   ' This rules out both sides being Color.Empty, which would let the previous
                   ' equality pass without any stored value.
                   Assert.NotEqual(Drawing.Color.Empty, restarted.GradientColor2)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheTipsDialogShowsAndSteps()
        Ui.Run(Sub()
                   Dim tips As New DlgTips(Ui.LoadSample())
                   Try
                       tips.ShowTips()
                       Dim first = tips.lblTips.Text
                       ' ShowTips must have put some tip text into the label.
                       Assert.NotEqual("", first)
                       tips.btnNextTip.PerformClick()
                       Assert.NotEqual(first, tips.lblTips.Text)
                       tips.btnPrevTip.PerformClick()
                       ' Stepping back must land on exactly the tip shown first.
                       Assert.Equal(first, tips.lblTips.Text)
                   Finally
                       ' Disposing in Finally keeps a failed assertion from leaving the dialog
                       ' open for later tests on the same thread.
                       tips.Dispose()
                   End Try
                   ' Each Shown entry begins with a dialog's title, so this fails if any dialog
                   ' titled Error was answered during the run.
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheDebugLogNumbersItsLinesAndClears()
        Ui.Run(Sub()
                   Dim main = ScoreTests.OpenScores()
                   ' Each call rereads the file and drops blank lines, so every assertion sees the
                   ' log as it is at that moment.
                   Dim logged = Function() File.ReadAllLines(Common.GetLogPath()).Where(Function(l) l <> "").ToList()
                   ' Clearing first makes the numbering start at 1 for this test.
                   main.ClearLogToolStripMenuItem.PerformClick()
                   ScoreTests.EnterScore(main, 1, 4)
                   Assert.StartsWith("1: ", logged()(0))
                   Assert.StartsWith("2: ", logged()(1))
                   ' The list box's last item must match the file's last line.
                   Assert.Equal(logged().Last(), CStr(main.lbDebug.Items(main.lbDebug.Items.Count - 1)))
                   main.ClearLogToolStripMenuItem.PerformClick()
                   Assert.Empty(logged())
                   Assert.Equal(0, main.lbDebug.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheTipsCloseButtonStoresTheNextTip()
        Ui.Run(Sub()
                   Dim settings = Global.LeaderBoard.My.MySettings.Default
                   settings.TipIndex = 0
                   Dim tips As New DlgTips(Ui.LoadSample())
                   tips.ShowTips()
                   tips.btnCloseTip.PerformClick()
                   ' Closing after showing tip 0 stores 1, the tip to show next.
                   Assert.Equal(1, CInt(settings.TipIndex))
               End Sub)
    End Sub
End Class
