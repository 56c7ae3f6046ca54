' Keeps each player's lotto numbers in a sorted table keyed by integer id, where each value is a
' list of CardItem entries. AddLottoByID parses a semicolon-separated string into that table.
' LookForMatch flags every entry whose number the tournament has drawn. getLotto and
' getAllLottoAsStr turn a list back into text. Ids given as strings are converted to integers
' before each lookup, so every key in the table has the same type.
Imports System.Collections.Generic
Imports System.Collections

Public Class cLottoList
    Inherits List(Of PlayerItem)
    Implements IDisposable

    Public Sub New()

    End Sub

    Private HashLottoByID As New SortedList

    Public ReadOnly Property IDHash As SortedList
        Get
            Return HashLottoByID
        End Get
    End Property

    Public Function AddLottoByID(id As Object, lotto As String) As Boolean
        Dim success As Boolean = True
        Dim item As CardItem
        Dim list As New List(Of CardItem)
        Dim values As Integer
        Dim arrLotto() As String = Split(lotto, ";")
        Try

            If TypeOf (id) Is String Then
                id = CInt(id)
            End If
            For Each value As String In arrLotto
                ' Each number goes through CInt and back to text, so "07" is stored as "7". A
                ' piece that is not numeric throws.
                values = CInt(value)
                item = New CardItem
                item.CardID = CStr(values)
                list.Add(item)
            Next
            ' The list is added only after every piece has parsed. A bad value, or an id that is
            ' already present, returns False and leaves the table unchanged.
            HashLottoByID.Add(id, list)
        Catch ex As Exception
            success = False
        End Try
        Return success
    End Function
    Public Sub LookForMatch()
        Dim items As List(Of CardItem)
        Dim iter As IDictionaryEnumerator

        iter = Controller.Singleton.LottoList.IDHash.GetEnumerator
        Do While iter.MoveNext
            items = iter.Current.Value
            For Each item As CardItem In items
                item.Match = False
                For Each value As Integer In Controller.Singleton.Tournament.LottoCards
                    ' CardID is text and value is an integer, so the comparison is numeric. A
                    ' value of 0 marks an undrawn slot and is skipped.
                    If value > 0 And item.CardID = value Then
                        item.Match = True
                        Exit For
                    End If
                Next value
            Next
        Loop
    End Sub
    Public Function ContainsID(id As Object) As Boolean
        If TypeOf (id) Is String Then
            id = CInt(id)
        End If
        Return HashLottoByID.ContainsKey(id)
    End Function
    Public Function getLotto(id As Object) As String
        If TypeOf (id) Is String Then
            id = CInt(id)
        End If
        If Not HashLottoByID.ContainsKey(id) Then Return Nothing
        Return getAllLottoAsStr(id)
    End Function
    Public Function getAllLottoAsStr(id As Object) As String
        Dim ndx As Integer = 1
        Dim lotto As String = String.Empty
        If TypeOf (id) Is String Then
            id = CInt(id)
        End If

        For Each card As CardItem In HashLottoByID.Item(id)
            ' Joins the numbers with semicolons, so cards "3", "17" and "42" give "3;17;42". An id
            ' that is not in the table throws here, and getLotto avoids this by checking first.
            lotto = IIf(ndx = 1, card.CardID, String.Format("{0};{1}", lotto, card.CardID))
            ndx += 1
        Next
        Return lotto
    End Function
    Public Sub Clear()
        HashLottoByID.Clear()
        MyBase.Clear()
    End Sub
    ''' <summary>
    ''' Counts the player ids in the table, not the items of the inherited list.
    ''' </summary>
    Public Function Count() As Integer
        Return HashLottoByID.Count
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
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
    End Sub
#End Region

End Class
