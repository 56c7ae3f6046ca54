' Switches score entry between table-based and name-based modes on the main form. A cEnterMethod
' is built on the main form through cLeaderBase. OptEnterMethodClick shows or hides the table
' controls, stores the hide/show and checkAll states of the mode being left, and restores those of
' the mode entered. It then resizes the player-name combo and calls the EnterScores more/less
' handler, so that handler acts on the new ScoreState.
Imports LeaderBoard.Common

Public Class cEnterMethod : Inherits cLeaderBase : Implements IDisposable

    ''' <summary>
    ''' Hide/show state remembered for each mode while the other mode is active; table mode starts
    ''' at hs_one and name mode at hs_two.
    ''' </summary>
    Private TableContolState As HideShowState = HideShowState.hs_one
    Private NameContolState As HideShowState = HideShowState.hs_two

    ''' <summary>
    ''' checkAll state remembered for each mode, both starting unchecked.
    ''' </summary>
    Private SaveNamesCheckAllSetting As CheckState = CheckState.Unchecked
    Private SaveTableCheckAllSetting As CheckState = CheckState.Unchecked
    Private m_prevControlState As HideShowState

    ''' <summary>
    ''' Read as the hide/show state of the mode being left when OptEnterMethodClick switches modes.
    ''' </summary>
    Property prevControlState() As HideShowState
        Get
            Return m_prevControlState
        End Get
        Set(ByVal value As HideShowState)
            m_prevControlState = value
        End Set
    End Property


    ''' <summary>
    ''' Starts prevControlState at hs_one, the same as table mode's initial state.
    ''' </summary>
    Public Sub New(ByVal frm As frmMain)
        MyBase.New(frm)
        Initial_Setup()
    End Sub

    Private Sub Initial_Setup()
        prevControlState = HideShowState.hs_one
    End Sub

    ''' <summary>
    ''' In name mode the table label and combo are shown; any other index hides them.
    ''' </summary>
    Public Sub OptEnterMethodClick(index As Integer)
        If index = eEnterMethod.em_NameMethod Then
            frmMain.lblTable.Visible = True
            frmMain.comboTableNumber.Visible = True
        Else
            frmMain.lblTable.Visible = False
            frmMain.comboTableNumber.Visible = False
        End If


        Select Case index
            Case eEnterMethod.em_TableMethod
                NameContolState = prevControlState
                Controller.Singleton.EnterScores.ScoreState = TableContolState
                ' The checkAll state of the mode being left is saved under that mode and the new
                ' mode's saved one applied.
                SaveNamesCheckAllSetting = _MainFrm.checkAll.CheckState
                _MainFrm.checkAll.CheckState = SaveTableCheckAllSetting

                ' Both widths keep the gap between the table combo's right edge and
                ' comboScorePlayer. With lefts 10, 200 and 270 and a table width of 50, the gap is
                ' 20. Here the name combo spans the hidden table combo: 270 - 10 - 20 = 240. In
                ' name mode it stops before the table combo: 200 - 10 - 20 = 170.
                frmMain.comboPlayerName.Width = _MainFrm.comboScorePlayer.Left - _MainFrm.comboPlayerName.Left - (_MainFrm.comboScorePlayer.Left - (_MainFrm.comboTableNumber.Left + _MainFrm.comboTableNumber.Width))
            Case eEnterMethod.em_NameMethod
                TableContolState = prevControlState
                Controller.Singleton.EnterScores.ScoreState = NameContolState
                SaveTableCheckAllSetting = _MainFrm.checkAll.CheckState
                _MainFrm.checkAll.CheckState = SaveNamesCheckAllSetting

                _MainFrm.comboPlayerName.Width = _MainFrm.comboTableNumber.Left - _MainFrm.comboPlayerName.Left - (_MainFrm.comboScorePlayer.Left - (_MainFrm.comboTableNumber.Left + _MainFrm.comboTableNumber.Width))
        End Select

        Controller.Singleton.EnterScores.cmdMoreLess_Click(vbNull, New System.EventArgs)


    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' No resources are released; the flag only records that Dispose ran.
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
