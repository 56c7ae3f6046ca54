''' <summary>
''' Builds a leaderboard web page as one growing string in HTMLDoc, then writes it to the path
''' returned by Controller.Singleton.Leader.GetHTMLpath. BeginLeftTopHTML starts a fresh document
''' with the head, CSS, script, title rows and an optional progress bar. The other Begin, Create and
''' End methods only append, so they must run in page order: open a section, add one row per record,
''' then close it. EndHTML closes the container, body and html, and WriteHTML replaces the file on
''' disk. Most builders send exceptions to ErrorRoutine and keep whatever markup was already
''' appended.
''' </summary>
Public Class HTML_Export
    Inherits cLeaderBase

    ''' <summary>
    ''' Holds the page being assembled. BeginLeftTopHTML overwrites it and every other builder
    ''' appends to it, so its contents depend on the order in which callers invoke the methods.
    ''' </summary>
    Private HTMLDoc As String
    ''' <summary>
    ''' Holds the last path fetched from GetHTMLpath. WriteHTML and DeleteCurrentHTMLFile refresh it
    ''' before each use.
    ''' </summary>
    Private htmlFile As String

    ''' <summary>
    ''' Passes the main form to cLeaderBase. This class sets up no state of its own here, and
    ''' HTMLDoc stays Nothing until BeginLeftTopHTML runs.
    ''' </summary>
    Public Sub New(frm As frmMain)
        MyBase.New(frm)
    End Sub

    ''' <summary>
    ''' Writes whatever HTMLDoc holds at this moment, so the page should already be closed with
    ''' EndHTML.
    ''' </summary>
    Public Sub WriteHTML()
        ' The path is fetched again on every write, so a change to the leader path applies to the
        ' next save.
        htmlFile = Controller.Singleton.Leader.GetHTMLpath

        ' Removes the old page first. SaveHTMLFile would overwrite it anyway, because it writes
        ' with append set to False.
        DeleteHTMLFile(htmlFile)
        ' The Boolean result is discarded. A failed save shows up only through ErrorRoutine.
        SaveHTMLFile(HTMLDoc, htmlFile)
    End Sub

    ''' <summary>
    ''' Removes the page at the current leader path without building or writing anything.
    ''' </summary>
    Public Sub DeleteCurrentHTMLFile()
        htmlFile = Controller.Singleton.Leader.GetHTMLpath
        DeleteHTMLFile(htmlFile)
    End Sub

    ''' <summary>
    ''' The parameter shadows the htmlFile field, so this method works only on the path passed in.
    ''' </summary>
    Public Sub DeleteHTMLFile(ByVal htmlFile As String)
        ' Every error in this method is silently skipped, including a failed delete or a failed
        ' COM object creation, and no result is reported to the caller.
        On Error Resume Next
        ' The delete is attempted only when CheckFile returns True for the path.
        If (CheckFile(htmlFile)) Then
            ' Uses the late-bound Scripting.FileSystemObject COM component rather than System.IO
            ' to remove the file.
            Dim objFSO = CreateObject("Scripting.FileSystemObject")
            objFSO.DeleteFile(htmlFile)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the text was fully written. On any exception it reports through
    ''' ErrorRoutine and returns False.
    ''' </summary>
    Public Function SaveHTMLFile(ByVal htmlStr As String, ByVal htmlFile As String) As Boolean
        ' Local flag that carries the result into the Finally block, so that the catch path still
        ' returns a defined value.
        Dim SaveHTMLFile_ As Boolean
        Try
            ' Starts as False so that an exception before the write leaves the result False.
            SaveHTMLFile_ = False
            ' Output HTML data to a file.
            If Not (System.IO.File.Exists(htmlFile)) Then
                ' Creates an empty file when none exists. Close releases the stream at once; an
                ' open handle would make the following write fail.
                System.IO.File.Create(htmlFile).Close()
            End If
            ' Passing False for append replaces the whole file with htmlStr.
            My.Computer.FileSystem.WriteAllText(htmlFile, htmlStr, False)
            ' Reached only after WriteAllText returns without throwing.
            SaveHTMLFile_ = True
            Return SaveHTMLFile_
        Catch ex As Exception
            ' Logs the method name with the exception. Execution then falls through to Finally
            ' with the flag still False.
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
            ' Note Error
        Finally
            ' Assigns the function-name variable. This is the value returned when the Catch path
            ' runs and no Return executed.
            SaveHTMLFile = SaveHTMLFile_
        End Try
    End Function

    ''' <summary>
    ''' Must be the first builder call, because it replaces HTMLDoc rather than appending to it.
    ''' currentRnd is a string that is converted implicitly to a number for the progress arithmetic.
    ''' Jackpot is shown as text in the second title row.
    ''' </summary>
    Public Sub BeginLeftTopHTML(showProgress As Boolean, currentRnd As String, Jackpot As String)
        Dim percent As Integer
        ' The h:mm:ss format gives a 12-hour clock with no AM/PM marker; 13:05:09 prints as
        ' 1:05:09.
        Dim xCurrDate As String = Format(Now, "h:mm:ss")
        Dim CalcRound As Integer
        Dim HTMLBeginBase As String

        Dim HTMLBeginStyle As String
        Dim strTmp As String
        Dim strProgress As String

        ' While the tournament is running, the previous round counts as done. With currentRnd "5"
        ' and 10 TotalRounds, CalcRound is 4 and percent is 40; when not running, it is 50.
        ' Convert.ToInt32 rounds half to even, so 12.5 becomes 12. A zero total makes the
        ' conversion throw, and the catch then leaves HTMLDoc unchanged.
        Try
            ' Get the Calculation Round
            If Controller.Singleton.Tournament.IsRunning Then
                CalcRound = currentRnd - 1
            Else
                CalcRound = CInt(currentRnd)
            End If

            ' Calculate Percentage Done
            percent = Convert.ToInt32(CalcRound / Controller.Singleton.Tournament.TotalRounds * 100)

            ' Define The Base Begining Of The HTML File
            HTMLBeginBase = "<style TYPE=""text/css"">" & vbCrLf & vbCrLf &
                    "<!--" & vbCrLf &
                    "body { " & vbCrLf &
                    vbTab & "font: 10pt arial,verdana;" & vbCrLf &
                    "}" & vbCrLf & vbCrLf &
                    "#container" & vbCrLf &
                    "{" & vbCrLf &
                    vbTab & "width: 100%;" & vbCrLf &
                    vbTab & "border: 1px solid white;" & vbCrLf &
                    vbTab & "overflow: hidden;" & vbCrLf &
                    vbTab & "margin: 0px auto 0px auto;" & vbCrLf &
                    vbTab & "padding: 0px 0px 0px 0px" & vbCrLf &
                    "}" & vbCrLf & vbCrLf &
                    "#WINNERS {" & vbCrLf &
                    vbTab & "width: 38%;" & vbCrLf &
                    vbTab & "float: Left;" & vbCrLf &
                    vbTab & "}" & vbCrLf & vbCrLf &
                    "#BUMPS {" & vbCrLf &
                    vbTab & "width: 38%;" & vbCrLf &
                    vbTab & "float: Right;" & vbCrLf &
                    vbTab & "}" & vbCrLf & vbCrLf &
                    "#HUNT {" & vbCrLf &
                    vbTab & "width: 24%;" & vbCrLf &
                    vbTab & "float: Right;" & vbCrLf &
                    vbTab & "}" & vbCrLf & vbCrLf &
                    "<!-- Progress Bar -->" & vbCrLf
            ' This CSS is spliced in only when showProgress is True. The indicator width is the
            ' computed percent, so 40 draws a bar filling 40% of the progressbar box, and both
            ' colors come from ProgressBarColor1 and ProgressBarColor2.
            strProgress = vbCrLf & "#progressbar" & vbCrLf &
                    "{" & vbCrLf &
                    vbTab & "width:100%;" & vbCrLf &
                    vbTab & "padding:1px;" & vbCrLf &
                    vbTab & "background-color:" & GetHexColor(ProgressBarColor2) & vbCrLf &
                    vbTab & "border:1px solid black;" & vbCrLf &
                    vbTab & "height:28px;" & vbCrLf &
                    vbTab & "}" & vbCrLf & vbCrLf &
                    "#indicator" & vbCrLf &
                    "{" & vbCrLf &
                    vbTab & "width:" & percent & "%;" & vbCrLf &
                    vbTab & "background-color:" & GetHexColor(ProgressBarColor1) & vbCrLf &
                    vbTab & "height:28px;" & vbCrLf &
                    vbTab & "margin:0;" & vbCrLf &
                    "}" & vbCrLf & vbCrLf &
                    "#progressnum" & vbCrLf &
                    vbTab & "{" & vbCrLf &
                    vbTab & "Text-align: center;" & vbCrLf &
                    vbTab & "Font-weight: bold;" & vbCrLf &
                    vbTab & "Font-Size:   18pt;" & vbCrLf &
                    vbTab & "width: 100%;" & vbCrLf &
                    vbTab & "}"

            ' Define The Style Of The Table
            HTMLBeginStyle = vbCrLf & vbCrLf &
                   "table {" & vbCrLf &
                   vbTab & "border-collapse: collapse;" & vbCrLf &
                   vbTab & "width: 100%;" & vbCrLf &
                   vbTab & "border: 1px solid black;" & vbCrLf &
                   "}" & vbCrLf & vbCrLf &
                   "th, td {" & vbCrLf &
                   vbTab & "padding: 5px;" & vbCrLf &
                   vbTab & "Text-align: center;" & vbCrLf &
                   vbTab & "Font-Size: 16pt;" & vbCrLf &
                   vbTab & "Font-weight: bold;" & vbCrLf &
                   vbTab & "border: 2px solid black;" & vbCrLf &
                   "}" & vbCrLf & vbCrLf &
                   "table.results tr: nth-child(2n) td {" & vbCrLf &
                   vbTab & "background: #C0C0FF;" & vbCrLf &
                   "}" & vbCrLf & vbCrLf &
                   "table.results tr: nth-child(2n+1) td {" & vbCrLf &
                   vbTab & "background: #ffffff;" & vbCrLf &
                   "}" & vbCrLf &
                   "tred { color: red;}" & vbCrLf &
                   "tgreen { color: green;}" & vbCrLf & vbCrLf &
                   "table#t01 {border:0px; width: 100%;}" & vbCrLf &
                   "th#Heading" & vbCrLf &
                   "{font-size:medium;" & vbCrLf &
                   "padding:2px;" & vbCrLf &
                   "background-Color:  #CCCC99;" & vbCrLf &
                   "}" & vbCrLf & vbCrLf & vbCrLf &
                   "th#Large {" & vbCrLf &
                   "Text-align: center;" & vbCrLf &
                   "Font-Size: 20pt;" & vbCrLf &
                   "color: #FFFFFF;" & vbCrLf &
                   "background-Color:  #990000;" & vbCrLf &
                   "}" & vbCrLf & vbCrLf &
                   "th#Line1 {" & vbCrLf &
                   "Text-align: center;" & vbCrLf &
                   "Font-Size: 20pt;" & vbCrLf &
                   "color: #FFFFFF;" & vbCrLf &
                   "background-Color:  #666600;" & vbCrLf &
                   "}" & vbCrLf & vbCrLf &
                   "th#Medium {" & vbCrLf &
                   "Text-align: center;" & vbCrLf &
                   "Font-Size: 18pt;" & vbCrLf &
                   "color: #FFFFFF;" & vbCrLf &
                   "background-Color:  #333366;" & vbCrLf &
                   "}" & vbCrLf & vbCrLf &
                   "th#Hyper { text-align: center; font-size:20pt;font-weight: bold;border: 1px solid black;color: #000000;background-color: #66CCFF;}" & vbCrLf &
                   "th { text-align: center; font-size:16pt;font-weight: bold;border: 1px solid black;}" & vbCrLf &
                   "td { text-align: center; font-size:14pt;font-weight: bold;border: 1px solid black;}" & vbCrLf &
                   "td.raligned {text-align: right;} " & vbCrLf &
                   "td.left {text-align: left;} " & vbCrLf &
                   "div.centered" & vbCrLf &
                   "{" & vbCrLf &
                   "text-align: center;" & vbCrLf &
                   "}" & vbCrLf &
                   "div.centered(table)" & vbCrLf &
                   "{" & vbCrLf &
                   "margin: 0 auto; " & vbCrLf &
                   "text-align: left;" & vbCrLf &
                   "}" & vbCrLf &
                   "-->" & vbCrLf & "</style> " & vbCrLf

            ' The base block opens the style element and an HTML comment, and only HTMLBeginStyle
            ' closes both. The order base, optional progress, then table style must therefore be
            ' kept, or the CSS ends up outside the style element.
            strTmp = HTMLBeginBase
            ' Without the progress bar, no #progressbar, #indicator or #progressnum rules are
            ' emitted, matching the divs that are also skipped further down.
            If (showProgress) Then
                strTmp = strTmp & strProgress
            End If
            ' The table style block always comes last because it carries the closing comment
            ' marker and the closing style tag.
            strTmp = strTmp & HTMLBeginStyle
            ' Starts a new document, discarding anything left over from an earlier build.
            HTMLDoc = "<HTML><HEAD><TITLE>LeaderBoard</TITLE>" & vbCrLf
            HTMLDoc = HTMLDoc & strTmp
            ' Emits a prog function that the body onload handler calls. It is always defined, even
            ' when it has nothing to do, so the onload call never refers to a missing function.
            HTMLDoc = HTMLDoc & "<SCRIPT LANGUAGE='JavaScript'>" & vbCrLf
            HTMLDoc = HTMLDoc & "function prog()" & vbCrLf
            HTMLDoc = HTMLDoc & "{" & vbCrLf
            ' Only with the progress bar does prog write text such as "Progress: 40%" into the
            ' progressnum div that is added below.
            If (showProgress) Then
                HTMLDoc = HTMLDoc & vbTab &
                "var progressnum = document.getElementById('progressnum');" & vbCrLf

                HTMLDoc = HTMLDoc & vbTab &
                "progressnum.innerHTML = 'Progress: " & percent & "%';" & vbCrLf

            End If
            ' Closes prog. When showProgress is False, prog has an empty body.
            HTMLDoc = HTMLDoc & "}" & vbCrLf
            HTMLDoc = HTMLDoc & "</SCRIPT>" & vbCrLf
            ' Runs prog once the page has loaded, after the progressnum div exists in the
            ' document.
            HTMLDoc = HTMLDoc & "</head><body onload='prog()'>" & vbCrLf
            ' Start the Main Table

            HTMLDoc = HTMLDoc & "<Table width=""100%"">" & vbCrLf
            ' The first title row spans 1 + 7 + 1 = 9 columns, the same total as the second row's
            ' 1 + 6 + 2.
            HTMLDoc = HTMLDoc & vbTab & "<tr>" & vbCrLf
            ' Title Line 1

            HTMLDoc = HTMLDoc & vbTab & vbTab & "<th id=""Line1"" COLSPAN=1 >Last Updated: " & xCurrDate & "</th>" & vbCrLf
            ' A fixed banner heading in the wide middle cell between the update time and the
            ' estimated finish.
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<th id=""Line1"" COLSPAN=7 >CARDLEAGUE.EXAMPLE - LEADER BOARD</th>" & vbCrLf


            ' Estimated finish time
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<th id=""Line1"" COLSPAN=1 >Est. Finish: " & Controller.Singleton.Helper.CalcEstFinish() & "</th>" & vbCrLf
            ' The estimated finish text comes from Controller.Singleton.Helper.CalcEstFinish at
            ' build time.
            HTMLDoc = HTMLDoc & vbTab & "</tr>" & vbCrLf & vbCrLf

            ' Title Line 2
            HTMLDoc = HTMLDoc & vbTab & "<tr>" & vbCrLf
            ' Shows currentRnd exactly as passed, not CalcRound. While running, round 5 of 10
            ' therefore reads RND: 5 beside a 40% bar.
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<th id=""Medium"" COLSPAN=1>RND: " & currentRnd & "     (" & Controller.Singleton.Tournament.TourneyCode & ")</th>" & vbCrLf
            ' Tournament title, followed by the jackpot label and the Jackpot argument in the
            ' two-column cell on the right.
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<th id=""Medium"" COLSPAN=6>" & Controller.Singleton.Tournament.TourneyTitle & "</th>" & vbCrLf
            ' JackpotTitle and Jackpot are inserted as raw text, so any markup characters in them
            ' reach the page unchanged.
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<th id=""Medium"" COLSPAN=2>" & Controller.Singleton.Tournament.JackpotTitle & ": " & Jackpot & "</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & "</tr>" & vbCrLf
            ' The title table is closed here, so the section tables that follow are not nested
            ' inside it.
            HTMLDoc = HTMLDoc & "</Table>" & vbCrLf
            ' Progress Bar
            If (showProgress) Then
                ' Nested divs draw the bar: progressbar is the full-width frame, indicator is
                ' filled to percent, and progressnum inside it receives the text set by prog.
                HTMLDoc = HTMLDoc & "<div id='pwidget'>" & vbCrLf
                HTMLDoc = HTMLDoc & vbTab & vbTab & "<div id='progressbar'>" & vbCrLf
                HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<div id='indicator'>" & vbCrLf
                HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<div id='progressnum'></div>" & vbCrLf
                HTMLDoc = HTMLDoc & vbTab & vbTab & "</div>" & vbCrLf
                HTMLDoc = HTMLDoc & vbTab & "</div>" & vbCrLf
                HTMLDoc = HTMLDoc & "</div>" & vbCrLf
            End If
        Catch ex As Exception
            ' On failure, HTMLDoc may hold a partial head. Later builders still append to it.
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Opens the container div that only EndHTML closes, then the WINNERS table floated left at 38%
    ''' width, and adds the title and header rows of the inner winners table.
    ''' </summary>
    Public Sub BeginTopLeftWinnerHTML()
        Try
            ' This div is the parent for the three floated tables. Its overflow hidden rule keeps
            ' the floats inside it.
            HTMLDoc = HTMLDoc & "<div id=""container"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & "<table id=""WINNERS"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<tr valign=""Top"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<!-- Table on Left side -->" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<td width=""100%"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<!-- Main Table(You can define padding accordingly) -->" & vbCrLf
            ' The inner table is left open for CreateLeftWinnerCircleTableRow rows and is closed
            ' by EndLeftTopHTML.
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<table background-color= ""#333366"" border=""1"" cellspacing=""1"" cellpadding=""1"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            ' The colspan of 5 is wider than the four header cells below it.
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Large"" colspan=""5"">Winners Circle</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Player Name</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Winnings</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Score</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Place</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the HUNT table floated right at 24% width, plus an inner two-column table for
    ''' CreateCenterNonWinnerTableRow rows. EndCenterHTML closes both.
    ''' </summary>
    Public Sub BeginCenterNonWinnerHTML()
        Try
            ' Appended without a new container, so it sits in the div opened by
            ' BeginTopLeftWinnerHTML.
            HTMLDoc = HTMLDoc & vbTab & "<table id=""HUNT"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<tr valign = ""Top"" >" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<!-- Table On Right side -->" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<td width = ""100%"" >" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<table width=""100%"" border=""1"" cellspacing=""1"" cellpadding=""1"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<!-- Remaining Player -->" & vbCrLf
            ' Two columns here match the name and score cells that each center row writes.
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Large"" colspan=""2"">In The Hunt</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Player Name</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Score</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the BUMPS table floated right at 38% width, plus an inner five-column table for
    ''' CreateRightBumpTableRow. currentRnd and Jackpot are not read here.
    ''' </summary>
    Public Sub BeginRightBumpWoodHTML(currentRnd As String, Jackpot As String)
        Try
            ' Floated right like HUNT, so the two right-floated tables are arranged in the order
            ' they are appended.
            HTMLDoc = HTMLDoc & vbTab & "<table id=""BUMPS"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<tr valign=""Top"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<!-- Table in Center -->" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<td width=""100%"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<table width=""100%"" border=""1"" cellspacing=""1"" cellpadding=""1"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            ' Five columns, in the same order as the five cells written by
            ' CreateRightBumpTableRow.
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Large"" colspan=""5"">Bumps / Wood Peckers</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Player Name</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Total Due</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Bump</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Wood</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Paid</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Closes the inner bumps table, its cell, its row and the BUMPS table itself, mirroring the
    ''' opening order in BeginRightBumpWoodHTML.
    ''' </summary>
    Public Sub EndRightBumpsHTML()
        ' The marker comments carry a different section name from this method's name; they only
        ' label the output.
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<!-- EndCenterHtml Begin -->" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "</td>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & "</tr>" & vbCrLf
        ' After this, nothing of the BUMPS section is left open.
        HTMLDoc = HTMLDoc & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & "<!-- EndCenterHtml End -->" & vbCrLf
    End Sub


    ''' <summary>
    ''' Appends a new row with its own inner table, so it expects an enclosing table still open,
    ''' such as WINNERS after EndLeftTopHTML.
    ''' </summary>
    Public Sub BeginLeftBottomLoneHTML()
        Try
            ' No table is opened around this row; the enclosing table is the one left open by the
            ' previous section.
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<!-- Table on Left Bottom side -->" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<td width=""100%"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<table width=""100%"" border=""1"" cellspacing=""1"" cellpadding=""1"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            ' Three columns, matching the name, payout and lone cells of
            ' CreateBottomLeftLoneTableRow.
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Large"" colspan=""3"">Lones</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Player Name</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Payout</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Heading"">Lone</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Writes one winners row from fields, reading indexes 1 to 4; index 0 is not used. An array
    ''' with fewer than five entries throws, and the catch leaves an opened row in HTMLDoc.
    ''' </summary>
    Public Sub CreateLeftWinnerCircleTableRow(fields() As String, index As Integer)
        Try
            Dim fontSize As String
            Dim CellHTML As String
            ' Even indexes get AlternateColor1 and odd ones AlternateColor2, so rows 0, 1, 2
            ' alternate 1, 2, 1.
            Dim rowColor As String = IIf(index Mod 2 = 0, GetHexColor(AlternateColor1), GetHexColor(AlternateColor2))
            ' A fixed font size is placed into every cell's inline style for this row.
            fontSize = "25"

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' The name cell is left-aligned, while the other cells in the row are centered.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                   "<td style=""WIDTH:18%;text-align: left;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & """>" &
                   fields(1) &
                    "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' fields(2) sits under the Winnings header.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                   "<td style=""WIDTH:9%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "text-align: center;"">" &
                    fields(2) &
                    "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' fields(4) is written before fields(3), so it sits under the Score header.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:7%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "text-align: center;"">" &
                            fields(4) &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' fields(3) ends up under the Place header, the last of the four columns.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:4%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "text-align: center;"">" &
                            fields(3) &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' Closes the row; the inner table stays open for more rows.
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        Catch ex As Exception
            ' On failure, the row may be left partly written, since each cell was appended as it
            ' was built.
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the footnote row, then closes the inner winners table, its cell and its row. The
    ''' WINNERS table itself stays open for the Lones section.
    ''' </summary>
    Public Sub EndLeftTopHTML()
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<!-- EndLeftTopHTML Begin -->" & vbCrLf
        ' The colspan of 4 matches the four data columns, so the note spans the whole winners
        ' table.
        HTMLDoc = HTMLDoc & "<tr><td colspan ='4' ><small><i>* Score not yet recorded for current round</i></small></tr>"
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "</td>" & vbCrLf
        ' The WINNERS table is left open here; EndLeftHTML closes it after the Lones rows.
        HTMLDoc = HTMLDoc & vbTab & vbTab & "</tr>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & "<!-- EndLeftTopHTML End -->" & vbCrLf

    End Sub

    ''' <summary>
    ''' Writes one in-the-hunt row using fields(1), fields(4) and fields(6), so the array needs at
    ''' least seven entries.
    ''' </summary>
    Public Sub CreateCenterNonWinnerTableRow(fields() As String, index As Integer)
        Try
            Dim fontSize As String
            Dim CellHTML As String
            Dim rowColorG = "#66FF66;"
            Dim rowColor As String
            ' Only the exact string "Y" selects green; any other value, including lowercase, falls
            ' back to the alternating colors.
            If (fields(6) = "Y") Then ' Pending first round check
                rowColor = rowColorG
            Else
                ' Same parity rule as the winners rows: even index gives AlternateColor1, odd
                ' gives AlternateColor2.
                rowColor = IIf(index Mod 2 = 0, GetHexColor(AlternateColor1), GetHexColor(AlternateColor2))
            End If
            fontSize = "25"

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' The player name from fields(1), placed under the Player Name header.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:18%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "text-align: left;"">" &
                            fields(1) &
                             "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' fields(4) supplies the score column.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:6%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "text-align: center;"">" &
                            fields(4) &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the inner hunt table, its cell, row and the HUNT table, mirroring
    ''' BeginCenterNonWinnerHTML.
    ''' </summary>
    Public Sub EndCenterHTML()
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<!-- EndRightHTML Begin -->" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "</td>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & "</tr>" & vbCrLf
        ' The marker comments use another section name; they only label the output.
        HTMLDoc = HTMLDoc & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & "<!-- EndRightHTML End -->" & vbCrLf
    End Sub

    ''' <summary>
    ''' Reads the columns Name, DueStr, Bump, Wood, Paid and Due from the row, using late-bound
    ''' comparisons on Due and Paid.
    ''' </summary>
    Public Sub CreateRightBumpTableRow(row As DataRowView, index As Integer)

        Dim fontSize As String
        Dim CellHTML As String
        Dim rowColor As String
        ' Black is kept for rows with nothing due, since only the Due branch changes the font
        ' color.
        Dim fontColor As String = GetHexColor(Color.Black)
        Try
            Dim rowColorG = "#66FF66;"
            Dim rowColorB = "#D20000;"

            ' Any positive Due colors the row by payment state. Zero or negative Due uses the
            ' alternating colors.
            If row.Item("Due") > 0D Then
                ' "N" means unpaid: red background with white text. Every other Paid value counts
                ' as paid and shows green with black text.
                If (row.Item("Paid") = "N") Then
                    rowColor = rowColorB
                    fontColor = GetHexColor(Color.White)
                Else
                    rowColor = rowColorG
                    fontColor = GetHexColor(Color.Black)
                End If
            Else
                ' Rows with nothing due fall back to the same even/odd alternation as the other
                ' tables.
                rowColor = IIf(index Mod 2 = 0, GetHexColor(AlternateColor1), GetHexColor(AlternateColor2))
            End If
            fontSize = "25"
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' The name is left-aligned. Every cell in the row carries the same background and font
            ' color.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                       "<td style=""WIDTH:18%;text-align: left;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & """>" &
                        row.Item("Name") &
                        "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML
            ' DueStr is shown instead of the numeric Due, which is only used for choosing colors.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                       "<td style=""WIDTH:8%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & "text-align: center;"">" &
                        row.Item("DueStr") &
                        "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:4%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & "text-align: center;"">" &
                            row.Item("Bump") &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:4%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & "text-align: center;"">" &
                            row.Item("Wood") &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                        "<td style=""WIDTH:4%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & "text-align: center;"">" &
                            row.Item("Paid") &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one Lones row from fields(1), fields(2) and fields(3), so at least four entries are
    ''' needed; index 0 is unused.
    ''' </summary>
    Public Sub CreateBottomLeftLoneTableRow(fields() As String, index As Integer)
        Dim fontSize As String
        Dim CellHTML As String
        Dim rowColor As String
        Dim fontColor As String = GetHexColor(Color.Black)
        Try
            ' Even index gives AlternateColor1 and odd gives AlternateColor2. Lone rows have no
            ' status colors.
            rowColor = IIf(index Mod 2 = 0, GetHexColor(AlternateColor1), GetHexColor(AlternateColor2))
            fontColor = GetHexColor(Color.Black)

            fontSize = "25"

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            ' Name cell, left-aligned like the other tables' name columns.
            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                       "<td style=""WIDTH:18%;text-align: left;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & """>" &
                            fields(1) &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:14%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & "text-align: center;"">" &
                            fields(2) &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                           "<td style=""WIDTH:6%;font-size:" & fontSize & ";padding:1px;background-color:" & rowColor & "color: " & fontColor & "text-align: center;"">" &
                            fields(3) &
                            "</td>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

            CellHTML = vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
            HTMLDoc = HTMLDoc & CellHTML

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the inner Lones table, its cell and row, and then the WINNERS table that
    ''' EndLeftTopHTML left open.
    ''' </summary>
    Public Sub EndLeftHTML()
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<!-- EndLeftHtml Begin -->" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "</td>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & "</tr>" & vbCrLf
        ' This is the point at which the WINNERS table opened in BeginTopLeftWinnerHTML is finally
        ' closed.
        HTMLDoc = HTMLDoc & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & "<!-- EndLeftHtml End -->" & vbCrLf
    End Sub


    ''' <summary>
    ''' Like the Lones section, it appends a row and an inner table but opens no enclosing table.
    ''' EndLottoHTML closes one extra table level.
    ''' </summary>
    Public Sub BeginLottoHTML()
        Try
            ' Adds a row to whatever table is currently open in HTMLDoc.
            HTMLDoc = HTMLDoc & vbTab & vbTab & "<tr>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<!-- Table Bottom -->" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "<td width=""100%"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<table width=""100%"" border=""1"" cellspacing=""1"" cellpadding=""1"">" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
            ' The Lotto heading spans eight columns, while each CreateLottoRow writes a single
            ' cell.
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<th id=""Large"" colspan=""8"">Lotto</th>" & vbCrLf
            HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps caller-built markup in a single row and cell.
    ''' </summary>
    Public Sub CreateLottoRow(lottoRow As String)
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<tr>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "<td>" & vbCrLf
        ' lottoRow is inserted as-is, with no newline or escaping added, so it can carry its own
        ' markup.
        HTMLDoc = HTMLDoc & lottoRow
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</td>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & vbTab & "</tr>" & vbCrLf
    End Sub

    ''' <summary>
    ''' Closes the inner Lotto table, its cell and row, then one enclosing table, the same pattern
    ''' as EndLeftHTML.
    ''' </summary>
    Public Sub EndLottoHTML()

        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "<!-- EndLottoHtml Begin -->" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & vbTab & "</td>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & vbTab & "</tr>" & vbCrLf
        ' The enclosing table closed here is whichever one was open when BeginLottoHTML ran.
        HTMLDoc = HTMLDoc & vbTab & "</table>" & vbCrLf
        HTMLDoc = HTMLDoc & vbTab & "<!-- EndLottoHtml End -->" & vbCrLf
    End Sub

    ''' <summary>
    ''' Finishes the page. It should run after every section is closed and before WriteHTML.
    ''' </summary>
    Public Sub EndHTML()
        HTMLDoc = HTMLDoc & "<!-- EndHtml Begin -->" & vbCrLf
        ' Closes the container div opened by BeginTopLeftWinnerHTML.
        HTMLDoc = HTMLDoc & "</div>" & vbCrLf
        HTMLDoc = HTMLDoc & "</body>" & vbCrLf
        HTMLDoc = HTMLDoc & "</html>" & vbCrLf
        HTMLDoc = HTMLDoc & "<!-- EndHtml End -->" & vbCrLf
    End Sub


    ''' <summary>
    ''' Appends a table row with a five-column banner cell and a link. No table is opened here, so a
    ''' caller must place it inside one.
    ''' </summary>
    Public Sub hyperlinkTop()
        Dim HyperLink As String
        Dim outStr As String
        HyperLink = "<a href=""http://www.cardleague.example"">www.cardleague.example</a>"
        ' The header cell is left open; no closing row tag is appended after it.
        outStr = "<tr><th COLSPAN=5 style=""font-size:large;padding:3px;color:black;background-color:#66CCFF;"">Play Euchre and Play Often: " & HyperLink & "</th>" & vbCrLf
        HTMLDoc = HTMLDoc & outStr

    End Sub

    ''' <summary>
    ''' Appends a standalone full-width three-cell footer table that repeats the site name and the
    ''' note about scores not yet recorded.
    ''' </summary>
    Public Sub hyperlinkBottom()
        Dim outStr As String

        ' Opens and closes its own table, so it can be appended between sections without an open
        ' table.
        outStr = "<Table width = ""100%"">" & vbCrLf
        HTMLDoc = HTMLDoc & outStr
        outStr = vbTab & "<tr>" & vbCrLf
        HTMLDoc = HTMLDoc & outStr
        outStr = vbTab & vbTab & "<th id=""Medium"">www.cardleague.example</th>" & vbCrLf
        HTMLDoc = HTMLDoc & outStr
        ' Same note as the footnote row added by EndLeftTopHTML, repeated in the page footer.
        outStr = vbTab & vbTab & "<th id=""Medium"">* = Score not yet recorded for current round</th>" & vbCrLf
        HTMLDoc = HTMLDoc & outStr
        outStr = vbTab & vbTab & "<th id=""Medium"">www.cardleague.example</th>" & vbCrLf
        HTMLDoc = HTMLDoc & outStr
        outStr = vbTab & "</tr>" & vbCrLf
        HTMLDoc = HTMLDoc & outStr
        outStr = "</Table>" & vbCrLf
        HTMLDoc = HTMLDoc & outStr

    End Sub
End Class
