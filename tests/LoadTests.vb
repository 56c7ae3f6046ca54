''' <summary>
''' Checks the state right after the sample is loaded: its totals, a seat, the eight entry-fee rows,
''' the Save button and the success message. A second check confirms the web link reports an address
''' it cannot open.
''' </summary>
Public Class LoadTests
    <Fact>
    Public Sub StartLoadsTheSampleTournament()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   With Controller.Singleton
                       Assert.Equal(8, .Tournament.TotalPlort)
                       Assert.Equal(3, .Tournament.TotalRounds)
                       Assert.Equal(2, .Tournament.TotalTables)
                       Assert.Equal("01", .PlayerRoundTableColl.Item("0803"))
                   End With
                   Assert.Equal(8, main.lvEntryFee.Items.Count)
                   Assert.True(main.cmdSave.Enabled)
                   Assert.Contains("File Load: Data file loaded successfully", Ui.Shown)
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheWebLinkReportsAnAddressThatCannotOpen()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Dim link = main.lblLorroren_Leader.Links(0)
                   Ui.Raise(main, "lblLorroren_Leader_LinkClicked", main.lblLorroren_Leader, New LinkLabelLinkClickedEventArgs(link))
                   ' The link cannot open here, so the handler's error message, named after the
                   ' handler, is what must be shown.
                   Assert.Contains(Ui.Shown, Function(t) t.StartsWith("Error in: lblLorroren_Leader_LinkClicked"))
               End Sub)
    End Sub
End Class
