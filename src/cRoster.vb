''' <summary>
''' Stores, for each round, who partners and who opposes each player or team, in a SortedList keyed
''' by the strings from createRosterKeyFromFields and createRosterTeamKeyFromFields. AddPlayers and
''' AddTeams fill it from one group at a time; Exists, ExistsTeam, GetPlayer and GetTeam read it
''' back. Values are stored as SmartFormat text, and lookups parse them with CInt and format them
''' again, returning "" when no entry exists.
''' </summary>
Public Class cRoster
    Inherits System.Collections.SortedList
    Implements IDisposable

    Private _MainFrm As frmMain
    Public Sub New(ByVal frm As frmMain)
        _MainFrm = frm
    End Sub

    ''' <summary>
    ''' Goes straight to SortedList.Add, so a key that is already present raises an exception and
    ''' nothing is replaced.
    ''' </summary>
    Public Overloads Sub Add(ByVal key As String, ByVal newItem As String)
        MyBase.Add(key, newItem)
    End Sub

    ''' <summary>
    ''' player(0) and player(1) are partners, as are player(2) and player(3); twelve entries are
    ''' written, with suffix "01" for the partner and "02"/"03" for the opponents. For the group 5,
    ''' 8, 12, 20, player 5 gets partner 8 and opponents 12 and 20, and player 12 gets partner 20
    ''' and opponents 5 and 8.
    ''' </summary>
    Public Sub AddPlayers(ByVal round As Integer, ByRef player() As Integer)
        Dim Key As String
        Key = createRosterKeyFromFields(round, player(0), "01")
        Add(Key, Controller.SmartFormat(player(1)))
        Key = createRosterKeyFromFields(round, player(0), "02")
        Add(Key, Controller.SmartFormat(player(2)))
        Key = createRosterKeyFromFields(round, player(0), "03")
        Add(Key, Controller.SmartFormat(player(3)))

        Key = createRosterKeyFromFields(round, player(1), "01")
        Add(Key, Controller.SmartFormat(player(0)))
        Key = createRosterKeyFromFields(round, player(1), "02")
        Add(Key, Controller.SmartFormat(player(2)))
        Key = createRosterKeyFromFields(round, player(1), "03")
        Add(Key, Controller.SmartFormat(player(3)))

        Key = createRosterKeyFromFields(round, player(2), "01")
        Add(Key, Controller.SmartFormat(player(3)))
        Key = createRosterKeyFromFields(round, player(2), "02")
        Add(Key, Controller.SmartFormat(player(0)))
        Key = createRosterKeyFromFields(round, player(2), "03")
        Add(Key, Controller.SmartFormat(player(1)))

        Key = createRosterKeyFromFields(round, player(3), "01")
        Add(Key, Controller.SmartFormat(player(2)))
        Key = createRosterKeyFromFields(round, player(3), "02")
        Add(Key, Controller.SmartFormat(player(0)))
        Key = createRosterKeyFromFields(round, player(3), "03")
        Add(Key, Controller.SmartFormat(player(1)))
    End Sub

    ''' <summary>
    ''' Writes two entries, each team pointing at the other for that round.
    ''' </summary>
    Public Sub AddTeams(ByVal round As Integer, ByRef team() As Integer)
        Dim Key As String
        Key = createRosterTeamKeyFromFields(round, team(0))
        Add(Key, Controller.SmartFormat(team(1)))
        Key = createRosterTeamKeyFromFields(round, team(1))
        Add(Key, Controller.SmartFormat(team(0)))
    End Sub

    Public Function Exists(ByVal round As String, ByVal playerId As String, ByVal person As String) As Boolean
        ' Any error while building the key or looking it up leaves the result False.
        On Error Resume Next
        Dim Key As String = createRosterKeyFromFields(round, playerId, person)
        Exists = ContainsKey(Key)
    End Function

    Public Function ExistsTeam(ByVal round As String, ByVal teamId As String) As Boolean
        On Error Resume Next
        Dim Key As String = createRosterTeamKeyFromFields(round, teamId)
        ExistsTeam = ContainsKey(Key)
    End Function

    ''' <summary>
    ''' Suffix "01" is the partner, and "02" and "03" are the two opponents, as written by
    ''' AddPlayers.
    ''' </summary>
    Public Function getPartner(ByVal round As String, ByVal playerId As String) As String
        getPartner = GetPlayer(round, playerId, "01")
    End Function

    Public Function getOpponent1(ByVal round As String, ByVal playerId As String) As String
        getOpponent1 = GetPlayer(round, playerId, "02")
    End Function

    Public Function getOpponent2(ByVal round As String, ByVal playerId As String) As String
        getOpponent2 = GetPlayer(round, playerId, "03")
    End Function

    ''' <summary>
    ''' Returns "" when there is no entry; otherwise the stored text goes through CInt and is
    ''' formatted again.
    ''' </summary>
    Public Function GetPlayer(ByVal round As String, ByVal playerId As String, ByVal person As String) As String
        Dim Key As String = createRosterKeyFromFields(round, playerId, person)
        Dim value As String
        If Exists(round, playerId, person) Then
            value = Controller.SmartFormat(CInt(Me.Item(Key)))
        Else
            value = ""
        End If
        GetPlayer = value
    End Function

    ''' <summary>
    ''' Works like GetPlayer, using the single team key with no person suffix.
    ''' </summary>
    Public Function GetTeam(ByVal round As String, ByVal teamId As String) As String
        Dim Key As String = createRosterTeamKeyFromFields(round, teamId)
        Dim value As String
        If ExistsTeam(round, teamId) Then
            value = Controller.SmartFormat(CInt(Me.Item(Key)))
        Else
            value = ""
        End If
        GetTeam = value
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
