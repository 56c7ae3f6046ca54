''' <summary>
''' Shows and edits the tournament's expense amounts in five text boxes. The caller must store
''' amounts with AddExpense before the form loads, because Load copies _Expenses into the boxes as
''' currency text. The boxes are added to _TxtExpenseList only in Load, so the default txtExpense
''' property can reach them only after loading; it reads and writes their text by the same index and
''' returns "0.0" for an index outside 0..ExpenseCnt. Each box admits only digits, one decimal point
''' and Backspace. Enter is turned into Tab, and on leaving a box its text is reformatted as
''' currency.
''' </summary>
Public Class frmExpenses
    Private _TxtExpenseList As New GenCollection(Of TextBox)
    ''' <summary>
    ''' VB array bounds are upper indexes, so ExpenseCnt is the last slot: a value of 4 gives five
    ''' slots, one per box. The size is fixed when the form is constructed, so ExpenseCnt must
    ''' already be set by then.
    ''' </summary>
    Private _Expenses As Double() = New Double(Controller.Singleton.Tournament.ExpenseCnt) {}
    Private _MainFrm As frmMain
    Default Public Property txtExpense(ByVal index As Integer) As String
        Get
            ' The upper bound is inclusive because ExpenseCnt is the last valid index, not a
            ' count.
            If (index >= 0) And (index <= Controller.Singleton.Tournament.ExpenseCnt) Then
                txtExpense = _TxtExpenseList(index).Text

            Else
                txtExpense = "0.0"
            End If
        End Get
        Set(value As String)
            If (index >= 0) And (index <= Controller.Singleton.Tournament.ExpenseCnt) Then
                _TxtExpenseList(index).Text = value
            End If
        End Set
    End Property
    Public Sub New(frm As frmMain)
        ' This call is required by the designer.
        InitializeComponent()

        _MainFrm = frm

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmExpenses_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CancelButton = btnCancel
        'assign a generic collection
        _TxtExpenseList.Clear()
        ' This Add order sets the index of each box: 0 rental, 1 food, 2 prize, 3 snack, 4 other,
        ' the tournament's Expense slots. AddExpense and txtExpense use the same indexes.
        _TxtExpenseList.Add(txtRental) 'assign each control to a generic
        _TxtExpenseList.Add(txtFood)
        _TxtExpenseList.Add(txtPrize)
        _TxtExpenseList.Add(txtSnack)
        _TxtExpenseList.Add(txtOther)

        'place expenses into generic collection
        For i As Integer = 0 To Controller.Singleton.Tournament.ExpenseCnt
            ' Each stored amount is shown with two decimals, e.g. 12.5 becomes "$12.50" under a US
            ' culture. An amount never passed to AddExpense stays 0 and shows as $0.00.
            _TxtExpenseList(i).Text = FormatCurrency(_Expenses(i), 2)
        Next
    End Sub
    Public Sub AddExpense(index As Integer, ByVal value As Double)
        ' Out-of-range indexes are ignored silently, so a bad index leaves that slot at its
        ' previous value.
        If (index >= 0) And (index <= Controller.Singleton.Tournament.ExpenseCnt) Then
            _Expenses(index) = value

        End If

    End Sub
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' The first test drops a second decimal point: with "3.5" in the box, typing "." is discarded.
    ''' The second test drops any key that is not a digit, the point or Backspace, so "a" is
    ''' discarded but "7" passes.
    ''' </summary>
    Private Sub NumericCheck(ByVal sender As Object, ByRef e As KeyPressEventArgs)
        Dim decimalPoint As Char = "."c
        If e.KeyChar = decimalPoint And DirectCast(sender, TextBox).Text.IndexOf(decimalPoint) <> -1 Then
            e.Handled = True
            Return
        End If
        ' Backspace is let through so the user can still delete characters even though it is not a
        ' digit.
        If Not Char.IsDigit(e.KeyChar) AndAlso
                        Not e.KeyChar = decimalPoint And
                        Not e.KeyChar = Convert.ToChar(Keys.Back) Then
            e.Handled = True
        End If


    End Sub
    Private Sub _TxtExpenseList_gotfocus(index As Integer)
        If Len(_TxtExpenseList(index)) > 0 Then
            _TxtExpenseList(index).Text = CDec(_TxtExpenseList(index).Text)
            _TxtExpenseList(index).SelectAll()
        End If

    End Sub

    Private Sub _TxtExpenseList_KeyUp(index As Integer, KeyCode As Integer, Shift As Integer)

    End Sub

    Private Sub _TxtExpenseList_lostfocus(index As Integer)
        If Len(_TxtExpenseList(index)) > 0 Then
            _TxtExpenseList(index).Text = FormatCurrency(CDec(_TxtExpenseList(index).Text), 2, TriState.True, TriState.True, TriState.True)
        End If
    End Sub

    Private Sub _TxtExpenseList_KeyPress(index As Integer, KeyAscii As Integer)
        On Error Resume Next

        Dim hwnd As IntPtr
        Dim strClass As String
        Dim strCaption As String
        strClass = vbNullString
        strCaption = Me.Name
        hwnd = FindWindow(strClass, strCaption)

        If KeyAscii = Keys.Enter Then
            KeyAscii = 0
            SendMessage(hwnd, WM_KEYDOWN, VK_TAB, 0)

        ElseIf (KeyAscii = 46) And (InStr(1, _TxtExpenseList(index).Text, ".") <> 0) Then 'if there is a decimal already entered
            KeyAscii = 0
        ElseIf ((KeyAscii < Keys.D0) Or (KeyAscii > Keys.D9)) And (KeyAscii <> 46) And (KeyAscii <> Keys.Back) Then 'check for numerics and decimal point
            KeyAscii = 0
        End If

    End Sub

    ''' <summary>
    ''' Enter is suppressed so it never reaches KeyPress or NumericCheck. The sent Tab moves focus
    ''' to the next control in tab order, which fires this box's LostFocus formatting.
    ''' </summary>
    Private Sub txtRental_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRental.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' All five KeyPress handlers share NumericCheck, so a change to the allowed keys applies to
    ''' every box at once.
    ''' </summary>
    Private Sub txtRental_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRental.KeyPress
        NumericCheck(sender, e)

    End Sub

    Private Sub txtPrize_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPrize.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtPrize_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrize.KeyPress
        NumericCheck(sender, e)
    End Sub

    Private Sub txtFood_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFood.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtFood_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFood.KeyPress
        NumericCheck(sender, e)
    End Sub

    Private Sub txtSnack_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSnack.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtSnack_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSnack.KeyPress
        NumericCheck(sender, e)
    End Sub

    Private Sub txtOther_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOther.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub txtOther_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOther.KeyPress
        NumericCheck(sender, e)
    End Sub
    ''' <summary>
    ''' Shared by all five LostFocus handlers. It takes Object so each handler can pass its sender
    ''' straight through.
    ''' </summary>
    Private Sub txtPayoutLostFocus(ByVal txtCtrl As Object)
        Dim txt = CType(txtCtrl, TextBox)


        ' An empty or non-numeric box becomes "0" so it formats as $0.00 instead of failing the conversion.
        If txt.Text.Length = 0 OrElse Not IsNumeric(txt.Text) Then
            txt.Text = "0"
        End If
        ' FormatCurrency rounds to two decimals, e.g. "12.345" becomes "$12.35" under a US
        ' culture, and "0" from the step above becomes "$0.00".
        txt.Text = FormatCurrency(txt.Text, 2)
    End Sub

    ''' <summary>
    ''' Each box's LostFocus handler only forwards to txtPayoutLostFocus, so formatting rules live
    ''' in one place.
    ''' </summary>
    Private Sub txtFood_LostFocus(sender As Object, e As EventArgs) Handles txtFood.LostFocus
        txtPayoutLostFocus(sender)
    End Sub

    Private Sub txtOther_LostFocus(sender As Object, e As EventArgs) Handles txtOther.LostFocus
        txtPayoutLostFocus(sender)
    End Sub

    Private Sub txtPrize_LostFocus(sender As Object, e As EventArgs) Handles txtPrize.LostFocus
        txtPayoutLostFocus(sender)
    End Sub

    Private Sub txtRental_LostFocus(sender As Object, e As EventArgs) Handles txtRental.LostFocus
        txtPayoutLostFocus(sender)
    End Sub

    Private Sub txtSnack_LostFocus(sender As Object, e As EventArgs) Handles txtSnack.LostFocus
        txtPayoutLostFocus(sender)
    End Sub
End Class
