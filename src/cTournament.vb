''' <summary>
''' Keeps one tournament's settings (titles, type, player, table and round counts, fees, expenses,
''' lotto card values and payout slots), starting from the defaults the constructor sets. ToXML
''' writes most of them as child elements of a TournamentInfo node. The type is held three ways: as
''' ETourneyType, as ETourneyTypeID and as a string. Assigning TourneyType updates the other two,
''' while the ID and string setters change only themselves. Lotto cards, expenses and payouts live
''' in fixed-size arrays read and written by index, and ToXML rebuilds LottoPicks from the card
''' array each time it runs. Dispose only records that it has been called.
''' </summary>
Public Class cTournament
    Inherits cLeaderBase
    Implements IDisposable

    ''' <summary>
    ''' Fallback jackpot title; the constructor copies it into JackpotDefaultTitle, which
    ''' JackpotTitle returns whenever its own value is blank.
    ''' </summary>
    Private Const eDefaultJackpotTitle As String = "Bump Jackpot"

    ''' <summary>
    ''' These strings are stored as TourneyTypeStr, written to the TournamentType element and
    ''' matched by SetTourneyTypeFromStr, so changing them stops older files from mapping back to
    ''' Team.
    ''' </summary>
    Public Const eProgressive = "Progressive"
    Public Const eTeam = "Team"

    Private _FileName As String
    Private _JackpotDefaultTitle As String
    Private _TourneyTitle As String
    Private _JackpotTitle As String
    Private _TourneyType As ETourneyType
    Private _TourneyTypeID As ETourneyTypeID
    Private _TourneyTypeStr As String
    Private _TourneyCode As String
    Private _SupportDir As String
    Private _TotalPlort As Integer
    Private _TotalTables As Integer
    Private _TotalRounds As Integer
    Private _CurrentRound As Integer
    Private _ByePoints As Integer
    ''' <summary>
    ''' New Integer(15) sets an upper bound of 15, which gives 16 cards indexed 0 to 15, all
    ''' starting at zero.
    ''' </summary>
    Private _LottoCardValue As Integer() = New Integer(15) {}
    Private _Lotto As Integer
    Private _BumpFee As Double
    Private _WoodFee As Double
    Private _EntryFee As Double
    Private _Expenses As Double

    ''' <summary>
    ''' Five expense slots, 0 to 4, which ToXML writes in order as Rental, Food, Prize, Snack and
    ''' Other.
    ''' </summary>
    Private _Expense As Double() = New Double(4) {}
    ''' <summary>
    ''' UBound returns the highest index, 4, not the element count 5, so loops over expenses must
    ''' run 0 To ExpenseCnt inclusive. It is computed once, when the field is initialised.
    ''' </summary>
    Private _ExpenseCnt = UBound(_Expense)
    Private _IsRunning As Boolean
    Private _XMLPayoutCnt As Integer
    ''' <summary>
    ''' Eight payout slots, 0 to 7; XMLPayoutCnt is set independently of this array's length.
    ''' </summary>
    Private _XMLPayouts As Double() = New Double(7) {}

    ''' <summary>
    ''' The members take the default values 0 and 1, the same as ETourneyTypeID. GetTypeID,
    ''' DetermineType and DetermineTypeID depend on that pairing when they cross between the two
    ''' enums.
    ''' </summary>
    Public Enum ETourneyType
        TYPE_PROGRESSIVE
        TYPE_TEAM
    End Enum

    Public Enum ETourneyTypeID
        ProgressiveID
        teamId
    End Enum

    ''' <summary>
    ''' Hands out the live array, so edits made through it appear in LottoCard and ToXML. Assigning
    ''' a new array changes how many cards ResetLotto clears and LottoPicks lists.
    ''' </summary>
    Public Property LottoCards As Integer()
        Get
            Return _LottoCardValue
        End Get
        Set(value As Integer())
            _LottoCardValue = value
        End Set
    End Property

    Public Sub New(frm As frmMain)
        MyBase.New(frm)
        TourneyTitle = "Play Euchre and Play Often"
        JackpotDefaultTitle = eDefaultJackpotTitle
        JackpotTitle = JackpotDefaultTitle
        ' The TourneyType setter already sets TourneyTypeID and TourneyTypeStr, so the next two
        ' lines assign the same values again.
        TourneyType = cTournament.ETourneyType.TYPE_PROGRESSIVE
        TourneyTypeID = cTournament.ETourneyTypeID.ProgressiveID
        TourneyTypeStr = eProgressive
        TourneyCode = ""
        SupportDir = ""
        TotalPlort = 4
        TotalTables = 1
        TotalRounds = 3
        CurrentRound = 1
        Lotto = 0
        BumpFee = 0.0
        WoodFee = 0.0
        EntryFee = 0.0
        Expenses = 0.0
        IsRunning = True
        ResetLotto()
    End Sub

    Public Property LottoIndex As Integer
        Get
            ' Backed by LottoIndexValue, which is declared further down beside LottoPickValues;
            ' ToXML writes it as LottoIndex.
            Return LottoIndexValue
        End Get
        Set(value As Integer)
            LottoIndexValue = value
        End Set
    End Property

    ''' <summary>
    ''' Default property, so indexing a tournament object directly, as t(3), reads card 3; an index
    ''' outside the array's bounds throws IndexOutOfRangeException.
    ''' </summary>
    Default Public Property LottoCard(cardID As Integer) As Integer
        Get
            Return _LottoCardValue(cardID)
        End Get
        Set(value As Integer)
            _LottoCardValue(cardID) = value
        End Set
    End Property

    Public Property IsRunning As Boolean
        Get
            Return _IsRunning
        End Get
        Set(value As Boolean)
            _IsRunning = value
        End Set
    End Property

    Public Property TourneyTitle As String
        Get
            Return _TourneyTitle
        End Get
        Set(value As String)
            _TourneyTitle = value
        End Set
    End Property

    Public Property JackpotDefaultTitle As String
        Get
            Return _JackpotDefaultTitle
        End Get
        Set(value As String)
            _JackpotDefaultTitle = value
        End Set
    End Property

    Public Property JackpotTitle As String
        Get
            ' A title that is Nothing, empty or all spaces falls back to the default, so "  "
            ' trims to length 0 and returns "Bump Jackpot" unless JackpotDefaultTitle was changed.
            ' The setter stores the raw value, so a blank title keeps following the default.
            If Len(Trim(_JackpotTitle)) = 0 Then
                Return _JackpotDefaultTitle
            Else
                Return _JackpotTitle
            End If
        End Get
        Set(value As String)
            _JackpotTitle = value
        End Set
    End Property

    Public Property FileName As String
        Get
            ' Only the bare name comes back: a stored "games\friday.xml" reads as "friday". The
            ' full path set here is kept, but no member returns it.
            Return IO.Path.GetFileNameWithoutExtension(_FileName)
        End Get
        Set(value As String)
            _FileName = value
        End Set
    End Property

    Public Property TourneyType As ETourneyType
        Get
            Return _TourneyType
        End Get
        Set(value As ETourneyType)
            _TourneyType = value
            ' Both helpers write the other type forms through their own setters, so TourneyType,
            ' TourneyTypeID and TourneyTypeStr agree after this assignment.
            SetTourneyTypeIDFromType(value)
            SetTourneyTypeStrFromType(value)
        End Set
    End Property

    Public Property TourneyTypeID As ETourneyTypeID
        Get
            Return _TourneyTypeID
        End Get
        Set(value As ETourneyTypeID)
            ' Assigning the ID directly leaves TourneyType and TourneyTypeStr unchanged; assign
            ' TourneyType to change all three.
            _TourneyTypeID = value
        End Set
    End Property

    Public ReadOnly Property TourneyTypeLabel As String
        Get
            ' Worked out from TourneyType on every read, unlike TourneyTypeStr, which is stored
            ' and can be assigned on its own.
            Return (IIf(TourneyType = ETourneyType.TYPE_PROGRESSIVE, eProgressive, eTeam))
        End Get
    End Property


    Public Property TourneyCode As String
        Get
            Return _TourneyCode
        End Get
        Set(value As String)
            _TourneyCode = value
        End Set
    End Property

    Public Property TourneyTypeStr As String
        Get
            Return _TourneyTypeStr
        End Get
        Set(value As String)
            _TourneyTypeStr = value
        End Set
    End Property

    Public Property SupportDir As String
        Get
            Return _SupportDir
        End Get
        Set(value As String)
            _SupportDir = value
        End Set
    End Property

    Public Property TotalPlort As Integer
        Get
            Return _TotalPlort
        End Get
        Set(value As Integer)
            _TotalPlort = value
        End Set
    End Property
    Public Property TotalTables As Integer
        Get
            Return _TotalTables
        End Get
        Set(value As Integer)
            _TotalTables = value
        End Set
    End Property
    Public Property TotalRounds As Integer
        Get
            Return _TotalRounds
        End Get
        Set(value As Integer)
            _TotalRounds = value
        End Set
    End Property
    Public Property CurrentRound As Integer
        Get
            Return _CurrentRound
        End Get
        Set(value As Integer)
            _CurrentRound = value
        End Set
    End Property

    Public Property ByePoints As Integer
        Get
            Return _ByePoints
        End Get
        Set(value As Integer)
            _ByePoints = value
        End Set
    End Property
    Public Property Lotto As Integer
        Get
            Return _Lotto
        End Get
        Set(value As Integer)
            _Lotto = value
        End Set
    End Property

    Public Property BumpFee As Double
        Get
            Return _BumpFee
        End Get
        Set(value As Double)
            _BumpFee = value
        End Set
    End Property

    Public Property WoodFee As Double
        Get
            Return _WoodFee
        End Get
        Set(value As Double)
            _WoodFee = value
        End Set
    End Property

    Public Property EntryFee As Double
        Get
            Return _EntryFee
        End Get
        Set(value As Double)
            _EntryFee = value
        End Set
    End Property

    Private LottoIndexValue As Integer
    Private LottoPickValues As String
    Public Property LottoPicks As String
        Get
            Return LottoPickValues
        End Get
        Set(value As String)
            LottoPickValues = value
        End Set
    End Property

    Public ReadOnly Property ExpenseCnt As Integer
        Get
            Return _ExpenseCnt
        End Get
    End Property

    Public Property Expenses As Double
        Get
            Return _Expenses
        End Get
        Set(value As Double)
            _Expenses = value
        End Set
    End Property

    ''' <summary>
    ''' Indexes 0 to 4 map to the expense slots; Expenses is a separate total and is not recomputed
    ''' from them.
    ''' </summary>
    Public Property Expense(index As Integer) As Double
        Get
            Return _Expense(index)
        End Get
        Set(value As Double)
            _Expense(index) = value
        End Set
    End Property

    Public Function DetermineType(value As String) As ETourneyTypeID
        ' CDbl parses the text, so "1" gives the team member and any other number gives
        ' progressive; text that is not numeric throws InvalidCastException to the caller. The
        ' result is an ETourneyType member, which converts to the ETourneyTypeID with the same
        ' number.
        Dim dblValue As Double = CDbl(value)
        Return (IIf(dblValue = 1.0, ETourneyType.TYPE_TEAM, ETourneyType.TYPE_PROGRESSIVE))

    End Function

    Public Function DetermineTypeID(value As Integer) As ETourneyType
        ' 1 gives teamId, and every other value, 0 and negatives included, gives ProgressiveID;
        ' the result is returned as the ETourneyType with the same number.
        Return (IIf(value = 1, ETourneyTypeID.teamId, ETourneyTypeID.ProgressiveID))
    End Function


    Public Function GetTypeID() As ETourneyType
        ' A numeric cast: ProgressiveID (0) becomes TYPE_PROGRESSIVE and teamId (1) becomes
        ' TYPE_TEAM.
        Return (CType(TourneyTypeID, ETourneyType))
    End Function

    Public Function GetTourneyTypeStr() As String
        Return (TourneyTypeStr)
    End Function

    Public Function GetProgressiveStr() As String
        Return (eProgressive)
    End Function

    Public Function GetTeamStr() As String
        Return (eTeam)
    End Function

    Public Sub SetTypeProgressive()
        TourneyType = ETourneyType.TYPE_PROGRESSIVE
    End Sub

    Public Sub SetTypeTeam()
        TourneyType = ETourneyType.TYPE_TEAM
    End Sub

    Public Function isProgressive() As Boolean
        Return (IIf(TourneyType = ETourneyType.TYPE_PROGRESSIVE, True, False))
    End Function

    Public Function isTeam() As Boolean
        Return (IIf(TourneyType = ETourneyType.TYPE_TEAM, True, False))
    End Function

    Private Sub SetTourneyTypeFromTypeID(value As ETourneyTypeID)

        IIf(value = ETourneyTypeID.teamId, TourneyType = ETourneyType.TYPE_TEAM, TourneyType = ETourneyType.TYPE_PROGRESSIVE)
    End Sub

    Private Sub SetTourneyTypeIDFromType(value As cTournament.ETourneyType)
        ' Writes through the TourneyTypeID property rather than TourneyType, so no setter call
        ' loops back into this helper.
        Try
            If value = ETourneyType.TYPE_TEAM Then
                TourneyTypeID = ETourneyTypeID.teamId
            Else
                TourneyTypeID = ETourneyTypeID.ProgressiveID
            End If
        Catch ee As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ee)
        End Try
    End Sub

    Private Sub SetTourneyTypeStrFromType(value As cTournament.ETourneyType)
        Try
            If value = ETourneyType.TYPE_TEAM Then
                TourneyTypeStr = eTeam
            Else
                TourneyTypeStr = eProgressive
            End If
        Catch ee As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ee)
        End Try
    End Sub

    Public Sub SetTourneyTypeFromStr(value As String)
        Try
            ' Only a string equal to eTeam selects Team; any other text, or Nothing, falls back to
            ' Progressive. The TourneyType assignment already updates the string and ID, so the
            ' lines beside it repeat that work.
            If value = eTeam Then
                TourneyTypeStr = eTeam
                TourneyType = ETourneyType.TYPE_TEAM
            Else
                TourneyTypeStr = eProgressive
                TourneyType = ETourneyType.TYPE_PROGRESSIVE
            End If

            SetTourneyTypeIDFromType(TourneyType)
        Catch ee As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ee)
        End Try
    End Sub

    Public Sub ResetLotto()
        Try
            ' Clears the full length of whatever array LottoCards currently holds, setting every
            ' card back to 0.
            Array.Clear(_LottoCardValue, 0, _LottoCardValue.Length)
        Catch ee As Exception
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ee)
        End Try
    End Sub

    ''' <summary>
    ''' Eight slots, 0 to 7, indexed directly; ToXML does not write them.
    ''' </summary>
    Public Property XMLPayouts(index As Integer) As Double
        Get
            Return _XMLPayouts(index)
        End Get
        Set(value As Double)
            _XMLPayouts(index) = value
        End Set
    End Property
    Public Property XMLPayoutCnt As Integer
        Get
            Return _XMLPayoutCnt
        End Get
        Set(value As Integer)
            _XMLPayoutCnt = value
        End Set
    End Property

    ''' <summary>
    ''' Appends a TournamentInfo element to objRoot first and fills it afterwards. Text nodes of
    ''' line breaks and tabs are placed between the elements so the saved file is indented; the
    ''' expense elements get one tab instead of two.
    ''' </summary>
    Public Sub ToXML(objDoc As Xml.XmlDocument, objRoot As Xml.XmlNode)

        Try
            Dim TournamentInfoElement As Xml.XmlElement
            TournamentInfoElement = objDoc.CreateElement("TournamentInfo")
            objRoot.AppendChild(TournamentInfoElement)

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))

            Dim BaseElement As Xml.XmlNode
            ' Each value goes in as InnerText, so characters such as < or & in titles or codes are
            ' escaped by XmlDocument instead of breaking the markup.
            BaseElement = objDoc.CreateElement("TournamentType") : BaseElement.InnerText = TourneyTypeStr
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("Title") : BaseElement.InnerText = TourneyTitle
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("JackpotTitle") : BaseElement.InnerText = JackpotTitle
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("TourneyCode") : BaseElement.InnerText = TourneyCode
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing


            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("SupportDir") : BaseElement.InnerText = SupportDir
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing


            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            ' TotalPlort is written under the element name TotalPlayers; TotalTables and ByePoints
            ' are not written at all.
            BaseElement = objDoc.CreateElement("TotalPlayers") : BaseElement.InnerText = CStr(TotalPlort)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("TotalRounds") : BaseElement.InnerText = CStr(TotalRounds)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("CurrentRound") : BaseElement.InnerText = CStr(CurrentRound)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            ' CStr formats with the current culture, so 2.5 may be written as "2,5" and must be
            ' read back with the same culture.
            BaseElement = objDoc.CreateElement("BumpFee") : BaseElement.InnerText = CStr(BumpFee)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("WoodFee") : BaseElement.InnerText = CStr(WoodFee)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("EntryFee") : BaseElement.InnerText = CStr(EntryFee)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("LottoIndex") : BaseElement.InnerText = CStr(LottoIndex)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            ' LottoPicks is overwritten from the card array on every save, so any value assigned
            ' to it earlier is lost; cards {5, 0, ...} give "5, 0, 0, ..." listing all 16 values.
            BaseElement = objDoc.CreateElement("LottoPicks") : LottoPicks = String.Join(", ", Array.ConvertAll(_LottoCardValue, Function(num) num.ToString()))
            BaseElement.InnerText = LottoPicks
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("Lotto") : BaseElement.InnerText = CStr(Lotto)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab & vbTab))
            BaseElement = objDoc.CreateElement("Expenses") : BaseElement.InnerText = CStr(Expenses)
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
            BaseElement = objDoc.CreateElement("Expense_Rental") : BaseElement.InnerText = CStr(Expense(0))
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
            BaseElement = objDoc.CreateElement("Expense_Food") : BaseElement.InnerText = CStr(Expense(1))
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
            BaseElement = objDoc.CreateElement("Expense_Prize") : BaseElement.InnerText = CStr(Expense(2))
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
            BaseElement = objDoc.CreateElement("Expense_Snack") : BaseElement.InnerText = CStr(Expense(3))
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
            BaseElement = objDoc.CreateElement("Expense_Other") : BaseElement.InnerText = CStr(Expense(4))
            TournamentInfoElement.AppendChild(BaseElement) : BaseElement = Nothing

            TournamentInfoElement.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))

            TournamentInfoElement = Nothing
            ' Ends with a line break and a single tab after the element on objRoot, so a following
            ' sibling starts on its own indented line.
            objRoot.AppendChild(objDoc.CreateTextNode(vbCrLf & vbTab))
        Catch ee As Exception
            ' TournamentInfo was appended before any child, so a failure part-way leaves a partly
            ' filled element in objRoot; the error is reported but not rethrown.
            ErrorRoutine(System.Reflection.MethodBase.GetCurrentMethod().Name, ee)
        End Try
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Neither branch has anything to release; only the flag changes, on every call.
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
