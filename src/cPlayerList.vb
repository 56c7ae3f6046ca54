''' <summary>
''' Keeps PlayerItem records in the list itself, plus two sorted lookups: trimmed name to ID and ID
''' to trimmed name. Add appends the item and then fills both lookups. Names and IDs are resolved
''' through the lookups, while alias and paid values are read and written on the list items, found
''' by ID through MakeKey. A numeric string ID is converted to an integer before use, because
''' comparing an integer key with a string key in a SortedList throws.
''' </summary>
Public Class cPlayerList
    Inherits List(Of PlayerItem)
    Implements IDisposable


    ''' <summary>
    ''' Keys are trimmed names and values are integer IDs; SortedList.Add throws on a duplicate key.
    ''' </summary>
    Private HashByName As New SortedList
    Private HashByID As New SortedList

    ''' <summary>
    ''' Returns the field's own instance, so a caller's changes affect this lookup directly.
    ''' </summary>
    Public ReadOnly Property NameHash As SortedList
        Get
            Return HashByName
        End Get
    End Property

    Public Overloads Function Add(name As String, id As Object, plAlias As String, paid As Integer) As Boolean
        Dim result As Boolean = True
        Try
            If TypeOf (id) Is String Then
                ' A non-numeric string makes CInt throw, so the Catch returns False before
                ' anything is stored.
                id = CInt(id)
            End If
            MyBase.Add(New PlayerItem(CInt(id), name, plAlias, paid))
            ' AddByName and AddByID catch their own errors, and their results are not checked
            ' here, so a duplicate name or ID still leaves Add returning True.
            AddByName(name, id)
            AddByID(id, name)
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    Public Function AddByName(name As String, id As Object) As Boolean
        Dim result As Boolean = True
        Try
            If TypeOf (id) Is String Then
                id = CInt(id)
            End If
            ' Trimming here, in ContainsName and in getID makes " Ann" and "Ann" the same key.
            HashByName.Add(Trim(name), id)
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    Public Function AddByID(id As Object, name As String) As Boolean
        Dim result As Boolean = True
        Try
            If TypeOf (id) Is String Then
                id = CInt(id)
            End If
            HashByID.Add(id, Trim(name))
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    Public Function ContainsName(name As String) As Boolean

        Return (HashByName.ContainsKey(Trim(name)))
    End Function

    Public Function ContainsID(id As Object) As Boolean
        If TypeOf (id) Is String Then
            id = CInt(id)
        End If
        Return (HashByID.ContainsKey(id))
    End Function

    Public Function getName(id As Object) As String
        If TypeOf (id) Is String Then
            id = CInt(id)
        End If
        ' For an unknown ID the indexer gives Nothing, which CStr turns into an empty string.
        Return CStr(HashByID(id))
    End Function

    Public Function getID(name As String) As Integer
        ' For an unknown name the indexer gives Nothing, which CInt turns into 0.
        Return CInt(HashByName(Trim(name)))
    End Function

    Public Function getAlias(id As Object) As String
        Dim result As String = ""
        Try
            Dim found = Find(Function(column) column.ID = MakeKey(id))
            If found IsNot Nothing Then
                result = found.plAlias
            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            getAlias = result
        End Try
    End Function

    Public Sub setAlias(id As Object, plAlias As String)
        Try
            Dim item As PlayerItem = Find(Function(column) column.ID = MakeKey(id))
            ' If no item matches, item is Nothing and the next line throws, which ErrorRoutine
            ' handles.
            Dim i As Integer = IndexOf(item)
            item.plAlias = plAlias
            Me(i).plAlias = plAlias
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    Public Function getPaid(id As Object) As String

        ' There is no handler, so an unknown ID throws to the caller when Paid is read on Nothing.
        Return CStr(Find(Function(column) column.ID = MakeKey(id)).Paid)

    End Function

    Public Sub setPaid(id As Object, Paid As Integer)
        Try
            Dim item As PlayerItem = Find(Function(column) column.ID = MakeKey(id))
            Dim i As Integer = IndexOf(item)
            item.Paid = Paid
            Me(i).Paid = Paid
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The string "12" gives 12. For "abc", the raised error is logged, and then CInt in the
    ''' Finally throws again, out of MakeKey.
    ''' </summary>
    Private Function MakeKey(id As Object) As Integer
        Try
            If TypeOf (id) Is String Then
                Dim v As String = CStr(id)
                Dim i As Integer = 0
                If Integer.TryParse(v, i) Then
                    id = CInt(id)
                Else
                    Err.Raise(vbObjectError + 200, System.Reflection.MethodBase.GetCurrentMethod().Name, "Value not a number")
                End If
            End If
        Catch ex As Exception
            Common.ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        Finally
            MakeKey = CInt(id)
        End Try
    End Function


    ''' <summary>
    ''' Empties both lookups and the list together.
    ''' </summary>
    Public Overloads Sub Clear()
        HashByID.Clear()
        HashByName.Clear()
        MyBase.Clear()
    End Sub


    Public Overloads Function Count() As Integer
        ' Counts the ID lookup, not the list, so the two can differ after a failed AddByID.
        Return HashByID.Count
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Nothing is released here; the method only sets the flag.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
