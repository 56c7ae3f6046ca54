''' <summary>
''' Keeps eight payout tables, where table n has n entries, and holds each table twice: once with
''' exact amounts and once with the fractions cut off. The two-index default property reads one of
''' the two copies and writes both at the same position, which keeps the pairs in step.
''' UpdateAllPayouts fills every table by multiplying the number typed in the parent's total field
''' by percentages taken from the parent's main form. The constructor has to build the zero-filled
''' lists before Load_Settings runs, because loading writes into slots that already exist.
''' Save_Settings and Load_Settings use the same keys, which GetPropertyName builds.
''' </summary>
Public Class cPayouts
    Private _parent As cPayoutState
    ''' <summary>
    ''' The exact lists _payouts01 to _payouts08 get lengths 1 to 8 from LoadLists, so _payouts01
    ''' has one entry and _payouts08 has eight.
    ''' </summary>
    Private _payouts01 As New List(Of Decimal)
    Private _payouts02 As New List(Of Decimal)
    Private _payouts03 As New List(Of Decimal)
    Private _payouts04 As New List(Of Decimal)
    Private _payouts05 As New List(Of Decimal)
    Private _payouts06 As New List(Of Decimal)
    Private _payouts07 As New List(Of Decimal)
    Private _payouts08 As New List(Of Decimal)
    ''' <summary>
    ''' Holds the eight exact lists in order, so position 0 is _payouts01. Items come back as
    ''' Object, and the property casts or assigns them to List(Of Decimal).
    ''' </summary>
    Private _PayoutList As New ArrayList
    ''' <summary>
    ''' These truncated lists mirror the exact lists one for one, in the same lengths and order.
    ''' </summary>
    Private _round_payouts01 As New List(Of Decimal)
    Private _round_payouts02 As New List(Of Decimal)
    Private _round_payouts03 As New List(Of Decimal)
    Private _round_payouts04 As New List(Of Decimal)
    Private _round_payouts05 As New List(Of Decimal)
    Private _round_payouts06 As New List(Of Decimal)
    Private _round_payouts07 As New List(Of Decimal)
    Private _round_payouts08 As New List(Of Decimal)
    ''' <summary>
    ''' Holds the truncated lists in the same order as _PayoutList, so one listIndex picks matching
    ''' tables from both.
    ''' </summary>
    Private _Round_PayoutList As New ArrayList
    Public Sub New(ByVal parent As cPayoutState)
        _parent = parent
        LoadLists()
        Load_Settings()
    End Sub

    ''' <summary>
    ''' Returns 0 when the parent's text is empty or not numeric. For example, "abc" gives 0 and
    ''' "1500.75" gives 1500.75. The IsNumeric check keeps CDec from throwing on ordinary bad input.
    ''' </summary>
    Public ReadOnly Property TotalPayout() As Decimal
        Get
            Dim result As Decimal = 0
            Try
                If _parent.TotalPayout.Text.Length > 0 Then
                    If IsNumeric(_parent.TotalPayout.Text) Then
                        result = CDec(_parent.TotalPayout.Text)
                    End If
                End If
            Catch ex As Exception
                ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
            Finally
                ' Setting the property name inside Finally sets the return value, so the property
                ' still returns result (0) after an exception.
                TotalPayout = result
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Both indexes are checked only against 0 to 7, but table listIndex holds just listIndex+1
    ''' entries. For example, payout(2, 5) is out of range, the exception is caught, and a read
    ''' returns 0 while a write does nothing. Reads default to the truncated copy unless dropCents
    ''' is False.
    ''' </summary>
    Default Public Property payout(listIndex As Integer, index As Integer, Optional ByVal dropCents As Boolean = True) As Decimal
        Get
            Dim result As Decimal = 0
            Try
                If listIndex >= 0 And listIndex <= 7 Then
                    If index >= 0 And index <= 7 Then
                        Dim aList As List(Of Decimal)
                        If dropCents = True Then
                            aList = _Round_PayoutList(listIndex)
                        Else
                            aList = _PayoutList(listIndex)
                        End If
                        ' The object taken from the ArrayList is the same list that LoadLists
                        ' filled, so this reads the stored table directly.
                        result = aList(index)
                    End If
                End If
            Catch ex As Exception
                ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
            Finally
                payout = result
            End Try
        End Get
        Set(value As Decimal)
            Try
                If listIndex >= 0 And listIndex <= 7 Then
                    If index >= 0 And index <= 7 Then
                        ' Both copies are written together, which keeps index positions equal
                        ' between the exact and truncated tables.
                        CType(_PayoutList(listIndex), List(Of Decimal))(index) = value
                        ' Math.Truncate cuts toward zero, so 123.99 becomes 123 and -5.5 becomes
                        ' -5.
                        CType(_Round_PayoutList(listIndex), List(Of Decimal))(index) = Math.Truncate(value)
                    End If
                End If
            Catch ex As Exception
                ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Clears each container before adding to it, so calling this again resets every value to zero
    ''' rather than appending more tables. The same list objects are reused each time.
    ''' </summary>
    Public Sub LoadLists()
        Try
            _PayoutList.Clear()
            _payouts01.Clear()
            _payouts01.Add(0)
            _PayoutList.Add(_payouts01)
            _payouts02.Clear()
            _payouts02.Add(0)
            _payouts02.Add(0)
            _PayoutList.Add(_payouts02)
            _payouts03.Clear()
            _payouts03.Add(0)
            _payouts03.Add(0)
            _payouts03.Add(0)
            _PayoutList.Add(_payouts03)
            _payouts04.Clear()
            _payouts04.Add(0)
            _payouts04.Add(0)
            _payouts04.Add(0)
            _payouts04.Add(0)
            _PayoutList.Add(_payouts04)
            _payouts05.Clear()
            _payouts05.Add(0)
            _payouts05.Add(0)
            _payouts05.Add(0)
            _payouts05.Add(0)
            _payouts05.Add(0)
            _PayoutList.Add(_payouts05)
            _payouts06.Clear()
            _payouts06.Add(0)
            _payouts06.Add(0)
            _payouts06.Add(0)
            _payouts06.Add(0)
            _payouts06.Add(0)
            _payouts06.Add(0)
            _PayoutList.Add(_payouts06)
            _payouts07.Clear()
            _payouts07.Add(0)
            _payouts07.Add(0)
            _payouts07.Add(0)
            _payouts07.Add(0)
            _payouts07.Add(0)
            _payouts07.Add(0)
            _payouts07.Add(0)
            _PayoutList.Add(_payouts07)
            _payouts08.Clear()
            _payouts08.Add(0)
            _payouts08.Add(0)
            _payouts08.Add(0)
            _payouts08.Add(0)
            _payouts08.Add(0)
            _payouts08.Add(0)
            _payouts08.Add(0)
            _payouts08.Add(0)
            _PayoutList.Add(_payouts08)
            ' The truncated side is rebuilt with the same shape, because the indexer and the
            ' settings loops expect both sides to have equal lengths.
            _Round_PayoutList.Clear()
            _round_payouts01.Clear()
            _round_payouts01.Add(0)
            _Round_PayoutList.Add(_round_payouts01)
            _round_payouts02.Clear()
            _round_payouts02.Add(0)
            _round_payouts02.Add(0)
            _Round_PayoutList.Add(_round_payouts02)
            _round_payouts03.Clear()
            _round_payouts03.Add(0)
            _round_payouts03.Add(0)
            _round_payouts03.Add(0)
            _Round_PayoutList.Add(_round_payouts03)
            _round_payouts04.Clear()
            _round_payouts04.Add(0)
            _round_payouts04.Add(0)
            _round_payouts04.Add(0)
            _round_payouts04.Add(0)
            _Round_PayoutList.Add(_round_payouts04)
            _round_payouts05.Clear()
            _round_payouts05.Add(0)
            _round_payouts05.Add(0)
            _round_payouts05.Add(0)
            _round_payouts05.Add(0)
            _round_payouts05.Add(0)
            _Round_PayoutList.Add(_round_payouts05)
            _round_payouts06.Clear()
            _round_payouts06.Add(0)
            _round_payouts06.Add(0)
            _round_payouts06.Add(0)
            _round_payouts06.Add(0)
            _round_payouts06.Add(0)
            _round_payouts06.Add(0)
            _Round_PayoutList.Add(_round_payouts06)
            _round_payouts07.Clear()
            _round_payouts07.Add(0)
            _round_payouts07.Add(0)
            _round_payouts07.Add(0)
            _round_payouts07.Add(0)
            _round_payouts07.Add(0)
            _round_payouts07.Add(0)
            _round_payouts07.Add(0)
            _Round_PayoutList.Add(_round_payouts07)
            _round_payouts08.Clear()
            _round_payouts08.Add(0)
            _round_payouts08.Add(0)
            _round_payouts08.Add(0)
            _round_payouts08.Add(0)
            _round_payouts08.Add(0)
            _round_payouts08.Add(0)
            _round_payouts08.Add(0)
            _round_payouts08.Add(0)
            _Round_PayoutList.Add(_round_payouts08)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the listindex+1 entries of one table. GetPercent gets the table number counted from 1
    ''' and the entry number counted from 0.
    ''' </summary>
    Private Sub UpdateList(listindex As Integer)
        Try
            If listindex >= 0 And listindex <= 7 Then
                Dim percent As Decimal
                For i = 0 To listindex
                    ' For example, with a total of 1000 and GetPercent(3, 0) returning 50, entry 0
                    ' of the third table becomes 500.
                    percent = _parent.MainFrm.GetPercent(listindex + 1, i)
                    ' The percentage is given in points, hence the division by 100. TotalPayout
                    ' reads and parses the parent's text again on every pass.
                    payout(listindex, i) = TotalPayout * (percent / 100)
                Next

            End If
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    Public Sub UpdateAllPayouts()
        Try
            ' Recomputes every table from 0 to 7. Each entry comes from the current total and
            ' percentages, so earlier values are simply overwritten.
            For i = 0 To 7
                UpdateList(i)
            Next
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Pads both numbers to two digits. For example, ("Payouts", 3, 2) gives "Payouts0302".
    ''' </summary>
    Private Function GetPropertyName(baseName As String, listIndex As Integer, itemIndex As Integer) As String
        Dim result As String = ""
        Try
            result = String.Format("{0}{1:00}{2:00}", baseName, listIndex, itemIndex)
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        Finally
            GetPropertyName = result
        End Try
    End Function
    ''' <summary>
    ''' Uses j and t counted from 1 for the keys and k counted from 0 for the list positions. For
    ''' example, the first exact entry of the third table is stored under "Payouts0301" and its
    ''' truncated twin under "Round_Payouts0301".
    ''' </summary>
    Private Sub Save_Settings()
        Dim propertyName As String = ""
        Try
            Dim k As Integer
            Dim list1 As List(Of Decimal)
            Dim list2 As List(Of Decimal)
            Dim j As Integer
            Dim i As Integer
            For i = 0 To 7
                j = i + 1
                list1 = _Round_PayoutList(i)
                list2 = _PayoutList(i)
                ' The loop bound comes from the exact list, and the truncated list is indexed with
                ' the same k, so both lists must be the same length.
                For t = 1 To list2.Count
                    k = t - 1
                    propertyName = Me.GetPropertyName("Payouts", j, t)
                    My.Settings.Item(propertyName) = list2(k)
                    propertyName = Me.GetPropertyName("Round_Payouts", j, t)
                    My.Settings.Item(propertyName) = list1(k)
                Next
            Next
            If My.Settings Is Nothing Then
                MessageBox.Show("Settings is null")
            Else
                My.Settings.Save()
            End If

        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the keys that Save_Settings writes. How many entries it reads per table depends on the
    ''' list lengths LoadLists set up, which is why the constructor calls LoadLists first.
    ''' </summary>
    Private Sub Load_Settings()
        Dim list1 As List(Of Decimal)
        Dim list2 As List(Of Decimal)
        Dim propertyName As String = ""
        ' The Try wraps both loops, so a missing or unconvertible key stops loading at that point
        ' and leaves the later entries at the zeros LoadLists put there.
        Try
            Dim k As Integer
            Dim j As Integer
            Dim t As Integer
            Dim i As Integer
            For i = 0 To 7
                j = i + 1
                list1 = _Round_PayoutList(i)
                list2 = _PayoutList(i)
                For t = 1 To list2.Count
                    k = t - 1
                    propertyName = Me.GetPropertyName("Payouts", j, t)
                    ' The setting comes back as Object and is converted to Decimal when it is
                    ' assigned into the list.
                    list2(k) = My.Settings.Item(propertyName)
                    propertyName = Me.GetPropertyName("Round_Payouts", j, t)
                    list1(k) = My.Settings.Item(propertyName)
                Next
            Next
        Catch ex As Exception
            ErrorRoutine(System.Reflection.MethodInfo.GetCurrentMethod().Name, ex)
        End Try
    End Sub
End Class
