' Shared module of application-wide state and helpers: color preferences, enums that fix list view
' column and record field positions, Win32 declarations, formatting helpers, logging and data-file
' selection. Colors start with fixed defaults and are overwritten from My.Settings by
' GetColorsFromSettings, which also paints swatches on a frmMain instance. Logging goes from
' logMsg through the running LogLineNum into frmMain's debug list and a log file whose location
' GetLogPath derives from GetDataDir; ClearLog resets both. Loading runs through LoadData, which
' asks before replacing a loaded tournament and hands off to frmMain.ResetAndLoad, while
' GetXMLFile runs OpenFile's dialog loop, which accepts only files on fixed drives. Several
' helpers catch exceptions, report them through ErrorRoutine and return a default value instead.
Imports System.Configuration
Imports LeaderBoard.Constants
Imports LeaderBoard.Controller
Imports System.IO
Imports System.Xml

Public Module Common

    ''' <summary>
    ''' Backing store for ShowAllSetting; any integer is accepted, with no range check.
    ''' </summary>
    Private m_ShowAllSetting As Integer
    Public COLORGREEN As Color = Color.DarkGreen
    Public COLORRED As Color = Color.DarkRed
    ''' <summary>
    ''' Declared 0 To 42, so it holds 43 Long slots.
    ''' </summary>
    Public gRoundTimes(0 To 42) As Long
    ''' <summary>
    ''' Extensions are kept without the dot; OpenFile inserts each one twice into the dialog filter,
    ''' as label text and as the *.ext pattern, so changing one value changes both.
    ''' </summary>
    Public EXT As String = "EPC"
    Public RCV As String = "RCV"
    Public BAK As String = "BAK"

    ''' <summary>
    ''' Eight place names with index 0 as first place, the same count as the eight members of
    ''' ePayoutIdx.
    ''' </summary>
    Public aPlace As String() = {"First", "Second", "Third", "Fourth", "Fifth", "Sixth", "Seventh", "Eighth"}

    ''' <summary>
    ''' Combo box entry that carries a display text, a color and an integer value; the box shows
    ''' Text because ToString returns it.
    ''' </summary>
    Public Structure ColoredComboboxItem
        Public Text As String
        Public Color As Color
        Public Value As Integer

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Structure

    Public Enum HideShowState
        hs_one = 1
        hs_two = 2
        hs_three = 3
    End Enum

    Public Enum Suit
        Spade = 0
        Heart = 1
        Club = 2
        Diamond = 3
    End Enum

    Public Enum timerState
        ts_Enabled
        ts_Disabled
    End Enum

    Public Enum enumEntryFee
        ef_Paid
        ef_Playername
    End Enum


    Public Enum eLones
        eL_PlayerName
        eL_amount
        eL_lones
    End Enum
    Public Enum TABID
        TBPAYOUT
        TBPERCENT
    End Enum
    ' The spacing in these enums is for a reason
    Public Enum eColumns
        ''' <summary>
        ''' Members take implicit values 0 to 12 in declaration order, as the trailing notes record,
        ''' so inserting or moving a member shifts every column index after it.
        ''' </summary>
        lv_PlayerName         '  0
        lv_Place              '  1
        lv_Payout             '  2
        lv_score              '  3
        lv_AvgScore           '  4
        lv_Lone               '  5
        lv_Paid               '  6
        lv_TotalDue           '  7
        lv_Bump               '  8
        lv_Wood               '  9
        lv_PlayerId           ' 10
        lv_Colorize           ' 11
        lv_Owe                ' 12
    End Enum

    Public Enum eGameDetailColumns
        lv_GameDetailPlayerName '  0
        lv_GDRound

    End Enum
    Public Enum eGridColumns
        lv_Table = 0
        lv_PlayerGridName
        lv_Partner
        lv_Opponent1
        lv_Opponent2
    End Enum
    Public Enum eBumps
        eb_Paid
        eb_PlayerName
        eb_Fine
        eb_Bumps
        eb_WP
    End Enum

    Public Enum eTabs
        tb_Load                 ' 0
        tb_Payout               ' 1
        tb_Alias                ' 2
        tb_Roster               ' 3
        tb_Leader               ' 4
        tb_Scores               ' 5
        tb_Results              ' 6
        tb_Details              '  7
        tb_Timer                '  8
        tb_Pref                 '  9
        tb_Debug               '  10
    End Enum
    Public Enum eWinners
        ev_PlayerName
        ev_Place
        ev_Score
        ev_Payout
        ev_Lones
    End Enum

    ''' <summary>
    ''' Record field indexes 0 to 12 in an order different from eColumns: C_Payout is 7 here while
    ''' lv_Payout is 2, so a field index cannot be used as a column index.
    ''' </summary>
    Public Enum efields
        C_PlayerID  ' 0
        C_PlayerName  ' 1
        C_Score        ' 2
        C_AvgScore     ' 3
        C_Lone          ' 4
        C_Bump          ' 5
        C_Wood          ' 6
        C_Payout        ' 7
        C_Colorize      ' 8
        C_Place       ' 9
        C_Paid          '10
        C_Owe      ' 11
        C_TotalFee      '12
    End Enum

    Public Enum eAliasViewColumns
        lv_PlayerKey
        lv_PlayerName
        lv_PlayerAlias
    End Enum
    ''' <summary>
    ''' Each of these narrower layouts restarts at 0, so C_Payout is 2 here and in
    ''' eDualRightLoneFields, while in eDualRightfields position 2 is C_Owe.
    ''' </summary>
    Public Enum eDualLeftfields
        C_PlayerID
        C_PlayerName
        C_Payout
        C_Place
        C_Score
        C_Lone
        C_Colorize
    End Enum

    Public Enum eDualRightLoneFields
        C_PlayerID
        C_PlayerName
        C_Payout
        C_Lone
        C_Colorize
    End Enum
    Public Enum eDualRightfields
        C_PlayerID
        C_PlayerName
        C_Owe
        C_Bump
        C_Wood
        C_Paid
    End Enum


    ' The spacing in these enums is for a reason.  Don't change them!
    Public Enum eEnterMethod
        ''' <summary>
        ''' em_NameMethod is 0, the default value EnterMethodChoice holds until it is set.
        ''' </summary>
        em_NameMethod
        em_TableMethod
    End Enum

    ''' <summary>
    ''' The values of Tournament.Lotto: Monthly (1) means the lotto is on.
    ''' </summary>
    Public Enum LottoSystem
        None = 0
        Monthly = 1
    End Enum

    Public Enum ePayoutColumns
        po_Place
        po_Amount
    End Enum

    Public Enum ePayoutIdx
        ePayout01 = 0
        ePayout02 = 1
        ePayout03 = 2
        ePayout04 = 3
        ePayout05 = 4
        ePayout06 = 5
        ePayout07 = 6
        ePayout08 = 7
    End Enum

