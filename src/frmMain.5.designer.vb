Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lblPlayerAlias.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAliasNames.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAliasNames.Location = New System.Drawing.Point(22, 44)
        Me.lblAliasNames.Name = "lblAliasNames"
        Me.lblAliasNames.Size = New System.Drawing.Size(405, 29)
        Me.lblAliasNames.TabIndex = 0
        Me.lblAliasNames.Text = "Player Names"
        Me.lblAliasNames.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbRoster
        '
        Me.tbRoster.Controls.Add(Me.lblRosterId)
        Me.tbRoster.Controls.Add(Me.lbllblRosterId)
        Me.tbRoster.Controls.Add(Me.lblRosterPlayer)
        Me.tbRoster.Controls.Add(Me.comboRosterPlayer)
        Me.tbRoster.Controls.Add(Me.lvRoster)
        Me.tbRoster.Location = New System.Drawing.Point(4, 38)
        Me.tbRoster.Name = "tbRoster"
        Me.tbRoster.Size = New System.Drawing.Size(1191, 521)
        Me.tbRoster.TabIndex = 9
        Me.tbRoster.Text = "  Roster  "
        Me.tbRoster.ToolTipText = "Show Player Roster"
        Me.tbRoster.UseVisualStyleBackColor = True
        '
        'lblRosterId
        '
        Me.lblRosterId.Location = New System.Drawing.Point(550, 6)
        Me.lblRosterId.Name = "lblRosterId"
        Me.lblRosterId.Size = New System.Drawing.Size(49, 37)
        Me.lblRosterId.TabIndex = 4
        Me.lblRosterId.Text = "id"
        Me.lblRosterId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbllblRosterId
        '
        Me.lbllblRosterId.Location = New System.Drawing.Point(489, 6)
        Me.lbllblRosterId.Name = "lbllblRosterId"
        Me.lbllblRosterId.Size = New System.Drawing.Size(55, 37)
        Me.lbllblRosterId.TabIndex = 3
        Me.lbllblRosterId.Text = "ID:"
        Me.lbllblRosterId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRosterPlayer
        '
        Me.lblRosterPlayer.Location = New System.Drawing.Point(6, 6)
        Me.lblRosterPlayer.Name = "lblRosterPlayer"
        Me.lblRosterPlayer.Size = New System.Drawing.Size(89, 37)
        Me.lblRosterPlayer.TabIndex = 2
        Me.lblRosterPlayer.Text = "Player:"
        Me.lblRosterPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboRosterPlayer
        '
        Me.comboRosterPlayer.FormattingEnabled = True
        Me.comboRosterPlayer.Location = New System.Drawing.Point(97, 6)
        Me.comboRosterPlayer.Name = "comboRosterPlayer"
        Me.comboRosterPlayer.Size = New System.Drawing.Size(386, 37)
        Me.comboRosterPlayer.Sorted = True
        Me.comboRosterPlayer.TabIndex = 0
        '
        'lvRoster
        '
        Me.lvRoster.GridLines = True
        Me.lvRoster.Location = New System.Drawing.Point(3, 50)
        Me.lvRoster.Name = "lvRoster"
        Me.lvRoster.ShowItemToolTips = True
        Me.lvRoster.Size = New System.Drawing.Size(1186, 468)
        Me.lvRoster.TabIndex = 1
        Me.lvRoster.UseCompatibleStateImageBehavior = False
        Me.lvRoster.View = System.Windows.Forms.View.Details
        '
        'tbLeaders
        '
        Me.tbLeaders.Controls.Add(Me.boxSittingOut)
        Me.tbLeaders.Controls.Add(Me.lvLeaderView)
        Me.tbLeaders.Location = New System.Drawing.Point(4, 38)
        Me.tbLeaders.Name = "tbLeaders"
        Me.tbLeaders.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLeaders.Size = New System.Drawing.Size(1191, 521)
        Me.tbLeaders.TabIndex = 3
        Me.tbLeaders.Text = "  Leaders  "
        Me.tbLeaders.ToolTipText = "Show Leaders"
        Me.tbLeaders.UseVisualStyleBackColor = True
        '
        'boxSittingOut
        '
        Me.boxSittingOut.Controls.Add(Me.lblSittingOutName3)
        Me.boxSittingOut.Controls.Add(Me.lblSittingOutName2)
        Me.boxSittingOut.Controls.Add(Me.lblSittingOutName1)
        Me.boxSittingOut.Font = New System.Drawing.Font("Georgia", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxSittingOut.Location = New System.Drawing.Point(7, 455)
        Me.boxSittingOut.Name = "boxSittingOut"
        Me.boxSittingOut.Size = New System.Drawing.Size(1178, 64)
        Me.boxSittingOut.TabIndex = 1
        Me.boxSittingOut.TabStop = False
        Me.boxSittingOut.Text = "Sitting Out This Round"
        '
        'lblSittingOutName3
        '
        Me.lblSittingOutName3.BackColor = System.Drawing.Color.Khaki
        Me.lblSittingOutName3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSittingOutName3.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSittingOutName3.Location = New System.Drawing.Point(821, 21)
        Me.lblSittingOutName3.Name = "lblSittingOutName3"
        Me.lblSittingOutName3.Size = New System.Drawing.Size(336, 30)
        Me.lblSittingOutName3.TabIndex = 2
        Me.lblSittingOutName3.Text = "lblSittingOutName3"
        Me.lblSittingOutName3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSittingOutName2
        '
        Me.lblSittingOutName2.BackColor = System.Drawing.Color.Khaki
        Me.lblSittingOutName2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSittingOutName2.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSittingOutName2.Location = New System.Drawing.Point(420, 22)
        Me.lblSittingOutName2.Name = "lblSittingOutName2"
        Me.lblSittingOutName2.Size = New System.Drawing.Size(336, 30)
        Me.lblSittingOutName2.TabIndex = 1
        Me.lblSittingOutName2.Text = "lblSittingOutName2"
        Me.lblSittingOutName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSittingOutName1
        '
        Me.lblSittingOutName1.BackColor = System.Drawing.Color.Khaki
        Me.lblSittingOutName1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSittingOutName1.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSittingOutName1.Location = New System.Drawing.Point(19, 22)
        Me.lblSittingOutName1.Name = "lblSittingOutName1"
        Me.lblSittingOutName1.Size = New System.Drawing.Size(336, 30)
        Me.lblSittingOutName1.TabIndex = 0
        Me.lblSittingOutName1.Text = "lblSittingOutName1"
        Me.lblSittingOutName1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvLeaderView
        '
        Me.lvLeaderView.Location = New System.Drawing.Point(7, 6)
        Me.lvLeaderView.MultiSelect = False
        Me.lvLeaderView.Name = "lvLeaderView"
        Me.lvLeaderView.Size = New System.Drawing.Size(1178, 443)
        Me.lvLeaderView.TabIndex = 0
        Me.lvLeaderView.UseCompatibleStateImageBehavior = False
        Me.lvLeaderView.View = System.Windows.Forms.View.Details
        '
        'tbScore
        '
        Me.tbScore.Controls.Add(Me.panelScoreAutoUpdate)
        Me.tbScore.Controls.Add(Me.lblScoreNotYetRecorded)
        Me.tbScore.Controls.Add(Me.frmPlayer)
        Me.tbScore.Controls.Add(Me.frmOpponent)
        Me.tbScore.Controls.Add(Me.frmPartner)
        Me.tbScore.Controls.Add(Me.Label7)
        Me.tbScore.Controls.Add(Me.cmdMoreLess)
        Me.tbScore.Controls.Add(Me.comboSelectRnd)
        Me.tbScore.Controls.Add(Me.lblScoresEmail)
        Me.tbScore.Controls.Add(Me.EuchreDudeScores)
        Me.tbScore.Controls.Add(Me.lblScoreVersion)
        Me.tbScore.ContextMenuStrip = Me.ContextMenuStrip1
        Me.tbScore.Location = New System.Drawing.Point(4, 38)
        Me.tbScore.Name = "tbScore"
        Me.tbScore.Padding = New System.Windows.Forms.Padding(3)
        Me.tbScore.Size = New System.Drawing.Size(1191, 521)
        Me.tbScore.TabIndex = 2
        Me.tbScore.Text = "  Scores  "
        Me.tbScore.ToolTipText = "Enter Scores"
        Me.tbScore.UseVisualStyleBackColor = True
        '
        'panelScoreAutoUpdate
        '
        Me.panelScoreAutoUpdate.BackColor = System.Drawing.Color.GreenYellow
        Me.panelScoreAutoUpdate.Controls.Add(Me.chkAutoAddPartner)
        Me.panelScoreAutoUpdate.Location = New System.Drawing.Point(614, 8)
        Me.panelScoreAutoUpdate.Name = "panelScoreAutoUpdate"
        Me.panelScoreAutoUpdate.Size = New System.Drawing.Size(305, 39)
        Me.panelScoreAutoUpdate.TabIndex = 34
        '
        'chkAutoAddPartner
        '
        Me.chkAutoAddPartner.AutoSize = True
        Me.chkAutoAddPartner.Checked = True
        Me.chkAutoAddPartner.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoAddPartner.Location = New System.Drawing.Point(11, 3)
        Me.chkAutoAddPartner.Name = "chkAutoAddPartner"
        Me.chkAutoAddPartner.Size = New System.Drawing.Size(288, 33)
        Me.chkAutoAddPartner.TabIndex = 23
        Me.chkAutoAddPartner.Text = "Auto-Add Partner Score"
        Me.chkAutoAddPartner.UseVisualStyleBackColor = True
        '
        'lblScoreNotYetRecorded
        '
        Me.lblScoreNotYetRecorded.AutoSize = True
        Me.lblScoreNotYetRecorded.Location = New System.Drawing.Point(29, 181)
        Me.lblScoreNotYetRecorded.Name = "lblScoreNotYetRecorded"
        Me.lblScoreNotYetRecorded.Size = New System.Drawing.Size(463, 29)
        Me.lblScoreNotYetRecorded.TabIndex = 33
        Me.lblScoreNotYetRecorded.Text = "* Score not yet recorded for current round"
        '
        'frmPlayer
        '
        Me.frmPlayer.Controls.Add(Me.GroupBox8)
        Me.frmPlayer.Controls.Add(Me.GroupBox7)
        Me.frmPlayer.Controls.Add(Me.InnerBoxPlayer)
        Me.frmPlayer.Location = New System.Drawing.Point(14, 49)
        Me.frmPlayer.Name = "frmPlayer"
        Me.frmPlayer.Size = New System.Drawing.Size(1163, 125)
        Me.frmPlayer.TabIndex = 31
        Me.frmPlayer.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblTotalFeePlayer)
        Me.GroupBox8.Controls.Add(Me.checkPaidPlayer)
        Me.GroupBox8.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(961, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(196, 95)
        Me.GroupBox8.TabIndex = 19
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Owe"
        '
        'lblTotalFeePlayer
        '
        Me.lblTotalFeePlayer.BackColor = System.Drawing.Color.LightGray
        Me.lblTotalFeePlayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalFeePlayer.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFeePlayer.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblTotalFeePlayer.Location = New System.Drawing.Point(11, 48)
        Me.lblTotalFeePlayer.Name = "lblTotalFeePlayer"
        Me.lblTotalFeePlayer.Size = New System.Drawing.Size(175, 38)
        Me.lblTotalFeePlayer.TabIndex = 24
        Me.lblTotalFeePlayer.Text = "lblTotalFeePlayer"
        Me.lblTotalFeePlayer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'checkPaidPlayer
        '
        Me.checkPaidPlayer.AutoSize = True
        Me.checkPaidPlayer.Location = New System.Drawing.Point(69, 23)
        Me.checkPaidPlayer.Name = "checkPaidPlayer"
        Me.checkPaidPlayer.Size = New System.Drawing.Size(58, 22)
        Me.checkPaidPlayer.TabIndex = 0
        Me.checkPaidPlayer.Text = "Paid"
        Me.checkPaidPlayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.checkPaidPlayer.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblTotalScorePlayer)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.comboLonesPlayer)
        Me.GroupBox7.Controls.Add(Me.comboWoodsPlayer)
        Me.GroupBox7.Controls.Add(Me.comboBumpsPlayer)
        Me.GroupBox7.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(600, 19)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(355, 95)
        Me.GroupBox7.TabIndex = 18
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Cumulative Values"
        '
        'lblTotalScorePlayer
        '
        Me.lblTotalScorePlayer.BackColor = System.Drawing.Color.GreenYellow
        Me.lblTotalScorePlayer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalScorePlayer.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalScorePlayer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalScorePlayer.Location = New System.Drawing.Point(280, 48)
        Me.lblTotalScorePlayer.Name = "lblTotalScorePlayer"
        Me.lblTotalScorePlayer.Size = New System.Drawing.Size(65, 38)
        Me.lblTotalScorePlayer.TabIndex = 27
        Me.lblTotalScorePlayer.Text = "lblTotalScorePlayer"
        Me.lblTotalScorePlayer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 18)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Bumps"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(280, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 18)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Score"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(105, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 18)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Woods"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(197, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 18)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Lones"
        '
        'comboLonesPlayer
        '
        Me.comboLonesPlayer.DropDownHeight = 315
        Me.comboLonesPlayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboLonesPlayer.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboLonesPlayer.FormattingEnabled = True
        Me.comboLonesPlayer.IntegralHeight = False
        Me.comboLonesPlayer.Location = New System.Drawing.Point(190, 48)
        Me.comboLonesPlayer.Name = "comboLonesPlayer"
        Me.comboLonesPlayer.Size = New System.Drawing.Size(64, 39)
        Me.comboLonesPlayer.TabIndex = 2
        '
        'comboWoodsPlayer
        '
        Me.comboWoodsPlayer.DropDownHeight = 315
        Me.comboWoodsPlayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboWoodsPlayer.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboWoodsPlayer.FormattingEnabled = True
        Me.comboWoodsPlayer.IntegralHeight = False
        Me.comboWoodsPlayer.Location = New System.Drawing.Point(100, 48)
        Me.comboWoodsPlayer.Name = "comboWoodsPlayer"
        Me.comboWoodsPlayer.Size = New System.Drawing.Size(64, 39)
        Me.comboWoodsPlayer.TabIndex = 1
        '
        'comboBumpsPlayer
        '
        Me.comboBumpsPlayer.DropDownHeight = 315
        Me.comboBumpsPlayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBumpsPlayer.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboBumpsPlayer.FormattingEnabled = True
        Me.comboBumpsPlayer.IntegralHeight = False
        Me.comboBumpsPlayer.Location = New System.Drawing.Point(10, 48)
        Me.comboBumpsPlayer.Name = "comboBumpsPlayer"
        Me.comboBumpsPlayer.Size = New System.Drawing.Size(64, 39)
        Me.comboBumpsPlayer.TabIndex = 0
        '
        'InnerBoxPlayer
        '
        Me.InnerBoxPlayer.Controls.Add(Me.lblScoresNeeded)
        Me.InnerBoxPlayer.Controls.Add(Me.Label11)
        Me.InnerBoxPlayer.Controls.Add(Me.lblTable)
        Me.InnerBoxPlayer.Controls.Add(Me.checkAll)
        Me.InnerBoxPlayer.Controls.Add(Me.Label9)
        Me.InnerBoxPlayer.Controls.Add(Me.lblPlayer)
        Me.InnerBoxPlayer.Controls.Add(Me.comboPlayerName)
        Me.InnerBoxPlayer.Controls.Add(Me.comboTableNumber)
        Me.InnerBoxPlayer.Controls.Add(Me.comboScorePlayer)
        Me.InnerBoxPlayer.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InnerBoxPlayer.Location = New System.Drawing.Point(6, 19)
        Me.InnerBoxPlayer.Name = "InnerBoxPlayer"
        Me.InnerBoxPlayer.Size = New System.Drawing.Size(588, 95)
        Me.InnerBoxPlayer.TabIndex = 17
        Me.InnerBoxPlayer.TabStop = False
        Me.InnerBoxPlayer.Text = "Player Round Score"
        '
        'lblScoresNeeded
        '
        Me.lblScoresNeeded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblScoresNeeded.Location = New System.Drawing.Point(231, 19)
        Me.lblScoresNeeded.Name = "lblScoresNeeded"
        Me.lblScoresNeeded.Size = New System.Drawing.Size(47, 26)
        Me.lblScoresNeeded.TabIndex = 0
        Me.lblScoresNeeded.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(522, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 18)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Score"
        '
        'lblTable
        '
        Me.lblTable.Location = New System.Drawing.Point(452, 23)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(48, 18)
        Me.lblTable.TabIndex = 21
        Me.lblTable.Text = "Table"
        '
        'checkAll
        '
        Me.checkAll.AutoSize = True
        Me.checkAll.Location = New System.Drawing.Point(351, 21)
        Me.checkAll.Name = "checkAll"
        Me.checkAll.Size = New System.Drawing.Size(88, 22)
        Me.checkAll.TabIndex = 1
        Me.checkAll.Text = "Show All"
        Me.checkAll.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(112, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 18)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Scores Needed:"
        '
        'lblPlayer
        '
        Me.lblPlayer.AutoSize = True
        Me.lblPlayer.Location = New System.Drawing.Point(9, 23)
        Me.lblPlayer.Name = "lblPlayer"
        Me.lblPlayer.Size = New System.Drawing.Size(50, 18)
        Me.lblPlayer.TabIndex = 12
        Me.lblPlayer.Text = "Name"
        '
        'comboPlayerName
        '
        Me.comboPlayerName.DropDownHeight = 315
        Me.comboPlayerName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPlayerName.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboPlayerName.FormattingEnabled = True
        Me.comboPlayerName.IntegralHeight = False
        Me.comboPlayerName.Location = New System.Drawing.Point(9, 48)
        Me.comboPlayerName.Name = "comboPlayerName"
        Me.comboPlayerName.Size = New System.Drawing.Size(430, 39)
        Me.comboPlayerName.Sorted = True
        Me.comboPlayerName.TabIndex = 2
        '
        'comboTableNumber
        '
        Me.comboTableNumber.DropDownHeight = 315
        Me.comboTableNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTableNumber.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboTableNumber.FormattingEnabled = True
        Me.comboTableNumber.IntegralHeight = False
        Me.comboTableNumber.Location = New System.Drawing.Point(444, 48)
        Me.comboTableNumber.Name = "comboTableNumber"
        Me.comboTableNumber.Size = New System.Drawing.Size(64, 39)
        Me.comboTableNumber.TabIndex = 2
        '
        'comboScorePlayer
        '
        Me.comboScorePlayer.DropDownHeight = 315
        Me.comboScorePlayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboScorePlayer.Font = New System.Drawing.Font("Georgia", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboScorePlayer.FormattingEnabled = True
        Me.comboScorePlayer.IntegralHeight = False
        Me.comboScorePlayer.Location = New System.Drawing.Point(513, 48)
        Me.comboScorePlayer.Name = "comboScorePlayer"
        Me.comboScorePlayer.Size = New System.Drawing.Size(64, 39)
        Me.comboScorePlayer.TabIndex = 3
        '
        'frmOpponent
        '
        Me.frmOpponent.Controls.Add(Me.boxOweOppo)
        Me.frmOpponent.Controls.Add(Me.boxCumOppo)
        Me.frmOpponent.Controls.Add(Me.OpponentGroupBox)
        Me.frmOpponent.Location = New System.Drawing.Point(14, 299)
        Me.frmOpponent.Name = "frmOpponent"
        Me.frmOpponent.Size = New System.Drawing.Size(1163, 208)
        Me.frmOpponent.TabIndex = 30
        Me.frmOpponent.TabStop = False
        Me.frmOpponent.Visible = False
        '
        'mainPanel
        '
        Me.mainPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.mainPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mainPanel.Controls.Add(Me.tabMain)
        Me.mainPanel.Controls.Add(Me.lblTotalRounds)
        Me.mainPanel.Controls.Add(Me.lblCurrentRound)
        Me.mainPanel.Controls.Add(Me.Label54)
        Me.mainPanel.Controls.Add(Me.lbllblCurRound)
        Me.mainPanel.Controls.Add(Me.lblTotalPlayers)
        Me.mainPanel.Controls.Add(Me.lblDashboardPlort)
        Me.mainPanel.Controls.Add(Me.lblTourneyTitle)
        Me.mainPanel.Controls.Add(Me.GroupBox27)
        Me.mainPanel.Controls.Add(Me.lblLorroren_Leader)
        Me.mainPanel.Controls.Add(Me.cmdBrowser)
        Me.mainPanel.Controls.Add(Me.GroupBox28)
        Me.mainPanel.Location = New System.Drawing.Point(0, -1)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(1205, 715)
        Me.mainPanel.TabIndex = 16
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NameEntryModeToolStripMenuItem, Me.TableEntryModeToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearLogToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 76)
        '
        'NameEntryModeToolStripMenuItem
        '
        Me.NameEntryModeToolStripMenuItem.Checked = True
        Me.NameEntryModeToolStripMenuItem.CheckOnClick = True
        Me.NameEntryModeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NameEntryModeToolStripMenuItem.Name = "NameEntryModeToolStripMenuItem"
        Me.NameEntryModeToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.NameEntryModeToolStripMenuItem.Text = "Name Entry Mode"
        '
        'TableEntryModeToolStripMenuItem
        '
        Me.TableEntryModeToolStripMenuItem.CheckOnClick = True
        Me.TableEntryModeToolStripMenuItem.Name = "TableEntryModeToolStripMenuItem"
        Me.TableEntryModeToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.TableEntryModeToolStripMenuItem.Text = "Table Entry Mode"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'ClearLogToolStripMenuItem
        '
        Me.ClearLogToolStripMenuItem.Name = "ClearLogToolStripMenuItem"
        Me.ClearLogToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ClearLogToolStripMenuItem.Text = "Clear Debug Log"
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1204, 712)
        Me.Controls.Add(Me.mainPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "LeaderBoard"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.frmDebug.ResumeLayout(False)
        Me.frmDebug.PerformLayout()
        Me.tbDetails.ResumeLayout(False)
        Me.GroupBox34.ResumeLayout(False)
        Me.tbLotto.ResumeLayout(False)
        Me.tbLotto.PerformLayout()
        CType(Me.DrawnCard16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawnCard01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmResultsBumps.ResumeLayout(False)
        Me.tbBumps.ResumeLayout(False)
        Me.tbTimer.ResumeLayout(False)
        Me.tbTimer.PerformLayout()
        CType(Me.EuchreDudeTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.LottoCard02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbLottoDraw.ResumeLayout(False)
        Me.tbLottoDraw.PerformLayout()
        CType(Me.LottoCard15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LottoCard05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.frmPartnerScore.ResumeLayout(False)
        Me.frmPartnerScore.PerformLayout()
        Me.boxOweOppo.ResumeLayout(False)
        Me.boxOweOppo.PerformLayout()
        Me.boxCumOppo.ResumeLayout(False)
        Me.boxCumOppo.PerformLayout()
        Me.boxCumPartner.ResumeLayout(False)
        Me.boxCumPartner.PerformLayout()
        Me.frmPartner.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.tbWinner.ResumeLayout(False)
        Me.TabCtrlWinners.ResumeLayout(False)
        Me.tbResults.ResumeLayout(False)
        CType(Me.EuchreDudeScores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.tbUserSettings.ResumeLayout(False)
        Me.SettingsGroup.ResumeLayout(False)
        Me.tbDebug.ResumeLayout(False)
        Me.tbSystem.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.frameEnterScore.ResumeLayout(False)
        Me.frameEnterScore.PerformLayout()
        CType(Me.GradientColor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GradientColor1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frame_pref_colors.ResumeLayout(False)
        Me.frame_pref_colors.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameGradient.ResumeLayout(False)
        Me.frameGradient.PerformLayout()
        Me.frameColorTheme.ResumeLayout(False)
        Me.frameColorTheme.PerformLayout()
        CType(Me.pictureboxCustom2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureboxCustom1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxMountain2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxMountain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxCountry2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxCountry1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxUrban2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxUrban1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxGraybar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxGraybar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxOcean2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxOcean1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxDesert2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxDesert1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBarColor1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.ProgressBarColor2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbColorsSettings.ResumeLayout(False)
        Me.TabCtrlSettings.ResumeLayout(False)
        Me.tbScoreSettings.ResumeLayout(False)
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.tbpref.ResumeLayout(False)
        Me.OpponentGroupBox.ResumeLayout(False)
        Me.OpponentGroupBox.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.percent0101, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.percent0202, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0201, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.percent0808, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0807, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0806, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0805, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0804, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0803, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0802, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0801, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        CType(Me.percent0707, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0706, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0705, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0704, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0703, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0702, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0701, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.percent0601, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0602, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0603, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0604, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0605, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0606, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        CType(Me.percent0501, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0502, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0503, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0504, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0505, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox29.ResumeLayout(False)
        CType(Me.percent0401, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0402, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0403, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0404, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        CType(Me.percent0302, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0303, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.percent0301, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPercent.ResumeLayout(False)
        Me.tbMoney.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        CType(Me.nmPayout8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPayout7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPayout6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPayout5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPayout4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPayout3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPayout2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.tbPayout.ResumeLayout(False)
        Me.tabPayout.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.grpCollectEntryFee.ResumeLayout(False)
        Me.frmTournament.ResumeLayout(False)
        Me.tbLoad.ResumeLayout(False)
        Me.GroupBox38.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tbAlias.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.frmAlias.ResumeLayout(False)
        Me.frmAlias.PerformLayout()
        Me.tbRoster.ResumeLayout(False)
        Me.tbLeaders.ResumeLayout(False)
        Me.boxSittingOut.ResumeLayout(False)
        Me.tbScore.ResumeLayout(False)
        Me.tbScore.PerformLayout()
        Me.panelScoreAutoUpdate.ResumeLayout(False)
        Me.panelScoreAutoUpdate.PerformLayout()
        Me.frmPlayer.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.InnerBoxPlayer.ResumeLayout(False)
        Me.InnerBoxPlayer.PerformLayout()
        Me.frmOpponent.ResumeLayout(False)
        Me.mainPanel.ResumeLayout(False)
        Me.mainPanel.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
