''' <summary>
''' Keeps the main form for subclasses; InitControls is an empty overridable hook.
''' </summary>
Public Class cLeaderBase
    Protected _MainFrm As LeaderBoard.frmMain
    Public Sub New(ByVal frm As frmMain)
        _MainFrm = frm
    End Sub
    Public Overridable Sub InitControls()

    End Sub
End Class
