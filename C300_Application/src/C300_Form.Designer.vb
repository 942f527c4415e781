Partial Class C300
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'char5a
        '
        Me.char5a.Name = "char5a"
        Me.char5a.ReadOnly = True
        Me.char5a.Size = New System.Drawing.Size(80, 20)
        Me.char5a.TabIndex = 20
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(56, 16)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(76, 16)
        Me.Label52.TabIndex = 2
        Me.Label52.Text = "R1M"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'char5m
        '
        Me.char5m.Location = New System.Drawing.Point(752, 36)
        Me.char5m.Name = "char5m"
        Me.char5m.ReadOnly = True
        Me.char5m.Size = New System.Drawing.Size(80, 20)
        Me.char5m.TabIndex = 19
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(844, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(80, 16)
        Me.Label39.TabIndex = 28
        Me.Label39.Text = "R5A"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(756, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 16)
        Me.Label40.TabIndex = 27
        Me.Label40.Text = "R5M"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbr4a
        '
        Me.chbr4a.Location = New System.Drawing.Point(664, 60)
        Me.chbr4a.Name = "chbr4a"
        Me.chbr4a.ReadOnly = True
        Me.chbr4a.Size = New System.Drawing.Size(80, 20)
        Me.chbr4a.TabIndex = 28
        '
        'chbr4m
        '
        Me.chbr4m.Location = New System.Drawing.Point(576, 60)
        Me.chbr4m.Name = "chbr4m"
        Me.chbr4m.ReadOnly = True
        Me.chbr4m.Size = New System.Drawing.Size(80, 20)
        Me.chbr4m.TabIndex = 27
        '
        'chbr1a
        '
        Me.chbr1a.Location = New System.Drawing.Point(136, 60)
        Me.chbr1a.Name = "chbr1a"
        Me.chbr1a.ReadOnly = True
        Me.chbr1a.Size = New System.Drawing.Size(80, 20)
        Me.chbr1a.TabIndex = 22
        '
        'char4m
        '
        Me.char4m.Location = New System.Drawing.Point(576, 36)
        Me.char4m.Name = "char4m"
        Me.char4m.ReadOnly = True
        Me.char4m.Size = New System.Drawing.Size(80, 20)
        Me.char4m.TabIndex = 17
        '
        'char1a
        '
        Me.char1a.Location = New System.Drawing.Point(136, 36)
        Me.char1a.Name = "char1a"
        Me.char1a.ReadOnly = True
        Me.char1a.Size = New System.Drawing.Size(80, 20)
        Me.char1a.TabIndex = 12
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(664, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 16)
        Me.Label41.TabIndex = 22
        Me.Label41.Text = "R4A"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(584, 16)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(80, 16)
        Me.Label42.TabIndex = 21
        Me.Label42.Text = "R4M"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbr3a
        '
        Me.chbr3a.Location = New System.Drawing.Point(488, 60)
        Me.chbr3a.Name = "chbr3a"
        Me.chbr3a.ReadOnly = True
        Me.chbr3a.Size = New System.Drawing.Size(80, 20)
        Me.chbr3a.TabIndex = 26
        '
        'char3m
        '
        Me.char3m.Location = New System.Drawing.Point(400, 36)
        Me.char3m.Name = "char3m"
        Me.char3m.ReadOnly = True
        Me.char3m.Size = New System.Drawing.Size(80, 20)
        Me.char3m.TabIndex = 15
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(488, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(80, 16)
        Me.Label47.TabIndex = 15
        Me.Label47.Text = "R3A"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(404, 16)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(80, 16)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = "R3M"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbr2a
        '
        Me.chbr2a.Location = New System.Drawing.Point(312, 60)
        Me.chbr2a.Name = "chbr2a"
        Me.chbr2a.ReadOnly = True
        Me.chbr2a.Size = New System.Drawing.Size(80, 20)
        Me.chbr2a.TabIndex = 24
        '
        'chbr2m
        '
        Me.chbr2m.Location = New System.Drawing.Point(224, 60)
        Me.chbr2m.Name = "chbr2m"
        Me.chbr2m.ReadOnly = True
        Me.chbr2m.Size = New System.Drawing.Size(80, 20)
        Me.chbr2m.TabIndex = 23
        '
        'char2a
        '
        Me.char2a.Location = New System.Drawing.Point(312, 36)
        Me.char2a.Name = "char2a"
        Me.char2a.ReadOnly = True
        Me.char2a.Size = New System.Drawing.Size(80, 20)
        Me.char2a.TabIndex = 14
        '
        'char2m
        '
        Me.char2m.Location = New System.Drawing.Point(224, 36)
        Me.char2m.Name = "char2m"
        Me.char2m.ReadOnly = True
        Me.char2m.Size = New System.Drawing.Size(80, 20)
        Me.char2m.TabIndex = 13
        '
        'chbr3m
        '
        Me.chbr3m.Location = New System.Drawing.Point(400, 60)
        Me.chbr3m.Name = "chbr3m"
        Me.chbr3m.ReadOnly = True
        Me.chbr3m.Size = New System.Drawing.Size(80, 20)
        Me.chbr3m.TabIndex = 25
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox18.Controls.Add(Me.Label148)
        Me.GroupBox18.Controls.Add(Me.Label64)
        Me.GroupBox18.Controls.Add(Me.chbvo)
        Me.GroupBox18.Controls.Add(Me.chavo)
        Me.GroupBox18.Controls.Add(Me.chbvs)
        Me.GroupBox18.Controls.Add(Me.chavs)
        Me.GroupBox18.Controls.Add(Me.Label55)
        Me.GroupBox18.Controls.Add(Me.Label45)
        Me.GroupBox18.Location = New System.Drawing.Point(308, 112)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(216, 88)
        Me.GroupBox18.TabIndex = 3
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Meter Voltage Calibration (Read Only)"
        '
        'Label148
        '
        Me.Label148.Location = New System.Drawing.Point(132, 20)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(60, 16)
        Me.Label148.TabIndex = 15
        Me.Label148.Text = "Offset"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(52, 20)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(64, 16)
        Me.Label64.TabIndex = 14
        Me.Label64.Text = "Slope"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbvo
        '
        Me.chbvo.Location = New System.Drawing.Point(124, 60)
        Me.chbvo.Name = "chbvo"
        Me.chbvo.ReadOnly = True
        Me.chbvo.Size = New System.Drawing.Size(72, 20)
        Me.chbvo.TabIndex = 40
        '
        'chavo
        '
        Me.chavo.Location = New System.Drawing.Point(124, 36)
        Me.chavo.Name = "chavo"
        Me.chavo.ReadOnly = True
        Me.chavo.Size = New System.Drawing.Size(72, 20)
        Me.chavo.TabIndex = 38
        '
        'chbvs
        '
        Me.chbvs.Location = New System.Drawing.Point(48, 60)
        Me.chbvs.Name = "chbvs"
        Me.chbvs.ReadOnly = True
        Me.chbvs.Size = New System.Drawing.Size(72, 20)
        Me.chbvs.TabIndex = 39
        '
        'chavs
        '
        Me.chavs.Location = New System.Drawing.Point(48, 36)
        Me.chavs.Name = "chavs"
        Me.chavs.ReadOnly = True
        Me.chavs.Size = New System.Drawing.Size(72, 20)
        Me.chavs.TabIndex = 37
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(8, 60)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(32, 20)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "CHB"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(8, 36)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(32, 20)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "CHA"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'aoutcalreset
        '
        Me.aoutcalreset.BackColor = System.Drawing.SystemColors.Control
        Me.aoutcalreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aoutcalreset.Location = New System.Drawing.Point(752, 281)
        Me.aoutcalreset.Name = "aoutcalreset"
        Me.aoutcalreset.Size = New System.Drawing.Size(208, 30)
        Me.aoutcalreset.TabIndex = 70
        Me.aoutcalreset.Text = "Reset Analog Cal"
        Me.aoutcalreset.UseVisualStyleBackColor = False
        '
        'metercalreset
        '
        Me.metercalreset.BackColor = System.Drawing.SystemColors.Control
        Me.metercalreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.metercalreset.Location = New System.Drawing.Point(752, 246)
        Me.metercalreset.Name = "metercalreset"
        Me.metercalreset.Size = New System.Drawing.Size(208, 30)
        Me.metercalreset.TabIndex = 69
        Me.metercalreset.Text = "Reset Meter Cal"
        Me.metercalreset.UseVisualStyleBackColor = False
        '
        'Flow_Parameter
        '
        Me.Flow_Parameter.BackColor = System.Drawing.Color.White
        Me.Flow_Parameter.Controls.Add(Me.GroupBox12)
        Me.Flow_Parameter.Controls.Add(Me.totalflowgroup)
        Me.Flow_Parameter.Controls.Add(Me.kfgroup)
        Me.Flow_Parameter.Controls.Add(Me.falarmgroup)
        Me.Flow_Parameter.Controls.Add(Me.flowdisplaygroup)
        Me.Flow_Parameter.Controls.Add(Me.flowmeasuregroup)
        Me.Flow_Parameter.Controls.Add(Me.flowchannelgroup)
        Me.Flow_Parameter.Location = New System.Drawing.Point(4, 23)
        Me.Flow_Parameter.Name = "Flow_Parameter"
        Me.Flow_Parameter.Size = New System.Drawing.Size(993, 542)
        Me.Flow_Parameter.TabIndex = 6
        Me.Flow_Parameter.Text = "Flow Setup"
        Me.Flow_Parameter.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox12.Controls.Add(Me.Label80)
        Me.GroupBox12.Controls.Add(Me.flowFileNameLabel)
        Me.GroupBox12.Controls.Add(Me.flowVersion)
        Me.GroupBox12.Controls.Add(Me.Label87)
        Me.GroupBox12.Controls.Add(Me.flowSerialNumber)
        Me.GroupBox12.Controls.Add(Me.Label88)
        Me.GroupBox12.Controls.Add(Me.flowPartNumber)
        Me.GroupBox12.Controls.Add(Me.Label89)
        Me.GroupBox12.Location = New System.Drawing.Point(570, 9)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(406, 135)
        Me.GroupBox12.TabIndex = 19
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Transmitter Model"
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(4, 106)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(100, 15)
        Me.Label80.TabIndex = 79
        Me.Label80.Text = "Configuration File"
        '
        'flowFileNameLabel
        '
        Me.flowFileNameLabel.Location = New System.Drawing.Point(97, 108)
        Me.flowFileNameLabel.Name = "flowFileNameLabel"
        Me.flowFileNameLabel.Size = New System.Drawing.Size(135, 13)
        Me.flowFileNameLabel.TabIndex = 78
        Me.flowFileNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flowVersion
        '
        Me.flowVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.flowVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flowVersion.Location = New System.Drawing.Point(97, 79)
        Me.flowVersion.Name = "flowVersion"
        Me.flowVersion.Size = New System.Drawing.Size(68, 13)
        Me.flowVersion.TabIndex = 77
        Me.flowVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label87
        '
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(4, 77)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(100, 15)
        Me.Label87.TabIndex = 76
        Me.Label87.Text = "Firmware Version"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flowSerialNumber
        '
        Me.flowSerialNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.flowSerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.flowSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flowSerialNumber.Location = New System.Drawing.Point(97, 49)
        Me.flowSerialNumber.MaxLength = 11
        Me.flowSerialNumber.Name = "flowSerialNumber"
        Me.flowSerialNumber.ReadOnly = True
        Me.flowSerialNumber.Size = New System.Drawing.Size(162, 14)
        Me.flowSerialNumber.TabIndex = 75
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(4, 48)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(100, 15)
        Me.Label88.TabIndex = 74
        Me.Label88.Text = "Serial Number"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flowPartNumber
        '
        Me.flowPartNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.flowPartNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.flowPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flowPartNumber.Location = New System.Drawing.Point(97, 21)
        Me.flowPartNumber.MaxLength = 8
        Me.flowPartNumber.Name = "flowPartNumber"
        Me.flowPartNumber.ReadOnly = True
        Me.flowPartNumber.Size = New System.Drawing.Size(217, 13)
        Me.flowPartNumber.TabIndex = 73
        '
        'Label89
        '
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label89.Location = New System.Drawing.Point(4, 19)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(100, 15)
        Me.Label89.TabIndex = 72
        Me.Label89.Text = "Part Number"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'totalflowgroup
        '
        Me.totalflowgroup.BackColor = System.Drawing.SystemColors.Control
        Me.totalflowgroup.Controls.Add(Me.ButCh4FlowReset)
        Me.totalflowgroup.Controls.Add(Me.ButCh3FlowReset)
        Me.totalflowgroup.Controls.Add(Me.ButCh2FlowReset)
        Me.totalflowgroup.Controls.Add(Me.ButCh1FlowReset)
        Me.totalflowgroup.Location = New System.Drawing.Point(670, 398)
        Me.totalflowgroup.Name = "totalflowgroup"
        Me.totalflowgroup.Size = New System.Drawing.Size(302, 130)
        Me.totalflowgroup.TabIndex = 8
        Me.totalflowgroup.TabStop = False
        Me.totalflowgroup.Text = "Total Flow Reset"
        '
        'ButCh4FlowReset
        '
        Me.ButCh4FlowReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCh4FlowReset.Location = New System.Drawing.Point(161, 74)
        Me.ButCh4FlowReset.Name = "ButCh4FlowReset"
        Me.ButCh4FlowReset.Size = New System.Drawing.Size(126, 41)
        Me.ButCh4FlowReset.TabIndex = 261
        Me.ButCh4FlowReset.Text = "Reset Channel 4 Total Flow"
        '
        'ButCh3FlowReset
        '
        Me.ButCh3FlowReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCh3FlowReset.Location = New System.Drawing.Point(19, 74)
        Me.ButCh3FlowReset.Name = "ButCh3FlowReset"
        Me.ButCh3FlowReset.Size = New System.Drawing.Size(126, 41)
        Me.ButCh3FlowReset.TabIndex = 260
        Me.ButCh3FlowReset.Text = "Reset Channel 3 Total Flow"
        '
        'ButCh2FlowReset
        '
        Me.ButCh2FlowReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCh2FlowReset.Location = New System.Drawing.Point(161, 20)
        Me.ButCh2FlowReset.Name = "ButCh2FlowReset"
        Me.ButCh2FlowReset.Size = New System.Drawing.Size(126, 41)
        Me.ButCh2FlowReset.TabIndex = 259
        Me.ButCh2FlowReset.Text = "Reset Channel 2 Total Flow"
        '
        'ButCh1FlowReset
        '
        Me.ButCh1FlowReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButCh1FlowReset.Location = New System.Drawing.Point(19, 20)
        Me.ButCh1FlowReset.Name = "ButCh1FlowReset"
        Me.ButCh1FlowReset.Size = New System.Drawing.Size(126, 41)
        Me.ButCh1FlowReset.TabIndex = 258
        Me.ButCh1FlowReset.Text = "Reset Channel 1 Total Flow"
        '
        'kfgroup
        '
        Me.kfgroup.BackColor = System.Drawing.SystemColors.Control
        Me.kfgroup.Controls.Add(Me.t2dm)
        Me.kfgroup.Controls.Add(Me.t2cm)
        Me.kfgroup.Controls.Add(Me.t2bm)
        Me.kfgroup.Controls.Add(Me.t2am)
        Me.kfgroup.Controls.Add(Me.Label416)
        Me.kfgroup.Controls.Add(Me.kfget)
        Me.kfgroup.Controls.Add(Me.kfsend)
        Me.kfgroup.Controls.Add(Me.df6)
        Me.kfgroup.Controls.Add(Me.dk6)
        Me.kfgroup.Controls.Add(Me.cf6)
        Me.kfgroup.Controls.Add(Me.ck6)
        Me.kfgroup.Controls.Add(Me.bf6)
        Me.kfgroup.Controls.Add(Me.bk6)
        Me.kfgroup.Controls.Add(Me.af6)
        Me.kfgroup.Controls.Add(Me.ak6)
        Me.kfgroup.Controls.Add(Me.Label227)
        Me.kfgroup.Controls.Add(Me.Label229)
        Me.kfgroup.Controls.Add(Me.df5)
        Me.kfgroup.Controls.Add(Me.dk5)
        Me.kfgroup.Controls.Add(Me.cf5)
        Me.kfgroup.Controls.Add(Me.ck5)
        Me.kfgroup.Controls.Add(Me.bf5)
        Me.kfgroup.Controls.Add(Me.bk5)
        Me.kfgroup.Controls.Add(Me.af5)
        Me.kfgroup.Controls.Add(Me.ak5)
        Me.kfgroup.Controls.Add(Me.Label225)
        Me.kfgroup.Controls.Add(Me.Label226)
        Me.kfgroup.Controls.Add(Me.df4)
        Me.kfgroup.Controls.Add(Me.dk4)
        Me.kfgroup.Controls.Add(Me.cf4)
        Me.kfgroup.Controls.Add(Me.ck4)
        Me.kfgroup.Controls.Add(Me.bf4)
        Me.kfgroup.Controls.Add(Me.bk4)
        Me.kfgroup.Controls.Add(Me.af4)
        Me.kfgroup.Controls.Add(Me.ak4)
        Me.kfgroup.Controls.Add(Me.Label223)
        Me.kfgroup.Controls.Add(Me.Label224)
        Me.kfgroup.Controls.Add(Me.df3)
        Me.kfgroup.Controls.Add(Me.dk3)
        Me.kfgroup.Controls.Add(Me.cf3)
        Me.kfgroup.Controls.Add(Me.ck3)
        Me.kfgroup.Controls.Add(Me.bf3)
        Me.kfgroup.Controls.Add(Me.bk3)
        Me.kfgroup.Controls.Add(Me.af3)
        Me.kfgroup.Controls.Add(Me.ak3)
        Me.kfgroup.Controls.Add(Me.Label221)
        Me.kfgroup.Controls.Add(Me.Label222)
        Me.kfgroup.Controls.Add(Me.df2)
        Me.kfgroup.Controls.Add(Me.dk2)
        Me.kfgroup.Controls.Add(Me.cf2)
        Me.kfgroup.Controls.Add(Me.ck2)
        Me.kfgroup.Controls.Add(Me.bf2)
        Me.kfgroup.Controls.Add(Me.bk2)
        Me.kfgroup.Controls.Add(Me.af2)
        Me.kfgroup.Controls.Add(Me.ak2)
        Me.kfgroup.Controls.Add(Me.Label215)
        Me.kfgroup.Controls.Add(Me.Label220)
        Me.kfgroup.Controls.Add(Me.df1)
        Me.kfgroup.Controls.Add(Me.dk1)
        Me.kfgroup.Controls.Add(Me.Label213)
        Me.kfgroup.Controls.Add(Me.cf1)
        Me.kfgroup.Controls.Add(Me.ck1)
        Me.kfgroup.Controls.Add(Me.Label214)
        Me.kfgroup.Controls.Add(Me.bf1)
        Me.kfgroup.Controls.Add(Me.bk1)
        Me.kfgroup.Controls.Add(Me.Label216)
        Me.kfgroup.Controls.Add(Me.af1)
        Me.kfgroup.Controls.Add(Me.ak1)
        Me.kfgroup.Controls.Add(Me.Label217)
        Me.kfgroup.Controls.Add(Me.Label218)
        Me.kfgroup.Controls.Add(Me.Label219)
        Me.kfgroup.Location = New System.Drawing.Point(16, 152)
        Me.kfgroup.Name = "kfgroup"
        Me.kfgroup.Size = New System.Drawing.Size(960, 136)
        Me.kfgroup.TabIndex = 3
        Me.kfgroup.TabStop = False
        Me.kfgroup.Text = "Type2 Sensor Calibration Factors"
        '
        't2dm
        '
        Me.t2dm.Location = New System.Drawing.Point(40, 102)
        Me.t2dm.MaxLength = 9
        Me.t2dm.Name = "t2dm"
        Me.t2dm.Size = New System.Drawing.Size(64, 20)
        Me.t2dm.TabIndex = 181
        '
        't2cm
        '
        Me.t2cm.Location = New System.Drawing.Point(40, 78)
        Me.t2cm.MaxLength = 9
        Me.t2cm.Name = "t2cm"
        Me.t2cm.Size = New System.Drawing.Size(64, 20)
        Me.t2cm.TabIndex = 168
        '
        't2bm
        '
        Me.t2bm.Location = New System.Drawing.Point(40, 54)
        Me.t2bm.MaxLength = 9
        Me.t2bm.Name = "t2bm"
        Me.t2bm.Size = New System.Drawing.Size(64, 20)
        Me.t2bm.TabIndex = 155
        '
        't2am
        '
        Me.t2am.Location = New System.Drawing.Point(40, 30)
        Me.t2am.MaxLength = 9
        Me.t2am.Name = "t2am"
        Me.t2am.Size = New System.Drawing.Size(64, 20)
        Me.t2am.TabIndex = 142
        '
        'Label416
        '
        Me.Label416.Location = New System.Drawing.Point(40, 16)
        Me.Label416.Name = "Label416"
        Me.Label416.Size = New System.Drawing.Size(64, 16)
        Me.Label416.TabIndex = 145
        Me.Label416.Text = "M"
        Me.Label416.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kfget
        '
        Me.kfget.Location = New System.Drawing.Point(908, 96)
        Me.kfget.Name = "kfget"
        Me.kfget.Size = New System.Drawing.Size(40, 24)
        Me.kfget.TabIndex = 195
        Me.kfget.Text = "Get"
        '
        'kfsend
        '
        Me.kfsend.Location = New System.Drawing.Point(908, 24)
        Me.kfsend.Name = "kfsend"
        Me.kfsend.Size = New System.Drawing.Size(40, 24)
        Me.kfsend.TabIndex = 194
        Me.kfsend.Text = "Send"
        '
        'df6
        '
        Me.df6.Location = New System.Drawing.Point(832, 102)
        Me.df6.MaxLength = 9
        Me.df6.Name = "df6"
        Me.df6.Size = New System.Drawing.Size(64, 20)
        Me.df6.TabIndex = 193
        '
        'dk6
        '
        Me.dk6.Location = New System.Drawing.Point(768, 102)
        Me.dk6.MaxLength = 9
        Me.dk6.Name = "dk6"
        Me.dk6.Size = New System.Drawing.Size(64, 20)
        Me.dk6.TabIndex = 192
        '
        'cf6
        '
        Me.cf6.Location = New System.Drawing.Point(832, 78)
        Me.cf6.MaxLength = 9
        Me.cf6.Name = "cf6"
        Me.cf6.Size = New System.Drawing.Size(64, 20)
        Me.cf6.TabIndex = 180
        '
        'ck6
        '
        Me.ck6.Location = New System.Drawing.Point(768, 78)
        Me.ck6.MaxLength = 9
        Me.ck6.Name = "ck6"
        Me.ck6.Size = New System.Drawing.Size(64, 20)
        Me.ck6.TabIndex = 179
        '
        'bf6
        '
        Me.bf6.Location = New System.Drawing.Point(832, 54)
        Me.bf6.MaxLength = 9
        Me.bf6.Name = "bf6"
        Me.bf6.Size = New System.Drawing.Size(64, 20)
        Me.bf6.TabIndex = 167
        '
        'bk6
        '
        Me.bk6.Location = New System.Drawing.Point(768, 54)
        Me.bk6.MaxLength = 9
        Me.bk6.Name = "bk6"
        Me.bk6.Size = New System.Drawing.Size(64, 20)
        Me.bk6.TabIndex = 166
        '
        'af6
        '
        Me.af6.Location = New System.Drawing.Point(832, 30)
        Me.af6.MaxLength = 9
        Me.af6.Name = "af6"
        Me.af6.Size = New System.Drawing.Size(64, 20)
        Me.af6.TabIndex = 154
        '
        'ak6
        '
        Me.ak6.Location = New System.Drawing.Point(768, 30)
        Me.ak6.MaxLength = 9
        Me.ak6.Name = "ak6"
        Me.ak6.Size = New System.Drawing.Size(64, 20)
        Me.ak6.TabIndex = 153
        '
        'Label227
        '
        Me.Label227.Location = New System.Drawing.Point(832, 14)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(64, 16)
        Me.Label227.TabIndex = 134
        Me.Label227.Text = " F6"
        Me.Label227.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label229
        '
        Me.Label229.Location = New System.Drawing.Point(776, 14)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(48, 16)
        Me.Label229.TabIndex = 133
        Me.Label229.Text = "K6"
        Me.Label229.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'df5
        '
        Me.df5.Location = New System.Drawing.Point(700, 102)
        Me.df5.MaxLength = 9
        Me.df5.Name = "df5"
        Me.df5.Size = New System.Drawing.Size(64, 20)
        Me.df5.TabIndex = 191
        '
        'dk5
        '
        Me.dk5.Location = New System.Drawing.Point(636, 102)
        Me.dk5.MaxLength = 9
        Me.dk5.Name = "dk5"
        Me.dk5.Size = New System.Drawing.Size(64, 20)
        Me.dk5.TabIndex = 190
        '
        'cf5
        '
        Me.cf5.Location = New System.Drawing.Point(700, 78)
        Me.cf5.MaxLength = 9
        Me.cf5.Name = "cf5"
        Me.cf5.Size = New System.Drawing.Size(64, 20)
        Me.cf5.TabIndex = 178
        '
        'ck5
        '
        Me.ck5.Location = New System.Drawing.Point(636, 78)
        Me.ck5.MaxLength = 9
        Me.ck5.Name = "ck5"
        Me.ck5.Size = New System.Drawing.Size(64, 20)
        Me.ck5.TabIndex = 177
        '
        'bf5
        '
        Me.bf5.Location = New System.Drawing.Point(700, 54)
        Me.bf5.MaxLength = 9
        Me.bf5.Name = "bf5"
        Me.bf5.Size = New System.Drawing.Size(64, 20)
        Me.bf5.TabIndex = 165
        '
        'bk5
        '
        Me.bk5.Location = New System.Drawing.Point(636, 54)
        Me.bk5.MaxLength = 9
        Me.bk5.Name = "bk5"
        Me.bk5.Size = New System.Drawing.Size(64, 20)
        Me.bk5.TabIndex = 164
        '
        'af5
        '
        Me.af5.Location = New System.Drawing.Point(700, 30)
        Me.af5.MaxLength = 9
        Me.af5.Name = "af5"
        Me.af5.Size = New System.Drawing.Size(64, 20)
        Me.af5.TabIndex = 152
        '
        'ak5
        '
        Me.ak5.Location = New System.Drawing.Point(636, 30)
        Me.ak5.MaxLength = 9
        Me.ak5.Name = "ak5"
        Me.ak5.Size = New System.Drawing.Size(64, 20)
        Me.ak5.TabIndex = 151
        '
        'Label225
        '
        Me.Label225.Location = New System.Drawing.Point(700, 14)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(64, 16)
        Me.Label225.TabIndex = 124
        Me.Label225.Text = " F5"
        Me.Label225.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label226
        '
        Me.Label226.Location = New System.Drawing.Point(644, 14)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(48, 16)
        Me.Label226.TabIndex = 123
        Me.Label226.Text = "K5"
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'df4
        '
        Me.df4.Location = New System.Drawing.Point(568, 102)
        Me.df4.MaxLength = 9
        Me.df4.Name = "df4"
        Me.df4.Size = New System.Drawing.Size(64, 20)
        Me.df4.TabIndex = 189
        '
        'dk4
        '
        Me.dk4.Location = New System.Drawing.Point(504, 102)
        Me.dk4.MaxLength = 9
        Me.dk4.Name = "dk4"
        Me.dk4.Size = New System.Drawing.Size(64, 20)
        Me.dk4.TabIndex = 188
        '
        'cf4
        '
        Me.cf4.Location = New System.Drawing.Point(568, 78)
        Me.cf4.MaxLength = 9
        Me.cf4.Name = "cf4"
        Me.cf4.Size = New System.Drawing.Size(64, 20)
        Me.cf4.TabIndex = 176
        '
        'ck4
        '
        Me.ck4.Location = New System.Drawing.Point(504, 78)
        Me.ck4.MaxLength = 9
        Me.ck4.Name = "ck4"
        Me.ck4.Size = New System.Drawing.Size(64, 20)
        Me.ck4.TabIndex = 175
        '
        'bf4
        '
        Me.bf4.Location = New System.Drawing.Point(568, 54)
        Me.bf4.MaxLength = 9
        Me.bf4.Name = "bf4"
        Me.bf4.Size = New System.Drawing.Size(64, 20)
        Me.bf4.TabIndex = 163
        '
        'bk4
        '
        Me.bk4.Location = New System.Drawing.Point(504, 54)
        Me.bk4.MaxLength = 9
        Me.bk4.Name = "bk4"
        Me.bk4.Size = New System.Drawing.Size(64, 20)
        Me.bk4.TabIndex = 162
        '
        'af4
        '
        Me.af4.Location = New System.Drawing.Point(568, 30)
        Me.af4.MaxLength = 9
        Me.af4.Name = "af4"
        Me.af4.Size = New System.Drawing.Size(64, 20)
        Me.af4.TabIndex = 150
        '
        'ak4
        '
        Me.ak4.Location = New System.Drawing.Point(504, 30)
        Me.ak4.MaxLength = 9
        Me.ak4.Name = "ak4"
        Me.ak4.Size = New System.Drawing.Size(64, 20)
        Me.ak4.TabIndex = 149
        '
        'Label223
        '
        Me.Label223.Location = New System.Drawing.Point(568, 14)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(64, 16)
        Me.Label223.TabIndex = 114
        Me.Label223.Text = " F4"
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label224
        '
        Me.Label224.Location = New System.Drawing.Point(512, 14)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(48, 16)
        Me.Label224.TabIndex = 113
        Me.Label224.Text = "K4"
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'df3
        '
        Me.df3.Location = New System.Drawing.Point(436, 102)
        Me.df3.MaxLength = 9
        Me.df3.Name = "df3"
        Me.df3.Size = New System.Drawing.Size(64, 20)
        Me.df3.TabIndex = 187
        '
        'dk3
        '
        Me.dk3.Location = New System.Drawing.Point(372, 102)
        Me.dk3.MaxLength = 9
        Me.dk3.Name = "dk3"
        Me.dk3.Size = New System.Drawing.Size(64, 20)
        Me.dk3.TabIndex = 186
        '
        'cf3
        '
        Me.cf3.Location = New System.Drawing.Point(436, 78)
        Me.cf3.MaxLength = 9
        Me.cf3.Name = "cf3"
        Me.cf3.Size = New System.Drawing.Size(64, 20)
        Me.cf3.TabIndex = 174
        '
        'ck3
        '
        Me.ck3.Location = New System.Drawing.Point(372, 78)
        Me.ck3.MaxLength = 9
        Me.ck3.Name = "ck3"
        Me.ck3.Size = New System.Drawing.Size(64, 20)
        Me.ck3.TabIndex = 173
        '
        'bf3
        '
        Me.bf3.Location = New System.Drawing.Point(436, 54)
        Me.bf3.MaxLength = 9
        Me.bf3.Name = "bf3"
        Me.bf3.Size = New System.Drawing.Size(64, 20)
        Me.bf3.TabIndex = 161
        '
        'bk3
        '
        Me.bk3.Location = New System.Drawing.Point(372, 54)
        Me.bk3.MaxLength = 9
        Me.bk3.Name = "bk3"
        Me.bk3.Size = New System.Drawing.Size(64, 20)
        Me.bk3.TabIndex = 160
        '
        'af3
        '
        Me.af3.Location = New System.Drawing.Point(436, 30)
        Me.af3.MaxLength = 9
        Me.af3.Name = "af3"
        Me.af3.Size = New System.Drawing.Size(64, 20)
        Me.af3.TabIndex = 148
        '
        'ak3
        '
        Me.ak3.Location = New System.Drawing.Point(372, 30)
        Me.ak3.MaxLength = 9
        Me.ak3.Name = "ak3"
        Me.ak3.Size = New System.Drawing.Size(64, 20)
        Me.ak3.TabIndex = 147
        '
        'Label221
        '
        Me.Label221.Location = New System.Drawing.Point(436, 14)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(64, 16)
        Me.Label221.TabIndex = 104
        Me.Label221.Text = " F3"
        Me.Label221.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label222
        '
        Me.Label222.Location = New System.Drawing.Point(380, 14)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(48, 16)
        Me.Label222.TabIndex = 103
        Me.Label222.Text = "K3"
        Me.Label222.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'df2
        '
        Me.df2.Location = New System.Drawing.Point(304, 102)
        Me.df2.MaxLength = 9
        Me.df2.Name = "df2"
        Me.df2.Size = New System.Drawing.Size(64, 20)
        Me.df2.TabIndex = 185
        '
        'dk2
        '
        Me.dk2.Location = New System.Drawing.Point(240, 102)
        Me.dk2.MaxLength = 9
        Me.dk2.Name = "dk2"
        Me.dk2.Size = New System.Drawing.Size(64, 20)
        Me.dk2.TabIndex = 184
        '
        'cf2
        '
        Me.cf2.Location = New System.Drawing.Point(304, 78)
        Me.cf2.MaxLength = 9
        Me.cf2.Name = "cf2"
        Me.cf2.Size = New System.Drawing.Size(64, 20)
        Me.cf2.TabIndex = 172
        '
        'ck2
        '
        Me.ck2.Location = New System.Drawing.Point(240, 78)
        Me.ck2.MaxLength = 9
        Me.ck2.Name = "ck2"
        Me.ck2.Size = New System.Drawing.Size(64, 20)
        Me.ck2.TabIndex = 171
        '
        'bf2
        '
        Me.bf2.Location = New System.Drawing.Point(304, 54)
        Me.bf2.MaxLength = 9
        Me.bf2.Name = "bf2"
        Me.bf2.Size = New System.Drawing.Size(64, 20)
        Me.bf2.TabIndex = 159
        '
        'bk2
        '
        Me.bk2.Location = New System.Drawing.Point(240, 54)
        Me.bk2.MaxLength = 9
        Me.bk2.Name = "bk2"
        Me.bk2.Size = New System.Drawing.Size(64, 20)
        Me.bk2.TabIndex = 158
        '
        'af2
        '
        Me.af2.Location = New System.Drawing.Point(304, 30)
        Me.af2.MaxLength = 9
        Me.af2.Name = "af2"
        Me.af2.Size = New System.Drawing.Size(64, 20)
        Me.af2.TabIndex = 146
        '
        'ak2
        '
        Me.ak2.Location = New System.Drawing.Point(240, 30)
        Me.ak2.MaxLength = 9
        Me.ak2.Name = "ak2"
        Me.ak2.Size = New System.Drawing.Size(64, 20)
        Me.ak2.TabIndex = 145
        '
        'Label215
        '
        Me.Label215.Location = New System.Drawing.Point(304, 14)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(64, 16)
        Me.Label215.TabIndex = 94
        Me.Label215.Text = " F2"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label220
        '
        Me.Label220.Location = New System.Drawing.Point(248, 14)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(48, 16)
        Me.Label220.TabIndex = 93
        Me.Label220.Text = "K2"
        Me.Label220.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'df1
        '
        Me.df1.Location = New System.Drawing.Point(172, 102)
        Me.df1.MaxLength = 9
        Me.df1.Name = "df1"
        Me.df1.Size = New System.Drawing.Size(64, 20)
        Me.df1.TabIndex = 183
        '
        'dk1
        '
        Me.dk1.Location = New System.Drawing.Point(108, 102)
        Me.dk1.MaxLength = 9
        Me.dk1.Name = "dk1"
        Me.dk1.Size = New System.Drawing.Size(64, 20)
        Me.dk1.TabIndex = 182
        '
        'Label213
        '
        Me.Label213.Location = New System.Drawing.Point(8, 102)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(32, 16)
        Me.Label213.TabIndex = 90
        Me.Label213.Text = "CHD"
        '
        'cf1
        '
        Me.cf1.Location = New System.Drawing.Point(172, 78)
        Me.cf1.MaxLength = 9
        Me.cf1.Name = "cf1"
        Me.cf1.Size = New System.Drawing.Size(64, 20)
        Me.cf1.TabIndex = 170
        '
        'ck1
        '
        Me.ck1.Location = New System.Drawing.Point(108, 78)
        Me.ck1.MaxLength = 9
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(64, 20)
        Me.ck1.TabIndex = 169
        '
        'Label214
        '
        Me.Label214.Location = New System.Drawing.Point(8, 78)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(32, 16)
        Me.Label214.TabIndex = 84
        Me.Label214.Text = "CHC"
        '
        'bf1
        '
        Me.bf1.Location = New System.Drawing.Point(172, 54)
        Me.bf1.MaxLength = 9
        Me.bf1.Name = "bf1"
        Me.bf1.Size = New System.Drawing.Size(64, 20)
        Me.bf1.TabIndex = 157
        '
        'bk1
        '
        Me.bk1.Location = New System.Drawing.Point(108, 54)
        Me.bk1.MaxLength = 9
        Me.bk1.Name = "bk1"
        Me.bk1.Size = New System.Drawing.Size(64, 20)
        Me.bk1.TabIndex = 156
        '
        'Label216
        '
        Me.Label216.Location = New System.Drawing.Point(8, 54)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(32, 16)
        Me.Label216.TabIndex = 77
        Me.Label216.Text = "CHB"
        '
        'af1
        '
        Me.af1.Location = New System.Drawing.Point(172, 30)
        Me.af1.MaxLength = 9
        Me.af1.Name = "af1"
        Me.af1.Size = New System.Drawing.Size(64, 20)
        Me.af1.TabIndex = 14
        '
        'ak1
        '
        Me.ak1.Location = New System.Drawing.Point(108, 30)
        Me.ak1.MaxLength = 9
        Me.ak1.Name = "ak1"
        Me.ak1.Size = New System.Drawing.Size(64, 20)
        Me.ak1.TabIndex = 143
        '
        'Label217
        '
        Me.Label217.Location = New System.Drawing.Point(172, 14)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(64, 16)
        Me.Label217.TabIndex = 68
        Me.Label217.Text = " F1"
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label218
        '
        Me.Label218.Location = New System.Drawing.Point(116, 14)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(48, 16)
        Me.Label218.TabIndex = 67
        Me.Label218.Text = "K1"
        Me.Label218.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label219
        '
        Me.Label219.Location = New System.Drawing.Point(8, 30)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(32, 16)
        Me.Label219.TabIndex = 66
        Me.Label219.Text = "CHA"
        '
        'falarmgroup
        '
        Me.falarmgroup.BackColor = System.Drawing.SystemColors.Control
        Me.falarmgroup.Controls.Add(Me.falarmget)
        Me.falarmgroup.Controls.Add(Me.falarmsend)
        Me.falarmgroup.Controls.Add(Me.fsoftwaref)
        Me.falarmgroup.Controls.Add(Me.fpowerf)
        Me.falarmgroup.Controls.Add(Me.falarmrelay)
        Me.falarmgroup.Controls.Add(Me.Label261)
        Me.falarmgroup.Controls.Add(Me.Label262)
        Me.falarmgroup.Controls.Add(Me.Label263)
        Me.falarmgroup.Location = New System.Drawing.Point(670, 296)
        Me.falarmgroup.Name = "falarmgroup"
        Me.falarmgroup.Size = New System.Drawing.Size(302, 96)
        Me.falarmgroup.TabIndex = 2
        Me.falarmgroup.TabStop = False
        Me.falarmgroup.Text = "Alarm"
        '
        'falarmget
        '
        Me.falarmget.Location = New System.Drawing.Point(225, 62)
        Me.falarmget.Name = "falarmget"
        Me.falarmget.Size = New System.Drawing.Size(40, 24)
        Me.falarmget.TabIndex = 140
        Me.falarmget.Text = "Get"
        '
        'falarmsend
        '
        Me.falarmsend.Location = New System.Drawing.Point(225, 18)
        Me.falarmsend.Name = "falarmsend"
        Me.falarmsend.Size = New System.Drawing.Size(40, 24)
        Me.falarmsend.TabIndex = 139
        Me.falarmsend.Text = "Send"
        '
        'fsoftwaref
        '
        Me.fsoftwaref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fsoftwaref.Items.AddRange(New Object() {"No", "Yes"})
        Me.fsoftwaref.Location = New System.Drawing.Point(102, 64)
        Me.fsoftwaref.Name = "fsoftwaref"
        Me.fsoftwaref.Size = New System.Drawing.Size(102, 21)
        Me.fsoftwaref.TabIndex = 138
        '
        'fpowerf
        '
        Me.fpowerf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fpowerf.Items.AddRange(New Object() {"No", "Yes"})
        Me.fpowerf.Location = New System.Drawing.Point(102, 40)
        Me.fpowerf.Name = "fpowerf"
        Me.fpowerf.Size = New System.Drawing.Size(102, 21)
        Me.fpowerf.TabIndex = 137
        '
        'falarmrelay
        '
        Me.falarmrelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.falarmrelay.Items.AddRange(New Object() {"", "1", "2", "3", "4"})
        Me.falarmrelay.Location = New System.Drawing.Point(102, 16)
        Me.falarmrelay.Name = "falarmrelay"
        Me.falarmrelay.Size = New System.Drawing.Size(102, 21)
        Me.falarmrelay.TabIndex = 136
        '
        'Label261
        '
        Me.Label261.Location = New System.Drawing.Point(16, 69)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(88, 16)
        Me.Label261.TabIndex = 2
        Me.Label261.Text = "Software Failure"
        '
        'Label262
        '
        Me.Label262.Location = New System.Drawing.Point(16, 44)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(80, 16)
        Me.Label262.TabIndex = 1
        Me.Label262.Text = "Power Failure"
        '
        'Label263
        '
        Me.Label263.Location = New System.Drawing.Point(16, 21)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(72, 16)
        Me.Label263.TabIndex = 0
        Me.Label263.Text = "Alarm Relay"
        '
        'flowdisplaygroup
        '
        Me.flowdisplaygroup.BackColor = System.Drawing.SystemColors.Control
        Me.flowdisplaygroup.Controls.Add(Me.fname4)
        Me.flowdisplaygroup.Controls.Add(Me.fname3)
        Me.flowdisplaygroup.Controls.Add(Me.Label140)
        Me.flowdisplaygroup.Controls.Add(Me.Label142)
        Me.flowdisplaygroup.Controls.Add(Me.ferrordisplay)
        Me.flowdisplaygroup.Controls.Add(Me.Label174)
        Me.flowdisplaygroup.Controls.Add(Me.fline4s)
        Me.flowdisplaygroup.Controls.Add(Me.fline3s)
        Me.flowdisplaygroup.Controls.Add(Me.fline2s)
        Me.flowdisplaygroup.Controls.Add(Me.fline1s)
        Me.flowdisplaygroup.Controls.Add(Me.Label168)
        Me.flowdisplaygroup.Controls.Add(Me.Label169)
        Me.flowdisplaygroup.Controls.Add(Me.Label211)
        Me.flowdisplaygroup.Controls.Add(Me.Label212)
        Me.flowdisplaygroup.Controls.Add(Me.fdisplayget)
        Me.flowdisplaygroup.Controls.Add(Me.fdisplaysend)
        Me.flowdisplaygroup.Controls.Add(Me.fbacklight)
        Me.flowdisplaygroup.Controls.Add(Me.fname2)
        Me.flowdisplaygroup.Controls.Add(Me.fname1)
        Me.flowdisplaygroup.Controls.Add(Me.Label234)
        Me.flowdisplaygroup.Controls.Add(Me.Label235)
        Me.flowdisplaygroup.Controls.Add(Me.Label236)
        Me.flowdisplaygroup.Controls.Add(Me.fline4p)
        Me.flowdisplaygroup.Controls.Add(Me.fline3p)
        Me.flowdisplaygroup.Controls.Add(Me.fline2p)
        Me.flowdisplaygroup.Controls.Add(Me.fline1p)
        Me.flowdisplaygroup.Controls.Add(Me.Label238)
        Me.flowdisplaygroup.Controls.Add(Me.Label239)
        Me.flowdisplaygroup.Controls.Add(Me.Label240)
        Me.flowdisplaygroup.Controls.Add(Me.Label241)
        Me.flowdisplaygroup.Controls.Add(Me.Label242)
        Me.flowdisplaygroup.Location = New System.Drawing.Point(408, 296)
        Me.flowdisplaygroup.Name = "flowdisplaygroup"
        Me.flowdisplaygroup.Size = New System.Drawing.Size(253, 232)
        Me.flowdisplaygroup.TabIndex = 5
    End Sub

End Class
