Imports System.Windows.Forms
Imports System.Reflection
Imports System.Drawing.Color

''' <summary>
''' List view base with click-to-sort columns and striped rows; most helpers take the list view to
''' act on as sender.
''' </summary>
Public Class cBaseListView
    Inherits ListView
    Private m_SortingColumn As ColumnHeader
    Protected _MainFrm As frmMain
    ''' <summary>
    ''' _MainFrm stays Nothing here, so InitControls needs an instance built with the form.
    ''' </summary>
    Public Sub New()
        ' Do Nothing
    End Sub
    Public Sub New(ByVal frm As frmMain)
        _MainFrm = frm
    End Sub
    ''' <summary>
    ''' Clears the payout label, the jackpot title and the entry-fee list. Subclasses override this
    ''' to reset their own controls.
    ''' </summary>
    Public Overridable Sub InitControls()
        _MainFrm.lblNetPayout.Text = ""
        _MainFrm.txtJackpotTitle.Text = ""
        _MainFrm.lvEntryFee.Items.Clear()
    End Sub
    ''' <summary>
    ''' Sorts by a column and order chosen by the caller. Only row backgrounds are restriped, not
    ''' sub-item cells.
    ''' </summary>
    Protected Sub MyColumn_Click(ByVal sender As Object, ByVal col As Integer, ByVal sort_order As SortOrder)
        Try
            If TypeOf sender Is ListView Then
                CType(sender, ListView).BeginUpdate()
                Dim view As ListView = CType(sender, ListView)
                view.ListViewItemSorter = New ListViewComparer(col, sort_order)
                view.Sort()
                AlternateColors(sender)
                CType(sender, ListView).EndUpdate()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' A header shows "&gt; " when ascending and "&lt; " when descending. Clicking the column
    ''' already marked "&gt; " gives descending; any other click gives ascending.
    ''' </summary>
    Protected Sub Column_Click(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        Try
            If TypeOf sender Is ListView Then
                CType(sender, ListView).BeginUpdate()
                Dim theListView As ListView = CType(sender, ListView)
                Dim NewSelectedColumn As ColumnHeader = theListView.Columns(e.Column)
                Dim newSortOrder As SortOrder
                If m_SortingColumn Is Nothing Then
                    newSortOrder = SortOrder.Ascending
                Else
                    If NewSelectedColumn.Equals(m_SortingColumn) Then
                        If m_SortingColumn.Text.StartsWith("> ") Then
                            newSortOrder = SortOrder.Descending
                        Else
                            newSortOrder = SortOrder.Ascending
                        End If
                    Else
                        newSortOrder = SortOrder.Ascending
                    End If
                    ' Strips the two-character marker from the previous header before a new one is
                    ' added.
                    m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
                End If
                m_SortingColumn = NewSelectedColumn
                If newSortOrder = SortOrder.Ascending Then
                    m_SortingColumn.Text = "> " & m_SortingColumn.Text
                Else
                    m_SortingColumn.Text = "< " & m_SortingColumn.Text
                End If
                'The generic listview columnclick routine first creates a new instance of the listviewcomparer object, and then assigns it to the listview's listviewitemsorter property.  By my way of thinking, an action like this typically merits a call to a sort method.  When you change the value of the ListviewItemSorter property, however, the list view will automatically be sorted.  Therefore, I make the call to the sort routine seperately.
                theListView.ListViewItemSorter = New ListViewComparer(e.Column, newSortOrder)
                theListView.Sort()
                ' Colours belong to the items and move with them, so the stripes must be redone
                ' after every sort.
                AlternateCellColors(sender)
                CType(sender, ListView).EndUpdate()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Always sorts descending. The "&lt; " marker moves only if a column was already marked; with
    ''' none marked, no marker is added.
    ''' </summary>
    Protected Sub Column_Click_Score(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        Try
            If TypeOf sender Is ListView Then
                CType(sender, ListView).BeginUpdate()
                Dim theListView As ListView = CType(sender, ListView)
                Dim NewSelectedColumn As ColumnHeader = theListView.Columns(e.Column)
                Dim newSortOrder As SortOrder = SortOrder.Descending
                If m_SortingColumn IsNot Nothing Then
                    ' Same marker strip as in Column_Click.
                    m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
                    m_SortingColumn = NewSelectedColumn
                    m_SortingColumn.Text = "< " & m_SortingColumn.Text
                End If
                'The generic listview columnclick routine first creates a new instance of the listviewcomparer object, and then assigns it to the listview's listviewitemsorter property.  By my way of thinking, an action like this typically merits a call to a sort method.  When you change the value of the ListviewItemSorter property, however, the list view will automatically be sorted.  Therefore, I make the call to the sort routine seperately.
                theListView.ListViewItemSorter = New ListViewComparer(e.Column, newSortOrder)
                theListView.Sort()
                AlternateCellColors(sender)
                CType(sender, ListView).EndUpdate()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Always descending, and the header text is left unchanged.
    ''' </summary>
    Protected Sub Column_Click_Rank(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        Try
            If TypeOf sender Is ListView Then
                CType(sender, ListView).BeginUpdate()
                Dim theListView As ListView = CType(sender, ListView)
                Dim NewSelectedColumn As ColumnHeader = theListView.Columns(e.Column)
                Dim newSortOrder As SortOrder = SortOrder.Descending
                'The generic listview columnclick routine first creates a new instance of the listviewcomparer object, and then assigns it to the listview's listviewitemsorter property.  By my way of thinking, an action like this typically merits a call to a sort method.  When you change the value of the ListviewItemSorter property, however, the list view will automatically be sorted.  Therefore, I make the call to the sort routine seperately.
                theListView.ListViewItemSorter = New ListViewComparer(e.Column, newSortOrder)
                theListView.Sort()
                AlternateCellColors(sender)
                CType(sender, ListView).EndUpdate()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Even rows get AlternateColor1 and odd rows AlternateColor2. For example, rows 0, 1, 2 get
    ''' colours 1, 2, 1.
    ''' </summary>
    Protected Sub AlternateColors(ByVal sender As Object)
        Dim i
        Try
            If TypeOf sender Is ListView Then
                ' BeginUpdate calls nest, so redrawing resumes only at the outermost EndUpdate.
                CType(sender, ListView).BeginUpdate()
                For i = 0 To sender.Items.Count - 1
                    sender.Items(i).BackColor = IIf((i Mod 2) = 0, AlternateColor1, AlternateColor2)
                Next i
                CType(sender, ListView).EndUpdate()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Also paints sub-items from index 1; index 0 is the item itself, already set above.
    ''' </summary>
    Protected Sub AlternateColorsPlusOne(ByVal sender As Object)
        Dim i
        Dim j As Integer
        Dim li As ListViewItem
        Try
            If TypeOf sender Is ListView Then
                CType(sender, ListView).BeginUpdate()
                For i = 0 To sender.Items.Count - 1
                    sender.Items(i).BackColor = IIf((i Mod 2) = 0, AlternateColor1, AlternateColor2)
                    li = sender.Items(i)
                    ' Sub-item colours show only when the item's UseItemStyleForSubItems is False.
                    For j = 1 To li.SubItems.Count - 1
                        li.SubItems(j).BackColor = IIf((i Mod 2) = 0, AlternateColor1, AlternateColor2)
                    Next j
                Next i
                CType(sender, ListView).EndUpdate()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Paints the item and every sub-item cell, starting at index 0.
    ''' </summary>
    Protected Sub AlternateCellColors(ByVal sender As Object)
        Dim i
        Dim j As Integer
        Dim li As ListViewItem
        Try
            If TypeOf sender Is ListView Then
                CType(sender, ListView).BeginUpdate()
                For i = 0 To sender.Items.Count - 1
                    sender.Items(i).BackColor = IIf((i Mod 2) = 0, AlternateColor1, AlternateColor2)
                    li = sender.Items(i)
                    For j = 0 To li.SubItems.Count - 1
                        li.SubItems(j).BackColor = IIf((i Mod 2) = 0, AlternateColor1, AlternateColor2)
                    Next j
                Next i
                CType(sender, ListView).EndUpdate()
            End If
        Catch ex As Exception
            ErrorRoutine(MethodBase.GetCurrentMethod.Name, ex)
        End Try
    End Sub
End Class
