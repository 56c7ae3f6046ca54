''' <summary>
''' Checks the leaderboard window opened by the main form's Browser button. The first click must
''' open a visible window that was handed the exported HTML path. A second click while that window
''' is open must reuse it, and a click after it is closed must make a new one. The Finally block
''' closes whichever window is current, so none outlives the test.
''' </summary>
Public Class BrowserTests
    <Fact>
    Public Sub TheDualMonitorWindowShowsTheExport()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Dim leader = Controller.Singleton.Leader
                   ' Webrwsr is cleared first so the click starts with no window, and the window
                   ' read next is the one this click made.
                   Controller.Singleton.Webrwsr = Nothing
                   Ui.Raise(main, "cmdBrowser_Click", main.cmdBrowser)
                   Dim first = Controller.Singleton.Webrwsr
                   Try
                       Assert.True(first.getState())
                       Assert.True(File.Exists(leader.GetHTMLpath()))
                       ' Mono's WebBrowser has no engine here, so the file it was handed is read back.
                       Assert.Equal(leader.GetHTMLpath(), GetType(frmBrowser).GetField("_File", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(first))
                       Ui.Raise(main, "cmdBrowser_Click", main.cmdBrowser)
                       Assert.Same(first, Controller.Singleton.Webrwsr)
                       first.Close()
                       Assert.False(first.getState())
                       Ui.Raise(main, "cmdBrowser_Click", main.cmdBrowser)
                       Assert.NotSame(first, Controller.Singleton.Webrwsr)
                       Assert.True(Controller.Singleton.Webrwsr.getState())
                   Finally
                       Controller.Singleton.Webrwsr.Close()
                   End Try
               End Sub)
    End Sub
End Class
