Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test body on one UI thread, as the program runs its forms (the default form
''' instances belong to that thread), and answers the modal dialogs the program shows so that
''' none blocks the run. Each dialog's title and text are kept in Shown.
''' </summary>
Public Module Ui
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>The button text a dialog is answered with, when it has that button.</summary>
    Public Answer As String = "OK"
    ''' <summary>What a test does in a dialog before it is answered.</summary>
    Public OnDialog As Action(Of Form)

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private Closer As System.Windows.Forms.Timer

    Public Sub Run(body As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Thread(AddressOf PumpLoop)
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.IsBackground = True
                UiThread.Start()
            End If
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             Shown.Clear()
                             Answer = "OK"
                             OnDialog = Nothing
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub PumpLoop()
        Closer = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Closer.Tick, AddressOf AnswerDialogs
        Closer.Start()
        For Each body In Work.GetConsumingEnumerable()
            body()
        Next
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
            Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim text = If(message Is Nothing, String.Join(" ", Flatten(dialog).OfType(Of Label)().Select(Function(l) l.Text)), CStr(message.GetValue(dialog)))
            Shown.Add(dialog.Text & ": " & text)
            If OnDialog IsNot Nothing Then OnDialog(dialog)
            Dim buttons = Flatten(dialog).OfType(Of Button)().ToList()
            Dim choice = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = Answer)
            If choice Is Nothing Then choice = buttons.FirstOrDefault()
            If choice IsNot Nothing Then choice.PerformClick() Else dialog.Close()
        Next
    End Sub

    Private Function Flatten(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Flatten(c)))
    End Function

    ''' <summary>The program's main form, shown, with the sample tournament loaded as the command line loads it.</summary>
    Public Function LoadSample() As LeaderBoard.frmMain
        Dim main = Global.LeaderBoard.My.MyProject.Forms.frmMain
        main.Show()
        ' A data folder of the test's own, so no recovery file of another test is found.
        Global.LeaderBoard.My.MySettings.Default.DataDir = NewFolder()
        Controller.DataFileLoaded = False
        Assert.True(main.LoadAndRestore(SamplePath()))
        Return main
    End Function

    ''' <summary>Selects a tab of the main form and raises its Enter, as a click on it does.</summary>
    Public Sub EnterTab(main As LeaderBoard.frmMain, page As TabPage)
        main.tabMain.SelectedTab = main.tbLoad
        main.tabMain.SelectedTab = page
        Raise(main, page.Name & "_Enter", page)
    End Sub

    ''' <summary>Runs one of the main form's event handlers, as the event does.</summary>
    Public Sub Raise(main As LeaderBoard.frmMain, handler As String, sender As Object, Optional e As EventArgs = Nothing)
        GetType(LeaderBoard.frmMain).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {sender, If(e, EventArgs.Empty)})
    End Sub

    Public Function NewFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "LeaderBoardTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public Function SamplePath() As String
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "stubs", "Sample.EPC"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(dir, "stubs", "Sample.EPC")
    End Function
End Module
