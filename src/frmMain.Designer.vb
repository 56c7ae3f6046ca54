Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.PauseTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CurrentTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.HTML_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.progressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TourneyTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RoundTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblTableDebug = New System.Windows.Forms.Label()
        Me.cmdValidateScore = New System.Windows.Forms.Button()
        Me.txtDebugOppo2 = New System.Windows.Forms.TextBox()
        Me.txtDebugOppo1 = New System.Windows.Forms.TextBox()
        Me.txtDebugPartner = New System.Windows.Forms.TextBox()
        Me.txtDebugPlayer = New System.Windows.Forms.TextBox()
        Me.cmbDebugPlorte = New System.Windows.Forms.ComboBox()
        Me.cmbDebugTable = New System.Windows.Forms.ComboBox()
        Me.cmbDebugRound = New System.Windows.Forms.ComboBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.optEnterMethodDebug = New System.Windows.Forms.RadioButton()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lvGameDetail = New System.Windows.Forms.ListView()
        Me.lblTimerEmail = New System.Windows.Forms.LinkLabel()
        Me.frmDebug = New System.Windows.Forms.GroupBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbDetails = New System.Windows.Forms.TabPage()
        Me.lvLottoView = New System.Windows.Forms.ListView()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.tbLotto = New System.Windows.Forms.TabPage()
        Me.DrawnCard16 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard15 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard14 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard13 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard12 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard11 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard10 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard09 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard08 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard07 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard06 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard05 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard04 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard03 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard02 = New System.Windows.Forms.PictureBox()
        Me.DrawnCard01 = New System.Windows.Forms.PictureBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lvBumpView = New System.Windows.Forms.ListView()
        Me.frmResultsBumps = New System.Windows.Forms.GroupBox()
        Me.tbBumps = New System.Windows.Forms.TabPage()
        Me.tbTimer = New System.Windows.Forms.TabPage()
        Me.EuchreDudeTimer = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtStartTime = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPauseElapsed = New System.Windows.Forms.TextBox()
        Me.lblElapsedTime = New System.Windows.Forms.TextBox()
        Me.lblFinishTime = New System.Windows.Forms.TextBox()
        Me.lblAvgRound = New System.Windows.Forms.TextBox()
        Me.lblRoundElapsed = New System.Windows.Forms.TextBox()
        Me.cmdPause = New System.Windows.Forms.Button()
        Me.cmdTourneyStart = New System.Windows.Forms.Button()
        Me.lbltwTotalPayout = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lbLottoMatch = New System.Windows.Forms.ListBox()
        Me.LottoCard02 = New System.Windows.Forms.PictureBox()
        Me.chkDrawJoker = New System.Windows.Forms.CheckBox()
        Me.LottoCard07 = New System.Windows.Forms.PictureBox()
        Me.LottoCard01 = New System.Windows.Forms.PictureBox()
        Me.tbLottoDraw = New System.Windows.Forms.TabPage()
        Me.LottoCard15 = New System.Windows.Forms.PictureBox()
        Me.LottoCard09 = New System.Windows.Forms.PictureBox()
        Me.LottoCard10 = New System.Windows.Forms.PictureBox()
        Me.LottoCard11 = New System.Windows.Forms.PictureBox()
        Me.LottoCard16 = New System.Windows.Forms.PictureBox()
        Me.LottoCard14 = New System.Windows.Forms.PictureBox()
        Me.LottoCard12 = New System.Windows.Forms.PictureBox()
        Me.LottoCard13 = New System.Windows.Forms.PictureBox()
        Me.btnResetLotto = New System.Windows.Forms.Button()
        Me.LottoCard03 = New System.Windows.Forms.PictureBox()
        Me.btnDrawCard = New System.Windows.Forms.Button()
        Me.LottoCard08 = New System.Windows.Forms.PictureBox()
        Me.LottoCard06 = New System.Windows.Forms.PictureBox()
        Me.LottoCard04 = New System.Windows.Forms.PictureBox()
        Me.LottoCard05 = New System.Windows.Forms.PictureBox()
        Me.labeltotalpayout = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.chkDropCents = New System.Windows.Forms.CheckBox()
        Me.lvWinnerView = New System.Windows.Forms.ListView()
        Me.frmPartnerScore = New System.Windows.Forms.GroupBox()
        Me.ComboScorePartner = New System.Windows.Forms.ComboBox()
        Me.lblPartnerName = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.boxOweOppo = New System.Windows.Forms.GroupBox()
        Me.lblTotalFeeOppo2 = New System.Windows.Forms.Label()
        Me.lblTotalFeeOppo1 = New System.Windows.Forms.Label()
        Me.checkPaidOppo1 = New System.Windows.Forms.CheckBox()
        Me.checkPaidOppo2 = New System.Windows.Forms.CheckBox()
        Me.boxCumOppo = New System.Windows.Forms.GroupBox()
        Me.lblTotalScoreOppo2 = New System.Windows.Forms.Label()
        Me.lblTotalScoreOppo1 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ComboLonesOppo2 = New System.Windows.Forms.ComboBox()
        Me.ComboWoodsOppo2 = New System.Windows.Forms.ComboBox()
        Me.ComboBumpsOppo2 = New System.Windows.Forms.ComboBox()
        Me.ComboLonesOppo1 = New System.Windows.Forms.ComboBox()
        Me.ComboWoodsOppo1 = New System.Windows.Forms.ComboBox()
        Me.ComboBumpsOppo1 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.boxCumPartner = New System.Windows.Forms.GroupBox()
        Me.lblTotalScorePartner = New System.Windows.Forms.Label()
        Me.ComboLonesPartner = New System.Windows.Forms.ComboBox()
        Me.ComboWoodsPartner = New System.Windows.Forms.ComboBox()
        Me.ComboBumpsPartner = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblTotalFeePartner = New System.Windows.Forms.Label()
        Me.checkPaidPartner = New System.Windows.Forms.CheckBox()
        Me.frmPartner = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblOppo1Name = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblOppo2Name = New System.Windows.Forms.Label()
        Me.ComboScoreOppo2 = New System.Windows.Forms.ComboBox()
        Me.ComboScoreOppo1 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lvLoneView = New System.Windows.Forms.ListView()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.lvTourneyPayout = New System.Windows.Forms.ListView()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.lblResultJackpot = New System.Windows.Forms.Label()
        Me.lblResultsJackpot = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lvJackpotDetail = New System.Windows.Forms.ListView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.tbWinner = New System.Windows.Forms.TabPage()
        Me.TabCtrlWinners = New System.Windows.Forms.TabControl()
        Me.tbResults = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdMoreLess = New System.Windows.Forms.Button()
        Me.comboSelectRnd = New System.Windows.Forms.ComboBox()
        Me.lblScoresEmail = New System.Windows.Forms.LinkLabel()
        Me.EuchreDudeScores = New System.Windows.Forms.PictureBox()
        Me.lblScoreVersion = New System.Windows.Forms.Label()
        Me.lblTotalRounds = New System.Windows.Forms.Label()
        Me.lblCurrentRound = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lbllblCurRound = New System.Windows.Forms.Label()
        Me.lblTotalPlayers = New System.Windows.Forms.Label()
        Me.lblDashboardPlort = New System.Windows.Forms.Label()
        Me.lblTourneyTitle = New System.Windows.Forms.Label()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.lblEstFinish = New System.Windows.Forms.Label()
        Me.lblEstFinishLabel = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.cmdbannerStartTimer = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblDebugLog = New System.Windows.Forms.Label()
        Me.btnDebugLog = New System.Windows.Forms.Button()
        Me.btnClearLog = New System.Windows.Forms.Button()
        Me.chkPrefTips = New System.Windows.Forms.CheckBox()
        Me.EnableButton = New System.Windows.Forms.Button()
        Me.DisableButton = New System.Windows.Forms.Button()
        Me.lbDebug = New System.Windows.Forms.ListBox()
        Me.xmlBrowser = New System.Windows.Forms.WebBrowser()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.comboPrefHuntMax = New System.Windows.Forms.ComboBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.chkSettingShowProgress = New System.Windows.Forms.CheckBox()
        Me.chkSettingShowLotto = New System.Windows.Forms.CheckBox()
        Me.chkSettingShowBumps = New System.Windows.Forms.CheckBox()
        Me.tbUserSettings = New System.Windows.Forms.TabPage()
        Me.PropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.SettingsGroup = New System.Windows.Forms.GroupBox()
        Me.tbDebug = New System.Windows.Forms.TabPage()
        Me.tbSystem = New System.Windows.Forms.TabPage()
        Me.lblCurrentTime = New System.Windows.Forms.Label()
        Me.lblJackPot = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lblDashJpotTitle = New System.Windows.Forms.Label()
        Me.lblLorroren_Leader = New System.Windows.Forms.LinkLabel()
        Me.cmdBrowser = New System.Windows.Forms.Button()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.optEnterMethodTable = New System.Windows.Forms.RadioButton()
        Me.frameEnterScore = New System.Windows.Forms.GroupBox()
        Me.optEnterMethodName = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GradientColor2 = New System.Windows.Forms.PictureBox()
        Me.GradientColor1 = New System.Windows.Forms.PictureBox()
        Me.frame_pref_colors = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnColorRefresh = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.comboColor2 = New System.Windows.Forms.ComboBox()
        Me.comboColor1 = New System.Windows.Forms.ComboBox()
        Me.frameGradient = New System.Windows.Forms.GroupBox()
        Me.frameColorTheme = New System.Windows.Forms.GroupBox()
        Me.pictureboxCustom2 = New System.Windows.Forms.PictureBox()
        Me.pictureboxCustom1 = New System.Windows.Forms.PictureBox()
        Me.RadioCustom = New System.Windows.Forms.RadioButton()
        Me.RadioMountain = New System.Windows.Forms.RadioButton()
        Me.pictureBoxMountain2 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxMountain1 = New System.Windows.Forms.PictureBox()
        Me.RadioCountry = New System.Windows.Forms.RadioButton()
        Me.pictureBoxCountry2 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxCountry1 = New System.Windows.Forms.PictureBox()
        Me.RadioUrban = New System.Windows.Forms.RadioButton()
        Me.pictureBoxUrban2 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxUrban1 = New System.Windows.Forms.PictureBox()
        Me.RadioGraybar = New System.Windows.Forms.RadioButton()
        Me.pictureBoxGraybar2 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxGraybar1 = New System.Windows.Forms.PictureBox()
        Me.RadioOcean = New System.Windows.Forms.RadioButton()
        Me.pictureBoxOcean2 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxOcean1 = New System.Windows.Forms.PictureBox()
        Me.RadioDesert = New System.Windows.Forms.RadioButton()
        Me.pictureBoxDesert2 = New System.Windows.Forms.PictureBox()
        Me.pictureBoxDesert1 = New System.Windows.Forms.PictureBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.ProgressBarColor1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ProgressBarColor2 = New System.Windows.Forms.PictureBox()
        Me.tbColorsSettings = New System.Windows.Forms.TabPage()
        Me.TabCtrlSettings = New System.Windows.Forms.TabControl()
        Me.tbScoreSettings = New System.Windows.Forms.TabPage()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtSettingByePoints = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblDataLocation = New System.Windows.Forms.Label()
        Me.btnDataLocation = New System.Windows.Forms.Button()
        Me.tbpref = New System.Windows.Forms.TabPage()
        Me.OpponentGroupBox = New System.Windows.Forms.GroupBox()
        Me.percentTotal01 = New System.Windows.Forms.Label()
        Me.btnHelpPercent = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.lblPercentExplain = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.percent0101 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.percentTotal02 = New System.Windows.Forms.Label()
        Me.percent0202 = New System.Windows.Forms.NumericUpDown()
        Me.percent0201 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.percentTotal08 = New System.Windows.Forms.Label()
        Me.percent0808 = New System.Windows.Forms.NumericUpDown()
        Me.percent0807 = New System.Windows.Forms.NumericUpDown()
        Me.percent0806 = New System.Windows.Forms.NumericUpDown()
        Me.percent0805 = New System.Windows.Forms.NumericUpDown()
        Me.percent0804 = New System.Windows.Forms.NumericUpDown()
        Me.percent0803 = New System.Windows.Forms.NumericUpDown()
        Me.percent0802 = New System.Windows.Forms.NumericUpDown()
        Me.percent0801 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.percentTotal07 = New System.Windows.Forms.Label()
        Me.percent0707 = New System.Windows.Forms.NumericUpDown()
        Me.percent0706 = New System.Windows.Forms.NumericUpDown()
        Me.percent0705 = New System.Windows.Forms.NumericUpDown()
        Me.percent0704 = New System.Windows.Forms.NumericUpDown()
        Me.percent0703 = New System.Windows.Forms.NumericUpDown()
        Me.percent0702 = New System.Windows.Forms.NumericUpDown()
        Me.percent0701 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.percentTotal06 = New System.Windows.Forms.Label()
        Me.percent0601 = New System.Windows.Forms.NumericUpDown()
        Me.percent0602 = New System.Windows.Forms.NumericUpDown()
        Me.percent0603 = New System.Windows.Forms.NumericUpDown()
        Me.percent0604 = New System.Windows.Forms.NumericUpDown()
        Me.percent0605 = New System.Windows.Forms.NumericUpDown()
        Me.percent0606 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.percentTotal05 = New System.Windows.Forms.Label()
        Me.percent0501 = New System.Windows.Forms.NumericUpDown()
        Me.percent0502 = New System.Windows.Forms.NumericUpDown()
        Me.percent0503 = New System.Windows.Forms.NumericUpDown()
        Me.percent0504 = New System.Windows.Forms.NumericUpDown()
        Me.percent0505 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.percentTotal04 = New System.Windows.Forms.Label()
        Me.percent0401 = New System.Windows.Forms.NumericUpDown()
        Me.percent0402 = New System.Windows.Forms.NumericUpDown()
        Me.percent0403 = New System.Windows.Forms.NumericUpDown()
        Me.percent0404 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.percentTotal03 = New System.Windows.Forms.Label()
        Me.percent0302 = New System.Windows.Forms.NumericUpDown()
        Me.percent0303 = New System.Windows.Forms.NumericUpDown()
        Me.percent0301 = New System.Windows.Forms.NumericUpDown()
        Me.tbPercent = New System.Windows.Forms.TabPage()
        Me.tbMoney = New System.Windows.Forms.TabPage()
        Me.GroupBox32 = New System.Windows.Forms.GroupBox()
        Me.btnPercentSetup = New System.Windows.Forms.Button()
        Me.lblNetPayout = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.nmPayout8 = New cnumupdwn100()
        Me.nmPayout7 = New cnumupdwn100()
        Me.nmPayout6 = New cnumupdwn100()
        Me.nmPayout5 = New cnumupdwn100()
        Me.nmPayout4 = New cnumupdwn100()
        Me.nmPayout3 = New cnumupdwn100()
        Me.nmPayout2 = New cnumupdwn100()
        Me.nmPayout1 = New cnumupdwn100()
        Me.lblPercent8 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblPercent7 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblPercent6 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblPercent5 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblPercent4 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.lblPercent3 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblPercent2 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lblPercent1 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.cbPayouts = New System.Windows.Forms.ComboBox()
        Me.lblAllocatedPayout = New System.Windows.Forms.Label()
        Me.lblRemainingPayout = New System.Windows.Forms.Label()
        Me.chkDropCentsPO = New System.Windows.Forms.CheckBox()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdResetPayouts = New System.Windows.Forms.Button()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.txtJackpotTitle = New System.Windows.Forms.TextBox()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cbWoodFee = New System.Windows.Forms.ComboBox()
        Me.cbBumpFee = New System.Windows.Forms.ComboBox()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.lblTotalPayout = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.txtExpense = New System.Windows.Forms.TextBox()
        Me.btnExpenses = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cbEntryFee = New System.Windows.Forms.ComboBox()
        Me.tbPayout = New System.Windows.Forms.TabPage()
        Me.tabPayout = New System.Windows.Forms.TabControl()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.cmdSaveAs = New System.Windows.Forms.Button()
        Me.cmdLoad = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdSetAll = New System.Windows.Forms.Button()
        Me.cmdClearAll = New System.Windows.Forms.Button()
        Me.lvEntryFee = New System.Windows.Forms.ListView()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.lblInputFile = New System.Windows.Forms.Label()
        Me.lblInputPath = New System.Windows.Forms.Label()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.grpCollectEntryFee = New System.Windows.Forms.GroupBox()
        Me.frmTournament = New System.Windows.Forms.GroupBox()
        Me.tbLoad = New System.Windows.Forms.TabPage()
        Me.GroupBox38 = New System.Windows.Forms.GroupBox()
        Me.lblRecoveryFile = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tbAlias = New System.Windows.Forms.TabPage()
        Me.lvAlias = New System.Windows.Forms.ListView()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.frmAlias = New System.Windows.Forms.GroupBox()
        Me.lblErrorMsg = New System.Windows.Forms.Label()
        Me.chkPaidAlias = New System.Windows.Forms.CheckBox()
        Me.txtAliasCtrl = New System.Windows.Forms.TextBox()
        Me.cmbPlayerName = New System.Windows.Forms.ComboBox()
        Me.lblPlayerAlias = New System.Windows.Forms.Label()
        Me.lblAliasNames = New System.Windows.Forms.Label()
        Me.tbRoster = New System.Windows.Forms.TabPage()
        Me.lblRosterId = New System.Windows.Forms.Label()
        Me.lbllblRosterId = New System.Windows.Forms.Label()
        Me.lblRosterPlayer = New System.Windows.Forms.Label()
        Me.comboRosterPlayer = New System.Windows.Forms.ComboBox()
        Me.lvRoster = New System.Windows.Forms.ListView()
        Me.tbLeaders = New System.Windows.Forms.TabPage()
        Me.boxSittingOut = New System.Windows.Forms.GroupBox()
        Me.lblSittingOutName3 = New System.Windows.Forms.Label()
        Me.lblSittingOutName2 = New System.Windows.Forms.Label()
        Me.lblSittingOutName1 = New System.Windows.Forms.Label()
        Me.lvLeaderView = New System.Windows.Forms.ListView()
        Me.tbScore = New System.Windows.Forms.TabPage()
        Me.panelScoreAutoUpdate = New System.Windows.Forms.Panel()
        Me.chkAutoAddPartner = New System.Windows.Forms.CheckBox()
        Me.lblScoreNotYetRecorded = New System.Windows.Forms.Label()
        Me.frmPlayer = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblTotalFeePlayer = New System.Windows.Forms.Label()
        Me.checkPaidPlayer = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblTotalScorePlayer = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.comboLonesPlayer = New System.Windows.Forms.ComboBox()
        Me.comboWoodsPlayer = New System.Windows.Forms.ComboBox()
        Me.comboBumpsPlayer = New System.Windows.Forms.ComboBox()
        Me.InnerBoxPlayer = New System.Windows.Forms.GroupBox()
        Me.lblScoresNeeded = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTable = New System.Windows.Forms.Label()
        Me.checkAll = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblPlayer = New System.Windows.Forms.Label()
        Me.comboPlayerName = New System.Windows.Forms.ComboBox()
        Me.comboTableNumber = New System.Windows.Forms.ComboBox()
        Me.comboScorePlayer = New System.Windows.Forms.ComboBox()
        Me.frmOpponent = New System.Windows.Forms.GroupBox()
        Me.mainPanel = New System.Windows.Forms.Panel()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NameEntryModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableEntryModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.frmDebug.SuspendLayout()
        Me.tbDetails.SuspendLayout()
        Me.GroupBox34.SuspendLayout()
        Me.tbLotto.SuspendLayout()
        CType(Me.DrawnCard16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawnCard01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmResultsBumps.SuspendLayout()
        Me.tbBumps.SuspendLayout()
        Me.tbTimer.SuspendLayout()
        CType(Me.EuchreDudeTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.LottoCard02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbLottoDraw.SuspendLayout()
        CType(Me.LottoCard15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LottoCard05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.frmPartnerScore.SuspendLayout()
        Me.boxOweOppo.SuspendLayout()
        Me.boxCumOppo.SuspendLayout()
        Me.boxCumPartner.SuspendLayout()
        Me.frmPartner.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.tbWinner.SuspendLayout()
        Me.TabCtrlWinners.SuspendLayout()
        Me.tbResults.SuspendLayout()
        CType(Me.EuchreDudeScores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox27.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        Me.tbUserSettings.SuspendLayout()
        Me.SettingsGroup.SuspendLayout()
        Me.tbDebug.SuspendLayout()
        Me.tbSystem.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.frameEnterScore.SuspendLayout()
        CType(Me.GradientColor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GradientColor1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frame_pref_colors.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameGradient.SuspendLayout()
        Me.frameColorTheme.SuspendLayout()
        CType(Me.pictureboxCustom2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureboxCustom1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxMountain2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxMountain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxCountry2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxCountry1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxUrban2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxUrban1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxGraybar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxGraybar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxOcean2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxOcean1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxDesert2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxDesert1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBarColor1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ProgressBarColor2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbColorsSettings.SuspendLayout()
        Me.TabCtrlSettings.SuspendLayout()
        Me.tbScoreSettings.SuspendLayout()
        Me.GroupBox37.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tbpref.SuspendLayout()
        Me.OpponentGroupBox.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.percent0101, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.percent0202, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0201, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.percent0808, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0807, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0806, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0805, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0804, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0803, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0802, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0801, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.percent0707, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0706, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0705, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0704, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0703, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0702, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0701, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.percent0601, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0602, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0603, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0604, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0605, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0606, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.percent0501, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0502, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0503, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0504, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0505, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox29.SuspendLayout()
        CType(Me.percent0401, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0402, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0403, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0404, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        CType(Me.percent0302, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0303, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.percent0301, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPercent.SuspendLayout()
        Me.tbMoney.SuspendLayout()
        Me.GroupBox32.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        CType(Me.nmPayout8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPayout7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPayout6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPayout5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPayout4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPayout3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPayout2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        Me.GroupBox25.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.tbPayout.SuspendLayout()
        Me.tabPayout.SuspendLayout()
        Me.GroupBox35.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox26.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.grpCollectEntryFee.SuspendLayout()
        Me.frmTournament.SuspendLayout()
        Me.tbLoad.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tbAlias.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.frmAlias.SuspendLayout()
        Me.tbRoster.SuspendLayout()
        Me.tbLeaders.SuspendLayout()
        Me.boxSittingOut.SuspendLayout()
        Me.tbScore.SuspendLayout()
        Me.panelScoreAutoUpdate.SuspendLayout()
        Me.frmPlayer.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.InnerBoxPlayer.SuspendLayout()
        Me.frmOpponent.SuspendLayout()
        Me.mainPanel.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PauseTimer
        '
        Me.PauseTimer.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'progressTimer
        '
        Me.progressTimer.Interval = 15000
        '
        'TourneyTimer
        '
        Me.TourneyTimer.Interval = 1000
        '
        'RoundTimer
        '
        Me.RoundTimer.Interval = 1000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblTableDebug
        '
        Me.lblTableDebug.AutoSize = True
        Me.lblTableDebug.Location = New System.Drawing.Point(160, 91)
        Me.lblTableDebug.Name = "lblTableDebug"
        Me.lblTableDebug.Size = New System.Drawing.Size(42, 16)
        Me.lblTableDebug.TabIndex = 9
        Me.lblTableDebug.Text = "Table"
        '
        'cmdValidateScore
        '
        Me.cmdValidateScore.Location = New System.Drawing.Point(91, 359)
        Me.cmdValidateScore.Name = "cmdValidateScore"
        Me.cmdValidateScore.Size = New System.Drawing.Size(75, 23)
        Me.cmdValidateScore.TabIndex = 7
        Me.cmdValidateScore.Text = "Button1"
        Me.cmdValidateScore.UseVisualStyleBackColor = True
        '
        'txtDebugOppo2
        '
        Me.txtDebugOppo2.Location = New System.Drawing.Point(85, 320)
        Me.txtDebugOppo2.Name = "txtDebugOppo2"
        Me.txtDebugOppo2.Size = New System.Drawing.Size(100, 22)
        Me.txtDebugOppo2.TabIndex = 6
        '
        'txtDebugOppo1
        '
        Me.txtDebugOppo1.Location = New System.Drawing.Point(85, 277)
        Me.txtDebugOppo1.Name = "txtDebugOppo1"
        Me.txtDebugOppo1.Size = New System.Drawing.Size(100, 22)
        Me.txtDebugOppo1.TabIndex = 5
        '
        'txtDebugPartner
        '
        Me.txtDebugPartner.Location = New System.Drawing.Point(85, 249)
        Me.txtDebugPartner.Name = "txtDebugPartner"
        Me.txtDebugPartner.Size = New System.Drawing.Size(100, 22)
        Me.txtDebugPartner.TabIndex = 4
        '
        'txtDebugPlayer
        '
        Me.txtDebugPlayer.Location = New System.Drawing.Point(85, 186)
        Me.txtDebugPlayer.Name = "txtDebugPlayer"
        Me.txtDebugPlayer.Size = New System.Drawing.Size(100, 22)
        Me.txtDebugPlayer.TabIndex = 3
        '
        'cmbDebugPlorte
        '
        Me.cmbDebugPlorte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDebugPlorte.FormattingEnabled = True
        Me.cmbDebugPlorte.Location = New System.Drawing.Point(91, 154)
        Me.cmbDebugPlorte.Name = "cmbDebugPlorte"
        Me.cmbDebugPlorte.Size = New System.Drawing.Size(94, 24)
        Me.cmbDebugPlorte.TabIndex = 2
        '
        'cmbDebugTable
        '
        Me.cmbDebugTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDebugTable.FormattingEnabled = True
        Me.cmbDebugTable.Location = New System.Drawing.Point(146, 110)
        Me.cmbDebugTable.Name = "cmbDebugTable"
        Me.cmbDebugTable.Size = New System.Drawing.Size(94, 24)
        Me.cmbDebugTable.TabIndex = 1
        '
        'cmbDebugRound
        '
        Me.cmbDebugRound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDebugRound.FormattingEnabled = True
        Me.cmbDebugRound.Location = New System.Drawing.Point(20, 110)
        Me.cmbDebugRound.Name = "cmbDebugRound"
        Me.cmbDebugRound.Size = New System.Drawing.Size(68, 24)
        Me.cmbDebugRound.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RadioButton2)
        Me.GroupBox9.Controls.Add(Me.optEnterMethodDebug)
        Me.GroupBox9.Font = New System.Drawing.Font("Georgia", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(14, 21)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(247, 63)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Enter Score Method"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(105, 21)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(66, 20)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Tables"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'optEnterMethodDebug
        '
        Me.optEnterMethodDebug.AutoSize = True
        Me.optEnterMethodDebug.Location = New System.Drawing.Point(6, 21)
        Me.optEnterMethodDebug.Name = "optEnterMethodDebug"
        Me.optEnterMethodDebug.Size = New System.Drawing.Size(68, 20)
        Me.optEnterMethodDebug.TabIndex = 0
        Me.optEnterMethodDebug.TabStop = True
        Me.optEnterMethodDebug.Text = "Names"
        Me.optEnterMethodDebug.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Silver
        Me.lblVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVersion.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.DarkRed
        Me.lblVersion.Location = New System.Drawing.Point(698, 345)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(205, 34)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Version 3.3"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvGameDetail
        '
        Me.lvGameDetail.Location = New System.Drawing.Point(6, 4)
        Me.lvGameDetail.Name = "lvGameDetail"
        Me.lvGameDetail.ShowItemToolTips = True
        Me.lvGameDetail.Size = New System.Drawing.Size(1178, 469)
        Me.lvGameDetail.TabIndex = 1
        Me.lvGameDetail.UseCompatibleStateImageBehavior = False
        Me.lvGameDetail.View = System.Windows.Forms.View.Details
        '
        'lblTimerEmail
        '
        Me.lblTimerEmail.AutoSize = True
        Me.lblTimerEmail.Location = New System.Drawing.Point(631, 299)
        Me.lblTimerEmail.Name = "lblTimerEmail"
        Me.lblTimerEmail.Size = New System.Drawing.Size(374, 29)
        Me.lblTimerEmail.TabIndex = 0
        Me.lblTimerEmail.TabStop = True
        Me.lblTimerEmail.Text = "Comments: info@tourneyhelp.example"
        '
        'frmDebug
        '
        Me.frmDebug.Controls.Add(Me.lblTableDebug)
        Me.frmDebug.Controls.Add(Me.cmdValidateScore)
        Me.frmDebug.Controls.Add(Me.txtDebugOppo2)
        Me.frmDebug.Controls.Add(Me.txtDebugOppo1)
        Me.frmDebug.Controls.Add(Me.txtDebugPartner)
        Me.frmDebug.Controls.Add(Me.txtDebugPlayer)
        Me.frmDebug.Controls.Add(Me.cmbDebugPlorte)
        Me.frmDebug.Controls.Add(Me.cmbDebugTable)
        Me.frmDebug.Controls.Add(Me.cmbDebugRound)
        Me.frmDebug.Controls.Add(Me.GroupBox9)
        Me.frmDebug.Font = New System.Drawing.Font("Georgia", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmDebug.Location = New System.Drawing.Point(7, 7)
        Me.frmDebug.Name = "frmDebug"
        Me.frmDebug.Size = New System.Drawing.Size(277, 498)
        Me.frmDebug.TabIndex = 7
        Me.frmDebug.TabStop = False
        Me.frmDebug.Text = "Roster"
        Me.frmDebug.Visible = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.DarkRed
        Me.Label32.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label32.Location = New System.Drawing.Point(6, 480)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1174, 35)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Double-Click on Row to view Data in Scorecard Layout"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbDetails
        '
        Me.tbDetails.Controls.Add(Me.Label32)
        Me.tbDetails.Controls.Add(Me.lvGameDetail)
        Me.tbDetails.Location = New System.Drawing.Point(4, 38)
        Me.tbDetails.Name = "tbDetails"
        Me.tbDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDetails.Size = New System.Drawing.Size(1191, 521)
        Me.tbDetails.TabIndex = 5
        Me.tbDetails.Text = "  Details  "
        Me.tbDetails.ToolTipText = "Show Game Details"
        Me.tbDetails.UseVisualStyleBackColor = True
        '
        'lvLottoView
        '
        Me.lvLottoView.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvLottoView.GridLines = True
        Me.lvLottoView.Location = New System.Drawing.Point(6, 25)
        Me.lvLottoView.Name = "lvLottoView"
        Me.lvLottoView.OwnerDraw = True
        Me.lvLottoView.Size = New System.Drawing.Size(1142, 419)
        Me.lvLottoView.TabIndex = 0
        Me.lvLottoView.UseCompatibleStateImageBehavior = False
        Me.lvLottoView.View = System.Windows.Forms.View.Details
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.lvLottoView)
        Me.GroupBox34.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox34.Location = New System.Drawing.Point(6, 49)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(1154, 407)
        Me.GroupBox34.TabIndex = 1
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Lotto"
        '
        'tbLotto
        '
        Me.tbLotto.Controls.Add(Me.DrawnCard16)
        Me.tbLotto.Controls.Add(Me.DrawnCard15)
        Me.tbLotto.Controls.Add(Me.DrawnCard14)
        Me.tbLotto.Controls.Add(Me.DrawnCard13)
        Me.tbLotto.Controls.Add(Me.DrawnCard12)
        Me.tbLotto.Controls.Add(Me.DrawnCard11)
        Me.tbLotto.Controls.Add(Me.DrawnCard10)
        Me.tbLotto.Controls.Add(Me.DrawnCard09)
        Me.tbLotto.Controls.Add(Me.DrawnCard08)
        Me.tbLotto.Controls.Add(Me.DrawnCard07)
        Me.tbLotto.Controls.Add(Me.DrawnCard06)
        Me.tbLotto.Controls.Add(Me.DrawnCard05)
        Me.tbLotto.Controls.Add(Me.DrawnCard04)
        Me.tbLotto.Controls.Add(Me.DrawnCard03)
        Me.tbLotto.Controls.Add(Me.DrawnCard02)
        Me.tbLotto.Controls.Add(Me.DrawnCard01)
        Me.tbLotto.Controls.Add(Me.Label60)
        Me.tbLotto.Controls.Add(Me.GroupBox34)
        Me.tbLotto.Location = New System.Drawing.Point(4, 43)
        Me.tbLotto.Name = "tbLotto"
        Me.tbLotto.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLotto.Size = New System.Drawing.Size(1166, 462)
        Me.tbLotto.TabIndex = 2
        Me.tbLotto.Text = "             Lotto             "
        Me.tbLotto.UseVisualStyleBackColor = True
        '
        'DrawnCard16
        '
        Me.DrawnCard16.Location = New System.Drawing.Point(1085, 6)
        Me.DrawnCard16.Name = "DrawnCard16"
        Me.DrawnCard16.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard16.TabIndex = 18
        Me.DrawnCard16.TabStop = False
        '
        'DrawnCard15
        '
        Me.DrawnCard15.Location = New System.Drawing.Point(1018, 6)
        Me.DrawnCard15.Name = "DrawnCard15"
        Me.DrawnCard15.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard15.TabIndex = 17
        Me.DrawnCard15.TabStop = False
        '
        'DrawnCard14
        '
        Me.DrawnCard14.Location = New System.Drawing.Point(951, 6)
        Me.DrawnCard14.Name = "DrawnCard14"
        Me.DrawnCard14.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard14.TabIndex = 16
        Me.DrawnCard14.TabStop = False
        '
        'DrawnCard13
        '
        Me.DrawnCard13.Location = New System.Drawing.Point(884, 6)
        Me.DrawnCard13.Name = "DrawnCard13"
        Me.DrawnCard13.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard13.TabIndex = 15
        Me.DrawnCard13.TabStop = False
        '
        'DrawnCard12
        '
        Me.DrawnCard12.Location = New System.Drawing.Point(817, 6)
        Me.DrawnCard12.Name = "DrawnCard12"
        Me.DrawnCard12.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard12.TabIndex = 14
        Me.DrawnCard12.TabStop = False
        '
        'DrawnCard11
        '
        Me.DrawnCard11.Location = New System.Drawing.Point(750, 6)
        Me.DrawnCard11.Name = "DrawnCard11"
        Me.DrawnCard11.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard11.TabIndex = 13
        Me.DrawnCard11.TabStop = False
        '
        'DrawnCard10
        '
        Me.DrawnCard10.Location = New System.Drawing.Point(683, 6)
        Me.DrawnCard10.Name = "DrawnCard10"
        Me.DrawnCard10.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard10.TabIndex = 12
        Me.DrawnCard10.TabStop = False
        '
        'DrawnCard09
        '
        Me.DrawnCard09.Location = New System.Drawing.Point(616, 6)
        Me.DrawnCard09.Name = "DrawnCard09"
        Me.DrawnCard09.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard09.TabIndex = 11
        Me.DrawnCard09.TabStop = False
        '
        'DrawnCard08
        '
        Me.DrawnCard08.Location = New System.Drawing.Point(549, 6)
        Me.DrawnCard08.Name = "DrawnCard08"
        Me.DrawnCard08.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard08.TabIndex = 10
        Me.DrawnCard08.TabStop = False
        '
        'DrawnCard07
        '
        Me.DrawnCard07.Location = New System.Drawing.Point(482, 6)
        Me.DrawnCard07.Name = "DrawnCard07"
        Me.DrawnCard07.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard07.TabIndex = 9
        Me.DrawnCard07.TabStop = False
        '
        'DrawnCard06
        '
        Me.DrawnCard06.Location = New System.Drawing.Point(415, 6)
        Me.DrawnCard06.Name = "DrawnCard06"
        Me.DrawnCard06.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard06.TabIndex = 8
        Me.DrawnCard06.TabStop = False
        '
        'DrawnCard05
        '
        Me.DrawnCard05.Location = New System.Drawing.Point(348, 6)
        Me.DrawnCard05.Name = "DrawnCard05"
        Me.DrawnCard05.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard05.TabIndex = 7
        Me.DrawnCard05.TabStop = False
        '
        'DrawnCard04
        '
        Me.DrawnCard04.Location = New System.Drawing.Point(281, 6)
        Me.DrawnCard04.Name = "DrawnCard04"
        Me.DrawnCard04.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard04.TabIndex = 6
        Me.DrawnCard04.TabStop = False
        '
        'DrawnCard03
        '
        Me.DrawnCard03.Location = New System.Drawing.Point(214, 6)
        Me.DrawnCard03.Name = "DrawnCard03"
        Me.DrawnCard03.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard03.TabIndex = 5
        Me.DrawnCard03.TabStop = False
        '
        'DrawnCard02
        '
        Me.DrawnCard02.Location = New System.Drawing.Point(147, 6)
        Me.DrawnCard02.Name = "DrawnCard02"
        Me.DrawnCard02.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard02.TabIndex = 4
        Me.DrawnCard02.TabStop = False
        '
        'DrawnCard01
        '
        Me.DrawnCard01.Location = New System.Drawing.Point(80, 6)
        Me.DrawnCard01.Name = "DrawnCard01"
        Me.DrawnCard01.Size = New System.Drawing.Size(57, 37)
        Me.DrawnCard01.TabIndex = 3
        Me.DrawnCard01.TabStop = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(6, 15)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(68, 18)
        Me.Label60.TabIndex = 2
        Me.Label60.Text = "Drawn:"
        '
        'lvBumpView
        '
        Me.lvBumpView.CheckBoxes = True
        Me.lvBumpView.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvBumpView.Location = New System.Drawing.Point(6, 20)
        Me.lvBumpView.MultiSelect = False
        Me.lvBumpView.Name = "lvBumpView"
        Me.lvBumpView.ShowItemToolTips = True
        Me.lvBumpView.Size = New System.Drawing.Size(1142, 429)
        Me.lvBumpView.TabIndex = 1
        Me.lvBumpView.UseCompatibleStateImageBehavior = False
        Me.lvBumpView.View = System.Windows.Forms.View.Details
        '
        'frmResultsBumps
        '
        Me.frmResultsBumps.BackColor = System.Drawing.Color.Transparent
        Me.frmResultsBumps.Controls.Add(Me.lvBumpView)
        Me.frmResultsBumps.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmResultsBumps.Location = New System.Drawing.Point(6, 6)
        Me.frmResultsBumps.Name = "frmResultsBumps"
        Me.frmResultsBumps.Size = New System.Drawing.Size(1154, 455)
        Me.frmResultsBumps.TabIndex = 3
        Me.frmResultsBumps.TabStop = False
        Me.frmResultsBumps.Text = "Players Who Owe Bump Money"
        '
        'tbBumps
        '
        Me.tbBumps.BackColor = System.Drawing.Color.Transparent
        Me.tbBumps.Controls.Add(Me.frmResultsBumps)
        Me.tbBumps.Location = New System.Drawing.Point(4, 43)
        Me.tbBumps.Name = "tbBumps"
        Me.tbBumps.Padding = New System.Windows.Forms.Padding(3)
        Me.tbBumps.Size = New System.Drawing.Size(1166, 462)
        Me.tbBumps.TabIndex = 1
        Me.tbBumps.Text = "          Bumps          "
        '
        'tbTimer
        '
        Me.tbTimer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTimer.Controls.Add(Me.lblVersion)
        Me.tbTimer.Controls.Add(Me.lblTimerEmail)
        Me.tbTimer.Controls.Add(Me.frmDebug)
        Me.tbTimer.Controls.Add(Me.EuchreDudeTimer)
        Me.tbTimer.Controls.Add(Me.GroupBox1)
        Me.tbTimer.Location = New System.Drawing.Point(4, 38)
        Me.tbTimer.Name = "tbTimer"
        Me.tbTimer.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTimer.Size = New System.Drawing.Size(1191, 521)
        Me.tbTimer.TabIndex = 1
        Me.tbTimer.Text = "  Timer  "
        Me.tbTimer.ToolTipText = "Setup Timer"
        Me.tbTimer.UseVisualStyleBackColor = True
        '
        'EuchreDudeTimer
        '
        Me.EuchreDudeTimer.Enabled = False
        Me.EuchreDudeTimer.Image = CType(resources.GetObject("EuchreDudeTimer.Image"), System.Drawing.Image)
        Me.EuchreDudeTimer.InitialImage = CType(resources.GetObject("EuchreDudeTimer.InitialImage"), System.Drawing.Image)
        Me.EuchreDudeTimer.Location = New System.Drawing.Point(516, 247)
        Me.EuchreDudeTimer.Name = "EuchreDudeTimer"
        Me.EuchreDudeTimer.Size = New System.Drawing.Size(138, 265)
        Me.EuchreDudeTimer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.EuchreDudeTimer.TabIndex = 3
        Me.EuchreDudeTimer.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtStartTime)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblPauseElapsed)
        Me.GroupBox1.Controls.Add(Me.lblElapsedTime)
        Me.GroupBox1.Controls.Add(Me.lblFinishTime)
        Me.GroupBox1.Controls.Add(Me.lblAvgRound)
        Me.GroupBox1.Controls.Add(Me.lblRoundElapsed)
        Me.GroupBox1.Controls.Add(Me.cmdPause)
        Me.GroupBox1.Controls.Add(Me.cmdTourneyStart)
        Me.GroupBox1.Location = New System.Drawing.Point(363, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 239)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tournament Timer"
        '
        'dtStartTime
        '
        Me.dtStartTime.CalendarFont = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtStartTime.CustomFormat = "h:mm tt"
        Me.dtStartTime.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStartTime.Location = New System.Drawing.Point(14, 130)
        Me.dtStartTime.Name = "dtStartTime"
        Me.dtStartTime.ShowUpDown = True
        Me.dtStartTime.Size = New System.Drawing.Size(139, 32)
        Me.dtStartTime.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(309, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 25)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Paused Time"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(161, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 25)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
