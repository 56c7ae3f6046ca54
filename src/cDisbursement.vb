''' <summary>
''' Holds an ordered list of Decimal disbursement amounts that callers fill with AddDisbursement,
''' empty with ClearDisbursement, read back by index and total with sumList. Both the indexer and
''' sumList pass each amount through PayoutModule.Roundit, so the total equals the sum of the values
''' the indexer returns. The add, clear and sum methods catch exceptions and report them through
''' ErrorRoutine with the method name. On a failure, add and clear return False and sumList returns
''' whatever partial sum it had reached.
''' </summary>
Public Class cDisbursement

    Private DisbursementList As New List(Of Decimal)

    Public ReadOnly Property DisbursementCount As Integer
        Get
            Return (DisbursementList.Count())
        End Get
    End Property

    Default Public Property Disbursement(index As Integer) As Decimal
        Get
            ' An index outside the list gives zero instead of an exception, because the string
            ' "0.0" converts to Decimal 0.
            If (index >= 0 And index < DisbursementList.Count) Then
                Return PayoutModule.Roundit(DisbursementList(index))
            Else
                Return "0.0"
            End If


        End Get
        Set(value As Decimal)
            If (index >= 0 And index <= 7) Then
                DisbursementList.Item(index) = value
            End If
        End Set
    End Property


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '           -   DISBURSEMENT -                       '
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Public Function sumList() As Decimal
        Dim sum As Decimal
        Try
            sum = 0.0
            For I As Integer = 0 To DisbursementList.Count - 1
                sum = sum + PayoutModule.Roundit(DisbursementList(I))
            Next
        Catch e As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, e)
        Finally

        End Try


        Return (sum)

    End Function

    Public Function ClearDisbursement() As Boolean
        Dim success As Boolean = True
        Try

            DisbursementList.Clear()

        Catch err As Exception
            success = False
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, err)
        Finally

        End Try

        Return (success)
    End Function

    Public Function AddDisbursement(value As Decimal) As Boolean
        Dim success As Boolean = True

        Try

            DisbursementList.Add(value)
        Catch err As Exception
            success = False
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, err)
        Finally

        End Try

        Return (success)
    End Function

End Class
