Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblScoreNotYetRecorded As Label
    Friend WithEvents chkSettingShowBumps As CheckBox
    Friend WithEvents GroupBox36 As GroupBox
    Friend WithEvents chkSettingShowLotto As CheckBox
    Friend WithEvents GroupBox37 As GroupBox
    Friend WithEvents Label63 As Label
    Friend WithEvents txtSettingByePoints As TextBox
    Friend WithEvents Label61 As Label
    Friend WithEvents chkAutoAddPartner As CheckBox
    Friend WithEvents panelScoreAutoUpdate As Panel
    Friend WithEvents chkSettingShowProgress As CheckBox
    Friend WithEvents GroupBox38 As GroupBox
    Friend WithEvents lblRecoveryFile As Label
End Class