#Region "[ Window Constants ]"
    ''' <summary>
    ''' The A-suffixed aliases are the ANSI entry points, so String arguments are marshalled as ANSI
    ''' text.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" _
        (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr

    Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Integer
    Private Declare Function GetSystemMenu Lib "user32" (ByVal hwnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    Private Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As IntPtr) As Integer
    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As IntPtr) As Integer
    Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Public Declare Sub SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer)
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    Private Declare Function DefWindowProc Lib "user32" Alias "DefWindowProcA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As IntPtr, ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    ''' <summary>
    ''' Same SendMessageA entry point as SendMessage, declared with pointer-sized wParam and lParam.
    ''' </summary>
    Public Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Public Declare Function GetWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal wCmd As Integer) As IntPtr
    Public Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer

#End Region
    ''' <summary>
    ''' An attribute collection holding only a user-scoped settings attribute, the form in which a
    ''' settings property definition receives its scope.
    ''' </summary>
    Public userAttr As New UserScopedSettingAttribute()
    Public attrs As New System.ComponentModel.AttributeCollection(New Attribute() {userAttr})

    ''' <summary>
    ''' Defaults that apply until GetColorsFromSettings runs; the alternate pair falls back to these
    ''' same two colors there.
    ''' </summary>
    Private _AlternateColor1 As Color = Color.LightBlue
    Private _AlternateColor2 As Color = Color.AntiqueWhite

    Private _CustomColor1 As Color = Color.LightBlue
    Private _CustomColor2 As Color = Color.AntiqueWhite

    Private _GradientColor1 As Color = Color.LightBlue
    Private _GradientColor2 As Color = Color.Blue

    Private _ProgressBarColor1 As Color = Color.LightBlue
    Private _ProgressBarColor2 As Color = Color.White

