''' <summary>
''' Holds shared constants for the rest of the program, and holds no logic. The groups are: error
''' codes, Windows keyboard values, size limits, dropdown labels, card image file names, text keys
''' for tournament data, two-digit ID strings, expense slot indexes, and HTML text sizes. Other code
''' refers to these names, so changing a value changes every place that uses it.
''' </summary>
Module Constants
    '
    ' Keyboard Constants
    '
    Public Const KEYSIZE_ERROR = &H80040064          ' Invalid size parameter (-2147221404)
    ''' <summary>
    ''' Hex literals with no type suffix become Integer, so this is 100 above KEYSIZE_ERROR:
    ''' -2147221404 + 100 = -2147221304.
    ''' </summary>
    Public Const KEYDATA_ERROR = &H800400C8

    ''' <summary>
    ''' No values are given, so Fixed is 0 and Removable is 1; reordering the members changes any
    ''' stored or compared number.
    ''' </summary>
    Public Enum eDriveType
        Fixed
        Removable
    End Enum

    ''' <summary>
    ''' These match the Win32 values for the key-down message (0x0100) and the Tab virtual key
    ''' (0x09).
    ''' </summary>
    Public Const WM_KEYDOWN As Integer = 256
    Public Const VK_TAB As Integer = 9
    '
    ' General Purpose Constants
    '
    Public Const gmaxplayer As Integer = 43
    Public Const MAXTABLES As Integer = 10
    Public Const MAX_PAYOUTS As Integer = 8
    '
    ' Combobox dropdown constants
    '
    Public Const FIRST As String = "First"
    Public Const SECOND As String = "Second"
    Public Const THIRD As String = "Third"
    Public Const FOURTH As String = "Fourth"
    Public Const FIFTH As String = "Fifth"
    Public Const SIXTH As String = "Sixth"
    Public Const SEVENTH As String = "Seventh"
    Public Const EIGHTH As String = "Eighth"
    Public Const MAXDROPDOWNHEIGHT As Integer = 305
    Public Const MAXDROPDOWNITEMS As Integer = 10
    '
    ' Cards
    '
    Public Const CARDBACK_FULL = "CardBackRed.png"
    Public Const CARDBACK_SMALL = "CardBackRedSmall.png"
    Public Const BlankCard As String = "00BlankCard.png"
    ''' <summary>
    ''' Matches the "99" prefix of the joker image names, just as BlankCard starts with "00".
    ''' </summary>
    Public Const JokerRank As Integer = 99
    Public Const JOKER_SMALLIMAGENAME = "99RedJokerSmall.png"
    Public Const JOKER_THUMBIMAGENAME = "99RedJoker.png"
    Public Const JOKERCARDSUIT As String = "RedJoker"
    Public Const JOKERID As Integer = 53
    Public Const ImageExtension As String = ".png"
    ''' <summary>
    ''' Replacing ImageExtension with this suffix gives the small image, e.g. "99RedJoker.png"
    ''' becomes "99RedJokerSmall.png", the same pattern as the card back names.
    ''' </summary>
    Public Const SmallCardimageExtension As String = "Small.png"


    '
    ' tournament info Constants
    '
    Public Const eTournament As String = "Tournament"
    ''' <summary>
    ''' Holds the same text as eTournamentInfoSection, so both names refer to the same key.
    ''' </summary>
    Public Const eTournamentInfo As String = "TournamentInfo"
    Public Const eTournamentType As String = "TournamentType"
    Public Const eTitle As String = "Title"
    Public Const eJackpotTitle As String = "JackpotTitle"
    Public Const eTourneyCode As String = "TourneyCode"
    Public Const eSupportDir As String = "SupportDir"

    Public Const eTotalPlayers As String = "TotalPlayers"
    Public Const eTotalRounds As String = "TotalRounds"
    Public Const eLotto As String = "Lotto"

    Public Const eCurrentRound As String = "CurrentRound"
    Public Const eBumpFee As String = "BumpFee"
    Public Const eWoodFee As String = "WoodFee"
    Public Const eEntryFee As String = "EntryFee"

    Public Const eLottoIndex As String = "LottoIndex"
    Public Const eLottoPicks As String = "LottoPicks"

    Public Const eExpenses As String = "Expenses"
    ''' <summary>
    ''' Listed in the same order as the Exp_ indexes below: Rental 0, Food 1, Prize 2, Snack 3,
    ''' Other 4.
    ''' </summary>
    Public Const eExpense_Rental As String = "Expense_Rental"
    Public Const eExpense_Food As String = "Expense_Food"
    Public Const eExpense_Prize As String = "Expense_Prize"
    Public Const eExpense_Snack As String = "Expense_Snack"
    Public Const eExpense_Other As String = "Expense_Other"

    Public Const ePayout As String = "Payout"
    Public Const eValue As String = "Value"

    Public Const ePayouts As String = "Payouts"
    Public Const eCount As String = "Count"

    Public Const ePlayerKey As String = "PlayerKey"
    Public Const ePlayerName As String = "PlayerName"
    Public Const ePlayerID As String = "PlayerID"
    Public Const ePlayerAlias As String = "PlayerAlias"
    Public Const ePlayerPaid As String = "PlayerPaid"

    Public Const eTables As String = "Tables"
    Public Const eTable As String = "Table"
    Public Const ePlayers As String = "Players"
    Public Const ePlayer As String = "Player"
    Public Const eTeams As String = "Teams"
    Public Const eTeam As String = "Team"

    Public Const eRound As String = "Round"
    Public Const eScore As String = "Score"
    Public Const eBump As String = "Bump"
    Public Const eWood As String = "Wood"
    Public Const ePaid As String = "Paid"

    Public Const eLone As String = "Lone"
    Public Const eLoneSection As String = "Lones"
    Public Const eBumpsSection As String = "Bumps"
    Public Const eScoreSection As String = "Scores"
    Public Const eRosterRoundsSection As String = "RosterRounds"
    Public Const ePlayerKeys As String = "PlayerKeys"
    Public Const eFeesPayout As String = "FeesPayout"
    Public Const eTournamentInfoSection As String = "TournamentInfo"
    '
    ' formatting constants
    '
    Public Const COL_ENTRYFEE_PAID As Integer = 3
    Public Const COL_ALIAS_PAID As Integer = 4

    '
    ' database names
    '
    Public Const DESERT As String = "Desert"
    Public Const OCEAN As String = "Ocean"
    Public Const URBAN As String = "Urban"
    Public Const COUNTRY As String = "Country"
    Public Const MOUNTAIN As String = "Mountain"
    Public Const GRAYBAR As String = "Graybar"
    Public Const CUSTOM As String = "Custom"

    ''' <summary>
    ''' Two-digit zero-padded strings compare in numeric order as text; BUMP_KEY, WOOD_KEY and
    ''' PAID_KEY reuse the values "00" to "02".
    ''' </summary>
    Public Const ID_SELF As String = "00"
    Public Const ID_PARTNER As String = "01"
    Public Const ID_OPPONENT1 As String = "02"
    Public Const ID_OPPONENT2 As String = "03"
    Public Const ID_ALIAS As String = "04"

    Public Const PROGRESSIVE_MIN As Integer = 4
    Public Const PROGRESSIVE_MAX As Integer = 43
    Public Const TEAM_MIN As Integer = 2
    Public Const TEAM_MAX As Integer = 11
    '
    '   player key constants
    '
    Public Const BUMP_KEY As String = "00"
    Public Const WOOD_KEY As String = "01"
    Public Const PAID_KEY As String = "02"

    ''' <summary>
    ''' Indexes 0 to 4, which follow the order of the eExpense_ keys.
    ''' </summary>
    Public Const Exp_Rental As Integer = 0
    Public Const Exp_Food As Integer = 1
    Public Const Exp_Prize As Integer = 2
    Public Const Exp_Snack As Integer = 3
    Public Const Exp_Other As Integer = 4

    ''' <summary>
    ''' Arrays cannot be Const, so this is a Public field that any code can change; it runs from
    ''' index 0 to 3.
    ''' </summary>
    Public SuitArray() As String = {"Spades", "Hearts", "Clubs", "Diamonds"}

    Public Const MAX_LOTTO_CARDS As Integer = 16
    ''' <summary>
    ''' One less than MAX_LOTTO_CARDS, which makes it the last zero-based index of 16 slots.
    ''' </summary>
    Public Const MAX_LOTTO_INDEX As Integer = 15

    ''' <summary>
    ''' Stored as strings, so they can be joined into markup without conversion.
    ''' </summary>
    Public Const HTML_TEXT_SIZE_MEDIUM As String = "25"
    Public Const HTML_TEXT_SIZE_LARGE As String = "30"

End Module
