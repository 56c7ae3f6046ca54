''' <summary>
''' Checks that a tournament survives its trips through files. These trips are a dropped file, a
''' save and reload, and the Save button writing beside the loaded file. The tests also cover paid
''' ticks, expense slots in the worksheet, and validation of the bye-points box before any load.
''' Each reload clears DataFileLoaded before calling LoadAndRestore or raising the drop, so every
''' load starts from the not-loaded state.
''' </summary>
Public Class LoadSaveTests
    <Fact>
    Public Sub ADroppedFileLoadsAndTheControlsComeBack()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   ' The control states are saved before the loaded flag is cleared. The drop must
                   ' then reload the sample and enable Save again.
                   Controller.ControlsSave(main, main.Controls)
                   Controller.DataFileLoaded = False
                   Assert.True(main.AllowDrop)
                   ' The drop carries the sample's path in the FileDrop format, with Copy both
                   ' allowed and chosen.
                   Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {Ui.SamplePath()}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                   Ui.Raise(main, "frmMain_DragDrop", main, drop)
                   Assert.True(Controller.DataFileLoaded)
                   Assert.True(main.cmdSave.Enabled)
                   Assert.Equal("", main.lblRecoveryFile.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ASavedTournamentReopensTheSame()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   With Controller.Singleton
                       .PlayerList.setPaid("02", 1)
                       .Tournament.Expense(3) = 7
                       .Tournament.JackpotTitle = "Pot"
                       ' Each kind of state the save must carry is changed first. These are one
                       ' paid flag, one expense slot, the jackpot title, and one score: round 01,
                       ' player 03, value 05.
                       .ScoreColl.setScore("01", "03", "05")
                       ' A title that brings the saved text into 15,872-15,999 bytes, the band
                       ' where a length prefix would read as "<".
                       Dim file = Path.Combine(Ui.NewFolder(), "Saved.EPC")
                       .xWrite.CreateSaveDoc(file, False)
                       ' The first save is only measured. The title then grows by 15,900 minus
                       ' that length, so a first file of 4,000 bytes gets 11,900 x's and the
                       ' second save lands inside the checked band.
                       .Tournament.TourneyTitle &= New String("x"c, 15900 - CInt(New FileInfo(file).Length))
                       .xWrite.CreateSaveDoc(file, False)
                       Assert.InRange(New FileInfo(file).Length, 15872, 15999)
                       ' A file that cannot be written is reported, so no caller takes it for saved.
                       Assert.False(.xWrite.CreateSaveDoc(Path.Combine(Ui.NewFolder(), "missing", "Saved.EPC"), False))

                       Controller.DataFileLoaded = False
                       Assert.True(main.LoadAndRestore(file))
                   End With
                   With Controller.Singleton
                       ' Player 2 comes back paid and player 1 unpaid, so only the ticked player
                       ' was stored as paid. The first payout of 40 shows the payouts were kept as
                       ' well.
                       Assert.Equal(1, CInt(.PlayerList.getPaid(2)))
                       Assert.Equal(0, CInt(.PlayerList.getPaid(1)))
                       Assert.Equal(7, CInt(.Tournament.Expense(3)))
                       Assert.Equal("Pot", .Tournament.JackpotTitle)
                       Assert.Equal("05", .ScoreColl.getScore2("01", "03"))
                       Assert.Equal(40, CInt(.Tournament.XMLPayouts(0)))
                   End With
                   ' Neither a Load nor an Error message may have been shown during the round
                   ' trip.
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Load") OrElse t.StartsWith("Error"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PaidTicksAreKept()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Dim players = Controller.Singleton.PlayerList
                   main.lvEntryFee.Items(0).Checked = True
                   ' DoEvents lets any messages waiting from the tick run before the paid flag is
                   ' read.
                   Application.DoEvents()
                   ' The player id is read from column 2 of the ticked row, not assumed to be 1.
                   Dim ticked = CInt(main.lvEntryFee.Items(0).SubItems(2).Text)
                   Assert.Equal(1, CInt(players.getPaid(ticked)))
                   ' The row is found again by its id, so the tick is checked on that player's row
                   ' wherever the row now sits.
                   Assert.True(main.lvEntryFee.Items.Cast(Of ListViewItem)().Single(Function(i) CInt(i.SubItems(2).Text) = ticked).Checked)
                   main.cmdSetAll.PerformClick()
                   Assert.All(Enumerable.Range(1, 8), Sub(id) Assert.Equal(1, CInt(players.getPaid(id))))
                   ' Clear All is answered Yes. All eight sample players must then end up unpaid,
                   ' just as Set All had made them all paid.
                   Ui.Answer = "Yes"
                   main.cmdClearAll.PerformClick()
                   Assert.All(Enumerable.Range(1, 8), Sub(id) Assert.Equal(0, CInt(players.getPaid(id))))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheExpensesWorksheetKeepsEachSlot()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   ' Slot 2 is the one the sheet shows as the prize, so its 5 appears as $5.00.
                   ' Slot 3 is the one the snack box writes, so its 7 is replaced by the typed 9.
                   Controller.Singleton.Tournament.Expense(2) = 5
                   Controller.Singleton.Tournament.Expense(3) = 7
                   Dim shownPrize As String = Nothing
                   Dim leftOther As String = Nothing
                   Ui.OnDialog = Sub(f)
                                     Dim sheet = CType(f, frmExpenses)
                                     shownPrize = sheet.txtPrize.Text
                                     sheet.txtSnack.Text = "9"
                                     ' A lone decimal point, left by moving on, reads as nothing spent.
                                     sheet.txtOther.Text = "."
                                     Try
                                         ' The handler is invoked by reflection and any exception
                                         ' from it is ignored. Only the box's text and the stored
                                         ' slots are judged afterwards.
                                         GetType(frmExpenses).GetMethod("txtOther_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sheet, {sheet.txtOther, EventArgs.Empty})
                                     Catch ex As Exception
                                     End Try
                                     leftOther = sheet.txtOther.Text
                                 End Sub
                   ' The button handler is called directly. The sheet's checks run inside OnDialog
                   ' while the sheet is open.
                   Controller.Singleton.EntryFee.btnExpenses_Click(main.btnExpenses, EventArgs.Empty)
                   Assert.Equal("$5.00", shownPrize)
                   Assert.Equal("$0.00", leftOther)
                   ' Slot 2 keeps its 5, and slot 3 now holds the typed 9.
                   Assert.Equal(5, CInt(Controller.Singleton.Tournament.Expense(2)))
                   Assert.Equal(9, CInt(Controller.Singleton.Tournament.Expense(3)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingBeforeALoadLeavesTheByePoints()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   Dim settings = Global.LeaderBoard.My.MySettings.Default
                   ' A known value is stored first, so a blank box cannot be mistaken for it
                   ' later.
                   settings.ByePoints = "05"
                   Dim singleton = Controller.Singleton
                   Try
                       ' The state before any load: no tournament, the settings tab never entered.
                       Controller.DataFileLoaded = False
                       ' With no singleton and no loaded file, validating the blank bye-points box
                       ' must neither overwrite the setting nor show an error.
                       Controller.Singleton = Nothing
                       main.txtSettingByePoints.Text = ""
                       ' Mono validates every box when the form closes.
                       main.ValidateChildren()
                   Finally
                       ' The singleton and the loaded flag are put back in Finally, so the checks
                       ' below run against the loaded tournament again.
                       Controller.Singleton = singleton
                       Controller.DataFileLoaded = True
                   End Try
                   Assert.Equal("05", settings.ByePoints)
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ADropOnAFreshWindowLoads()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   ' As before the first load: no singleton yet.
                   Controller.Singleton = Nothing
                   Controller.DataFileLoaded = False
                   Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {Ui.SamplePath()}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                   Ui.Raise(main, "frmMain_DragDrop", main, drop)
                   Assert.True(Controller.DataFileLoaded)
                   Assert.DoesNotContain(Ui.Shown, Function(t) t.StartsWith("Error"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheLoadedFileInItsFolder()
        Ui.Run(Sub()
                   Dim main = Ui.LoadSample()
                   ' The sample is copied into a new folder, so the save can write beside the
                   ' loaded file without touching the sample.
                   Dim file = Path.Combine(Ui.NewFolder(), "Night.EPC")
                   IO.File.Copy(Ui.SamplePath(), file)
                   Controller.DataFileLoaded = False
                   Assert.True(main.LoadAndRestore(file))
                   Controller.Singleton.ScoreColl.setScore("01", "03", "05")
                   ' Save in the file dialog, then OK to the saved message. The file is moved off
                   ' first: an overwrite prompt would open inside the answer, where none is given.
                   Ui.OnDialog = Sub(f)
                                     If f.Text = "Save Tournament" Then IO.File.Delete(file)
                                     Ui.Answer = If(f.Text = "Save Tournament", "Save", "OK")
                                 End Sub
                   main.cmdSave.PerformClick()
                   Controller.DataFileLoaded = False
                   Assert.True(main.LoadAndRestore(file))
                   ' Reloading the same path finds 05 for round 01, player 03. This shows Save
                   ' wrote the loaded file under its own name and folder.
                   Assert.Equal("05", Controller.Singleton.ScoreColl.getScore2("01", "03"))
               End Sub)
    End Sub
End Class