#Region "[ =================== Properties ================== ]"
    ''' <summary>
    ''' Running count that logMsg uses to number lines; ClearLog sets it back to 0.
    ''' </summary>
    Private _LogLineNum As Long
    Public Property LogLineNum() As Long
        Get
            Return _LogLineNum
        End Get
        Set(ByVal value As Long)
            _LogLineNum = value
        End Set
    End Property

    Private _EnterMethodChoice As eEnterMethod
    Public Property EnterMethodChoice() As eEnterMethod
        Get
            Return _EnterMethodChoice
        End Get
        Set(ByVal value As eEnterMethod)
            _EnterMethodChoice = value
        End Set
    End Property


    Public Property AlternateColor1() As Color
        Get
            Return _AlternateColor1
        End Get
        Set(ByVal value As Color)
            _AlternateColor1 = value
        End Set
    End Property

    Public Property AlternateColor2() As Color
        Get
            Return _AlternateColor2
        End Get
        Set(ByVal value As Color)
            _AlternateColor2 = value
        End Set
    End Property

    Public Property CustomColor1() As Color
        Get
            Return _CustomColor1
        End Get
        Set(ByVal value As Color)
            _CustomColor1 = value
        End Set
    End Property

    Public Property CustomColor2() As Color
        Get
            Return _CustomColor2
        End Get
        Set(ByVal value As Color)
            _CustomColor2 = value
        End Set
    End Property

    Public Property GradientColor1() As Color
        Get
            Return _GradientColor1
        End Get
        Set(ByVal value As Color)
            _GradientColor1 = value
        End Set
    End Property

    Public Property GradientColor2() As Color
        Get
            Return _GradientColor2
        End Get
        Set(ByVal value As Color)
            _GradientColor2 = value
        End Set
    End Property

    Public Property ProgressBarColor1() As Color
        Get
            Return _ProgressBarColor1
        End Get
        Set(ByVal value As Color)
            _ProgressBarColor1 = value
        End Set
    End Property

    Public Property ProgressBarColor2() As Color
        Get
            Return _ProgressBarColor2
        End Get
        Set(ByVal value As Color)
            _ProgressBarColor2 = value
        End Set
    End Property
#End Region
    Private _DebugMode As Boolean
    Public Property DebugMode() As Boolean
        Get
            Return _DebugMode
        End Get
        Set(ByVal value As Boolean)
            _DebugMode = value
        End Set
    End Property

    ''' <summary>
    ''' Builds an HTML-style color string from the red, green and blue channels only; alpha is
    ''' dropped.
    ''' </summary>
    Public Function GetHexColor(ByVal colorObj As Color) As String
        Dim hexColorVal As String = "#"
        Dim tmpHex As String = ""

        ' Hex gives uppercase digits with no leading zero, so a channel value of 5 becomes "5" and
        ' is padded to "05"; a channel never exceeds 255, so it never needs more than two digits.
        tmpHex = Hex(colorObj.R)

        If tmpHex.Length = 1 Then
            tmpHex = "0" & tmpHex
        End If

        hexColorVal &= tmpHex

        tmpHex = Hex(colorObj.G)

        If tmpHex.Length = 1 Then
            tmpHex = "0" & tmpHex
        End If

        hexColorVal &= tmpHex

        tmpHex = Hex(colorObj.B)

        If tmpHex.Length = 1 Then
            tmpHex = "0" & tmpHex
        End If

        ' The trailing semicolon is part of the result, so Color.DarkGreen (0, 100, 0) yields
        ' "#006400;".
        hexColorVal &= tmpHex & ";"

        Return hexColorVal

    End Function


#Region "[ =================== Utility Functions  ===================== ]"

#Region "[ XML / XMLDocument / XMLNode Utility Functions  ===================== ]"


    ''' <summary>
    ''' Serializes the whole document through WriteTo into an in-memory StringWriter and returns its
    ''' text.
    ''' </summary>
    Public Function AsString(ByVal xmlDoc As XmlDocument) As String
        ' intentionally bypassing Using
        Dim sw As StringWriter = New StringWriter()
        Dim xw As XmlTextWriter = New XmlTextWriter(sw)
        xmlDoc.WriteTo(xw)
        Return sw.ToString()
    End Function


#End Region

    Public Property ShowAllSetting() As Integer
        Get
            Return m_ShowAllSetting
        End Get
        Set(ByVal value As Integer)
            m_ShowAllSetting = value
        End Set
    End Property

    ''' <summary>
    ''' Gets base name of cards images(playing mode vs reference card)
    ''' </summary>
    ''' <param name="cardID">Card id to get image name</param>
    ''' <param name="imageName">Base image name</param>
    ''' <returns>Final filed name of form: number + trumpsuit + imagename</returns>
    Public Function GetImageName(ByVal cardID As Integer, ByVal imageName As String) As String
        ' cardNum and cardSuit stay 0 and empty for an ID outside 1 to 53, so such an ID yields
        ' "00" followed by the trimmed imageName.
        Dim cardNum As Integer = 0
        Dim cardSuit As String = String.Empty

        Try

            ' Thirteen IDs per suit: ID 27 falls in 27 To 39, giving cardNum 27 - 26 = 1 and
            ' SuitArray(2), formatted as "01" plus that suit text plus imageName; ID 53 gives
            ' "99RedJoker" plus imageName.
            Select Case cardID
                Case 1 To 13
                    cardNum = cardID
                    cardSuit = SuitArray(0)

                Case 14 To 26

                    cardNum = cardID - 13
                    cardSuit = SuitArray(1)

                Case 27 To 39

                    cardNum = cardID - 26
                    cardSuit = SuitArray(2)

                Case 40 To 52

                    cardNum = cardID - 39
                    cardSuit = SuitArray(3)


                Case 53

                    cardNum = 99
                    cardSuit = "RedJoker"
            End Select
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try

        ' Formatted after the Try, so a failure inside it still yields a name built from whatever
        ' values were already set; Trim runs outside the Try, so an imageName of Nothing raises to
        ' the caller.
        GetImageName = String.Format("{0:00}{1}{2}", cardNum, cardSuit, imageName.Trim)
    End Function

    ''' <summary>
    ''' Concatenates the formatted parts in round, player, person order with no separator, so any
    ''' code that looks a key up must build it through this same function to match.
    ''' </summary>
    Public Function createRosterKeyFromFields(ByVal round As String, ByVal playerId As String, ByVal person As String) As String
        Return Controller.SmartFormat(round) & Controller.SmartFormat(playerId) & Controller.SmartFormat(person)
    End Function

    ''' <summary>
    ''' Same pattern with two parts, round then team.
    ''' </summary>
    Public Function createRosterTeamKeyFromFields(ByVal round As String, ByVal teamId As String) As String
        Dim key As String = Controller.SmartFormat(round) & Controller.SmartFormat(teamId)
        Return key
    End Function

    ''' <summary>
    ''' Same pattern with two parts, round then player.
    ''' </summary>
    Public Function createScoreKeyFromFields(ByVal round As String, ByVal playerId As String) As String
        Dim key As String = Controller.SmartFormat(round) & Controller.SmartFormat(playerId)
        Return key
    End Function

    ''' <summary>
    ''' Two decimals, a leading zero, parentheses for negatives and digit grouping; with en-US
    ''' settings -5 gives "($5.00)", and the symbol follows the current culture.
    ''' </summary>
    Public Function CurrencyFormat(ByVal value As Double) As String

        CurrencyFormat = FormatCurrency(value, 2, TriState.True, TriState.True, TriState.True)

    End Function

    ''' <summary>
    ''' Takes the line number from frame 0 of the exception's own stack trace, the frame where it
    ''' was thrown; that number is 0 when no debug symbols are available.
    ''' </summary>
    Public Sub ErrorRoutine(ByVal methodName As String, ByVal ex As Exception)
        Dim linenum As Integer = (New Diagnostics.StackTrace(ex, True)).GetFrame(0).GetFileLineNumber
        cTopMostMessageBox.Show("Error in: " & methodName, "Error: " & ex.Message & " Line: " & linenum.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub


    ''' <summary>
    ''' The span's ticks are turned into a DateTime only to format them, so hours wrap after 24 and
    ''' a 25-hour span shows "01:00:00"; a stop earlier than start gives negative ticks, which the
    ''' DateTime constructor rejects.
    ''' </summary>
    Public Function ElapsedTime(ByVal tStart As DateTime, ByVal tStop As DateTime) As String
        Dim t As TimeSpan
        t = tStop.Subtract(tStart)
        Dim d As DateTime = New DateTime(t.Ticks)
        Return d.ToString("HH:mm:ss")
    End Function

    ''' <summary>
    ''' The alternate colours keep the chosen theme's; the fixed defaults serve until a theme is
    ''' chosen, and the Custom theme follows the custom colours. The other six are read from
    ''' settings before the form's swatches are painted with them.
    ''' </summary>
    Sub GetColorsFromSettings(ByVal _Mainfrm As frmMain)
        ' IsEmpty is true only for the default Color value, not for black, so a color that was
        ' assigned is kept.
        If AlternateColor1.IsEmpty Then AlternateColor1 = Color.LightBlue
        If AlternateColor2.IsEmpty Then AlternateColor2 = Color.AntiqueWhite
        ' The custom pair is read before the theme test, so the Custom theme copies the values
        ' just loaded from settings.
        CustomColor1 = My.Settings.CustomColor1
        CustomColor2 = My.Settings.CustomColor2
        If My.Settings.ColorTheme = "Custom" Then
            AlternateColor1 = CustomColor1
            AlternateColor2 = CustomColor2
        End If
        GradientColor1 = My.Settings.GradientColor1
        GradientColor2 = My.Settings.GradientColor2
        ProgressBarColor1 = My.Settings.ProgressBarColor1
        ProgressBarColor2 = My.Settings.ProgressBarColor2

        ' Needs a frmMain instance whose swatch controls exist; each swatch shows the value
        ' assigned above.
        _Mainfrm.pictureboxCustom1.BackColor = CustomColor1
        _Mainfrm.pictureboxCustom2.BackColor = CustomColor2
        _Mainfrm.GradientColor1.BackColor = GradientColor1
        _Mainfrm.GradientColor2.BackColor = GradientColor2
        _Mainfrm.ProgressBarColor1.BackColor = ProgressBarColor1
        _Mainfrm.ProgressBarColor2.BackColor = ProgressBarColor2
    End Sub

    ''' <summary>
    ''' Only persists the current My.Settings values; no color is reset here.
    ''' </summary>
    Public Sub SetDefaultColors()
        My.Settings.Save()
    End Sub

    Function CheckDirectory(ByVal strPath As String) As Boolean

        CheckDirectory = Directory.Exists(strPath)

    End Function

    Public Function CheckFile(ByVal strPath As String) As Boolean

        CheckFile = File.Exists(strPath)

    End Function

    Public Sub ClearLog()
        ' Opening with append False truncates the log to a single empty line; LogLineNum is reset
        ' so the next logMsg numbers from 1.
        Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(GetLogPath(), False)
            sw.WriteLine("")
            sw.Close()
            frmMain.lbDebug.Items.Clear()
            Common.LogLineNum = 0
        End Using
    End Sub

    Private Sub WriteLog(logline As String)
        ' Appends and closes on every call, so each line is on disk once the call returns; the
        ' file is created if it is missing.
        Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(GetLogPath(), True)
            sw.WriteLine(logline)
        End Using
    End Sub

    ''' <summary>
    ''' Numbers the message and adds it to the debug list and the log file.
    ''' </summary>
    Public Sub logMsg(msg As String)
        ' The count rises before formatting, so the first line after ClearLog reads "1: msg", and
        ' the list and the file get the identical text.
        LogLineNum += 1
        Dim logline As String = String.Format("{0}: {1}", LogLineNum, msg)
        frmMain.lbDebug.Items.Add(logline)
        WriteLog(logline)
    End Sub
    ''' <summary>
    ''' Sets Enabled on the timer of the default frmMain instance directly.
    ''' </summary>
    Public Sub htmlTimerState(state As Boolean)
        frmMain.HTML_Timer.Enabled = state
    End Sub


    ''' <summary>
    ''' Direction 1 or 2 steps through the height in bands, and 3 or 4 through the width; any other
    ''' Direction is treated as 1.
    ''' </summary>
    Public Sub Gradient(ByVal TheObject As Object, ByVal Redval As Long, ByVal Greenval As Long, ByVal Blueval As Long, ByVal Direction As Integer)
        'CREATES A FADING BACKGROUND COLOUR
        If Direction < 1 Or Direction > 4 Then Direction = 1 'Direction must be 1,2,3 or 4. If an invalid value is passed, default is 1
        Dim TheInc As Integer, TheW As Integer, TheH As Integer
        Dim FinalW As Integer = 0, FinalH As Integer = 0, Count As Integer

        If Direction < 3 Then
            ' Height and Width are late-bound through Object, so TheObject must expose them at run
            ' time; the Double quotient is rounded on assignment, so a height of 250 gives 2.5,
            ' rounded to even as 2.
            TheInc = TheObject.Height / 100
            ' Direction 2 starts at the far edge: a height of 200 gives TheInc 2, FinalH 198 and
            ' TheH 200.
            If Direction = 2 Then FinalH = TheObject.Height - TheInc
            TheH = FinalH + TheInc
            TheW = TheObject.Width
        Else
            TheInc = TheObject.Width / 100
            If Direction = 4 Then FinalW = TheObject.Width - TheInc
            TheW = FinalW + TheInc
            TheH = TheObject.Height
        End If

        For Count = 1 To 100 'The gradient has 100 gradations
            If Direction = 2 And Count = 100 Then FinalH = 0 'Ensure gradient fills the area
            If Direction = 4 And Count = 100 Then FinalW = 0
            ' Each step lowers every channel by 3 and clamps it at 0, so a channel starting at 255
            ' reaches 0 at step 85 and stays there.
            Redval = Redval - 3 'The change between each gradiation
            Greenval = Greenval - 3
            Blueval = Blueval - 3
            If Redval <= 0 Then Redval = 0 'Validate RGB values
            If Greenval <= 0 Then Greenval = 0
            If Blueval <= 0 Then Blueval = 0
            If Direction < 3 Then
                If Direction = 1 Then
                    ' Direction 1 (and 3 for width) moves forward one band per step, while 2 and 4
                    ' move back by TheInc.
                    FinalH = TheH
                Else
                    FinalH = FinalH - TheInc
                End If
                TheH = FinalH + TheInc
            Else
                If Direction = 3 Then
                    FinalW = TheW
                Else
                    FinalW = FinalW - TheInc
                End If
                TheW = FinalW + TheInc
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns False when the user cancels the confirmation or an exception occurs, and otherwise
    ''' whatever ResetAndLoad returns; an empty filename is passed on unchanged.
    ''' </summary>
    Public Function LoadData(Optional ByVal filename As String = "") As Boolean
        Dim retcode As Boolean = False
        Dim doLoad As Boolean = False
        Try
            ' Asks only when a data file is already loaded; with none loaded, loading proceeds
            ' without a prompt.
            If DataFileLoaded Then
                If cTopMostMessageBox.Show("Load .EPC", "A tournament is in progress." & vbCrLf _
                                          & "If you press Ok, you will lose your data" & vbCrLf _
                                          & "Press Cancel to resume with your existing data" & vbCrLf _
                                          & "You can SAVE your tournament by going to 'Load/Money' Tab",
                                           MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                    doLoad = True
                End If
            Else
                doLoad = True
            End If

            If doLoad Then
                retcode = frmMain.ResetAndLoad(filename)
            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            ' Set in Finally, so the result is returned after an exception too.
            LoadData = retcode
        End Try

    End Function

    ''' <summary>
    ''' Returns the chosen path, or an empty string when the dialog is cancelled.
    ''' </summary>
    Private Function OpenFile() As String
        Dim fname = ""
        Dim ofd As New OpenFileDialog
        Try
            With ofd
                ' Produces three filter entries, the data, recovery and backup extensions, each
                ' shown as label text with a matching *.ext pattern.
                .Filter = String.Format("Euchrepad Files (*. {0} )|*.{1}|Euchrepad Recovery Files (*. {2} )|*.{3}|Euchrepad Backup Files (*. {4} )|*.{5}", EXT, EXT, RCV, RCV, BAK, BAK)
                .InitialDirectory = GetDataDir()
                Dim result As DialogResult
                Do
                    fname = ""
                    result = ofd.ShowDialog
                    If result = DialogResult.OK Then
                        ' Compares drive type names as strings, so eDriveType.Fixed must spell the
                        ' same name as System.IO.DriveType's Fixed.
                        Select Case GetDrivetype(System.IO.Path.GetPathRoot(ofd.FileName))
                            Case eDriveType.Fixed.ToString
                                fname = ofd.FileName
                            Case Else
                                ' A file on any other drive type, or whose root GetDrivetype
                                ' cannot read (it then returns ""), clears fname, so the loop
                                ' shows the dialog again.
                                cTopMostMessageBox.Show("Load datafile", "Input file must be on a fixed drive", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Select
                    End If

                Loop Until fname.Length > 0 Or result = DialogResult.Cancel
                ' Cancel ends the loop with fname empty, and the user is told no file was
                ' selected.
                If result = DialogResult.Cancel Then
                    cTopMostMessageBox.Show("Load .EPC", "You did not select a file.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End With
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            OpenFile = fname
        End Try
    End Function

    ''' <summary>
    ''' Returns the DriveType name, such as "Fixed", or "" after showing a message when DriveInfo
    ''' rejects the root.
    ''' </summary>
    Private Function GetDrivetype(drive As String) As String
        GetDrivetype = ""
        Try
            Dim MyDriveInfo As New System.IO.DriveInfo(drive)
            GetDrivetype = MyDriveInfo.DriveType.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function GetXMLFile() As String

        ' Thin wrapper; callers receive "" on cancel.
        GetXMLFile = OpenFile()

    End Function

    Public Function FileExists(ByVal filename As String) As Boolean
        Dim retcode As Boolean = False

        Try
            ' Returns False both when the file is absent and when the check raises an exception.
            retcode = My.Computer.FileSystem.FileExists(filename)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            FileExists = retcode
        End Try
    End Function

    Public Function GetTempDir() As String
        GetTempDir = ""
        Try
            ' Returns "" when the temp path cannot be read.
            GetTempDir = Path.GetTempPath
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally

        End Try
    End Function

    Public Function GetDataDir() As String
        ' IIf evaluates both branches, so GetTempDir runs on every call; the temp folder is used
        ' whenever the configured DataDir does not exist.
        GetDataDir = IIf(Directory.Exists(My.Settings.DataDir), My.Settings.DataDir, GetTempDir)
    End Function

    Public Function GetLogPath() As String
        ' The log lives in the data folder, so it moves to the temp folder whenever the configured
        ' DataDir is missing.
        GetLogPath = Path.Combine(GetDataDir, "LeaderBoardx.Log")
    End Function
#End Region

End Module
