Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'percentTotal06
        '
        Me.percentTotal06.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal06.Location = New System.Drawing.Point(24, 225)
        Me.percentTotal06.Name = "percentTotal06"
        Me.percentTotal06.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal06.TabIndex = 6
        Me.percentTotal06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'percent0601
        '
        Me.percent0601.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0601.Location = New System.Drawing.Point(24, 27)
        Me.percent0601.Name = "percent0601"
        Me.percent0601.Size = New System.Drawing.Size(59, 31)
        Me.percent0601.TabIndex = 0
        Me.percent0601.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0602
        '
        Me.percent0602.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0602.Location = New System.Drawing.Point(24, 60)
        Me.percent0602.Name = "percent0602"
        Me.percent0602.Size = New System.Drawing.Size(59, 31)
        Me.percent0602.TabIndex = 1
        Me.percent0602.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0603
        '
        Me.percent0603.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0603.Location = New System.Drawing.Point(24, 93)
        Me.percent0603.Name = "percent0603"
        Me.percent0603.Size = New System.Drawing.Size(59, 31)
        Me.percent0603.TabIndex = 2
        Me.percent0603.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0604
        '
        Me.percent0604.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0604.Location = New System.Drawing.Point(24, 126)
        Me.percent0604.Name = "percent0604"
        Me.percent0604.Size = New System.Drawing.Size(59, 31)
        Me.percent0604.TabIndex = 3
        Me.percent0604.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0605
        '
        Me.percent0605.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0605.Location = New System.Drawing.Point(24, 159)
        Me.percent0605.Name = "percent0605"
        Me.percent0605.Size = New System.Drawing.Size(59, 31)
        Me.percent0605.TabIndex = 4
        Me.percent0605.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0606
        '
        Me.percent0606.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0606.Location = New System.Drawing.Point(24, 192)
        Me.percent0606.Name = "percent0606"
        Me.percent0606.Size = New System.Drawing.Size(59, 31)
        Me.percent0606.TabIndex = 5
        Me.percent0606.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.percentTotal05)
        Me.GroupBox20.Controls.Add(Me.percent0501)
        Me.GroupBox20.Controls.Add(Me.percent0502)
        Me.GroupBox20.Controls.Add(Me.percent0503)
        Me.GroupBox20.Controls.Add(Me.percent0504)
        Me.GroupBox20.Controls.Add(Me.percent0505)
        Me.GroupBox20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox20.Location = New System.Drawing.Point(606, 28)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(106, 241)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "5 Payouts"
        '
        'percentTotal05
        '
        Me.percentTotal05.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal05.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentTotal05.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal05.Location = New System.Drawing.Point(24, 192)
        Me.percentTotal05.Name = "percentTotal05"
        Me.percentTotal05.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal05.TabIndex = 5
        Me.percentTotal05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'percent0501
        '
        Me.percent0501.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0501.Location = New System.Drawing.Point(24, 27)
        Me.percent0501.Name = "percent0501"
        Me.percent0501.Size = New System.Drawing.Size(59, 31)
        Me.percent0501.TabIndex = 0
        Me.percent0501.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0502
        '
        Me.percent0502.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0502.Location = New System.Drawing.Point(24, 60)
        Me.percent0502.Name = "percent0502"
        Me.percent0502.Size = New System.Drawing.Size(59, 31)
        Me.percent0502.TabIndex = 1
        Me.percent0502.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0503
        '
        Me.percent0503.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0503.Location = New System.Drawing.Point(24, 93)
        Me.percent0503.Name = "percent0503"
        Me.percent0503.Size = New System.Drawing.Size(59, 31)
        Me.percent0503.TabIndex = 2
        Me.percent0503.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0504
        '
        Me.percent0504.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0504.Location = New System.Drawing.Point(24, 126)
        Me.percent0504.Name = "percent0504"
        Me.percent0504.Size = New System.Drawing.Size(59, 31)
        Me.percent0504.TabIndex = 3
        Me.percent0504.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0505
        '
        Me.percent0505.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0505.Location = New System.Drawing.Point(24, 159)
        Me.percent0505.Name = "percent0505"
        Me.percent0505.Size = New System.Drawing.Size(59, 31)
        Me.percent0505.TabIndex = 4
        Me.percent0505.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.percentTotal04)
        Me.GroupBox29.Controls.Add(Me.percent0401)
        Me.GroupBox29.Controls.Add(Me.percent0402)
        Me.GroupBox29.Controls.Add(Me.percent0403)
        Me.GroupBox29.Controls.Add(Me.percent0404)
        Me.GroupBox29.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox29.Location = New System.Drawing.Point(461, 28)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(106, 210)
        Me.GroupBox29.TabIndex = 3
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "4 Payouts"
        '
        'percentTotal04
        '
        Me.percentTotal04.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal04.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentTotal04.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal04.Location = New System.Drawing.Point(24, 159)
        Me.percentTotal04.Name = "percentTotal04"
        Me.percentTotal04.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal04.TabIndex = 4
        Me.percentTotal04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'percent0401
        '
        Me.percent0401.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0401.Location = New System.Drawing.Point(24, 27)
        Me.percent0401.Name = "percent0401"
        Me.percent0401.Size = New System.Drawing.Size(59, 31)
        Me.percent0401.TabIndex = 0
        Me.percent0401.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0402
        '
        Me.percent0402.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0402.Location = New System.Drawing.Point(24, 60)
        Me.percent0402.Name = "percent0402"
        Me.percent0402.Size = New System.Drawing.Size(59, 31)
        Me.percent0402.TabIndex = 1
        Me.percent0402.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0403
        '
        Me.percent0403.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0403.Location = New System.Drawing.Point(24, 93)
        Me.percent0403.Name = "percent0403"
        Me.percent0403.Size = New System.Drawing.Size(59, 31)
        Me.percent0403.TabIndex = 2
        Me.percent0403.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0404
        '
        Me.percent0404.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0404.Location = New System.Drawing.Point(24, 126)
        Me.percent0404.Name = "percent0404"
        Me.percent0404.Size = New System.Drawing.Size(59, 31)
        Me.percent0404.TabIndex = 3
        Me.percent0404.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.percentTotal03)
        Me.GroupBox30.Controls.Add(Me.percent0302)
        Me.GroupBox30.Controls.Add(Me.percent0303)
        Me.GroupBox30.Controls.Add(Me.percent0301)
        Me.GroupBox30.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox30.Location = New System.Drawing.Point(316, 28)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(106, 177)
        Me.GroupBox30.TabIndex = 2
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "3 Payouts"
        '
        'percentTotal03
        '
        Me.percentTotal03.BackColor = System.Drawing.Color.Gainsboro
        Me.percentTotal03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.percentTotal03.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percentTotal03.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.percentTotal03.Location = New System.Drawing.Point(24, 126)
        Me.percentTotal03.Name = "percentTotal03"
        Me.percentTotal03.Size = New System.Drawing.Size(59, 30)
        Me.percentTotal03.TabIndex = 3
        Me.percentTotal03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'percent0302
        '
        Me.percent0302.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0302.Location = New System.Drawing.Point(24, 60)
        Me.percent0302.Name = "percent0302"
        Me.percent0302.Size = New System.Drawing.Size(59, 31)
        Me.percent0302.TabIndex = 1
        Me.percent0302.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0303
        '
        Me.percent0303.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0303.Location = New System.Drawing.Point(24, 93)
        Me.percent0303.Name = "percent0303"
        Me.percent0303.Size = New System.Drawing.Size(59, 31)
        Me.percent0303.TabIndex = 2
        Me.percent0303.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'percent0301
        '
        Me.percent0301.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.percent0301.Location = New System.Drawing.Point(24, 27)
        Me.percent0301.Name = "percent0301"
        Me.percent0301.Size = New System.Drawing.Size(59, 31)
        Me.percent0301.TabIndex = 0
        Me.percent0301.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbPercent
        '
        Me.tbPercent.Controls.Add(Me.GroupBox6)
        Me.tbPercent.Location = New System.Drawing.Point(4, 23)
        Me.tbPercent.Name = "tbPercent"
        Me.tbPercent.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPercent.Size = New System.Drawing.Size(1179, 487)
        Me.tbPercent.TabIndex = 1
        Me.tbPercent.Text = "Percentage"
        Me.tbPercent.UseVisualStyleBackColor = True
        '
        'tbMoney
        '
        Me.tbMoney.Controls.Add(Me.GroupBox32)
        Me.tbMoney.Controls.Add(Me.GroupBox24)
        Me.tbMoney.Controls.Add(Me.GroupBox33)
        Me.tbMoney.Controls.Add(Me.GroupBox25)
        Me.tbMoney.Controls.Add(Me.GroupBox22)
        Me.tbMoney.Location = New System.Drawing.Point(4, 23)
        Me.tbMoney.Name = "tbMoney"
        Me.tbMoney.Padding = New System.Windows.Forms.Padding(3)
        Me.tbMoney.Size = New System.Drawing.Size(1179, 487)
        Me.tbMoney.TabIndex = 0
        Me.tbMoney.Text = "Payout"
        Me.tbMoney.UseVisualStyleBackColor = True
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.btnPercentSetup)
        Me.GroupBox32.Controls.Add(Me.lblNetPayout)
        Me.GroupBox32.Controls.Add(Me.Label39)
        Me.GroupBox32.Controls.Add(Me.GroupBox31)
        Me.GroupBox32.Controls.Add(Me.Label62)
        Me.GroupBox32.Controls.Add(Me.cbPayouts)
        Me.GroupBox32.Controls.Add(Me.lblAllocatedPayout)
        Me.GroupBox32.Controls.Add(Me.lblRemainingPayout)
        Me.GroupBox32.Controls.Add(Me.chkDropCentsPO)
        Me.GroupBox32.Controls.Add(Me.cmdClear)
        Me.GroupBox32.Controls.Add(Me.cmdResetPayouts)
        Me.GroupBox32.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox32.Location = New System.Drawing.Point(374, 0)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(431, 473)
        Me.GroupBox32.TabIndex = 22
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Payouts"
        '
        'btnPercentSetup
        '
        Me.btnPercentSetup.Location = New System.Drawing.Point(301, 97)
        Me.btnPercentSetup.Name = "btnPercentSetup"
        Me.btnPercentSetup.Size = New System.Drawing.Size(90, 33)
        Me.btnPercentSetup.TabIndex = 1
        Me.btnPercentSetup.Text = "Setup %"
        Me.btnPercentSetup.UseVisualStyleBackColor = True
        '
        'lblNetPayout
        '
        Me.lblNetPayout.BackColor = System.Drawing.Color.Gainsboro
        Me.lblNetPayout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetPayout.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetPayout.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblNetPayout.Location = New System.Drawing.Point(39, 56)
        Me.lblNetPayout.Name = "lblNetPayout"
        Me.lblNetPayout.Size = New System.Drawing.Size(172, 31)
        Me.lblNetPayout.TabIndex = 609
        Me.lblNetPayout.Text = "lblNetPayout"
        Me.lblNetPayout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(39, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(172, 26)
        Me.Label39.TabIndex = 608
        Me.Label39.Text = "Net Payout"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.nmPayout8)
        Me.GroupBox31.Controls.Add(Me.nmPayout7)
        Me.GroupBox31.Controls.Add(Me.nmPayout6)
        Me.GroupBox31.Controls.Add(Me.nmPayout5)
        Me.GroupBox31.Controls.Add(Me.nmPayout4)
        Me.GroupBox31.Controls.Add(Me.nmPayout3)
        Me.GroupBox31.Controls.Add(Me.nmPayout2)
        Me.GroupBox31.Controls.Add(Me.nmPayout1)
        Me.GroupBox31.Controls.Add(Me.lblPercent8)
        Me.GroupBox31.Controls.Add(Me.Label51)
        Me.GroupBox31.Controls.Add(Me.lblPercent7)
        Me.GroupBox31.Controls.Add(Me.Label52)
        Me.GroupBox31.Controls.Add(Me.lblPercent6)
        Me.GroupBox31.Controls.Add(Me.Label53)
        Me.GroupBox31.Controls.Add(Me.lblPercent5)
        Me.GroupBox31.Controls.Add(Me.Label55)
        Me.GroupBox31.Controls.Add(Me.lblPercent4)
        Me.GroupBox31.Controls.Add(Me.Label56)
        Me.GroupBox31.Controls.Add(Me.lblPercent3)
        Me.GroupBox31.Controls.Add(Me.Label57)
        Me.GroupBox31.Controls.Add(Me.lblPercent2)
        Me.GroupBox31.Controls.Add(Me.Label58)
        Me.GroupBox31.Controls.Add(Me.lblPercent1)
        Me.GroupBox31.Controls.Add(Me.Label59)
        Me.GroupBox31.Location = New System.Drawing.Point(39, 127)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(352, 306)
        Me.GroupBox31.TabIndex = 607
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Payouts"
        '
        'nmPayout8
        '
        Me.nmPayout8.DecimalPlaces = 2
        Me.nmPayout8.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout8.Location = New System.Drawing.Point(110, 263)
        Me.nmPayout8.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout8.Name = "nmPayout8"
        Me.nmPayout8.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout8.TabIndex = 63
        Me.nmPayout8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nmPayout7
        '
        Me.nmPayout7.DecimalPlaces = 2
        Me.nmPayout7.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout7.Location = New System.Drawing.Point(110, 229)
        Me.nmPayout7.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout7.Name = "nmPayout7"
        Me.nmPayout7.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout7.TabIndex = 62
        Me.nmPayout7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nmPayout6
        '
        Me.nmPayout6.DecimalPlaces = 2
        Me.nmPayout6.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout6.Location = New System.Drawing.Point(110, 195)
        Me.nmPayout6.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout6.Name = "nmPayout6"
        Me.nmPayout6.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout6.TabIndex = 61
        Me.nmPayout6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nmPayout5
        '
        Me.nmPayout5.DecimalPlaces = 2
        Me.nmPayout5.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout5.Location = New System.Drawing.Point(110, 161)
        Me.nmPayout5.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout5.Name = "nmPayout5"
        Me.nmPayout5.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout5.TabIndex = 60
        Me.nmPayout5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nmPayout4
        '
        Me.nmPayout4.DecimalPlaces = 2
        Me.nmPayout4.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout4.Location = New System.Drawing.Point(110, 127)
        Me.nmPayout4.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout4.Name = "nmPayout4"
        Me.nmPayout4.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout4.TabIndex = 59
        Me.nmPayout4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nmPayout3
        '
        Me.nmPayout3.DecimalPlaces = 2
        Me.nmPayout3.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout3.Location = New System.Drawing.Point(110, 93)
        Me.nmPayout3.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout3.Name = "nmPayout3"
        Me.nmPayout3.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout3.TabIndex = 58
        Me.nmPayout3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nmPayout2
        '
        Me.nmPayout2.DecimalPlaces = 2
        Me.nmPayout2.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout2.Location = New System.Drawing.Point(110, 59)
        Me.nmPayout2.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout2.Name = "nmPayout2"
        Me.nmPayout2.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout2.TabIndex = 57
        Me.nmPayout2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nmPayout1
        '
        Me.nmPayout1.DecimalPlaces = 2
        Me.nmPayout1.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmPayout1.Location = New System.Drawing.Point(110, 25)
        Me.nmPayout1.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nmPayout1.Name = "nmPayout1"
        Me.nmPayout1.Size = New System.Drawing.Size(145, 31)
        Me.nmPayout1.TabIndex = 56
        Me.nmPayout1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPercent8
        '
        Me.lblPercent8.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent8.Location = New System.Drawing.Point(266, 263)
        Me.lblPercent8.Name = "lblPercent8"
        Me.lblPercent8.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent8.TabIndex = 47
        Me.lblPercent8.Text = "0%"
        Me.lblPercent8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(9, 263)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(99, 31)
        Me.Label51.TabIndex = 46
        Me.Label51.Text = "Eighth:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent7
        '
        Me.lblPercent7.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent7.Location = New System.Drawing.Point(266, 229)
        Me.lblPercent7.Name = "lblPercent7"
        Me.lblPercent7.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent7.TabIndex = 45
        Me.lblPercent7.Text = "0%"
        Me.lblPercent7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(9, 229)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 31)
        Me.Label52.TabIndex = 44
        Me.Label52.Text = "Seventh:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent6
        '
        Me.lblPercent6.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent6.Location = New System.Drawing.Point(266, 195)
        Me.lblPercent6.Name = "lblPercent6"
        Me.lblPercent6.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent6.TabIndex = 43
        Me.lblPercent6.Text = "0%"
        Me.lblPercent6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(9, 195)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(99, 31)
        Me.Label53.TabIndex = 42
        Me.Label53.Text = "Sixth:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent5
        '
        Me.lblPercent5.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent5.Location = New System.Drawing.Point(266, 161)
        Me.lblPercent5.Name = "lblPercent5"
        Me.lblPercent5.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent5.TabIndex = 41
        Me.lblPercent5.Text = "0%"
        Me.lblPercent5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(9, 161)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(99, 31)
        Me.Label55.TabIndex = 40
        Me.Label55.Text = "Fifth:"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent4
        '
        Me.lblPercent4.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent4.Location = New System.Drawing.Point(266, 127)
        Me.lblPercent4.Name = "lblPercent4"
        Me.lblPercent4.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent4.TabIndex = 39
        Me.lblPercent4.Text = "0%"
        Me.lblPercent4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(9, 127)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(99, 31)
        Me.Label56.TabIndex = 38
        Me.Label56.Text = "Fourth:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent3
        '
        Me.lblPercent3.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent3.Location = New System.Drawing.Point(266, 93)
        Me.lblPercent3.Name = "lblPercent3"
        Me.lblPercent3.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent3.TabIndex = 37
        Me.lblPercent3.Text = "0%"
        Me.lblPercent3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(9, 93)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(99, 31)
        Me.Label57.TabIndex = 36
        Me.Label57.Text = "Third:"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent2
        '
        Me.lblPercent2.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent2.Location = New System.Drawing.Point(266, 59)
        Me.lblPercent2.Name = "lblPercent2"
        Me.lblPercent2.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent2.TabIndex = 35
        Me.lblPercent2.Text = "0%"
        Me.lblPercent2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(9, 59)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(99, 31)
        Me.Label58.TabIndex = 34
        Me.Label58.Text = "Second:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPercent1
        '
        Me.lblPercent1.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent1.Location = New System.Drawing.Point(266, 25)
        Me.lblPercent1.Name = "lblPercent1"
        Me.lblPercent1.Size = New System.Drawing.Size(77, 31)
        Me.lblPercent1.TabIndex = 33
        Me.lblPercent1.Text = "0%"
        Me.lblPercent1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(9, 25)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(99, 31)
        Me.Label59.TabIndex = 32
        Me.Label59.Text = "First:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(39, 96)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(101, 31)
        Me.Label62.TabIndex = 606
        Me.Label62.Text = "# Payouts:"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbPayouts
        '
        Me.cbPayouts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPayouts.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPayouts.FormattingEnabled = True
        Me.cbPayouts.Location = New System.Drawing.Point(148, 97)
        Me.cbPayouts.Name = "cbPayouts"
        Me.cbPayouts.Size = New System.Drawing.Size(67, 31)
        Me.cbPayouts.TabIndex = 0
        '
        'lblAllocatedPayout
        '
        Me.lblAllocatedPayout.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocatedPayout.Location = New System.Drawing.Point(217, 24)
        Me.lblAllocatedPayout.Name = "lblAllocatedPayout"
        Me.lblAllocatedPayout.Size = New System.Drawing.Size(183, 26)
        Me.lblAllocatedPayout.TabIndex = 14
        Me.lblAllocatedPayout.Text = "Unallocated Payout"
        Me.lblAllocatedPayout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRemainingPayout
        '
        Me.lblRemainingPayout.BackColor = System.Drawing.Color.Gainsboro
        Me.lblRemainingPayout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRemainingPayout.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemainingPayout.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblRemainingPayout.Location = New System.Drawing.Point(219, 56)
        Me.lblRemainingPayout.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRemainingPayout.Name = "lblRemainingPayout"
        Me.lblRemainingPayout.Size = New System.Drawing.Size(172, 31)
        Me.lblRemainingPayout.TabIndex = 12
        Me.lblRemainingPayout.Text = "lblRemainingPayout"
        Me.lblRemainingPayout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkDropCentsPO
        '
        Me.chkDropCentsPO.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDropCentsPO.Location = New System.Drawing.Point(154, 436)
        Me.chkDropCentsPO.Name = "chkDropCentsPO"
        Me.chkDropCentsPO.Size = New System.Drawing.Size(140, 33)
        Me.chkDropCentsPO.TabIndex = 3
        Me.chkDropCentsPO.Text = "Drop Cents"
        Me.chkDropCentsPO.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(320, 436)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(71, 33)
        Me.cmdClear.TabIndex = 4
        Me.cmdClear.TabStop = False
        Me.cmdClear.Text = "&Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdResetPayouts
        '
        Me.cmdResetPayouts.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResetPayouts.Location = New System.Drawing.Point(39, 436)
        Me.cmdResetPayouts.Name = "cmdResetPayouts"
        Me.cmdResetPayouts.Size = New System.Drawing.Size(71, 33)
        Me.cmdResetPayouts.TabIndex = 2
        Me.cmdResetPayouts.TabStop = False
        Me.cmdResetPayouts.Text = "&Reset"
        Me.cmdResetPayouts.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.txtJackpotTitle)
        Me.GroupBox24.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox24.Location = New System.Drawing.Point(1, 225)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(345, 67)
        Me.GroupBox24.TabIndex = 21
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Jackpot Title"
        '
        'txtJackpotTitle
        '
        Me.txtJackpotTitle.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJackpotTitle.Location = New System.Drawing.Point(10, 27)
        Me.txtJackpotTitle.MaxLength = 20
        Me.txtJackpotTitle.Name = "txtJackpotTitle"
        Me.txtJackpotTitle.Size = New System.Drawing.Size(324, 26)
        Me.txtJackpotTitle.TabIndex = 0
        Me.txtJackpotTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.Label42)
        Me.GroupBox33.Controls.Add(Me.Label41)
        Me.GroupBox33.Controls.Add(Me.cbWoodFee)
        Me.GroupBox33.Controls.Add(Me.cbBumpFee)
        Me.GroupBox33.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox33.Location = New System.Drawing.Point(1, 112)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(345, 101)
        Me.GroupBox33.TabIndex = 20
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Fines"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(42, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(127, 28)
        Me.Label42.TabIndex = 618
        Me.Label42.Text = "Bump:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(42, 61)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(127, 28)
        Me.Label41.TabIndex = 617
        Me.Label41.Text = "Woodpecker:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbWoodFee
        '
        Me.cbWoodFee.DropDownHeight = 305
        Me.cbWoodFee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWoodFee.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWoodFee.ForeColor = System.Drawing.Color.DarkRed
        Me.cbWoodFee.FormatString = "C2"
        Me.cbWoodFee.FormattingEnabled = True
        Me.cbWoodFee.IntegralHeight = False
        Me.cbWoodFee.Location = New System.Drawing.Point(185, 60)
        Me.cbWoodFee.Name = "cbWoodFee"
        Me.cbWoodFee.Size = New System.Drawing.Size(149, 33)
        Me.cbWoodFee.TabIndex = 616
        '
        'cbBumpFee
        '
        Me.cbBumpFee.DropDownHeight = 305
        Me.cbBumpFee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBumpFee.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBumpFee.ForeColor = System.Drawing.Color.DarkRed
        Me.cbBumpFee.FormatString = "C2"
        Me.cbBumpFee.FormattingEnabled = True
        Me.cbBumpFee.IntegralHeight = False
        Me.cbBumpFee.Location = New System.Drawing.Point(185, 21)
        Me.cbBumpFee.Name = "cbBumpFee"
        Me.cbBumpFee.Size = New System.Drawing.Size(149, 33)
        Me.cbBumpFee.TabIndex = 614
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.lblTotalPayout)
        Me.GroupBox25.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox25.Location = New System.Drawing.Point(831, 0)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(345, 101)
        Me.GroupBox25.TabIndex = 19
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Total Payout"
        '
        'lblTotalPayout
        '
        Me.lblTotalPayout.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTotalPayout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalPayout.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPayout.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblTotalPayout.Location = New System.Drawing.Point(84, 56)
        Me.lblTotalPayout.Name = "lblTotalPayout"
        Me.lblTotalPayout.Size = New System.Drawing.Size(177, 31)
        Me.lblTotalPayout.TabIndex = 611
        Me.lblTotalPayout.Text = "lblTotalPayout"
        Me.lblTotalPayout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.txtExpense)
        Me.GroupBox22.Controls.Add(Me.btnExpenses)
        Me.GroupBox22.Controls.Add(Me.Label40)
        Me.GroupBox22.Controls.Add(Me.cbEntryFee)
        Me.GroupBox22.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox22.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(345, 101)
        Me.GroupBox22.TabIndex = 18
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Entry Fee"
        '
        'txtExpense
        '
        Me.txtExpense.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpense.Location = New System.Drawing.Point(185, 59)
        Me.txtExpense.Name = "txtExpense"
        Me.txtExpense.Size = New System.Drawing.Size(149, 31)
        Me.txtExpense.TabIndex = 2
        Me.txtExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnExpenses
        '
        Me.btnExpenses.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExpenses.Location = New System.Drawing.Point(185, 21)
        Me.btnExpenses.Name = "btnExpenses"
        Me.btnExpenses.Size = New System.Drawing.Size(149, 33)
        Me.btnExpenses.TabIndex = 1
        Me.btnExpenses.Text = "Enter Expenses"
        Me.btnExpenses.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(12, 22)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(149, 33)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "Entry Fee"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbEntryFee
        '
        Me.cbEntryFee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEntryFee.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEntryFee.FormatString = "C2"
        Me.cbEntryFee.FormattingEnabled = True
        Me.cbEntryFee.Location = New System.Drawing.Point(12, 59)
        Me.cbEntryFee.Name = "cbEntryFee"
        Me.cbEntryFee.Size = New System.Drawing.Size(149, 33)
        Me.cbEntryFee.TabIndex = 0
        '
        'tbPayout
        '
        Me.tbPayout.Controls.Add(Me.tabPayout)
        Me.tbPayout.Location = New System.Drawing.Point(4, 38)
        Me.tbPayout.Name = "tbPayout"
        Me.tbPayout.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPayout.Size = New System.Drawing.Size(1191, 521)
        Me.tbPayout.TabIndex = 10
        Me.tbPayout.Text = "  Payout  "
        Me.tbPayout.ToolTipText = "Setup Payouts"
        Me.tbPayout.UseVisualStyleBackColor = True
        '
        'tabPayout
        '
        Me.tabPayout.Controls.Add(Me.tbMoney)
        Me.tabPayout.Controls.Add(Me.tbPercent)
        Me.tabPayout.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPayout.Location = New System.Drawing.Point(1, 1)
        Me.tabPayout.Name = "tabPayout"
        Me.tabPayout.SelectedIndex = 0
        Me.tabPayout.Size = New System.Drawing.Size(1187, 514)
        Me.tabPayout.TabIndex = 0
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(171, 26)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(166, 34)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "Sa&ve"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.Label38)
        Me.GroupBox35.Controls.Add(Me.PictureBox6)
        Me.GroupBox35.Controls.Add(Me.Label35)
        Me.GroupBox35.Controls.Add(Me.PictureBox5)
        Me.GroupBox35.Controls.Add(Me.Label22)
        Me.GroupBox35.Controls.Add(Me.PictureBox4)
        Me.GroupBox35.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox35.Location = New System.Drawing.Point(160, 358)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(333, 157)
        Me.GroupBox35.TabIndex = 15
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "1-2-3 Play"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(225, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(101, 23)
        Me.Label38.TabIndex = 19
        Me.Label38.Text = "3. Payouts"
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(237, 49)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(76, 102)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 18
        Me.PictureBox6.TabStop = False
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(127, 25)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(95, 23)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "2. Collect"
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(136, 50)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(76, 102)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 16
        Me.PictureBox5.TabStop = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(6, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(119, 23)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "1. Load Data"
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(27, 49)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(76, 102)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 14
        Me.PictureBox4.TabStop = False
        '
        'cmdSaveAs
        '
        Me.cmdSaveAs.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAs.Location = New System.Drawing.Point(338, 26)
        Me.cmdSaveAs.Name = "cmdSaveAs"
        Me.cmdSaveAs.Size = New System.Drawing.Size(166, 34)
        Me.cmdSaveAs.TabIndex = 2
        Me.cmdSaveAs.Text = "Save &As"
        Me.cmdSaveAs.UseVisualStyleBackColor = True
        '
        'cmdLoad
        '
        Me.cmdLoad.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoad.Location = New System.Drawing.Point(4, 26)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(166, 34)
        Me.cmdLoad.TabIndex = 0
        Me.cmdLoad.Text = "&Load"
        Me.cmdLoad.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(505, 26)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(166, 34)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdSetAll
        '
        Me.cmdSetAll.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetAll.Location = New System.Drawing.Point(246, 26)
        Me.cmdSetAll.Name = "cmdSetAll"
        Me.cmdSetAll.Size = New System.Drawing.Size(240, 34)
        Me.cmdSetAll.TabIndex = 1
        Me.cmdSetAll.Text = "&Set All Paid"
        Me.cmdSetAll.UseVisualStyleBackColor = True
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClearAll.Location = New System.Drawing.Point(6, 26)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.Size = New System.Drawing.Size(240, 34)
        Me.cmdClearAll.TabIndex = 0
        Me.cmdClearAll.Text = "&Clear All Paid"
        Me.cmdClearAll.UseVisualStyleBackColor = True
        '
        'lvEntryFee
        '
        Me.lvEntryFee.CheckBoxes = True
        Me.lvEntryFee.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvEntryFee.Location = New System.Drawing.Point(6, 71)
        Me.lvEntryFee.MultiSelect = False
        Me.lvEntryFee.Name = "lvEntryFee"
        Me.lvEntryFee.Size = New System.Drawing.Size(480, 432)
        Me.lvEntryFee.TabIndex = 0
        Me.lvEntryFee.UseCompatibleStateImageBehavior = False
        Me.lvEntryFee.View = System.Windows.Forms.View.Details
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.lblInputFile)
        Me.GroupBox26.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox26.Location = New System.Drawing.Point(7, 186)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(677, 55)
        Me.GroupBox26.TabIndex = 13
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Datafile Name"
        '
        'lblInputFile
        '
        Me.lblInputFile.Location = New System.Drawing.Point(8, 22)
        Me.lblInputFile.Name = "lblInputFile"
        Me.lblInputFile.Size = New System.Drawing.Size(661, 26)
        Me.lblInputFile.TabIndex = 12
        Me.lblInputFile.Text = "lblInputFile"
        '
        'lblInputPath
        '
        Me.lblInputPath.Location = New System.Drawing.Point(8, 22)
        Me.lblInputPath.Name = "lblInputPath"
        Me.lblInputPath.Size = New System.Drawing.Size(661, 74)
        Me.lblInputPath.TabIndex = 0
        Me.lblInputPath.Text = "lblInputPath"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.lblInputPath)
        Me.GroupBox21.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.Location = New System.Drawing.Point(7, 75)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(677, 106)
        Me.GroupBox21.TabIndex = 9
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Datafile Location"
        '
        'grpCollectEntryFee
        '
        Me.grpCollectEntryFee.Controls.Add(Me.cmdSetAll)
        Me.grpCollectEntryFee.Controls.Add(Me.cmdClearAll)
        Me.grpCollectEntryFee.Controls.Add(Me.lvEntryFee)
        Me.grpCollectEntryFee.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCollectEntryFee.Location = New System.Drawing.Point(690, 6)
        Me.grpCollectEntryFee.Name = "grpCollectEntryFee"
        Me.grpCollectEntryFee.Size = New System.Drawing.Size(492, 511)
        Me.grpCollectEntryFee.TabIndex = 6
        Me.grpCollectEntryFee.TabStop = False
        Me.grpCollectEntryFee.Text = "Collect Entry Fee"
        '
        'frmTournament
        '
        Me.frmTournament.Controls.Add(Me.cmdSaveAs)
        Me.frmTournament.Controls.Add(Me.cmdLoad)
        Me.frmTournament.Controls.Add(Me.cmdExit)
        Me.frmTournament.Controls.Add(Me.cmdSave)
        Me.frmTournament.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmTournament.Location = New System.Drawing.Point(7, 6)
        Me.frmTournament.Name = "frmTournament"
        Me.frmTournament.Size = New System.Drawing.Size(677, 65)
        Me.frmTournament.TabIndex = 0
        Me.frmTournament.TabStop = False
        Me.frmTournament.Text = "Tournament"
        '
        'tbLoad
        '
        Me.tbLoad.Controls.Add(Me.GroupBox38)
        Me.tbLoad.Controls.Add(Me.GroupBox35)
        Me.tbLoad.Controls.Add(Me.GroupBox26)
        Me.tbLoad.Controls.Add(Me.GroupBox21)
        Me.tbLoad.Controls.Add(Me.grpCollectEntryFee)
        Me.tbLoad.Controls.Add(Me.frmTournament)
        Me.tbLoad.Location = New System.Drawing.Point(4, 38)
        Me.tbLoad.Name = "tbLoad"
        Me.tbLoad.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLoad.Size = New System.Drawing.Size(1191, 521)
        Me.tbLoad.TabIndex = 0
        Me.tbLoad.Text = "  Load  "
        Me.tbLoad.ToolTipText = "Load .epc file / Setup Money"
        Me.tbLoad.UseVisualStyleBackColor = True
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.lblRecoveryFile)
        Me.GroupBox38.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox38.Location = New System.Drawing.Point(7, 246)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(677, 106)
        Me.GroupBox38.TabIndex = 16
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Recovery File"
        '
        'lblRecoveryFile
        '
        Me.lblRecoveryFile.Font = New System.Drawing.Font("Georgia", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecoveryFile.Location = New System.Drawing.Point(8, 22)
        Me.lblRecoveryFile.Name = "lblRecoveryFile"
        Me.lblRecoveryFile.Size = New System.Drawing.Size(661, 74)
        Me.lblRecoveryFile.TabIndex = 13
        Me.lblRecoveryFile.Text = "lblRecoveryFile"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tbLoad)
        Me.tabMain.Controls.Add(Me.tbPayout)
        Me.tabMain.Controls.Add(Me.tbAlias)
        Me.tabMain.Controls.Add(Me.tbRoster)
        Me.tabMain.Controls.Add(Me.tbLeaders)
        Me.tabMain.Controls.Add(Me.tbScore)
        Me.tabMain.Controls.Add(Me.tbResults)
        Me.tabMain.Controls.Add(Me.tbDetails)
        Me.tabMain.Controls.Add(Me.tbTimer)
        Me.tabMain.Controls.Add(Me.tbLottoDraw)
        Me.tabMain.Controls.Add(Me.tbpref)
        Me.tabMain.Controls.Add(Me.tbDebug)
        Me.tabMain.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(5, 107)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.ShowToolTips = True
        Me.tabMain.Size = New System.Drawing.Size(1199, 563)
        Me.tabMain.TabIndex = 7
        '
        'tbAlias
        '
        Me.tbAlias.Controls.Add(Me.lvAlias)
        Me.tbAlias.Controls.Add(Me.GroupBox19)
        Me.tbAlias.Controls.Add(Me.frmAlias)
        Me.tbAlias.Location = New System.Drawing.Point(4, 38)
        Me.tbAlias.Name = "tbAlias"
        Me.tbAlias.Padding = New System.Windows.Forms.Padding(3)
        Me.tbAlias.Size = New System.Drawing.Size(1191, 521)
        Me.tbAlias.TabIndex = 6
        Me.tbAlias.Text = "  Alias  "
        Me.tbAlias.ToolTipText = "Setup Player Alias"
        Me.tbAlias.UseVisualStyleBackColor = True
        '
        'lvAlias
        '
        Me.lvAlias.CheckBoxes = True
        Me.lvAlias.FullRowSelect = True
        Me.lvAlias.Location = New System.Drawing.Point(459, 20)
        Me.lvAlias.MultiSelect = False
        Me.lvAlias.Name = "lvAlias"
        Me.lvAlias.Size = New System.Drawing.Size(726, 487)
        Me.lvAlias.TabIndex = 0
        Me.lvAlias.UseCompatibleStateImageBehavior = False
        Me.lvAlias.View = System.Windows.Forms.View.Details
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label37)
        Me.GroupBox19.Controls.Add(Me.TextBox24)
        Me.GroupBox19.Location = New System.Drawing.Point(7, 292)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(446, 215)
        Me.GroupBox19.TabIndex = 0
        Me.GroupBox19.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(177, 21)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(106, 29)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Optional"
        '
        'TextBox24
        '
        Me.TextBox24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox24.Location = New System.Drawing.Point(22, 53)
        Me.TextBox24.Multiline = True
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(406, 151)
        Me.TextBox24.TabIndex = 1
        Me.TextBox24.TabStop = False
        Me.TextBox24.Text = "If you are using a theme, you may want to set up player name alias's.  Once the a" &
    "lias's are set up, they can be viewed if you hover over any of the players name " &
    "in LeaderBoard."
        '
        'frmAlias
        '
        Me.frmAlias.Controls.Add(Me.lblErrorMsg)
        Me.frmAlias.Controls.Add(Me.chkPaidAlias)
        Me.frmAlias.Controls.Add(Me.txtAliasCtrl)
        Me.frmAlias.Controls.Add(Me.cmbPlayerName)
        Me.frmAlias.Controls.Add(Me.lblPlayerAlias)
        Me.frmAlias.Controls.Add(Me.lblAliasNames)
        Me.frmAlias.Location = New System.Drawing.Point(7, 6)
        Me.frmAlias.Name = "frmAlias"
        Me.frmAlias.Size = New System.Drawing.Size(446, 280)
        Me.frmAlias.TabIndex = 0
        Me.frmAlias.TabStop = False
        Me.frmAlias.Text = "Player Alias Setup"
        '
        'lblErrorMsg
        '
        Me.lblErrorMsg.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMsg.Location = New System.Drawing.Point(7, 227)
        Me.lblErrorMsg.Name = "lblErrorMsg"
        Me.lblErrorMsg.Size = New System.Drawing.Size(433, 35)
        Me.lblErrorMsg.TabIndex = 5
        Me.lblErrorMsg.Text = "lblErrorMsg"
        Me.lblErrorMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkPaidAlias
        '
        Me.chkPaidAlias.Location = New System.Drawing.Point(25, 175)
        Me.chkPaidAlias.Name = "chkPaidAlias"
        Me.chkPaidAlias.Size = New System.Drawing.Size(80, 33)
        Me.chkPaidAlias.TabIndex = 3
        Me.chkPaidAlias.Text = "Paid"
        Me.chkPaidAlias.UseVisualStyleBackColor = True
        '
        'txtAliasCtrl
        '
        Me.txtAliasCtrl.Location = New System.Drawing.Point(111, 175)
        Me.txtAliasCtrl.Name = "txtAliasCtrl"
        Me.txtAliasCtrl.Size = New System.Drawing.Size(315, 35)
        Me.txtAliasCtrl.TabIndex = 4
        '
        'cmbPlayerName
        '
        Me.cmbPlayerName.DropDownHeight = 205
        Me.cmbPlayerName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlayerName.FormattingEnabled = True
        Me.cmbPlayerName.IntegralHeight = False
        Me.cmbPlayerName.Location = New System.Drawing.Point(22, 77)
        Me.cmbPlayerName.Name = "cmbPlayerName"
        Me.cmbPlayerName.Size = New System.Drawing.Size(405, 37)
        Me.cmbPlayerName.Sorted = True
        Me.cmbPlayerName.TabIndex = 1
        '
        'lblPlayerAlias
        '
        Me.lblPlayerAlias.Font = New System.Drawing.Font("Georgia", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerAlias.Location = New System.Drawing.Point(22, 143)
        Me.lblPlayerAlias.Name = "lblPlayerAlias"
        Me.lblPlayerAlias.Size = New System.Drawing.Size(405, 29)
        Me.lblPlayerAlias.TabIndex = 2
        Me.lblPlayerAlias.Text = "Player Alias"
    End Sub

End Class
