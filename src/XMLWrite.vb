' Builds an XML snapshot of the current tournament held by Controller.Singleton and saves it
' encrypted to a file. CreateSaveDoc creates the document with a declaration, two leading comments
' and a Tournament root. It then has the tournament write itself and calls the section builders
' for payouts, players, roster, scores, bumps and lones in that order, each builder appending one
' element to the root. The builders share only the document and root they are handed, and they
' read all data from the controller. The finished document goes to SaveFile, which encrypts its
' text and replaces the target file through a temporary file.
Imports System.IO
Imports System.Xml


Public Class XMLWrite
    Inherits cLeaderBase
    Implements IDisposable

#Region " IDisposable Support "
    ''' <summary>
    ''' Becomes True on the first Dispose call; later calls find it set and skip the body, so
    ''' disposing twice does nothing more.
    ''' </summary>
    Private disposedValue As Boolean
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Disposes through the overridable overload and then suppresses finalization, so a subclass
    ''' that overrides Dispose(Boolean) is reached from here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Hands the main form straight to the cLeaderBase constructor; this class keeps no state of
    ''' its own besides the dispose flag.
    ''' </summary>
    Public Sub New(frm As frmMain)
        MyBase.New(frm)
    End Sub

    ''' <summary>
    ''' Builds the whole document and saves it to bkFile. Returns True only when SaveFile succeeds;
    ''' showMsg chooses whether success is also announced in a message box. Failures are shown
    ''' whatever showMsg is.
    ''' </summary>
    Public Function CreateSaveDoc(bkFile As String, showMsg As Boolean) As Boolean
        Dim xmlDoc As New XmlDocument
        ' Set only after the document exists. Any error while building a section jumps to
        ' Err_Handler, shows the message and returns False. Errors while writing the file are
        ' shown inside SaveFile and also return False.
        On Error GoTo Err_Handler
        Dim xmlDoc_Node As XmlNode
        Dim xmlDeclaration As XmlDeclaration
        Dim xmlRoot As XmlNode

        xmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "UTF-8", "yes")
        ' A new XmlDocument has no element yet, so this is Nothing, and InsertBefore with a
        ' Nothing reference node appends; the declaration thus becomes the first node, ahead of
        ' the comments and root added next.
        xmlRoot = xmlDoc.DocumentElement
        xmlDoc.InsertBefore(xmlDeclaration, xmlRoot)

        ' Two document-level comments are written before the root, in this order, as siblings of
        ' it.
        xmlDoc_Node = xmlDoc.CreateComment("Get your Free Personalized Score Cards at: www.scorecards.example")
        xmlDoc.AppendChild(xmlDoc_Node)
        xmlDoc_Node = Nothing

        xmlDoc_Node = xmlDoc.CreateComment("This file is copyrighted")
        xmlDoc.AppendChild(xmlDoc_Node)
        xmlDoc_Node = Nothing

        ' The root element. Every section below appends to it, and the order of the calls fixes
        ' the order of the sections in the file. The text nodes of tabs and line breaks, here and
        ' throughout, are layout whitespace stored as ordinary content, so each builder adds the
        ' tabs and line breaks that place its own elements.
        xmlRoot = xmlDoc.CreateElement("Tournament")
        xmlDoc.AppendChild(xmlRoot)
        xmlRoot.AppendChild(xmlDoc.CreateTextNode(vbCrLf & vbTab))

        '================
        'Tournament file
        '================
        Controller.Singleton.Tournament.ToXML(xmlDoc, xmlRoot)


        '================
        '  Payout file
        '================
        CreateFeesPayoutXML(xmlDoc, xmlRoot)

        '================
        '  Player file
        '================
        CreatePlayerXML(xmlDoc, xmlRoot)

        '================
        '  Roster file
        '================
        CreateRosterXML(xmlDoc, xmlRoot)

        '================
        '  Score file
        '================
        CreateScoreXML(xmlDoc, xmlRoot)

        '========================
        '  Bump and Wood files
        '========================
        CreateBumpsXML(xmlDoc, xmlRoot)

        '=========================
        '  Lone and Kitty files
        '=========================
        CreateLonesXML(xmlDoc, xmlRoot)

        xmlRoot = Nothing

        ' When SaveFile fails it has already shown its own message, so this exits with the default
        ' False and no second message.
        If Not SaveFile(xmlDoc, bkFile) Then Exit Function
        xmlDoc = Nothing
        CreateSaveDoc = True
        ' With showMsg False the caller gets True without any message box, for silent saves.
        If showMsg = False Then
            Exit Function
        End If

        cTopMostMessageBox.Show("File Load",
                                "Data file saved successfully",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
        ' Stops the success path from falling into Err_Handler below.
        Exit Function

' Reached from any error after On Error GoTo, including errors raised inside the section builders,
' which have no handlers of their own; Err.Number and Err.Description come from that error.
Err_Handler:
        cTopMostMessageBox.Show("CreateSaveDoc",
                                "The following error occurred: " & vbCrLf &
                                    "Error # " & Err.Number & vbCrLf &
                                    Err.Description,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
        CreateSaveDoc = False
    End Function

    ''' <summary>
    ''' Encrypts the document text with Helper.Crypt and writes it to bkFile, replacing any existing
    ''' file. Returns True once the file is in place.
    ''' </summary>
    Private Function SaveFile(ByVal xmlDoc As XmlDocument, bkFile As String) As Boolean
        Dim objFileStream As FileStream
        Dim enc_Byte_Content As String
        Dim objBinaryWriter As BinaryWriter

        Try
            ' The content is written beside bkFile first and replaces the old file only once it is
            ' complete, so a failure leaves the old file at bkFile. Such failures are shown here.
            Dim content As String = Common.AsString(xmlDoc)
            ' The whole serialized text is encrypted as one string; nothing is written if Crypt
            ' throws, and the catch below shows the error.
            enc_Byte_Content = controller.Singleton.Helper.Crypt(content)

            ' FileMode.Create truncates any .tmp left behind by an earlier failed save instead of
            ' failing on it.
            objFileStream = New FileStream(bkFile & ".tmp", FileMode.Create)
            objBinaryWriter = New BinaryWriter(objFileStream)
            ' Written as characters with no length prefix, the form LoadFile reads back; a prefix
            ' could decode to "<" and be taken for the start of the XML.
            objBinaryWriter.Write(enc_Byte_Content.ToCharArray())
            ' Closing the writer also closes the stream, flushing every character and releasing
            ' the handle before the file is deleted and renamed. The characters are encoded with
            ' BinaryWriter's default UTF-8 encoding.
            objBinaryWriter.Close()
            objFileStream = Nothing
            ' File.Move throws when the destination exists, so the old file must be removed first;
            ' the move then gives the new content the name bkFile.
            DeleteFile(bkFile)
            File.Move(bkFile & ".tmp", bkFile)
            SaveFile = True
        Catch ex As Exception
            ' Any failure lands here and the function returns its default False; a .tmp written
            ' before the failure stays on disk until the next save truncates it.
            cTopMostMessageBox.Show("Save File",
                                    "The following error occurred: " & vbCrLf &
                                    "Error # " & Err.Number & vbCrLf & ex.ToString,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' FileInfo.Delete does nothing when the file is absent, so the first save to a new path goes
    ''' through without an error.
    ''' </summary>
    Private Sub DeleteFile(ByVal filename As String)
        Dim fi As New IO.FileInfo(filename)

        ' Any error from the delete is ignored. A file left in place makes the move in SaveFile
        ' fail, which SaveFile shows.
        On Error Resume Next
        fi.Delete()
    End Sub

#Region "XML Output"

    ''' <summary>Create the new payout table information
    ''' </summary>
    ''' <param name="objDoc"></param>
    ''' <param name="objRoot"></param>
    ''' <remarks></remarks>
    Private Sub CreateFeesPayoutXML(objDoc As XmlDocument, objRoot As XmlNode)
        Dim xmlFees As XmlElement
        Dim xmlPayout As XmlElement
        Dim xmlVal As XmlElement
        Dim xPayme As XmlElement
        'Fees
        xmlFees = objDoc.CreateElement("FeesPayout")
        ' Writes FeesPayout > Payout > Payouts. The last holds one Value per index and a Count
        ' attribute equal to controller.Singleton.PayoutCnt, which is also how many Value children
        ' follow.
        objRoot.AppendChild(xmlFees)
        xmlFees.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))

        xmlPayout = objDoc.CreateElement("Payout")
        xmlFees.AppendChild(xmlPayout)
        xmlPayout.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

        xPayme = objDoc.CreateElement("Payouts")
        xPayme.SetAttribute("Count", controller.Singleton.PayoutCnt)
        xmlPayout.AppendChild(xPayme)
        xPayme.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

        ' X runs from 0 to PayoutCnt - 1, and every value is read with PayoutCnt - 1 as the first
        ' argument of PayoutObj. With PayoutCnt = 3 the Values are PayoutObj(2, 0), (2, 1) and (2,
        ' 2), each with the current dropCents flag. A PayoutCnt of 0 skips the loop and leaves an
        ' empty Payouts with Count 0.
        For X = 0 To controller.Singleton.PayoutCnt - 1
            xPayme.AppendChild(objDoc.CreateTextNode(vbTab))
            xmlVal = objDoc.CreateElement("Value")
            xmlVal.InnerText = controller.Singleton.PayoutState.PayoutObj(controller.Singleton.PayoutCnt - 1, X, controller.Singleton.PayoutState.dropCents)
            xPayme.AppendChild(xmlVal)
            xPayme.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
            xmlVal = Nothing
        Next
        xPayme = Nothing
        xmlPayout.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
        xmlPayout = Nothing
        xmlFees.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
        xmlFees = Nothing
        ' CreatePlayerXML adds no leading tab of its own, so this one indents the PlayerKeys
        ' element that follows.
        objRoot.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
    End Sub

    ''' <summary>Create the new player information
    ''' </summary>
    ''' <param name="objDoc"></param>
    ''' <param name="objRoot"></param>
    ''' <remarks></remarks>
    Private Sub CreatePlayerXML(objDoc As XmlDocument, objRoot As XmlNode)
        Dim xmlPlayers As XmlElement
        Dim xmlPlayerKey As XmlElement
        Dim xmlContent As XmlElement

        ' One PlayerKey per entry of PlayerList, in list order; an empty list leaves PlayerKeys
        ' holding only its opening whitespace.
        xmlPlayers = objDoc.CreateElement("PlayerKeys")
        objRoot.AppendChild(xmlPlayers)
        xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
        '===================================================================================================
        'cycle through the playerItem collection and write out each player record.
        For Each pl As PlayerItem In controller.Singleton.PlayerList
            xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))
            xmlPlayerKey = objDoc.CreateElement("PlayerKey")
            xmlPlayers.AppendChild(xmlPlayerKey)
            xmlPlayerKey.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

            ' The Lotto element exists only when Tournament.Lotto is 1. It then comes first in
            ' each PlayerKey and holds getAllLottoAsStr for the player's ID; any other value omits
            ' it.
            If controller.Singleton.Tournament.Lotto = 1 Then
                'Save Lotto numbers
                xmlContent = objDoc.CreateElement("Lotto")
                xmlContent.InnerText = controller.Singleton.LottoList.getAllLottoAsStr(pl.ID)
                xmlPlayerKey.AppendChild(xmlContent)
                xmlContent = Nothing
                xmlPlayerKey.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
            End If

            ' Name, ID, alias and paid state follow in fixed order; any non-string value is
            ' converted to its string form when assigned to InnerText.
            xmlContent = objDoc.CreateElement("PlayerName")
            xmlContent.InnerText = pl.Name
            xmlPlayerKey.AppendChild(xmlContent)
            xmlContent = Nothing
            xmlPlayerKey.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

            xmlContent = objDoc.CreateElement("PlayerID")
            xmlContent.InnerText = pl.ID
            xmlPlayerKey.AppendChild(xmlContent)
            xmlContent = Nothing
            xmlPlayerKey.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

            xmlContent = objDoc.CreateElement("PlayerAlias")
            xmlContent.InnerText = pl.plAlias
            xmlPlayerKey.AppendChild(xmlContent)
            xmlContent = Nothing
            xmlPlayerKey.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

            xmlContent = objDoc.CreateElement("PlayerPaid")
            xmlContent.InnerText = pl.Paid
            xmlPlayerKey.AppendChild(xmlContent)
            xmlContent = Nothing
            xmlPlayerKey.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

            xmlPlayerKey = Nothing
        Next
        xmlPlayers = Nothing
        ' Ends with a line break only; CreateRosterXML opens with the tab that indents its
        ' element.
        objRoot.AppendChild(objDoc.CreateTextNode(vbCrLf))
    End Sub

    ''' <summary>
    ''' Writes the seating for rounds 1 to Tournament.TotalRounds, whereas scores stop at
    ''' CurrentRound. The layout is RosterRounds &gt; Round &gt; Tables &gt; Table, with TotalTables
    ''' tables per round. Each cell is looked up in RoundTableColl by a key joined from SmartFormat
    ''' pieces, and each table's content depends on Tournament.isProgressive.
    ''' </summary>
    Private Sub CreateRosterXML(objDoc As XmlDocument, objRoot As XmlNode)
        Dim xmlRounds As XmlElement
        Dim xmlRound As XmlElement
        Dim xmlTables As XmlElement
        Dim xmlTable As XmlElement
        Dim xmlTeam As XmlElement
        Dim xmlPlayers As XmlElement
        Dim xmlPlayer As XmlElement
        Dim xmlTeamArray As XmlElement
        Dim teamNo As Integer
        Dim rndTabTeama As String
        Dim rndTabTeamb As String
        Dim rndTabTeamTxt As String
        Dim plCnt As Integer
        Dim tmA As Integer
        Dim pl As String
        Dim tm As Integer
        Dim player As Integer
        Dim rnd As Integer
        Dim y As Integer

        objRoot.AppendChild(objDoc.CreateTextNode(vbTab))

        xmlRounds = objDoc.CreateElement("RosterRounds")
        objRoot.AppendChild(xmlRounds)
        xmlRounds.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

        For rnd = 1 To controller.Singleton.Tournament.TotalRounds
            xmlRound = objDoc.CreateElement("Round")
            xmlRounds.AppendChild(xmlRound)
            xmlRound.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))

            xmlTables = objDoc.CreateElement("Tables")
            xmlRound.AppendChild(xmlTables)
            xmlTables.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))

            For y = 1 To controller.Singleton.Tournament.TotalTables
                xmlTables.AppendChild(objDoc.CreateTextNode(vbTab))
                xmlTable = objDoc.CreateElement("Table")
                xmlTables.AppendChild(xmlTable)
                xmlTable.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

                plCnt = 0
                'Construct key to get player cells; rnd (2) table (2).
                rndTabTeamTxt = Controller.SmartFormat(rnd) & Controller.SmartFormat(y)

                ' Progressive tables hold two Team elements of two Player elements each: four
                ' lookups keyed by round, table, team and player. For round 1, table 3, team 2,
                ' player 1 the key is SmartFormat(1) & SmartFormat(3) & SmartFormat(2) &
                ' SmartFormat(1). Other tables hold one Teams element with two Team values keyed
                ' by round, table and team only.
                If controller.Singleton.Tournament.isProgressive Then
                    For teamNo = 1 To 2
                        xmlTable.AppendChild(objDoc.CreateTextNode(vbTab))
                        xmlTeam = objDoc.CreateElement("Team")
                        xmlTable.AppendChild(xmlTeam)
                        xmlTeam.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
                        xmlPlayers = objDoc.CreateElement("Players")
                        xmlTeam.AppendChild(xmlPlayers)
                        xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))

                        ' Appended before the players are added. They go into xmlPlayers, not
                        ' xmlTeam, so this closing whitespace still lands after the Players
                        ' element.
                        xmlTeam.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab & vbTab))

                        For player = 1 To 2
                            xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))
                            plCnt = plCnt + 1

                            rndTabTeama = Controller.SmartFormat(teamNo)
                            rndTabTeamb = Controller.SmartFormat(player)
                            'full cell key
                            pl = rndTabTeamTxt & rndTabTeama & rndTabTeamb
                            tmA = controller.Singleton.RoundTableColl.Item(pl)
                            xmlPlayer = objDoc.CreateElement("Player")
                            xmlPlayer.InnerText = tmA
                            xmlPlayers.AppendChild(xmlPlayer)

                            xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
                            xmlPlayer = Nothing

                        Next
                        xmlTable.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                        xmlPlayers = Nothing
                        xmlTeam = Nothing
                    Next
                Else
                    xmlTable.AppendChild(objDoc.CreateTextNode(vbTab))
                    xmlTeamArray = objDoc.CreateElement("Teams")
                    xmlTable.AppendChild(xmlTeamArray)

                    For teamNo = 1 To 2
                        xmlTeamArray.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab))
                        plCnt = plCnt + 1
                        rndTabTeama = Controller.SmartFormat(teamNo)
                        pl = rndTabTeamTxt & rndTabTeama
                        ' Non-progressive cells store one value per team rather than per player;
                        ' it is read into the Integer tm and written as the Team text.
                        tm = controller.Singleton.RoundTableColl.Item(pl)
                        xmlTeam = objDoc.CreateElement("Team")
                        xmlTeam.InnerText = tm
                        xmlTeamArray.AppendChild(xmlTeam)
                        xmlTeam = Nothing
                    Next
                    xmlTeamArray.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab & vbTab))
                    xmlTable.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                End If

                xmlTables.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
                xmlTable = Nothing

            Next
            xmlTables = Nothing

            xmlRound.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
            xmlRound = Nothing
            xmlRounds.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
        Next
        objRoot.AppendChild(objDoc.CreateTextNode(vbCrLf))
    End Sub

    ''' <summary>
    ''' Writes one Player entry under Scores &gt; Players for each pair of round 1 to
    ''' Tournament.CurrentRound and index 1 to TotalPlort whose combined key exists in ScoreColl.
    ''' Pairs without a key are skipped. With CurrentRound 0 the Players element stays empty.
    ''' </summary>
    Private Sub CreateScoreXML(objDoc As XmlDocument, objRoot As XmlNode)
        Dim xmlScores As XmlElement
        Dim xmlPlayers As XmlElement
        Dim xmlPlayer As XmlElement
        Dim xmlContent As XmlElement
        Dim lastRound As Integer
        Dim index As String
        Dim rounds As String
        Dim plorts As String
        Dim theScore As String

        objRoot.AppendChild(objDoc.CreateTextNode(vbTab))

        xmlScores = objDoc.CreateElement("Scores")
        objRoot.AppendChild(xmlScores)
        xmlScores.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

        xmlPlayers = objDoc.CreateElement("Players")
        xmlScores.AppendChild(xmlPlayers)
        xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

        lastRound = controller.Singleton.Tournament.CurrentRound

        For r = 1 To lastRound
            rounds = Controller.SmartFormat(r)
            index = rounds

            For p = 1 To controller.Singleton.Tournament.TotalPlort
                plorts = Controller.SmartFormat(p)
                ' The key is round then index. For r = 2 and p = 5 it is SmartFormat(2) &
                ' SmartFormat(5), and those same two strings become the Round and PlayerID texts.
                index = rounds & plorts
                If controller.Singleton.ScoreColl.ExistsKey1(index) Then
                    theScore = controller.Singleton.ScoreColl.getScore1(index)
                    xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))
                    xmlPlayer = objDoc.CreateElement("Player")
                    xmlPlayers.AppendChild(xmlPlayer)
                    xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

                    xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))
                    xmlContent = objDoc.CreateElement("Round")
                    xmlContent.InnerText = rounds
                    xmlPlayer.AppendChild(xmlContent)
                    xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                    xmlContent = Nothing

                    xmlContent = objDoc.CreateElement("PlayerID")
                    xmlContent.InnerText = plorts
                    xmlPlayer.AppendChild(xmlContent)
                    xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                    xmlContent = Nothing

                    xmlContent = objDoc.CreateElement("Score")
                    xmlContent.InnerText = theScore
                    xmlPlayer.AppendChild(xmlContent)
                    xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
                    xmlContent = Nothing

                    xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
                    xmlPlayer = Nothing
                End If
            Next
        Next
        xmlPlayers = Nothing
        xmlScores.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
        xmlScores = Nothing
        objRoot.AppendChild(objDoc.CreateTextNode(vbCrLf))
    End Sub

    ''' <summary>
    ''' For each index 1 to TotalPlort, reads three BumpColl entries keyed by SmartFormat(p) with
    ''' the suffixes 00, 01 and 02, for Bump, Wood and Paid. A Player is written when at least one
    ''' of the three keys exists, and missing or empty values fall back to 00, 00 and 0. For
    ''' example, if only the 01 key exists, holding 3, the entry is Bump 00, Wood 3, Paid 0.
    ''' </summary>
    Private Sub CreateBumpsXML(objDoc As XmlDocument, objRoot As XmlNode)
        objRoot.AppendChild(objDoc.CreateTextNode(vbTab))

        Dim xmlBumps As XmlElement
        Dim xmlPlayers As XmlElement
        Dim xmlPlayer As XmlElement
        Dim xmlContent As XmlElement
        Dim fnd As Boolean
        Dim index As String
        Dim plorts As String
        Dim theBump As String
        Dim theWood As String
        Dim thePaid As String

        xmlBumps = objDoc.CreateElement("Bumps")
        objRoot.AppendChild(xmlBumps)
        xmlBumps.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

        xmlPlayers = objDoc.CreateElement("Players")
        xmlBumps.AppendChild(xmlPlayers)
        xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

        For p = 1 To controller.Singleton.Tournament.TotalPlort
            ' fnd is reset per index so one player's entries never cause another's to be written.
            fnd = False
            plorts = Controller.SmartFormat(p)
            index = plorts & "00"
            If controller.Singleton.BumpColl.ContainsKey(index) Then
                fnd = True
                theBump = controller.Singleton.BumpColl.Item(index)
                If Len(theBump) = 0 Then
                    theBump = "00"
                End If
            Else
                theBump = "00"
            End If

            index = plorts & "01"
            If controller.Singleton.BumpColl.ContainsKey(index) Then
                fnd = True
                theWood = controller.Singleton.BumpColl.Item(index)
                If Len(theWood) = 0 Then
                    theWood = "00"
                End If
            Else
                theWood = "00"
            End If

            index = plorts & "02"
            If controller.Singleton.BumpColl.ContainsKey(index) Then
                fnd = True
                thePaid = controller.Singleton.BumpColl.Item(index)
                If Len(thePaid) = 0 Then
                    thePaid = "0"
                End If
            Else
                thePaid = "0"
            End If

            If fnd Then
                xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))
                xmlPlayer = objDoc.CreateElement("Player")
                xmlPlayers.AppendChild(xmlPlayer)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

                xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))
                xmlContent = objDoc.CreateElement("PlayerID")
                xmlContent.InnerText = plorts
                xmlPlayer.AppendChild(xmlContent)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                xmlContent = Nothing

                xmlContent = objDoc.CreateElement("Bump")
                xmlContent.InnerText = theBump
                xmlPlayer.AppendChild(xmlContent)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                xmlContent = Nothing

                xmlContent = objDoc.CreateElement("Wood")
                xmlContent.InnerText = theWood
                xmlPlayer.AppendChild(xmlContent)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                xmlContent = Nothing

                xmlContent = objDoc.CreateElement("Paid")
                xmlContent.InnerText = thePaid
                xmlPlayer.AppendChild(xmlContent)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
                xmlContent = Nothing

                xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
                xmlPlayer = Nothing
            End If
        Next
        xmlPlayers = Nothing
        xmlBumps.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
        xmlBumps = Nothing
        objRoot.AppendChild(objDoc.CreateTextNode(vbCrLf))
    End Sub

    ''' <summary>
    ''' Works like CreateBumpsXML but with a single LoneColl entry keyed by SmartFormat(p) alone.
    ''' Indexes without a key are skipped, and a key holding an empty string is written as Lone 00.
    ''' </summary>
    Private Sub CreateLonesXML(objDoc As XmlDocument, objRoot As XmlNode)
        objRoot.AppendChild(objDoc.CreateTextNode(vbTab))

        Dim xmlLones As XmlElement
        Dim xmlPlayers As XmlElement
        Dim xmlPlayer As XmlElement
        Dim xmlContent As XmlElement
        Dim fnd As Boolean
        Dim index As String
        Dim plorts As String
        Dim theLone As String

        xmlLones = objDoc.CreateElement("Lones")
        objRoot.AppendChild(xmlLones)
        xmlLones.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

        xmlPlayers = objDoc.CreateElement("Players")
        xmlLones.AppendChild(xmlPlayers)
        xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

        For p = 1 To controller.Singleton.Tournament.TotalPlort
            fnd = False
            plorts = Controller.SmartFormat(p)
            index = plorts
            If controller.Singleton.LoneColl.ContainsKey(index) Then
                fnd = True
                theLone = controller.Singleton.LoneColl.Item(index)
                If Len(theLone) = 0 Then
                    theLone = "00"
                End If
            Else
                theLone = "00"
            End If

            If fnd Then
                xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))

                xmlPlayer = objDoc.CreateElement("Player")
                xmlPlayers.AppendChild(xmlPlayer)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))

                xmlPlayers.AppendChild(objDoc.CreateTextNode(vbTab))
                xmlContent = objDoc.CreateElement("PlayerID")
                xmlContent.InnerText = plorts
                xmlPlayer.AppendChild(xmlContent)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab & vbTab))
                xmlContent = Nothing

                xmlContent = objDoc.CreateElement("Lone")
                xmlContent.InnerText = theLone
                xmlPlayer.AppendChild(xmlContent)
                xmlPlayer.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
                xmlContent = Nothing
                xmlPlayers.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
                xmlPlayer = Nothing

            End If
        Next
        xmlPlayers = Nothing
        xmlLones.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
        xmlLones = Nothing
        ' Ends with a line break only, closing the root's content as the last section before the
        ' document is saved.
        objRoot.AppendChild(objDoc.CreateTextNode(vbCrLf))
    End Sub


#End Region
End Class
