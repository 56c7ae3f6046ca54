''' <summary>
''' Fills the form's lvLoneView list with jackpot standings and works out how the jackpot is split.
''' UpdateJackpot rebuilds the columns and, once a data file is loaded, calls UpdateLoneGrid.
''' UpdateLoneGrid refreshes SortedLones from Singleton.LoneColl, computes payout strings into
''' _JackpotPayouts, then adds one row per entry, pairing the nth row with the nth payout. Only the
''' leading group of equal values is paid, split evenly and truncated to cents. The title text box
''' handlers filter keystrokes and copy the title into Singleton.Tournament.
''' </summary>
Public Class cJackpot : Inherits LeaderBoard.cBaseListView


	Private _SortedLones As Dictionary(Of Integer, Integer)
	''' <summary>
	''' Holds payout strings, 43 at first and more when needed, one for each grid row in sorted order.
	''' </summary>
	Private _JackpotPayouts(42) As String

	Public Sub New(ByVal _MainFrm As LeaderBoard.frmMain)
		MyBase.New(_MainFrm)

		SortedLones = New Dictionary(Of Integer, Integer)

		PutColumnsOnLoneGrid(_MainFrm)

	End Sub

	Default Public Property JackpotPayouts(ByVal index As Integer) As String
		Get
			' Rows past the end of the array read as an empty payout rather than failing.
			If index < _JackpotPayouts.Length Then
				Return _JackpotPayouts(index)
			Else
				Return ""
			End If
		End Get
		Set(value As String)
			' Unlike the getter, writing past the end throws, so CalculateJackpotPayouts grows the
			' array before writing more rows than it holds.
			_JackpotPayouts(index) = value
		End Set
	End Property

	Public Property SortedLones() As Dictionary(Of Integer, Integer)
		Get
			Return _SortedLones
		End Get
		Set(ByVal value As Dictionary(Of Integer, Integer))
			_SortedLones = value
		End Set
	End Property

	Public Overrides Sub InitControls()
		_MainFrm.lblJackPot.Text = "$0.00"
		_MainFrm.lblResultJackpot.Text = "$0.00"

	End Sub

	Public Sub UpdateJackpot()
		PutColumnsOnLoneGrid(_MainFrm)
		If DataFileLoaded Then
			UpdateLoneGrid()
		End If

	End Sub


	Public Sub UpdateSortedLones()

		Try
			SortedLones.Clear()

			Dim tmpString As String
			Dim tmpPri As String
			Dim tmpNum As Integer

			' Each number from 1 to TotalPlort gets an entry, with 0 when LoneColl lacks its key
			' or holds a non-numeric value, so the grid lists all of them.
			For i As Integer = 1 To Singleton.Tournament.TotalPlort Step 1
				tmpNum = 0
				tmpString = Controller.SmartFormat(i)
				If Singleton.LoneColl.ContainsKey(tmpString) Then
					tmpPri = CStr(Singleton.LoneColl(tmpString))
					If IsNumeric(tmpPri) Then
						tmpNum = CInt(tmpPri)
					End If

				End If

				SortedLones.Add(CInt(Controller.SmartFormat(i)), CInt(CStr(tmpNum)))
			Next

			' The returned dictionary replaces the old one, and the later loops rely on its
			' enumeration order.
			SortedLones = Singleton.Helper.SortDictionaryDesc(SortedLones)
		Catch ex As Exception
			ErrorRoutine("UpdateLoneGrid", ex)
		End Try
	End Sub

	Public Sub UpdateLoneGrid()

		Dim d As New Dictionary(Of Integer, Integer)
		Dim tmpKey As String
		Dim tmpAlias As String
		Dim tmpPayout As String
		Dim tmpEntry As Integer 'holds the line number being added
		Dim result As String() = New String(3) {"A", "B", "C", "D"}

		Try
			' EndUpdate sits after the Try block, so the list is released even when an error is
			' caught midway.
			_MainFrm.lvLoneView.BeginUpdate()
			_MainFrm.lvLoneView.Items.Clear()

			UpdateSortedLones()

			' Must follow UpdateSortedLones, because payouts are indexed by position in the
			' freshly sorted order.
			CalculateJackpotPayouts()

			tmpEntry = 0
			For Each de As Object In SortedLones
				tmpKey = Controller.SmartFormat(de.key)
				tmpAlias = Singleton.PlayerList.getName(tmpKey)
				' tmpEntry is the row's position, so row n shows payout n; rows outside the paid
				' group get empty strings.
				tmpPayout = JackpotPayouts(tmpEntry)
				result(0) = tmpKey
				result(1) = tmpAlias
				result(2) = tmpPayout
				result(3) = de.value
				addToLoneGrid(result)
				tmpEntry += 1
			Next
		Catch ex As Exception
			ErrorRoutine("UpdateLoneGrid", ex)
		End Try

		Call _MainFrm.lvLoneView.Refresh()
		AlternateColors(_MainFrm.lvLoneView)

		_MainFrm.lvLoneView.EndUpdate()

	End Sub


	Public Sub addToLoneGrid(ByVal fields() As String)

		Try
			Dim tmpInt As Integer


			If IsNumeric(fields(3)) = True Then 'scores
				tmpInt = CInt(fields(3))
			Else
				tmpInt = 0
			End If

			' Empty payouts left by ResetJackpot become a single space in the payout column.
			If IsNumeric(fields(2)) = False Then 'payout
				fields(2) = " "
			End If

			' The item text is the name, while the key from fields(0) is kept both in Tag and in a
			' trailing subitem.
			Dim lvItem As System.Windows.Forms.ListViewItem = _MainFrm.lvLoneView.Items.Add(fields(1)) 'player name for player column
			lvItem.ForeColor = System.Drawing.Color.Black
			lvItem.ToolTipText = Singleton.PlayerList.getAlias(fields(0)) 'alias
			lvItem.Tag = fields(0) 'pkey to hold it all
			lvItem.SubItems.Add(fields(2)) 'payout
			lvItem.SubItems.Add(tmpInt.ToString) 'scores
			lvItem.SubItems.Add(fields(0)) 'player PKEY

		Catch ex As Exception
			ErrorRoutine("addToLoneGrid", ex)
		End Try

	End Sub


	Public Sub CalculateJackpotPayouts()

		Dim d As New Dictionary(Of Integer, Integer)
		Dim tmpPayout As Double
		Dim JackPayout As Double
		Dim NumPayouts As Integer
		Dim i As Integer
		Dim tmpInt As Integer = 0

		Dim tmpscore As Integer = -1

		Try
			ResetJackpot()

			tmpPayout = Singleton.Helper.GetJackpot()

			' Counts runs of equal adjacent values, so ties are counted together only when
			' SortedLones keeps them next to each other; -1 marks that no run has started.
			For Each de In SortedLones

				If tmpscore = -1 Then
					tmpscore = de.Value
				ElseIf de.Value <> tmpscore Then
					d.Add(tmpscore, tmpInt) 'number of people with that score
					tmpscore = de.Value
					tmpInt = 0
				End If

				tmpInt = tmpInt + 1

			Next

			' Closes the final run, which the loop never adds; an empty SortedLones leaves d empty
			' and pays nobody.
			If tmpInt > 0 Then
				d.Add(tmpscore, tmpInt)
			End If

			'Have totals for the number of lones with the same number of points

			For Each de In d

				' Nobody is paid while the top lone count is 0.
				If de.Key = 0 Then Exit For
				NumPayouts = de.Value 'number of tied lones
				If NumPayouts > 1 Then
					' Truncating to cents keeps the shares within the pot: 100 over 3 ties gives
					' 3333.33, truncated to 3333, so each row shows 33.33.
					JackPayout = Math.Truncate(tmpPayout / Convert.ToDecimal(NumPayouts) * 100) / 100

					' The array grows when more players tie than it holds.
					If NumPayouts > _JackpotPayouts.Length Then
						' The array only grows; ResetJackpot blanks every slot on each run, so
						' entries from an earlier, larger tie are cleared.
						ReDim Preserve _JackpotPayouts(NumPayouts - 1)
					End If

					For i = 0 To NumPayouts - 1
						JackpotPayouts(i) = FormatCurrency(JackPayout, 2, TriState.True, TriState.True, TriState.True)
					Next
					Exit For
				Else
					' A sole leader takes the whole jackpot in row 0, and both branches stop after
					' this first group.
					JackpotPayouts(0) = FormatCurrency(tmpPayout, 2, TriState.True, TriState.True, TriState.True)
					Exit For
				End If
			Next

		Catch ex As Exception
			ErrorRoutine("CalculateJackpotPayouts", ex)
		End Try


	End Sub

	Private Sub ResetJackpot()

		Dim i As Integer

		For i = 0 To _JackpotPayouts.Length - 1
			JackpotPayouts(i) = ""
		Next

	End Sub

	Private Sub UpdateJackpotTitle(ByVal title As String)
		Singleton.Tournament.JackpotTitle = title
	End Sub

	Public Sub txtJackpotTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			UpdateJackpotTitle(_MainFrm.txtJackpotTitle.Text)
			Singleton.Helper.UpdateJackpotLabels()

		Catch ex As Exception
			ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
		End Try

	End Sub


	Public Sub txtJackpotTitle_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		' Runs on every key release, so UpdateDual sees the title as it is typed; LostFocus
		' refreshes the jackpot labels instead.
		UpdateJackpotTitle(_MainFrm.txtJackpotTitle.Text)
		Singleton.Helper.UpdateDual()
	End Sub

	Public Sub txtJackpotTitle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
		Dim KeyAscii As Short = Asc(e.KeyChar)

		Dim blnIsMatch As Boolean = System.Text.RegularExpressions.Regex.IsMatch(e.KeyChar, "[A-Za-z0-9 ]") 'add all letters dig and space here

		' Enter (13) and Backspace (8) pass even though the pattern excludes them; any other key
		' outside letters, digits and space is dropped by setting Handled.
		If KeyAscii <> 13 AndAlso KeyAscii <> 8 AndAlso blnIsMatch = False Then
			e.Handled = True
		End If

	End Sub

End Class
