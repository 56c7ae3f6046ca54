Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        Me.lblEstFinish.Visible = False
        '
        'lblEstFinishLabel
        '
        Me.lblEstFinishLabel.AutoSize = True
        Me.lblEstFinishLabel.Font = New System.Drawing.Font("Georgia", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstFinishLabel.Location = New System.Drawing.Point(6, 74)
        Me.lblEstFinishLabel.Name = "lblEstFinishLabel"
        Me.lblEstFinishLabel.Size = New System.Drawing.Size(83, 18)
        Me.lblEstFinishLabel.TabIndex = 4
        Me.lblEstFinishLabel.Text = "Est. Finish:"
        Me.lblEstFinishLabel.Visible = False
        '
        'lblCode
        '
        Me.lblCode.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCode.ForeColor = System.Drawing.Color.DarkRed
        Me.lblCode.Location = New System.Drawing.Point(13, 36)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(149, 25)
        Me.lblCode.TabIndex = 3
        Me.lblCode.Text = "Code"
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdbannerStartTimer
        '
        Me.cmdbannerStartTimer.BackColor = System.Drawing.Color.Red
        Me.cmdbannerStartTimer.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdbannerStartTimer.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.cmdbannerStartTimer.Location = New System.Drawing.Point(4, 67)
        Me.cmdbannerStartTimer.Name = "cmdbannerStartTimer"
        Me.cmdbannerStartTimer.Size = New System.Drawing.Size(166, 30)
        Me.cmdbannerStartTimer.TabIndex = 0
        Me.cmdbannerStartTimer.TabStop = False
        Me.cmdbannerStartTimer.Text = "Start Timer"
        Me.cmdbannerStartTimer.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(7, 12)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(161, 22)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Score Sheet Code"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDebugLog
        '
        Me.lblDebugLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebugLog.Location = New System.Drawing.Point(564, 473)
        Me.lblDebugLog.Name = "lblDebugLog"
        Me.lblDebugLog.Size = New System.Drawing.Size(623, 43)
        Me.lblDebugLog.TabIndex = 32
        '
        'btnDebugLog
        '
        Me.btnDebugLog.Location = New System.Drawing.Point(487, 473)
        Me.btnDebugLog.Name = "btnDebugLog"
        Me.btnDebugLog.Size = New System.Drawing.Size(75, 43)
        Me.btnDebugLog.TabIndex = 3
        Me.btnDebugLog.Text = "Log"
        Me.btnDebugLog.UseVisualStyleBackColor = True
        '
        'btnClearLog
        '
        Me.btnClearLog.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearLog.Location = New System.Drawing.Point(487, 3)
        Me.btnClearLog.Name = "btnClearLog"
        Me.btnClearLog.Size = New System.Drawing.Size(73, 47)
        Me.btnClearLog.TabIndex = 0
        Me.btnClearLog.Text = "Clear Log"
        Me.btnClearLog.UseVisualStyleBackColor = True
        '
        'chkPrefTips
        '
        Me.chkPrefTips.AutoSize = True
        Me.chkPrefTips.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrefTips.Location = New System.Drawing.Point(16, 35)
        Me.chkPrefTips.Name = "chkPrefTips"
        Me.chkPrefTips.Size = New System.Drawing.Size(200, 27)
        Me.chkPrefTips.TabIndex = 0
        Me.chkPrefTips.Text = "Show Tip of the Day"
        Me.chkPrefTips.UseVisualStyleBackColor = True
        '
        'EnableButton
        '
        Me.EnableButton.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableButton.Location = New System.Drawing.Point(487, 109)
        Me.EnableButton.Name = "EnableButton"
        Me.EnableButton.Size = New System.Drawing.Size(73, 47)
        Me.EnableButton.TabIndex = 2
        Me.EnableButton.Text = "Enable"
        Me.EnableButton.UseVisualStyleBackColor = True
        '
        'DisableButton
        '
        Me.DisableButton.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisableButton.Location = New System.Drawing.Point(487, 56)
        Me.DisableButton.Name = "DisableButton"
        Me.DisableButton.Size = New System.Drawing.Size(73, 47)
        Me.DisableButton.TabIndex = 1
        Me.DisableButton.Text = "Disable"
        Me.DisableButton.UseVisualStyleBackColor = True
        '
        'lbDebug
        '
        Me.lbDebug.FormattingEnabled = True
        Me.lbDebug.ItemHeight = 29
        Me.lbDebug.Location = New System.Drawing.Point(564, 3)
        Me.lbDebug.Name = "lbDebug"
        Me.lbDebug.Size = New System.Drawing.Size(623, 468)
        Me.lbDebug.TabIndex = 3
        '
        'xmlBrowser
        '
        Me.xmlBrowser.Dock = System.Windows.Forms.DockStyle.Left
        Me.xmlBrowser.Location = New System.Drawing.Point(0, 0)
        Me.xmlBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.xmlBrowser.Name = "xmlBrowser"
        Me.xmlBrowser.Size = New System.Drawing.Size(482, 521)
        Me.xmlBrowser.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(10, 27)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(364, 37)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Max Players to display 'In The Hunt':"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comboPrefHuntMax
        '
        Me.comboPrefHuntMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPrefHuntMax.FormattingEnabled = True
        Me.comboPrefHuntMax.Location = New System.Drawing.Point(376, 29)
        Me.comboPrefHuntMax.MaxDropDownItems = 10
        Me.comboPrefHuntMax.Name = "comboPrefHuntMax"
        Me.comboPrefHuntMax.Size = New System.Drawing.Size(57, 33)
        Me.comboPrefHuntMax.TabIndex = 1
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.GroupBox36)
        Me.GroupBox23.Controls.Add(Me.chkPrefTips)
        Me.GroupBox23.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox23.Location = New System.Drawing.Point(20, 20)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(1120, 398)
        Me.GroupBox23.TabIndex = 0
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Settings"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.chkSettingShowProgress)
        Me.GroupBox36.Controls.Add(Me.chkSettingShowLotto)
        Me.GroupBox36.Controls.Add(Me.Label43)
        Me.GroupBox36.Controls.Add(Me.chkSettingShowBumps)
        Me.GroupBox36.Controls.Add(Me.comboPrefHuntMax)
        Me.GroupBox36.Location = New System.Drawing.Point(16, 68)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(914, 279)
        Me.GroupBox36.TabIndex = 5
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "Dual Monitor"
        '
        'chkSettingShowProgress
        '
        Me.chkSettingShowProgress.AutoSize = True
        Me.chkSettingShowProgress.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSettingShowProgress.Location = New System.Drawing.Point(15, 68)
        Me.chkSettingShowProgress.Name = "chkSettingShowProgress"
        Me.chkSettingShowProgress.Size = New System.Drawing.Size(349, 27)
        Me.chkSettingShowProgress.TabIndex = 6
        Me.chkSettingShowProgress.Text = "Show Progressbar on Second Monitor"
        Me.chkSettingShowProgress.UseVisualStyleBackColor = True
        '
        'chkSettingShowLotto
        '
        Me.chkSettingShowLotto.AutoSize = True
        Me.chkSettingShowLotto.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSettingShowLotto.Location = New System.Drawing.Point(15, 134)
        Me.chkSettingShowLotto.Name = "chkSettingShowLotto"
        Me.chkSettingShowLotto.Size = New System.Drawing.Size(292, 27)
        Me.chkSettingShowLotto.TabIndex = 5
        Me.chkSettingShowLotto.Text = "Show Lotto on Second Monitor"
        Me.chkSettingShowLotto.UseVisualStyleBackColor = True
        '
        'chkSettingShowBumps
        '
        Me.chkSettingShowBumps.AutoSize = True
        Me.chkSettingShowBumps.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSettingShowBumps.Location = New System.Drawing.Point(15, 101)
        Me.chkSettingShowBumps.Name = "chkSettingShowBumps"
        Me.chkSettingShowBumps.Size = New System.Drawing.Size(395, 27)
        Me.chkSettingShowBumps.TabIndex = 4
        Me.chkSettingShowBumps.Text = "Show 'Bumps' && 'Lones' on Second Monitor"
        Me.chkSettingShowBumps.UseVisualStyleBackColor = True
        '
        'tbUserSettings
        '
        Me.tbUserSettings.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbUserSettings.Controls.Add(Me.GroupBox23)
        Me.tbUserSettings.Location = New System.Drawing.Point(4, 41)
        Me.tbUserSettings.Name = "tbUserSettings"
        Me.tbUserSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbUserSettings.Size = New System.Drawing.Size(1161, 441)
        Me.tbUserSettings.TabIndex = 3
        Me.tbUserSettings.Text = "User Settings"
        '
        'PropertyGrid
        '
        Me.PropertyGrid.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid.LineColor = System.Drawing.SystemColors.ControlDark
        Me.PropertyGrid.Location = New System.Drawing.Point(3, 27)
        Me.PropertyGrid.Name = "PropertyGrid"
        Me.PropertyGrid.Size = New System.Drawing.Size(771, 376)
        Me.PropertyGrid.TabIndex = 0
        '
        'SettingsGroup
        '
        Me.SettingsGroup.Controls.Add(Me.PropertyGrid)
        Me.SettingsGroup.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsGroup.Location = New System.Drawing.Point(20, 20)
        Me.SettingsGroup.Name = "SettingsGroup"
        Me.SettingsGroup.Size = New System.Drawing.Size(777, 406)
        Me.SettingsGroup.TabIndex = 0
        Me.SettingsGroup.TabStop = False
        Me.SettingsGroup.Text = "Settings"
        '
        'tbDebug
        '
        Me.tbDebug.Controls.Add(Me.lblDebugLog)
        Me.tbDebug.Controls.Add(Me.btnDebugLog)
        Me.tbDebug.Controls.Add(Me.btnClearLog)
        Me.tbDebug.Controls.Add(Me.EnableButton)
        Me.tbDebug.Controls.Add(Me.DisableButton)
        Me.tbDebug.Controls.Add(Me.lbDebug)
        Me.tbDebug.Controls.Add(Me.xmlBrowser)
        Me.tbDebug.ContextMenuStrip = Me.ContextMenuStrip1
        Me.tbDebug.Location = New System.Drawing.Point(4, 38)
        Me.tbDebug.Name = "tbDebug"
        Me.tbDebug.Size = New System.Drawing.Size(1191, 521)
        Me.tbDebug.TabIndex = 8
        Me.tbDebug.Text = "  Debug  "
        Me.tbDebug.ToolTipText = "Debug Panel"
        Me.tbDebug.UseVisualStyleBackColor = True
        '
        'tbSystem
        '
        Me.tbSystem.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbSystem.Controls.Add(Me.SettingsGroup)
        Me.tbSystem.Location = New System.Drawing.Point(4, 41)
        Me.tbSystem.Name = "tbSystem"
        Me.tbSystem.Size = New System.Drawing.Size(1161, 441)
        Me.tbSystem.TabIndex = 2
        Me.tbSystem.Text = "System Settings"
        '
        'lblCurrentTime
        '
        Me.lblCurrentTime.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentTime.Location = New System.Drawing.Point(67, 75)
        Me.lblCurrentTime.Name = "lblCurrentTime"
        Me.lblCurrentTime.Size = New System.Drawing.Size(78, 19)
        Me.lblCurrentTime.TabIndex = 30
        Me.lblCurrentTime.Text = "00:00"
        Me.lblCurrentTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJackPot
        '
        Me.lblJackPot.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJackPot.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblJackPot.Location = New System.Drawing.Point(3, 36)
        Me.lblJackPot.Name = "lblJackPot"
        Me.lblJackPot.Size = New System.Drawing.Size(161, 25)
        Me.lblJackPot.TabIndex = 8
        Me.lblJackPot.Text = "$0.00"
        Me.lblJackPot.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Georgia", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(15, 75)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(47, 18)
        Me.Label46.TabIndex = 6
        Me.Label46.Text = "Time:"
        '
        'lblDashJpotTitle
        '
        Me.lblDashJpotTitle.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDashJpotTitle.Location = New System.Drawing.Point(3, 12)
        Me.lblDashJpotTitle.Name = "lblDashJpotTitle"
        Me.lblDashJpotTitle.Size = New System.Drawing.Size(161, 26)
        Me.lblDashJpotTitle.TabIndex = 1
        Me.lblDashJpotTitle.Text = "Bump Jackpot"
        Me.lblDashJpotTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLorroren_Leader
        '
        Me.lblLorroren_Leader.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblLorroren_Leader.AutoSize = True
        Me.lblLorroren_Leader.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLorroren_Leader.Location = New System.Drawing.Point(495, 676)
        Me.lblLorroren_Leader.Name = "lblLorroren_Leader"
        Me.lblLorroren_Leader.Size = New System.Drawing.Size(212, 25)
        Me.lblLorroren_Leader.TabIndex = 0
        Me.lblLorroren_Leader.TabStop = True
        Me.lblLorroren_Leader.Text = "www.LorroRen.example"
        '
        'cmdBrowser
        '
        Me.cmdBrowser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowser.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowser.Location = New System.Drawing.Point(933, 674)
        Me.cmdBrowser.Name = "cmdBrowser"
        Me.cmdBrowser.Size = New System.Drawing.Size(259, 33)
        Me.cmdBrowser.TabIndex = 1
        Me.cmdBrowser.TabStop = False
        Me.cmdBrowser.Text = "Update Dual Monitor"
        Me.cmdBrowser.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.lblCurrentTime)
        Me.GroupBox28.Controls.Add(Me.lblJackPot)
        Me.GroupBox28.Controls.Add(Me.Label46)
        Me.GroupBox28.Controls.Add(Me.lblDashJpotTitle)
        Me.GroupBox28.Location = New System.Drawing.Point(5, 0)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(170, 100)
        Me.GroupBox28.TabIndex = 19
        Me.GroupBox28.TabStop = False
        '
        'optEnterMethodTable
        '
        Me.optEnterMethodTable.AutoSize = True
        Me.optEnterMethodTable.Enabled = False
        Me.optEnterMethodTable.Location = New System.Drawing.Point(40, 78)
        Me.optEnterMethodTable.Name = "optEnterMethodTable"
        Me.optEnterMethodTable.Size = New System.Drawing.Size(111, 29)
        Me.optEnterMethodTable.TabIndex = 56
        Me.optEnterMethodTable.Text = "By Table"
        Me.optEnterMethodTable.UseVisualStyleBackColor = True
        Me.optEnterMethodTable.Visible = False
        '
        'frameEnterScore
        '
        Me.frameEnterScore.Controls.Add(Me.optEnterMethodTable)
        Me.frameEnterScore.Controls.Add(Me.optEnterMethodName)
        Me.frameEnterScore.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameEnterScore.Location = New System.Drawing.Point(20, 20)
        Me.frameEnterScore.Name = "frameEnterScore"
        Me.frameEnterScore.Size = New System.Drawing.Size(211, 125)
        Me.frameEnterScore.TabIndex = 25
        Me.frameEnterScore.TabStop = False
        Me.frameEnterScore.Text = "Score Entry Method"
        '
        'optEnterMethodName
        '
        Me.optEnterMethodName.AutoSize = True
        Me.optEnterMethodName.Enabled = False
        Me.optEnterMethodName.Location = New System.Drawing.Point(40, 40)
        Me.optEnterMethodName.Name = "optEnterMethodName"
        Me.optEnterMethodName.Size = New System.Drawing.Size(115, 29)
        Me.optEnterMethodName.TabIndex = 55
        Me.optEnterMethodName.Text = "By Name"
        Me.optEnterMethodName.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(18, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(136, 25)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "(Click on tile)"
        '
        'GradientColor2
        '
        Me.GradientColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GradientColor2.Location = New System.Drawing.Point(85, 74)
        Me.GradientColor2.Name = "GradientColor2"
        Me.GradientColor2.Size = New System.Drawing.Size(40, 40)
        Me.GradientColor2.TabIndex = 11
        Me.GradientColor2.TabStop = False
        '
        'GradientColor1
        '
        Me.GradientColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GradientColor1.Location = New System.Drawing.Point(45, 74)
        Me.GradientColor1.Name = "GradientColor1"
        Me.GradientColor1.Size = New System.Drawing.Size(40, 40)
        Me.GradientColor1.TabIndex = 10
        Me.GradientColor1.TabStop = False
        '
        'frame_pref_colors
        '
        Me.frame_pref_colors.Controls.Add(Me.PictureBox1)
        Me.frame_pref_colors.Controls.Add(Me.btnColorRefresh)
        Me.frame_pref_colors.Controls.Add(Me.PictureBox2)
        Me.frame_pref_colors.Controls.Add(Me.Label10)
        Me.frame_pref_colors.Controls.Add(Me.Label8)
        Me.frame_pref_colors.Controls.Add(Me.comboColor2)
        Me.frame_pref_colors.Controls.Add(Me.comboColor1)
        Me.frame_pref_colors.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame_pref_colors.Location = New System.Drawing.Point(784, 267)
        Me.frame_pref_colors.Name = "frame_pref_colors"
        Me.frame_pref_colors.Size = New System.Drawing.Size(354, 152)
        Me.frame_pref_colors.TabIndex = 25
        Me.frame_pref_colors.TabStop = False
        Me.frame_pref_colors.Text = "Gridview Color Selector"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(305, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 32)
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'btnColorRefresh
        '
        Me.btnColorRefresh.Location = New System.Drawing.Point(30, 106)
        Me.btnColorRefresh.Name = "btnColorRefresh"
        Me.btnColorRefresh.Size = New System.Drawing.Size(295, 35)
        Me.btnColorRefresh.TabIndex = 10
        Me.btnColorRefresh.Text = "Refresh"
        Me.btnColorRefresh.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(305, 68)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(40, 32)
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 25)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Color 2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 25)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Color 1"
        '
        'comboColor2
        '
        Me.comboColor2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboColor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboColor2.FormattingEnabled = True
        Me.comboColor2.Location = New System.Drawing.Point(91, 68)
        Me.comboColor2.Name = "comboColor2"
        Me.comboColor2.Size = New System.Drawing.Size(208, 32)
        Me.comboColor2.TabIndex = 5
        '
        'comboColor1
        '
        Me.comboColor1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.comboColor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboColor1.FormattingEnabled = True
        Me.comboColor1.Location = New System.Drawing.Point(91, 30)
        Me.comboColor1.Name = "comboColor1"
        Me.comboColor1.Size = New System.Drawing.Size(208, 32)
        Me.comboColor1.TabIndex = 4
        '
        'frameGradient
        '
        Me.frameGradient.Controls.Add(Me.Label21)
        Me.frameGradient.Controls.Add(Me.GradientColor2)
        Me.frameGradient.Controls.Add(Me.GradientColor1)
        Me.frameGradient.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameGradient.Location = New System.Drawing.Point(966, 20)
        Me.frameGradient.Name = "frameGradient"
        Me.frameGradient.Size = New System.Drawing.Size(172, 138)
        Me.frameGradient.TabIndex = 24
        Me.frameGradient.TabStop = False
        Me.frameGradient.Text = "Gradient Colors"
        '
        'frameColorTheme
        '
        Me.frameColorTheme.Controls.Add(Me.pictureboxCustom2)
        Me.frameColorTheme.Controls.Add(Me.pictureboxCustom1)
        Me.frameColorTheme.Controls.Add(Me.RadioCustom)
        Me.frameColorTheme.Controls.Add(Me.RadioMountain)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxMountain2)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxMountain1)
        Me.frameColorTheme.Controls.Add(Me.RadioCountry)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxCountry2)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxCountry1)
        Me.frameColorTheme.Controls.Add(Me.RadioUrban)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxUrban2)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxUrban1)
        Me.frameColorTheme.Controls.Add(Me.RadioGraybar)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxGraybar2)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxGraybar1)
        Me.frameColorTheme.Controls.Add(Me.RadioOcean)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxOcean2)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxOcean1)
        Me.frameColorTheme.Controls.Add(Me.RadioDesert)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxDesert2)
        Me.frameColorTheme.Controls.Add(Me.pictureBoxDesert1)
        Me.frameColorTheme.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameColorTheme.Location = New System.Drawing.Point(20, 20)
        Me.frameColorTheme.Name = "frameColorTheme"
        Me.frameColorTheme.Size = New System.Drawing.Size(927, 138)
        Me.frameColorTheme.TabIndex = 23
        Me.frameColorTheme.TabStop = False
        Me.frameColorTheme.Text = "Gridview Color Theme"
        '
        'pictureboxCustom2
        '
        Me.pictureboxCustom2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureboxCustom2.Location = New System.Drawing.Point(736, 74)
        Me.pictureboxCustom2.Name = "pictureboxCustom2"
        Me.pictureboxCustom2.Size = New System.Drawing.Size(40, 40)
        Me.pictureboxCustom2.TabIndex = 42
        Me.pictureboxCustom2.TabStop = False
        '
        'pictureboxCustom1
        '
        Me.pictureboxCustom1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureboxCustom1.Location = New System.Drawing.Point(696, 74)
        Me.pictureboxCustom1.Name = "pictureboxCustom1"
        Me.pictureboxCustom1.Size = New System.Drawing.Size(40, 40)
        Me.pictureboxCustom1.TabIndex = 41
        Me.pictureboxCustom1.TabStop = False
        '
        'RadioCustom
        '
        Me.RadioCustom.AutoSize = True
        Me.RadioCustom.Location = New System.Drawing.Point(696, 39)
        Me.RadioCustom.Name = "RadioCustom"
        Me.RadioCustom.Size = New System.Drawing.Size(230, 29)
        Me.RadioCustom.TabIndex = 6
        Me.RadioCustom.TabStop = True
        Me.RadioCustom.Text = "Custom (Click on tile)"
        Me.RadioCustom.UseVisualStyleBackColor = True
        '
        'RadioMountain
        '
        Me.RadioMountain.AutoSize = True
        Me.RadioMountain.Location = New System.Drawing.Point(441, 39)
        Me.RadioMountain.Name = "RadioMountain"
        Me.RadioMountain.Size = New System.Drawing.Size(120, 29)
        Me.RadioMountain.TabIndex = 4
        Me.RadioMountain.TabStop = True
        Me.RadioMountain.Text = "Mountain"
        Me.RadioMountain.UseVisualStyleBackColor = True
        '
        'pictureBoxMountain2
        '
        Me.pictureBoxMountain2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxMountain2.Location = New System.Drawing.Point(481, 74)
        Me.pictureBoxMountain2.Name = "pictureBoxMountain2"
        Me.pictureBoxMountain2.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxMountain2.TabIndex = 38
        Me.pictureBoxMountain2.TabStop = False
        '
        'pictureBoxMountain1
        '
        Me.pictureBoxMountain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxMountain1.Location = New System.Drawing.Point(441, 74)
        Me.pictureBoxMountain1.Name = "pictureBoxMountain1"
        Me.pictureBoxMountain1.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxMountain1.TabIndex = 37
        Me.pictureBoxMountain1.TabStop = False
        '
        'RadioCountry
        '
        Me.RadioCountry.AutoSize = True
        Me.RadioCountry.Location = New System.Drawing.Point(324, 39)
        Me.RadioCountry.Name = "RadioCountry"
        Me.RadioCountry.Size = New System.Drawing.Size(104, 29)
        Me.RadioCountry.TabIndex = 3
        Me.RadioCountry.TabStop = True
        Me.RadioCountry.Text = "Country"
        Me.RadioCountry.UseVisualStyleBackColor = True
        '
        'pictureBoxCountry2
        '
        Me.pictureBoxCountry2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxCountry2.Location = New System.Drawing.Point(364, 74)
        Me.pictureBoxCountry2.Name = "pictureBoxCountry2"
        Me.pictureBoxCountry2.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxCountry2.TabIndex = 35
        Me.pictureBoxCountry2.TabStop = False
        '
        'pictureBoxCountry1
        '
        Me.pictureBoxCountry1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxCountry1.Location = New System.Drawing.Point(324, 74)
        Me.pictureBoxCountry1.Name = "pictureBoxCountry1"
        Me.pictureBoxCountry1.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxCountry1.TabIndex = 34
        Me.pictureBoxCountry1.TabStop = False
        '
        'RadioUrban
        '
        Me.RadioUrban.AutoSize = True
        Me.RadioUrban.Location = New System.Drawing.Point(221, 39)
        Me.RadioUrban.Name = "RadioUrban"
        Me.RadioUrban.Size = New System.Drawing.Size(90, 29)
        Me.RadioUrban.TabIndex = 2
        Me.RadioUrban.TabStop = True
        Me.RadioUrban.Text = "Urban"
        Me.RadioUrban.UseVisualStyleBackColor = True
        '
        'pictureBoxUrban2
        '
        Me.pictureBoxUrban2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxUrban2.Location = New System.Drawing.Point(261, 74)
        Me.pictureBoxUrban2.Name = "pictureBoxUrban2"
        Me.pictureBoxUrban2.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxUrban2.TabIndex = 32
        Me.pictureBoxUrban2.TabStop = False
        '
        'pictureBoxUrban1
        '
        Me.pictureBoxUrban1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxUrban1.Location = New System.Drawing.Point(221, 74)
        Me.pictureBoxUrban1.Name = "pictureBoxUrban1"
        Me.pictureBoxUrban1.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxUrban1.TabIndex = 31
        Me.pictureBoxUrban1.TabStop = False
        '
        'RadioGraybar
        '
        Me.RadioGraybar.AutoSize = True
        Me.RadioGraybar.Location = New System.Drawing.Point(574, 39)
        Me.RadioGraybar.Name = "RadioGraybar"
        Me.RadioGraybar.Size = New System.Drawing.Size(109, 29)
        Me.RadioGraybar.TabIndex = 5
        Me.RadioGraybar.TabStop = True
        Me.RadioGraybar.Text = "GrayBar"
        Me.RadioGraybar.UseVisualStyleBackColor = True
        '
        'pictureBoxGraybar2
        '
        Me.pictureBoxGraybar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxGraybar2.Location = New System.Drawing.Point(614, 74)
        Me.pictureBoxGraybar2.Name = "pictureBoxGraybar2"
        Me.pictureBoxGraybar2.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxGraybar2.TabIndex = 29
        Me.pictureBoxGraybar2.TabStop = False
        '
        'pictureBoxGraybar1
        '
        Me.pictureBoxGraybar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxGraybar1.Location = New System.Drawing.Point(574, 74)
        Me.pictureBoxGraybar1.Name = "pictureBoxGraybar1"
        Me.pictureBoxGraybar1.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxGraybar1.TabIndex = 28
        Me.pictureBoxGraybar1.TabStop = False
        '
        'RadioOcean
        '
        Me.RadioOcean.AutoSize = True
        Me.RadioOcean.Location = New System.Drawing.Point(119, 39)
        Me.RadioOcean.Name = "RadioOcean"
        Me.RadioOcean.Size = New System.Drawing.Size(89, 29)
        Me.RadioOcean.TabIndex = 1
        Me.RadioOcean.TabStop = True
        Me.RadioOcean.Text = "Ocean"
        Me.RadioOcean.UseVisualStyleBackColor = True
        '
        'pictureBoxOcean2
        '
        Me.pictureBoxOcean2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxOcean2.Location = New System.Drawing.Point(159, 74)
        Me.pictureBoxOcean2.Name = "pictureBoxOcean2"
        Me.pictureBoxOcean2.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxOcean2.TabIndex = 26
        Me.pictureBoxOcean2.TabStop = False
        '
        'pictureBoxOcean1
        '
        Me.pictureBoxOcean1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxOcean1.Location = New System.Drawing.Point(119, 74)
        Me.pictureBoxOcean1.Name = "pictureBoxOcean1"
        Me.pictureBoxOcean1.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxOcean1.TabIndex = 25
        Me.pictureBoxOcean1.TabStop = False
        '
        'RadioDesert
        '
        Me.RadioDesert.AutoSize = True
        Me.RadioDesert.Location = New System.Drawing.Point(15, 39)
        Me.RadioDesert.Name = "RadioDesert"
        Me.RadioDesert.Size = New System.Drawing.Size(91, 29)
        Me.RadioDesert.TabIndex = 0
        Me.RadioDesert.TabStop = True
        Me.RadioDesert.Text = "Desert"
        Me.RadioDesert.UseVisualStyleBackColor = True
        '
        'pictureBoxDesert2
        '
        Me.pictureBoxDesert2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxDesert2.Location = New System.Drawing.Point(55, 74)
        Me.pictureBoxDesert2.Name = "pictureBoxDesert2"
        Me.pictureBoxDesert2.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxDesert2.TabIndex = 23
        Me.pictureBoxDesert2.TabStop = False
        '
        'pictureBoxDesert1
        '
        Me.pictureBoxDesert1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxDesert1.Location = New System.Drawing.Point(15, 74)
        Me.pictureBoxDesert1.Name = "pictureBoxDesert1"
        Me.pictureBoxDesert1.Size = New System.Drawing.Size(40, 40)
        Me.pictureBoxDesert1.TabIndex = 22
        Me.pictureBoxDesert1.TabStop = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(17, 39)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(136, 25)
        Me.Label50.TabIndex = 0
        Me.Label50.Text = "(Click on tile)"
        '
        'ProgressBarColor1
        '
        Me.ProgressBarColor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProgressBarColor1.Location = New System.Drawing.Point(45, 74)
        Me.ProgressBarColor1.Name = "ProgressBarColor1"
        Me.ProgressBarColor1.Size = New System.Drawing.Size(40, 40)
        Me.ProgressBarColor1.TabIndex = 11
        Me.ProgressBarColor1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ProgressBarColor2)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.ProgressBarColor1)
        Me.GroupBox2.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(20, 178)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(172, 138)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Progress Bar"
        '
        'ProgressBarColor2
        '
        Me.ProgressBarColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProgressBarColor2.Location = New System.Drawing.Point(85, 74)
        Me.ProgressBarColor2.Name = "ProgressBarColor2"
        Me.ProgressBarColor2.Size = New System.Drawing.Size(40, 40)
        Me.ProgressBarColor2.TabIndex = 14
        Me.ProgressBarColor2.TabStop = False
        '
        'tbColorsSettings
        '
        Me.tbColorsSettings.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbColorsSettings.Controls.Add(Me.GroupBox2)
        Me.tbColorsSettings.Controls.Add(Me.frame_pref_colors)
        Me.tbColorsSettings.Controls.Add(Me.frameGradient)
        Me.tbColorsSettings.Controls.Add(Me.frameColorTheme)
        Me.tbColorsSettings.Location = New System.Drawing.Point(4, 41)
        Me.tbColorsSettings.Name = "tbColorsSettings"
        Me.tbColorsSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbColorsSettings.Size = New System.Drawing.Size(1161, 462)
        Me.tbColorsSettings.TabIndex = 0
        Me.tbColorsSettings.Text = "Color Settings"
        '
        'TabCtrlSettings
        '
        Me.TabCtrlSettings.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabCtrlSettings.Controls.Add(Me.tbColorsSettings)
        Me.TabCtrlSettings.Controls.Add(Me.tbScoreSettings)
        Me.TabCtrlSettings.Controls.Add(Me.tbSystem)
        Me.TabCtrlSettings.Controls.Add(Me.tbUserSettings)
        Me.TabCtrlSettings.Location = New System.Drawing.Point(11, 7)
        Me.TabCtrlSettings.Name = "TabCtrlSettings"
        Me.TabCtrlSettings.SelectedIndex = 0
        Me.TabCtrlSettings.Size = New System.Drawing.Size(1169, 507)
        Me.TabCtrlSettings.TabIndex = 25
        '
        'tbScoreSettings
        '
        Me.tbScoreSettings.BackColor = System.Drawing.Color.LemonChiffon
        Me.tbScoreSettings.Controls.Add(Me.GroupBox37)
        Me.tbScoreSettings.Controls.Add(Me.GroupBox5)
        Me.tbScoreSettings.Controls.Add(Me.frameEnterScore)
        Me.tbScoreSettings.Location = New System.Drawing.Point(4, 41)
        Me.tbScoreSettings.Name = "tbScoreSettings"
        Me.tbScoreSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tbScoreSettings.Size = New System.Drawing.Size(1161, 441)
        Me.tbScoreSettings.TabIndex = 1
        Me.tbScoreSettings.Text = "Data/Score Settings"
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Label63)
        Me.GroupBox37.Controls.Add(Me.txtSettingByePoints)
        Me.GroupBox37.Controls.Add(Me.Label61)
        Me.GroupBox37.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox37.Location = New System.Drawing.Point(20, 151)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(440, 76)
        Me.GroupBox37.TabIndex = 27
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "Scoring"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(364, 33)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(70, 25)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "Points"
        '
        'txtSettingByePoints
        '
        Me.txtSettingByePoints.Location = New System.Drawing.Point(315, 30)
        Me.txtSettingByePoints.MaxLength = 2
        Me.txtSettingByePoints.Name = "txtSettingByePoints"
        Me.txtSettingByePoints.Size = New System.Drawing.Size(44, 31)
        Me.txtSettingByePoints.TabIndex = 1
        Me.txtSettingByePoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(21, 33)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(290, 25)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Person Sitting out will receive "
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblDataLocation)
        Me.GroupBox5.Controls.Add(Me.btnDataLocation)
        Me.GroupBox5.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(237, 20)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(918, 125)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Data File Location"
        '
        'lblDataLocation
        '
        Me.lblDataLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataLocation.Location = New System.Drawing.Point(6, 78)
        Me.lblDataLocation.Name = "lblDataLocation"
        Me.lblDataLocation.Size = New System.Drawing.Size(906, 33)
        Me.lblDataLocation.TabIndex = 1
        Me.lblDataLocation.Text = "lblDataLocation"
        '
        'btnDataLocation
        '
        Me.btnDataLocation.Location = New System.Drawing.Point(6, 34)
        Me.btnDataLocation.Name = "btnDataLocation"
        Me.btnDataLocation.Size = New System.Drawing.Size(246, 35)
        Me.btnDataLocation.TabIndex = 0
        Me.btnDataLocation.Text = "Choose Location"
        Me.btnDataLocation.UseVisualStyleBackColor = True
        '
        'tbpref
        '
        Me.tbpref.Controls.Add(Me.TabCtrlSettings)
        Me.tbpref.Location = New System.Drawing.Point(4, 38)
        Me.tbpref.Margin = New System.Windows.Forms.Padding(0)
        Me.tbpref.Name = "tbpref"
        Me.tbpref.Size = New System.Drawing.Size(1191, 521)
        Me.tbpref.TabIndex = 7
        Me.tbpref.Text = "  Settings  "
        Me.tbpref.ToolTipText = "Set Preferences"
        Me.tbpref.UseVisualStyleBackColor = True
        '
        'OpponentGroupBox
        '
        Me.OpponentGroupBox.Controls.Add(Me.Label34)
        Me.OpponentGroupBox.Controls.Add(Me.Label36)
        Me.OpponentGroupBox.Controls.Add(Me.ComboScoreOppo2)
        Me.OpponentGroupBox.Controls.Add(Me.ComboScoreOppo1)
        Me.OpponentGroupBox.Controls.Add(Me.lblOppo2Name)
        Me.OpponentGroupBox.Controls.Add(Me.lblOppo1Name)
        Me.OpponentGroupBox.Controls.Add(Me.Label28)
        Me.OpponentGroupBox.Controls.Add(Me.Label31)
        Me.OpponentGroupBox.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpponentGroupBox.Location = New System.Drawing.Point(6, 20)
        Me.OpponentGroupBox.Name = "OpponentGroupBox"
        Me.OpponentGroupBox.Size = New System.Drawing.Size(588, 179)
        Me.OpponentGroupBox.TabIndex = 21
        Me.OpponentGroupBox.TabStop = False
        Me.OpponentGroupBox.Text = "Opponent Round Score"
        '
        'percentTotal01
        '
        Me.percentTotal01.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal01.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentTotal01.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal01.Location = New System.Drawing.Point(24, 61)
        Me.percentTotal01.Name = "percentTotal01"
        Me.percentTotal01.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal01.TabIndex = 1
        Me.percentTotal01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHelpPercent
        '
        Me.btnHelpPercent.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelpPercent.Location = New System.Drawing.Point(26, 415)
        Me.btnHelpPercent.Name = "btnHelpPercent"
        Me.btnHelpPercent.Size = New System.Drawing.Size(88, 33)
        Me.btnHelpPercent.TabIndex = 0
        Me.btnHelpPercent.TabStop = False
        Me.btnHelpPercent.Text = "Help !"
        Me.btnHelpPercent.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApply.Location = New System.Drawing.Point(937, 415)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(103, 33)
        Me.btnApply.TabIndex = 2
        Me.btnApply.TabStop = False
        Me.btnApply.Text = "APPLY %"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefault.Location = New System.Drawing.Point(118, 415)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(171, 33)
        Me.btnDefault.TabIndex = 1
        Me.btnDefault.TabStop = False
        Me.btnDefault.Text = "Reset to Default"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.Location = New System.Drawing.Point(1044, 415)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(103, 33)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.TabStop = False
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'lblPercentExplain
        '
        Me.lblPercentExplain.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercentExplain.Location = New System.Drawing.Point(26, 289)
        Me.lblPercentExplain.Name = "lblPercentExplain"
        Me.lblPercentExplain.Size = New System.Drawing.Size(686, 94)
        Me.lblPercentExplain.TabIndex = 12
        Me.lblPercentExplain.Text = "Use this screen to adjust the default %’s."
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.btnHelpPercent)
        Me.GroupBox6.Controls.Add(Me.btnApply)
        Me.GroupBox6.Controls.Add(Me.btnDefault)
        Me.GroupBox6.Controls.Add(Me.ButtonCancel)
        Me.GroupBox6.Controls.Add(Me.lblPercentExplain)
        Me.GroupBox6.Controls.Add(Me.GroupBox10)
        Me.GroupBox6.Controls.Add(Me.GroupBox11)
        Me.GroupBox6.Controls.Add(Me.GroupBox12)
        Me.GroupBox6.Controls.Add(Me.GroupBox15)
        Me.GroupBox6.Controls.Add(Me.GroupBox18)
        Me.GroupBox6.Controls.Add(Me.GroupBox20)
        Me.GroupBox6.Controls.Add(Me.GroupBox29)
        Me.GroupBox6.Controls.Add(Me.GroupBox30)
        Me.GroupBox6.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1173, 463)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Percentages"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.percentTotal01)
        Me.GroupBox10.Controls.Add(Me.percent0101)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(26, 28)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(106, 112)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "1 Payout"
        '
        'percent0101
        '
        Me.percent0101.Enabled = False
        Me.percent0101.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0101.Location = New System.Drawing.Point(24, 27)
        Me.percent0101.Name = "percent0101"
        Me.percent0101.Size = New System.Drawing.Size(59, 31)
        Me.percent0101.TabIndex = 0
        Me.percent0101.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.percentTotal02)
        Me.GroupBox11.Controls.Add(Me.percent0202)
        Me.GroupBox11.Controls.Add(Me.percent0201)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(171, 28)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(106, 143)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "2 Payouts"
        '
        'percentTotal02
        '
        Me.percentTotal02.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal02.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentTotal02.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal02.Location = New System.Drawing.Point(24, 93)
        Me.percentTotal02.Name = "percentTotal02"
        Me.percentTotal02.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal02.TabIndex = 2
        Me.percentTotal02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'percent0202
        '
        Me.percent0202.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0202.Location = New System.Drawing.Point(24, 60)
        Me.percent0202.Name = "percent0202"
        Me.percent0202.Size = New System.Drawing.Size(59, 31)
        Me.percent0202.TabIndex = 1
        Me.percent0202.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0201
        '
        Me.percent0201.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0201.Location = New System.Drawing.Point(24, 27)
        Me.percent0201.Name = "percent0201"
        Me.percent0201.Size = New System.Drawing.Size(59, 31)
        Me.percent0201.TabIndex = 0
        Me.percent0201.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.percentTotal08)
        Me.GroupBox12.Controls.Add(Me.percent0808)
        Me.GroupBox12.Controls.Add(Me.percent0807)
        Me.GroupBox12.Controls.Add(Me.percent0806)
        Me.GroupBox12.Controls.Add(Me.percent0805)
        Me.GroupBox12.Controls.Add(Me.percent0804)
        Me.GroupBox12.Controls.Add(Me.percent0803)
        Me.GroupBox12.Controls.Add(Me.percent0802)
        Me.GroupBox12.Controls.Add(Me.percent0801)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(1041, 28)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(106, 339)
        Me.GroupBox12.TabIndex = 7
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "8 Payouts"
        '
        'percentTotal08
        '
        Me.percentTotal08.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal08.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentTotal08.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal08.Location = New System.Drawing.Point(24, 291)
        Me.percentTotal08.Name = "percentTotal08"
        Me.percentTotal08.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal08.TabIndex = 8
        Me.percentTotal08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'percent0808
        '
        Me.percent0808.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0808.Location = New System.Drawing.Point(24, 258)
        Me.percent0808.Name = "percent0808"
        Me.percent0808.Size = New System.Drawing.Size(59, 31)
        Me.percent0808.TabIndex = 7
        Me.percent0808.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0807
        '
        Me.percent0807.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0807.Location = New System.Drawing.Point(24, 225)
        Me.percent0807.Name = "percent0807"
        Me.percent0807.Size = New System.Drawing.Size(59, 31)
        Me.percent0807.TabIndex = 6
        Me.percent0807.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0806
        '
        Me.percent0806.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0806.Location = New System.Drawing.Point(24, 192)
        Me.percent0806.Name = "percent0806"
        Me.percent0806.Size = New System.Drawing.Size(59, 31)
        Me.percent0806.TabIndex = 5
        Me.percent0806.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0805
        '
        Me.percent0805.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0805.Location = New System.Drawing.Point(24, 159)
        Me.percent0805.Name = "percent0805"
        Me.percent0805.Size = New System.Drawing.Size(59, 31)
        Me.percent0805.TabIndex = 4
        Me.percent0805.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0804
        '
        Me.percent0804.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0804.Location = New System.Drawing.Point(24, 126)
        Me.percent0804.Name = "percent0804"
        Me.percent0804.Size = New System.Drawing.Size(59, 31)
        Me.percent0804.TabIndex = 3
        Me.percent0804.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0803
        '
        Me.percent0803.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0803.Location = New System.Drawing.Point(24, 93)
        Me.percent0803.Name = "percent0803"
        Me.percent0803.Size = New System.Drawing.Size(59, 31)
        Me.percent0803.TabIndex = 2
        Me.percent0803.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0802
        '
        Me.percent0802.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0802.Location = New System.Drawing.Point(24, 60)
        Me.percent0802.Name = "percent0802"
        Me.percent0802.Size = New System.Drawing.Size(59, 31)
        Me.percent0802.TabIndex = 1
        Me.percent0802.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0801
        '
        Me.percent0801.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0801.Location = New System.Drawing.Point(24, 27)
        Me.percent0801.Name = "percent0801"
        Me.percent0801.Size = New System.Drawing.Size(59, 31)
        Me.percent0801.TabIndex = 0
        Me.percent0801.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.percentTotal07)
        Me.GroupBox15.Controls.Add(Me.percent0707)
        Me.GroupBox15.Controls.Add(Me.percent0706)
        Me.GroupBox15.Controls.Add(Me.percent0705)
        Me.GroupBox15.Controls.Add(Me.percent0704)
        Me.GroupBox15.Controls.Add(Me.percent0703)
        Me.GroupBox15.Controls.Add(Me.percent0702)
        Me.GroupBox15.Controls.Add(Me.percent0701)
        Me.GroupBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.Location = New System.Drawing.Point(896, 28)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(106, 306)
        Me.GroupBox15.TabIndex = 6
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "7 Payouts"
        '
        'percentTotal07
        '
        Me.percentTotal07.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal07.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentTotal07.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal07.Location = New System.Drawing.Point(24, 258)
        Me.percentTotal07.Name = "percentTotal07"
        Me.percentTotal07.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal07.TabIndex = 7
        Me.percentTotal07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'percent0707
        '
        Me.percent0707.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0707.Location = New System.Drawing.Point(24, 225)
        Me.percent0707.Name = "percent0707"
        Me.percent0707.Size = New System.Drawing.Size(59, 31)
        Me.percent0707.TabIndex = 6
        Me.percent0707.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0706
        '
        Me.percent0706.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0706.Location = New System.Drawing.Point(24, 192)
        Me.percent0706.Name = "percent0706"
        Me.percent0706.Size = New System.Drawing.Size(59, 31)
        Me.percent0706.TabIndex = 5
        Me.percent0706.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0705
        '
        Me.percent0705.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0705.Location = New System.Drawing.Point(24, 159)
        Me.percent0705.Name = "percent0705"
        Me.percent0705.Size = New System.Drawing.Size(59, 31)
        Me.percent0705.TabIndex = 4
        Me.percent0705.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0704
        '
        Me.percent0704.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0704.Location = New System.Drawing.Point(24, 126)
        Me.percent0704.Name = "percent0704"
        Me.percent0704.Size = New System.Drawing.Size(59, 31)
        Me.percent0704.TabIndex = 3
        Me.percent0704.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0703
        '
        Me.percent0703.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0703.Location = New System.Drawing.Point(24, 93)
        Me.percent0703.Name = "percent0703"
        Me.percent0703.Size = New System.Drawing.Size(59, 31)
        Me.percent0703.TabIndex = 2
        Me.percent0703.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0702
        '
        Me.percent0702.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0702.Location = New System.Drawing.Point(24, 60)
        Me.percent0702.Name = "percent0702"
        Me.percent0702.Size = New System.Drawing.Size(59, 31)
        Me.percent0702.TabIndex = 1
        Me.percent0702.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0701
        '
        Me.percent0701.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0701.Location = New System.Drawing.Point(24, 27)
        Me.percent0701.Name = "percent0701"
        Me.percent0701.Size = New System.Drawing.Size(59, 31)
        Me.percent0701.TabIndex = 0
        Me.percent0701.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.percentTotal06)
        Me.GroupBox18.Controls.Add(Me.percent0601)
        Me.GroupBox18.Controls.Add(Me.percent0602)
        Me.GroupBox18.Controls.Add(Me.percent0603)
        Me.GroupBox18.Controls.Add(Me.percent0604)
        Me.GroupBox18.Controls.Add(Me.percent0605)
        Me.GroupBox18.Controls.Add(Me.percent0606)
        Me.GroupBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox18.Location = New System.Drawing.Point(751, 28)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(106, 274)
        Me.GroupBox18.TabIndex = 5
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "6 Payouts"
        '
        'percentTotal06
        '
        Me.percentTotal06.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal06.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub

End Class
