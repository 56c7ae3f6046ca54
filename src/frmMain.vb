' Declares the fields of a Windows Forms window as one part of a partial class: some private
' state, three public fields other code can set, and the timers, dialogs, tab pages, list view,
' combo boxes, check boxes, pictures and labels that form its interface. The DesignerGenerated
' attribute marks the class as owned by the Visual Studio form designer. Because every control
' field is declared WithEvents, any method with a Handles clause naming one of them is attached
' whenever that field is assigned and detached from the old object. All fields start as Nothing,
' or zero for value types, until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private, so only code inside frmMain can reach this cSingleton reference; it stays Nothing
    ''' until assigned.
    ''' </summary>
    Private _Singleton As cSingleton
    ''' <summary>
    ''' Public and not WithEvents, so events raised by this DlgTips instance reach the form only
    ''' through handlers attached with AddHandler.
    ''' </summary>
    Public DialogTips As DlgTips
    ''' <summary>
    ''' A plain public Integer that any code may overwrite. It reads as 0 until something stores a
    ''' value.
    ''' </summary>
    Public _frmEnterScoreHeight_Orig As Integer


#Region "Initializations"
    ''' <summary>
    ''' Rectangle is a structure, so before assignment this holds X, Y, Width and Height all equal
    ''' to 0 rather than Nothing.
    ''' </summary>
    Private tabRect As Rectangle

    'help dialog

#End Region

    ''' <summary>
    ''' Container slot for non-visual components such as timers and dialogs, which are not children
    ''' of any control.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Five Timer fields follow. A WinForms Timer raises Tick on the UI thread only while Enabled
    ''' is True, so Tick handlers may touch these controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents PauseTimer As System.Windows.Forms.Timer
    Friend WithEvents CurrentTimer As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents HTML_Timer As System.Windows.Forms.Timer
    Friend WithEvents progressTimer As System.Windows.Forms.Timer
    Friend WithEvents TourneyTimer As System.Windows.Forms.Timer
    Friend WithEvents RoundTimer As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' ErrorProvider shows an error icon beside a control only after SetError is called on it with
    ''' a non-empty message.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tbLoad As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox35 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents lblInputFile As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents lblInputPath As System.Windows.Forms.Label
    Friend WithEvents grpCollectEntryFee As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSetAll As System.Windows.Forms.Button
    Friend WithEvents cmdClearAll As System.Windows.Forms.Button
    ''' <summary>
    ''' Entry-fee ListView that sits between cmdSetAll and cmdClearAll. Button handlers that change
    ''' it raise its item events through WithEvents.
    ''' </summary>
    Friend WithEvents lvEntryFee As System.Windows.Forms.ListView
    Friend WithEvents frmTournament As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSaveAs As System.Windows.Forms.Button
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents tbPayout As System.Windows.Forms.TabPage
    Friend WithEvents tabPayout As System.Windows.Forms.TabControl
    Friend WithEvents tbMoney As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents txtJackpotTitle As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox33 As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' cbWoodFee, cbBumpFee and cbEntryFee are combo boxes, so each fee arrives as text or a
    ''' selected item and must be parsed before any arithmetic.
    ''' </summary>
    Friend WithEvents cbWoodFee As System.Windows.Forms.ComboBox
    Friend WithEvents cbBumpFee As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalPayout As System.Windows.Forms.Label
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents txtExpense As System.Windows.Forms.TextBox
    Friend WithEvents btnExpenses As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cbEntryFee As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' CheckBox raises CheckedChanged on every toggle, including toggles made in code, so handlers
    ''' can run again when code sets Checked.
    ''' </summary>
    Friend WithEvents checkAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblPlayer As System.Windows.Forms.Label
    Friend WithEvents comboPlayerName As System.Windows.Forms.ComboBox
    Friend WithEvents comboTableNumber As System.Windows.Forms.ComboBox
    Friend WithEvents comboScorePlayer As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Opponent group: two side-by-side sets of controls, suffixed Oppo1 and Oppo2, each with fee
    ''' and paid controls, a cumulative score label and per-game combos.
    ''' </summary>
    Friend WithEvents frmOpponent As System.Windows.Forms.GroupBox
    Friend WithEvents boxOweOppo As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalFeeOppo2 As System.Windows.Forms.Label
    Friend WithEvents lblTotalFeeOppo1 As System.Windows.Forms.Label
    Friend WithEvents checkPaidOppo1 As System.Windows.Forms.CheckBox
    Friend WithEvents checkPaidOppo2 As System.Windows.Forms.CheckBox
    Friend WithEvents boxCumOppo As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalScoreOppo2 As System.Windows.Forms.Label
    Friend WithEvents lblTotalScoreOppo1 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each opponent has its own lones, woods and bumps combos. Handlers keyed to one suffix do not
    ''' see the other opponent's changes.
    ''' </summary>
    Friend WithEvents ComboLonesOppo2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboWoodsOppo2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBumpsOppo2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboLonesOppo1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboWoodsOppo1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBumpsOppo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents OpponentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    ''' <summary>
    ''' Per-game score pickers for the two opponents, paired with the name labels lblOppo1Name and
    ''' lblOppo2Name.
    ''' </summary>
    Friend WithEvents ComboScoreOppo2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboScoreOppo1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblOppo2Name As System.Windows.Forms.Label
    Friend WithEvents lblOppo1Name As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    ''' <summary>
    ''' Partner group mirrors one opponent set, with fee, paid and cumulative-score controls, but
    ''' its only per-game combo declared here is ComboLonesPartner.
    ''' </summary>
    Friend WithEvents frmPartner As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalFeePartner As System.Windows.Forms.Label
    Friend WithEvents checkPaidPartner As System.Windows.Forms.CheckBox
    Friend WithEvents boxCumPartner As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalScorePartner As System.Windows.Forms.Label
    Friend WithEvents ComboLonesPartner As System.Windows.Forms.ComboBox
    Friend WithEvents BravaDorScores As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A LinkLabel raises LinkClicked rather than acting as a hyperlink by itself, so clicking it
    ''' does nothing unless a handler is attached.
    ''' </summary>
    Friend WithEvents lblLorroren_Leader As System.Windows.Forms.LinkLabel

End Class
