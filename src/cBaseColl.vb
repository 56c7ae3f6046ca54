Imports System.Collections

''' <summary>
''' Entries live in the inner table exposed by col, not in the Hashtable this class inherits, and
''' Remove works on col.
''' </summary>
Public Class cBaseColl
    Inherits Hashtable
    Protected m_PrivateCollection As New Hashtable
    ''' <summary>
    ''' Protected, so only subclasses can create one.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub
    Public ReadOnly Property col() As Hashtable
        Get
            Return (m_PrivateCollection)
        End Get
    End Property
    ''' <summary>
    ''' Removing a key that is absent does nothing.
    ''' </summary>
    Public Overloads Overrides Sub Remove(ByVal key As Object)
        If col.ContainsKey(key) Then
            col.Remove(key)
        End If
    End Sub
    Public Sub Sort()
        'Sort - this selects all the boards by size
        Dim aList As Hashtable = col
        Dim lvi(2) As String
        Dim dv As DataView
        Dim i As Long
        'Initiate sort
        dv = SortHashtable(aList)
        'move the sorted list to the listview
        For i = 0 To dv.Count - 1
            lvi(0) = CStr(dv(CInt(i))("key"))   'size of the board
            lvi(1) = CStr(dv(CInt(i))("value")) 'count of the board
            Dim x As New ListViewItem(lvi)
        Next
    End Sub
    ''' <summary>
    ''' Both columns are created without a type, so they hold text and the sort compares strings.
    ''' For example, value "9" ranks above "10" in DESC order.
    ''' </summary>
    Private Function SortHashtable(ByVal oHash As Hashtable) As DataView
        'Sort Hash Table by key asc and then value desc
        'Create Datatable
        Dim dt As New DataTable
        ' Define columns
        dt.Columns.Add(New DataColumn("key"))     'key return boardnumber
        dt.Columns.Add(New DataColumn("value"))   'value return boardcount
        Dim oEnum As IDictionaryEnumerator = oHash.GetEnumerator
        ' Loop through enumerator filling datatable
        While oEnum.MoveNext
            Dim oEntry As DictionaryEntry = oEnum.Current
            Dim r As DataRow = dt.NewRow
            r("key") = oEntry.Key
            r("value") = oEntry.Value
            dt.Rows.Add(r)
        End While
        'Now Sort
        Dim dv As New DataView(dt)
        dv.Sort = "value DESC, key ASC"  'First sort by value desc, then key asc
        Return dv
    End Function
End Class
