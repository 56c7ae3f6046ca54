' Runs the lotto draw on the main form. It loads card images from embedded resources into an image
' list, binds sixteen picture boxes, and draws up to sixteen distinct random card values. Each
' draw is written into the tournament's lotto cards at the current index, and the tournament also
' holds that index. After each draw, every player's numbers are checked against the drawn values,
' and players with a hit are listed. Reset clears the flags, the tournament slots and the
' pictures, while entering the draw tab rebuilds the pictures and flags from the tournament's
' values.
Imports System.Reflection
Imports System.IO
Imports System.Math

Public Class cLottoPicker

    Private ImgList As New ImageList

    Private MinValue As Integer = 1
    Private MaxValue As Integer = 54
    ''' <summary>
    ''' Holds one flag per card value from 0 to 53, set once a value is shown, so DrawCard never
    ''' repeats a value within a round.
    ''' </summary>
    Private aPickedCards(53) As Boolean
    Private _PictureBoxCtrls As New GenCollection(Of PictureBox)
    Property DrawJoker As Boolean
    Private executing_assembly As System.Reflection.Assembly = GetType(frmMain).Assembly
    Private my_namespace As String = executing_assembly.GetName().Name.ToString

    Private picture_stream As Stream
    Public Sub New(ByVal frm As frmMain)
        Me.View = frm

        Try
            DrawJoker = View.chkDrawJoker.Checked
            ImgList.ImageSize = New Size(75, 108)
            LoadImages()
            saveImageListToDisk()

            _PictureBoxCtrls.Clear()

            _PictureBoxCtrls.Add(View.LottoCard01)
            _PictureBoxCtrls.Add(View.LottoCard02)
            _PictureBoxCtrls.Add(View.LottoCard03)
            _PictureBoxCtrls.Add(View.LottoCard04)
            _PictureBoxCtrls.Add(View.LottoCard05)
            _PictureBoxCtrls.Add(View.LottoCard06)
            _PictureBoxCtrls.Add(View.LottoCard07)
            _PictureBoxCtrls.Add(View.LottoCard08)
            _PictureBoxCtrls.Add(View.LottoCard09)
            _PictureBoxCtrls.Add(View.LottoCard10)
            _PictureBoxCtrls.Add(View.LottoCard11)
            _PictureBoxCtrls.Add(View.LottoCard12)
            _PictureBoxCtrls.Add(View.LottoCard13)
            _PictureBoxCtrls.Add(View.LottoCard14)
            _PictureBoxCtrls.Add(View.LottoCard15)
            _PictureBoxCtrls.Add(View.LottoCard16)

            ' The images must be loaded and all sixteen boxes added before this call, because
            ' ResetLotto sets boxes 0 to 15 to the card back.
            ResetLotto()

        Catch ex As Exception
            Common.ErrorRoutine(MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Public Property View As frmMain

    Private Sub LoadImages()
        Dim ndx As Integer
        Dim imageName As String
        Try
            '
            ' Load from embedded resources.
            '
            For Each suitValue As String In Constants.SuitArray
                For ndx = 1 To 13
                    ' Keys run from "01" to "13", followed by the suit text and "Small.png", so
                    ' each suit adds thirteen images.
                    imageName = String.Format("{0:00}{1}{2}", ndx, suitValue, "Small.png")
                    picture_stream = executing_assembly.GetManifestResourceStream(my_namespace & "." & imageName)
                    ImgList.Images.Add(imageName,
                        Image.FromStream(picture_stream))
                Next
            Next

            imageName = "CardBackRedSmall.png"
            picture_stream = executing_assembly.GetManifestResourceStream(my_namespace & "." & imageName)
            ImgList.Images.Add(imageName,
                        Image.FromStream(picture_stream))

            imageName = "99RedJokerSmall.png"
            picture_stream = executing_assembly.GetManifestResourceStream(my_namespace & "." & imageName)
            ImgList.Images.Add(imageName,
                        Image.FromStream(picture_stream))

        Catch ex As Exception
            Common.ErrorRoutine(MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub

    Public Sub btnDrawCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DrawCard()
        CurrentLottoIndex += 1
        Controller.Singleton.Tournament.LottoIndex = CurrentLottoIndex
        ' After the sixteenth draw the index is 16 and the draw button is disabled, because there
        ' are only sixteen picture boxes.
        UpdateState(CurrentLottoIndex < 16)
        ' LookForMatch refreshes every player's flags before ShowMatches lists them.
        Controller.Singleton.LottoList.LookForMatch()
        ShowMatches()
    End Sub
    Private Sub ShowMatches()
        Dim player As String = ""
        Dim items As List(Of CardItem)
        Dim iter As IDictionaryEnumerator
        Dim match As Boolean
        Dim idx As String
        Dim data As String

        View.lbLottoMatch.Items.Clear()

        iter = Controller.Singleton.LottoList.IDHash.GetEnumerator
        Do While iter.MoveNext
            ' An id with no matching player still gets a line, which starts with an empty name.
            idx = Controller.SmartFormat(iter.Current.Key)
            If Controller.Singleton.PlayerList.ContainsID(idx) Then
                player = Controller.Singleton.getPlayer(idx)
            Else
                player = ""
            End If
            data = player
            items = iter.Current.Value
            match = False
            For Each item As CardItem In items
                item.Match = False
                For Each value As Integer In Controller.Singleton.Tournament.LottoCards
                    If value > 0 And item.CardID = value Then
                        item.Match = True
                        match = True
                        ' Each matching number is appended with a leading space and a trailing
                        ' comma and space. Only players with at least one hit are added to the
                        ' list box.
                        data &= String.Format(" {0:00}, ", item.CardID)
                        Exit For
                    End If
                Next value
            Next
            If match Then
                View.lbLottoMatch.Items.Add(data)
            End If
        Loop
    End Sub
    Public Sub btnResetLotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ResetLotto()
    End Sub
    Public Sub tbLottoDraw_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        GetCurrentImages()
        UpdateState(CurrentLottoIndex < 16)
    End Sub
    Private Sub GetCurrentImages()
        Dim ndx As Integer = 0

        ' Restores the pictures and the picked flags from the cards held by the tournament, which
        ' a loaded file fills after the picker was built. A value of 0 is an undrawn slot and
        ' shows the card back.
        For Each cardValue As Integer In Controller.Singleton.Tournament.LottoCards
            If (cardValue = 0) Then
                _PictureBoxCtrls.Item(ndx).Image = ImgList.Images.Item("CardBackRedSmall.png")
            Else
                ' Flagging the restored values keeps later draws from picking a card that is
                ' already in a slot.
                aPickedCards(cardValue) = True
                _PictureBoxCtrls.Item(ndx).Image = ImgList.Images.Item(Common.GetImageName(cardValue, "Small.png"))
            End If
            ndx += 1
        Next
    End Sub
    Private Sub DrawCard()

        Dim cardValue As Integer
        Dim iteration As Integer = 0
        Try
            Do
                ' With DrawJoker set, the first pass keeps drawing until it gets 53. If 53 is
                ' already picked, iteration is no longer 0, so later passes draw any unpicked
                ' value.
                If DrawJoker And iteration = 0 Then
                    Do
                        iteration += 1
                        cardValue = GetRandom(MinValue, MaxValue)
                    Loop Until cardValue = 53
                Else
                    cardValue = GetRandom(MinValue, MaxValue)
                End If
            Loop Until aPickedCards(cardValue) = False

            aPickedCards(cardValue) = True
            ' The tournament's default indexer stores the value in the slot for the current draw,
            ' before the caller advances the index.
            Controller.Singleton.Tournament(CurrentLottoIndex) = cardValue
            _PictureBoxCtrls.Item(CurrentLottoIndex).Image = ImgList.Images.Item(Common.GetImageName(cardValue, "Small.png"))

            ' For a monthly lotto, the HTML export for the current round is rebuilt after each
            ' draw and after each reset.
            If Controller.Singleton.Tournament.Lotto = LottoSystem.Monthly Then
                Controller.Singleton.Leader.UpdateHTMLExport(CStr(Controller.Singleton.Tournament.CurrentRound))
            End If

        Catch ex As Exception
            Common.ErrorRoutine(MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Private Sub ResetLotto()
        Dim ndx As Integer
        Try
            ' Clears all the flags, so every value can be drawn again.
            Array.Clear(aPickedCards, 0, aPickedCards.Length)
            Controller.Singleton.Tournament.ResetLotto()
            For ndx = 0 To 15
                _PictureBoxCtrls.Item(ndx).Image = ImgList.Images.Item("CardBackRedSmall.png")
            Next
            CurrentLottoIndex = 0
            Controller.Singleton.Tournament.LottoIndex = CurrentLottoIndex
            UpdateState(True)
            View.lbLottoMatch.Items.Clear()
            ' The match flags are cleared as well, so no player shows hits from the previous draw.
            ResetMatches()

            If Controller.Singleton.Tournament.Lotto = LottoSystem.Monthly Then
                Controller.Singleton.Leader.UpdateHTMLExport(CStr(Controller.Singleton.Tournament.CurrentRound))
            End If
        Catch ex As Exception
            Common.ErrorRoutine(MethodInfo.GetCurrentMethod.Name, ex)
        End Try

    End Sub
    Private Sub ResetMatches()
        Dim items As List(Of CardItem)
        Dim iter As IDictionaryEnumerator

        iter = Controller.Singleton.LottoList.IDHash.GetEnumerator
        Do While iter.MoveNext
            items = iter.Current.Value
            For Each item As CardItem In items
                item.Match = False
            Next
        Loop
    End Sub
    Private Sub UpdateState(ByVal state As Boolean)
        View.btnDrawCard.Enabled = state
    End Sub
    ''' <summary>
    ''' Reads and writes the tournament's LottoIndex, so the picker and the tournament always agree
    ''' on the next slot.
    ''' </summary>
    Public Property CurrentLottoIndex() As Integer
        Get
            Return Controller.Singleton.Tournament.LottoIndex
        End Get
        Set(ByVal value As Integer)
            Controller.Singleton.Tournament.LottoIndex = value
        End Set
    End Property

    Public Function GetRandom(Min As Integer, Max As Integer) As Integer
        ' Static, so one generator is created per picker and then reused. Next returns values from
        ' Min up to Max minus 1, so the call (1, 54) yields 1 to 53.
        Static Generator As System.Random = New System.Random()
        Return Generator.Next(Min, Max)
    End Function
    ' **********************************************************
    ' For testing purposes not part of the Tournament Desktop
    '
    Public Sub btnPokerRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim hand As New PokerHand

        For ndx As Integer = 0 To 4
            ' Builds a five-card test hand from the values 12 to 16, then shows its text after
            ' scoring.
            hand.SetCard(ndx, ndx + 12)
        Next
        hand.GetScore()
        MessageBox.Show(hand.GetHandAsString)

    End Sub
    Public Sub saveImageListToDisk()
        For Each key As String In ImgList.Images.Keys
            ' Each image is written to the temp directory under its image list key.
            Dim filePath As String = Path.Combine(Common.GetTempDir, key)
            ImgList.Images(key).Save(filePath)
        Next
    End Sub

    Public Sub chkDrawJoker_CheckedChanged(sender As Object, e As EventArgs)
        ' Keeps DrawJoker in step with the checkbox, since the constructor reads its state only
        ' once.
        DrawJoker = CType(sender, CheckBox).Checked
    End Sub
End Class
