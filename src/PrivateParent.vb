''' <summary>
''' Formats and converts money and percentage values between strings and decimals, and filters
''' TextBox keystrokes down to digits, one decimal point and backspace. It also keeps shared state:
''' a cursor held behind CursorState (Nothing until first set), ordinal place names, a display
''' colour and a Score list that stays in declaration order until InitScores sorts it. Most helpers
''' start from a default result, send any exception to Common.ErrorRoutine, and return that default
''' from Finally, so bad input yields zero or an empty string instead of throwing.
''' </summary>
Module CursorModule

    Private prevCursor As Cursor

    Public Property CursorState As Cursor
        Get
            Dim c As Cursor = prevCursor
            Return c
        End Get
        Set(ByVal value As Cursor)
            prevCursor = value
        End Set
    End Property

End Module

Public Module PayoutModule

    ''' <summary>
    ''' Both bind to the ANSI exports, so string arguments to FindWindow2 are marshalled as ANSI
    ''' text.
    ''' </summary>
    Public Declare Function SendMessage2 Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    Public Declare Function FindWindow2 Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    ''' <summary>
    ''' These are the standard Win32 WM_KEYDOWN message and Tab virtual-key code, in the form
    ''' SendMessage2 takes as wMsg and wParam.
    ''' </summary>
    Public Const WM_KEYDOWN2 = &H100
    Public Const VK_TAB2 = &H9

    Public placeArray As String() = {"First", "Second", "Third", "Fourth", "Fifth", "Sixth", "Seventh", "Eighth"}
    Public ScoreList2 As List(Of Score) = New List(Of Score) From {
        New Score(6, 1), New Score(5, 1), New Score(4, 1),
        New Score(10, 2), New Score(9, 3), New Score(8, 1), New Score(7, 1)
    }
    Public COLORTEXTBOX As Color
    ''' <summary>
    ''' 7 is the last valid index of the eight-entry placeArray.
    ''' </summary>
    Public Const MAXINDEX = 7

    Public Function CurrencyFormat2(payout As String) As String

        ' Empty or non-numeric text yields a formatted zero rather than an error, and the output
        ' follows the current culture's currency settings, e.g. "12.5" gives "$12.50" under en-US.
        If payout.Length > 0 Then
            If IsNumeric(payout) Then
                Return FormatCurrency(payout, 2)
            Else
                Return FormatCurrency("0", 2)
            End If
        Else
            Return FormatCurrency("0", 2)
        End If

    End Function

    Public Function FormatPercent(payout As String, totalPayout As String) As String
        Dim result As String = ""

        Try

            ' For 1 of 3, Roundit gives 33.3333 and the "0" format drops the decimals to "33%"; a
            ' zero or non-numeric total throws, is reported, and the empty result is returned.
            result = Format(Roundit(((CDec(payout) / CDec(totalPayout)) * 100.0)), "0") & "%"
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            FormatPercent = result
        End Try
    End Function

    Public Sub NumericCheck(ByVal sender As System.Object, ByRef e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim decChar As Char = "."
            ' A second decimal point is rejected by finding one already in the box's text; if
            ' sender is not a TextBox the cast throws and is reported.
            If e.KeyChar = decChar And ((CType(sender, TextBox).Text.IndexOf(decChar)) <> -1) Then
                e.Handled = True
            Else
                If Not Char.IsDigit(e.KeyChar) And (e.KeyChar <> decChar) And (e.KeyChar <> Convert.ToChar(Keys.Back)) Then

                    e.Handled = True
                End If
            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Function FindDifference(value As Decimal) As Integer
        Dim result As Integer = Integer.MaxValue
        Try
            ' Gives the distance up to the next multiple of 5, e.g. 12 gives 3; exact multiples
            ' keep Integer.MaxValue.
            If value Mod 5 <> 0 Then
                result = 5 - (value Mod 5)
            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            FindDifference = result
        End Try
    End Function

    Public Function DollarCentsDiff(value As Decimal) As Decimal
        Dim result As Decimal = 0.0
        ' Only values strictly between 0 and 1 give their gap to one whole unit, e.g. 0.25 gives
        ' 0.75; everything else returns 0.
        If value > 0 And value < 1 Then
            result = Math.Abs(1 - value)
        End If
        Return result
    End Function

    Public Function FindDollarCents(value As Decimal) As Decimal
        Dim res As Decimal
        ' Yields the fractional part: for 12.34, dollars is 1200, so 12.34 − 12 = 0.34.
        Dim dollars = Math.Truncate(value) * 100
        res = value - dollars / 100
        Return res
    End Function

    Public Function HasCents(value As Decimal) As Boolean
        ' This is True for any fractional part, even below a cent, e.g. 2.001 gives True.
        HasCents = IIf((Math.Truncate(value) * 100) = value * 100, False, True)
    End Function

    Public Function MakePercent(payout As Decimal, totalPayout As Decimal) As Decimal
        Dim result As Decimal = 0.0
        Try
            If totalPayout > 0 Then
                ' Adding 0.005 before scaling and truncating gives a whole percent: 1 of 3 gives
                ' 0.3383 × 100, so 33, while 2 of 3 gives 67; non-positive totals return 0.
                result = Math.Truncate(((payout / totalPayout) + 0.005D) * 100) 'round to hundredths
            End If

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            MakePercent = result
        End Try
    End Function

    Public Function Roundit(value As Decimal) As Decimal
        ' Scaling by 100 and rounding to two places keeps four decimals overall, using
        ' Math.Round's default banker's rounding.
        Return Math.Round((value * 100), 2) / 100
    End Function

    Public Function Truncit(value As Decimal) As Decimal
        ' This truncates to two decimals, e.g. 1.239 gives 1.23.
        Return Math.Truncate(value * 100) / 100
    End Function

    Public Function CvrtIntFromPercent(value As String) As Integer
        Dim result As Integer = 0
        Try

            If value.Length = 0 Then value = "0"
            ' Stripping the percent sign turns "25%" into 25, and text that is not a number is
            ' reported and returns 0.
            result = CType(value.Replace("%", ""), Integer)

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            CvrtIntFromPercent = result
        End Try
    End Function

    Public Function CvrtToDec(value As String) As Decimal
        Dim result As Decimal = 0.0
        Try

            If value.Length = 0 Then value = "0.0"
            ' Empty text maps to 0, and unparsable text is reported and returns 0.
            result = CType(value, Decimal)

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            CvrtToDec = result
        End Try
    End Function

    Public Function CvrtFromDec(value As Decimal) As String
        Dim result As String = ""
        Try

            If value = 0 Then value = 0.0
            result = CStr(value)

        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            CvrtFromDec = result
        End Try
    End Function

    Public Sub InitScores()
        ' Sorts in place with the highest bk first; List.Sort is unstable, so entries with equal
        ' bk may change their relative order.
        ScoreList2.Sort(AddressOf sortScores)

    End Sub

    Public Function sortScores(ByVal x As Score, ByVal y As Score) As Integer
        Return y.bk.CompareTo(x.bk)
    End Function

    Public Sub ErrorRoutine2(methodName As String, ex As Exception)
        ' The line number comes from the exception's first stack frame and reads 0 when no debug
        ' symbols are available.
        Dim lineNumber As Integer = New StackTrace(ex, True).GetFrame(0).GetFileLineNumber
        MessageBox.Show("Error: " & ex.Message & " Line: " & lineNumber.ToString(), methodName & vbCrLf & ex.StackTrace)
    End Sub

End Module
