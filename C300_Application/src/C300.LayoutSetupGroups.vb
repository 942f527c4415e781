Partial Public Class C300

    Inherits System.Windows.Forms.Form
    #Region " Windows Form Designer generated code "

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
		'
		'GroupBox14
		'
		Me.GroupBox14.Controls.Add(Me.fName)
		Me.GroupBox14.Controls.Add(Me.fileNameLabel)
		Me.GroupBox14.Controls.Add(Me.version)
		Me.GroupBox14.Controls.Add(Me.Label61)
		Me.GroupBox14.Controls.Add(Me.serialnumber)
		Me.GroupBox14.Controls.Add(Me.sendserialnumber)
		Me.GroupBox14.Controls.Add(Me.partnumber)
		Me.GroupBox14.Controls.Add(Me.sendpartnumber)
		Me.GroupBox14.Location = New System.Drawing.Point(659, 17)
		Me.GroupBox14.Name = "GroupBox14"
		Me.GroupBox14.Size = New System.Drawing.Size(324, 101)
		Me.GroupBox14.TabIndex = 18
		Me.GroupBox14.TabStop = False
		Me.GroupBox14.Text = "Transmitter Model"
		'
		'fName
		'
		Me.fName.Location = New System.Drawing.Point(5, 80)
		Me.fName.Name = "fName"
		Me.fName.Size = New System.Drawing.Size(96, 15)
		Me.fName.TabIndex = 79
		Me.fName.Text = "Configuration File"
		'
		'fileNameLabel
		'
		Me.fileNameLabel.Location = New System.Drawing.Point(101, 76)
		Me.fileNameLabel.Name = "fileNameLabel"
		Me.fileNameLabel.Size = New System.Drawing.Size(217, 20)
		Me.fileNameLabel.TabIndex = 78
		Me.fileNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'version
		'
		Me.version.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.version.Location = New System.Drawing.Point(101, 60)
		Me.version.Name = "version"
		Me.version.Size = New System.Drawing.Size(162, 14)
		Me.version.TabIndex = 77
		Me.version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label61
		'
		Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label61.Location = New System.Drawing.Point(4, 59)
		Me.Label61.Name = "Label61"
		Me.Label61.Size = New System.Drawing.Size(100, 15)
		Me.Label61.TabIndex = 76
		Me.Label61.Text = "Firmware Version"
		Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'serialnumber
		'
		Me.serialnumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.serialnumber.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.serialnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.serialnumber.Location = New System.Drawing.Point(101, 38)
		Me.serialnumber.MaxLength = 11
		Me.serialnumber.Name = "serialnumber"
		Me.serialnumber.ReadOnly = True
		Me.serialnumber.Size = New System.Drawing.Size(162, 14)
		Me.serialnumber.TabIndex = 75
		'
		'sendserialnumber
		'
		Me.sendserialnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sendserialnumber.Location = New System.Drawing.Point(4, 38)
		Me.sendserialnumber.Name = "sendserialnumber"
		Me.sendserialnumber.Size = New System.Drawing.Size(100, 15)
		Me.sendserialnumber.TabIndex = 74
		Me.sendserialnumber.Text = "Serial Number"
		Me.sendserialnumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'partnumber
		'
		Me.partnumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.partnumber.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.partnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.partnumber.Location = New System.Drawing.Point(101, 17)
		Me.partnumber.MaxLength = 8
		Me.partnumber.Name = "partnumber"
		Me.partnumber.ReadOnly = True
		Me.partnumber.Size = New System.Drawing.Size(217, 13)
		Me.partnumber.TabIndex = 73
		'
		'sendpartnumber
		'
		Me.sendpartnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sendpartnumber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.sendpartnumber.Location = New System.Drawing.Point(4, 17)
		Me.sendpartnumber.Name = "sendpartnumber"
		Me.sendpartnumber.Size = New System.Drawing.Size(100, 15)
		Me.sendpartnumber.TabIndex = 72
		Me.sendpartnumber.Text = "Part Number"
		Me.sendpartnumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'alarmgroup
		'
		Me.alarmgroup.BackColor = System.Drawing.SystemColors.Control
		Me.alarmgroup.Controls.Add(Me.Label73)
		Me.alarmgroup.Controls.Add(Me.cellsf)
		Me.alarmgroup.Controls.Add(Me.cellof)
		Me.alarmgroup.Controls.Add(Me.alarmCell2)
		Me.alarmgroup.Controls.Add(Me.alarmCell1)
		Me.alarmgroup.Controls.Add(Me.rralarmf)
		Me.alarmgroup.Controls.Add(Me.Label107)
		Me.alarmgroup.Controls.Add(Me.rgalarmf)
		Me.alarmgroup.Controls.Add(Me.Softwaref)
		Me.alarmgroup.Controls.Add(Me.Label105)
		Me.alarmgroup.Controls.Add(Me.powerf)
		Me.alarmgroup.Controls.Add(Me.alarmrelay)
		Me.alarmgroup.Controls.Add(Me.alarmget)
		Me.alarmgroup.Controls.Add(Me.alarmsend)
		Me.alarmgroup.Controls.Add(Me.Label106)
		Me.alarmgroup.Controls.Add(Me.Label67)
		Me.alarmgroup.Controls.Add(Me.Label108)
		Me.alarmgroup.Controls.Add(Me.Label44)
		Me.alarmgroup.Controls.Add(Me.cleanrelay)
		Me.alarmgroup.Controls.Add(Me.Label46)
		Me.alarmgroup.Controls.Add(Me.cleaninterval)
		Me.alarmgroup.Controls.Add(Me.Label66)
		Me.alarmgroup.Controls.Add(Me.cleanint)
		Me.alarmgroup.Controls.Add(Me.Label110)
		Me.alarmgroup.Controls.Add(Me.cleantime)
		Me.alarmgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.alarmgroup.Location = New System.Drawing.Point(659, 128)
		Me.alarmgroup.Name = "alarmgroup"
		Me.alarmgroup.Size = New System.Drawing.Size(324, 199)
		Me.alarmgroup.TabIndex = 17
		Me.alarmgroup.TabStop = False
		Me.alarmgroup.Text = "Alarm/Clean"
		'
		'Label73
		'
		Me.Label73.Location = New System.Drawing.Point(169, 81)
		Me.Label73.Name = "Label73"
		Me.Label73.Size = New System.Drawing.Size(79, 16)
		Me.Label73.TabIndex = 285
		Me.Label73.Text = "(hour)"
		Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cellsf
		'
		Me.cellsf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cellsf.Items.AddRange(New Object() {"No", "Yes"})
		Me.cellsf.Location = New System.Drawing.Point(114, 167)
		Me.cellsf.Name = "cellsf"
		Me.cellsf.Size = New System.Drawing.Size(50, 23)
		Me.cellsf.TabIndex = 284
		'
		'cellof
		'
		Me.cellof.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cellof.Items.AddRange(New Object() {"No", "Yes"})
		Me.cellof.Location = New System.Drawing.Point(114, 141)
		Me.cellof.Name = "cellof"
		Me.cellof.Size = New System.Drawing.Size(50, 23)
		Me.cellof.TabIndex = 283
		'
		'alarmCell2
		'
		Me.alarmCell2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.alarmCell2.Location = New System.Drawing.Point(6, 168)
		Me.alarmCell2.Name = "alarmCell2"
		Me.alarmCell2.Size = New System.Drawing.Size(106, 16)
		Me.alarmCell2.TabIndex = 282
		Me.alarmCell2.Text = "Cell Shorted"
		Me.alarmCell2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'alarmCell1
		'
		Me.alarmCell1.Location = New System.Drawing.Point(5, 143)
		Me.alarmCell1.Name = "alarmCell1"
		Me.alarmCell1.Size = New System.Drawing.Size(106, 16)
		Me.alarmCell1.TabIndex = 281
		Me.alarmCell1.Text = "Cell Open"
		Me.alarmCell1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'rralarmf
		'
		Me.rralarmf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.rralarmf.Items.AddRange(New Object() {"No", "Yes"})
		Me.rralarmf.Location = New System.Drawing.Point(114, 116)
		Me.rralarmf.Name = "rralarmf"
		Me.rralarmf.Size = New System.Drawing.Size(50, 23)
		Me.rralarmf.TabIndex = 275
		'
		'Label107
		'
		Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label107.Location = New System.Drawing.Point(5, 65)
		Me.Label107.Name = "Label107"
		Me.Label107.Size = New System.Drawing.Size(96, 16)
		Me.Label107.TabIndex = 2
		Me.Label107.Text = "Software Failure"
		Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'rgalarmf
		'
		Me.rgalarmf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.rgalarmf.Items.AddRange(New Object() {"No", "Yes"})
		Me.rgalarmf.Location = New System.Drawing.Point(114, 90)
		Me.rgalarmf.Name = "rgalarmf"
		Me.rgalarmf.Size = New System.Drawing.Size(50, 23)
		Me.rgalarmf.TabIndex = 274
		'
		'Softwaref
		'
		Me.Softwaref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Softwaref.Items.AddRange(New Object() {"No", "Yes"})
		Me.Softwaref.Location = New System.Drawing.Point(114, 65)
		Me.Softwaref.Name = "Softwaref"
		Me.Softwaref.Size = New System.Drawing.Size(50, 23)
		Me.Softwaref.TabIndex = 273
		'
		'Label105
		'
		Me.Label105.Location = New System.Drawing.Point(5, 18)
		Me.Label105.Name = "Label105"
		Me.Label105.Size = New System.Drawing.Size(96, 16)
		Me.Label105.TabIndex = 0
		Me.Label105.Text = "Alarm Relay"
		Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'powerf
		'
		Me.powerf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.powerf.Items.AddRange(New Object() {"No", "Yes"})
		Me.powerf.Location = New System.Drawing.Point(114, 41)
		Me.powerf.Name = "powerf"
		Me.powerf.Size = New System.Drawing.Size(50, 23)
		Me.powerf.TabIndex = 272
		'
		'alarmrelay
		'
		Me.alarmrelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.alarmrelay.Items.AddRange(New Object() {"", "1", "2", "3", "4"})
		Me.alarmrelay.Location = New System.Drawing.Point(114, 16)
		Me.alarmrelay.Name = "alarmrelay"
		Me.alarmrelay.Size = New System.Drawing.Size(50, 23)
		Me.alarmrelay.TabIndex = 271
		'
		'alarmget
		'
		Me.alarmget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.alarmget.Location = New System.Drawing.Point(271, 165)
		Me.alarmget.Name = "alarmget"
		Me.alarmget.Size = New System.Drawing.Size(40, 24)
		Me.alarmget.TabIndex = 280
		Me.alarmget.Text = "Get"
		'
		'alarmsend
		'
		Me.alarmsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.alarmsend.Location = New System.Drawing.Point(186, 165)
		Me.alarmsend.Name = "alarmsend"
		Me.alarmsend.Size = New System.Drawing.Size(40, 24)
		Me.alarmsend.TabIndex = 279
		Me.alarmsend.Text = "Send"
		'
		'Label106
		'
		Me.Label106.Location = New System.Drawing.Point(5, 42)
		Me.Label106.Name = "Label106"
		Me.Label106.Size = New System.Drawing.Size(96, 16)
		Me.Label106.TabIndex = 1
		Me.Label106.Text = "Power Failure"
		Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label67
		'
		Me.Label67.Location = New System.Drawing.Point(169, 26)
		Me.Label67.Name = "Label67"
		Me.Label67.Size = New System.Drawing.Size(84, 16)
		Me.Label67.TabIndex = 0
		Me.Label67.Text = "Clean Relay"
		Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label108
		'
		Me.Label108.Location = New System.Drawing.Point(166, 26)
		Me.Label108.Name = "Label108"
		Me.Label108.Size = New System.Drawing.Size(84, 16)
		Me.Label108.TabIndex = 0
		Me.Label108.Text = "Clean Relay"
		Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label44
		'
		Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label44.Location = New System.Drawing.Point(5, 117)
		Me.Label44.Name = "Label44"
		Me.Label44.Size = New System.Drawing.Size(96, 16)
		Me.Label44.TabIndex = 11
		Me.Label44.Text = "Rr Diagnostics"
		Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cleanrelay
		'
		Me.cleanrelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cleanrelay.Items.AddRange(New Object() {"", "1", "2", "3", "4"})
		Me.cleanrelay.Location = New System.Drawing.Point(256, 24)
		Me.cleanrelay.Name = "cleanrelay"
		Me.cleanrelay.Size = New System.Drawing.Size(55, 23)
		Me.cleanrelay.TabIndex = 276
		'
		'Label46
		'
		Me.Label46.Location = New System.Drawing.Point(5, 92)
		Me.Label46.Name = "Label46"
		Me.Label46.Size = New System.Drawing.Size(96, 16)
		Me.Label46.TabIndex = 10
		Me.Label46.Text = "Rg Diagnostics"
		Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cleaninterval
		'
		Me.cleaninterval.Location = New System.Drawing.Point(169, 66)
		Me.cleaninterval.Name = "cleaninterval"
		Me.cleaninterval.Size = New System.Drawing.Size(84, 16)
		Me.cleaninterval.TabIndex = 1
		Me.cleaninterval.Text = "Clean Interval"
		Me.cleaninterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label66
		'
		Me.Label66.Location = New System.Drawing.Point(169, 112)
		Me.Label66.Name = "Label66"
		Me.Label66.Size = New System.Drawing.Size(84, 16)
		Me.Label66.TabIndex = 2
		Me.Label66.Text = "Clean Time"
		Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cleanint
		'
		Me.cleanint.Location = New System.Drawing.Point(256, 70)
		Me.cleanint.Name = "cleanint"
		Me.cleanint.Size = New System.Drawing.Size(55, 21)
		Me.cleanint.TabIndex = 277
		'
		'Label110
		'
		Me.Label110.Location = New System.Drawing.Point(169, 127)
		Me.Label110.Name = "Label110"
		Me.Label110.Size = New System.Drawing.Size(79, 16)
		Me.Label110.TabIndex = 2
		Me.Label110.Text = "(second)"
		Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cleantime
		'
		Me.cleantime.Location = New System.Drawing.Point(256, 118)
		Me.cleantime.Name = "cleantime"
		Me.cleantime.Size = New System.Drawing.Size(55, 21)
		Me.cleantime.TabIndex = 278
		'
		'phgroup
		'
		Me.phgroup.BackColor = System.Drawing.SystemColors.Control
		Me.phgroup.Controls.Add(Me.chbpht)
		Me.phgroup.Controls.Add(Me.chbphmt)
		Me.phgroup.Controls.Add(Me.chapht)
		Me.phgroup.Controls.Add(Me.chaphmt)
		Me.phgroup.Controls.Add(Me.Label207)
		Me.phgroup.Controls.Add(Me.Label208)
		Me.phgroup.Controls.Add(Me.phget)
		Me.phgroup.Controls.Add(Me.phsend)
		Me.phgroup.Controls.Add(Me.Label272)
		Me.phgroup.Controls.Add(Me.Label273)
		Me.phgroup.Controls.Add(Me.Label184)
		Me.phgroup.Controls.Add(Me.chbphbuffer)
		Me.phgroup.Controls.Add(Me.Label185)
		Me.phgroup.Controls.Add(Me.Label180)
		Me.phgroup.Controls.Add(Me.chaip)
		Me.phgroup.Controls.Add(Me.chbip)
		Me.phgroup.Controls.Add(Me.Label181)
		Me.phgroup.Controls.Add(Me.chastc)
		Me.phgroup.Controls.Add(Me.chbstc)
		Me.phgroup.Controls.Add(Me.chaphbuffer)
		Me.phgroup.Controls.Add(Me.chbdrift)
		Me.phgroup.Controls.Add(Me.chadrift)
		Me.phgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.phgroup.Location = New System.Drawing.Point(17, 128)
		Me.phgroup.Name = "phgroup"
		Me.phgroup.Size = New System.Drawing.Size(632, 91)
		Me.phgroup.TabIndex = 8
		Me.phgroup.TabStop = False
		Me.phgroup.Text = "pH"
		'
		'chbpht
		'
		Me.chbpht.Location = New System.Drawing.Point(500, 60)
		Me.chbpht.Name = "chbpht"
		Me.chbpht.Size = New System.Drawing.Size(64, 20)
		Me.chbpht.TabIndex = 230
		'
		'chbphmt
		'
		Me.chbphmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chbphmt.Items.AddRange(New Object() {"No", "Yes"})
		Me.chbphmt.Location = New System.Drawing.Point(404, 59)
		Me.chbphmt.Name = "chbphmt"
		Me.chbphmt.Size = New System.Drawing.Size(88, 21)
		Me.chbphmt.TabIndex = 229
		'
		'chapht
		'
		Me.chapht.Location = New System.Drawing.Point(500, 32)
		Me.chapht.Name = "chapht"
		Me.chapht.Size = New System.Drawing.Size(64, 20)
		Me.chapht.TabIndex = 224
		'
		'chaphmt
		'
		Me.chaphmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chaphmt.Items.AddRange(New Object() {"No", "Yes"})
		Me.chaphmt.Location = New System.Drawing.Point(404, 31)
		Me.chaphmt.Name = "chaphmt"
		Me.chaphmt.Size = New System.Drawing.Size(88, 21)
		Me.chaphmt.TabIndex = 223
		'
		'Label207
		'
		Me.Label207.Location = New System.Drawing.Point(496, 13)
		Me.Label207.Name = "Label207"
		Me.Label207.Size = New System.Drawing.Size(68, 16)
		Me.Label207.TabIndex = 59
		Me.Label207.Text = " Temp Value"
		Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label208
		'
		Me.Label208.Location = New System.Drawing.Point(408, 13)
		Me.Label208.Name = "Label208"
		Me.Label208.Size = New System.Drawing.Size(80, 16)
		Me.Label208.TabIndex = 58
		Me.Label208.Text = " Fix Cal Temp"
		Me.Label208.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'phget
		'
		Me.phget.Location = New System.Drawing.Point(576, 58)
		Me.phget.Name = "phget"
		Me.phget.Size = New System.Drawing.Size(40, 24)
		Me.phget.TabIndex = 232
		Me.phget.Text = "Get"
		'
		'phsend
		'
		Me.phsend.Location = New System.Drawing.Point(576, 17)
		Me.phsend.Name = "phsend"
		Me.phsend.Size = New System.Drawing.Size(40, 24)
		Me.phsend.TabIndex = 231
		Me.phsend.Text = "Send"
		Me.ToolTip1.SetToolTip(Me.phsend, "Send pH parameters to M300")
		'
		'Label272
		'
		Me.Label272.Location = New System.Drawing.Point(4, 61)
		Me.Label272.Name = "Label272"
		Me.Label272.Size = New System.Drawing.Size(32, 16)
		Me.Label272.TabIndex = 55
		Me.Label272.Text = "CHB"
		'
		'Label273
		'
		Me.Label273.Location = New System.Drawing.Point(4, 36)
		Me.Label273.Name = "Label273"
		Me.Label273.Size = New System.Drawing.Size(32, 16)
		Me.Label273.TabIndex = 54
		Me.Label273.Text = "CHA"
		'
		'Label184
		'
		Me.Label184.Location = New System.Drawing.Point(304, 13)
		Me.Label184.Name = "Label184"
		Me.Label184.Size = New System.Drawing.Size(64, 16)
		Me.Label184.TabIndex = 51
		Me.Label184.Text = "pH Drift"
		Me.Label184.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'chbphbuffer
		'
		Me.chbphbuffer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chbphbuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chbphbuffer.Items.AddRange(New Object() {" MT_9    ", " MT_10      ", " NISTTECH    ", " NISTSTD     ", " HACH        ", " CIBA        ", " MERCK      ", " WTW        ", " None   "})
		Me.chbphbuffer.Location = New System.Drawing.Point(191, 58)
		Me.chbphbuffer.MaxDropDownItems = 10
		Me.chbphbuffer.Name = "chbphbuffer"
		Me.chbphbuffer.Size = New System.Drawing.Size(88, 21)
		Me.chbphbuffer.TabIndex = 227
		'
		'Label185
		'
		Me.Label185.Location = New System.Drawing.Point(188, 13)
		Me.Label185.Name = "Label185"
		Me.Label185.Size = New System.Drawing.Size(88, 16)
		Me.Label185.TabIndex = 49
		Me.Label185.Text = "pH Buffer"
		Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label180
		'
		Me.Label180.Location = New System.Drawing.Point(40, 13)
		Me.Label180.Name = "Label180"
		Me.Label180.Size = New System.Drawing.Size(56, 16)
		Me.Label180.TabIndex = 36
		Me.Label180.Text = "pH IP"
		Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'chaip
		'
		Me.chaip.Location = New System.Drawing.Point(40, 31)
		Me.chaip.Name = "chaip"
		Me.chaip.Size = New System.Drawing.Size(64, 20)
		Me.chaip.TabIndex = 219
		'
		'chbip
		'
		Me.chbip.Location = New System.Drawing.Point(40, 59)
		Me.chbip.Name = "chbip"
		Me.chbip.Size = New System.Drawing.Size(64, 20)
		Me.chbip.TabIndex = 225
		'
		'Label181
		'
		Me.Label181.Location = New System.Drawing.Point(115, 13)
		Me.Label181.Name = "Label181"
		Me.Label181.Size = New System.Drawing.Size(68, 16)
		Me.Label181.TabIndex = 39
		Me.Label181.Text = "STC (pH/°C)"
		Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'chastc
		'
		Me.chastc.Location = New System.Drawing.Point(116, 31)
		Me.chastc.Name = "chastc"
		Me.chastc.Size = New System.Drawing.Size(64, 20)
		Me.chastc.TabIndex = 220
		'
		'chbstc
		'
		Me.chbstc.Location = New System.Drawing.Point(116, 59)
		Me.chbstc.Name = "chbstc"
		Me.chbstc.Size = New System.Drawing.Size(64, 20)
		Me.chbstc.TabIndex = 226
		'
		'chaphbuffer
		'
		Me.chaphbuffer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chaphbuffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chaphbuffer.Items.AddRange(New Object() {" MT_9    ", " MT_10      ", " NISTTECH    ", " NISTSTD     ", " HACH        ", " CIBA        ", " MERCK      ", " WTW        ", " None   "})
		Me.chaphbuffer.Location = New System.Drawing.Point(191, 30)
		Me.chaphbuffer.MaxDropDownItems = 10
		Me.chaphbuffer.Name = "chaphbuffer"
		Me.chaphbuffer.Size = New System.Drawing.Size(88, 21)
		Me.chaphbuffer.TabIndex = 221
		'
		'chbdrift
		'
		Me.chbdrift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chbdrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chbdrift.Items.AddRange(New Object() {"Auto", "Manual"})
		Me.chbdrift.Location = New System.Drawing.Point(300, 58)
		Me.chbdrift.Name = "chbdrift"
		Me.chbdrift.Size = New System.Drawing.Size(88, 21)
		Me.chbdrift.TabIndex = 228
		'
		'chadrift
		'
		Me.chadrift.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chadrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chadrift.Items.AddRange(New Object() {"Auto", "Manual"})
		Me.chadrift.Location = New System.Drawing.Point(300, 30)
		Me.chadrift.Name = "chadrift"
		Me.chadrift.Size = New System.Drawing.Size(88, 21)
		Me.chadrift.TabIndex = 222
		'
		'dogroup
		'
		Me.dogroup.BackColor = System.Drawing.SystemColors.Control
		Me.dogroup.Controls.Add(Me.batmunit)
		Me.dogroup.Controls.Add(Me.aatmunit)
		Me.dogroup.Controls.Add(Me.bprounit)
		Me.dogroup.Controls.Add(Me.aprounit)
		Me.dogroup.Controls.Add(Me.bpropressure)
		Me.dogroup.Controls.Add(Me.btmpressure)
		Me.dogroup.Controls.Add(Me.Label2)
		Me.dogroup.Controls.Add(Me.Label3)
		Me.dogroup.Controls.Add(Me.doget)
		Me.dogroup.Controls.Add(Me.dosend)
		Me.dogroup.Controls.Add(Me.Label172)
		Me.dogroup.Controls.Add(Me.atmpressure)
		Me.dogroup.Controls.Add(Me.Label173)
		Me.dogroup.Controls.Add(Me.propressure)
		Me.dogroup.Controls.Add(Me.chahumidity)
		Me.dogroup.Controls.Add(Me.Label183)
		Me.dogroup.Controls.Add(Me.chbsalinity)
		Me.dogroup.Controls.Add(Me.chasalinity)
		Me.dogroup.Controls.Add(Me.Label182)
		Me.dogroup.Controls.Add(Me.chbhumidity)
		Me.dogroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dogroup.Location = New System.Drawing.Point(17, 231)
		Me.dogroup.Name = "dogroup"
		Me.dogroup.Size = New System.Drawing.Size(632, 96)
		Me.dogroup.TabIndex = 9
		Me.dogroup.TabStop = False
		Me.dogroup.Text = "DO"
		'
		'batmunit
		'
		Me.batmunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.batmunit.Items.AddRange(New Object() {"mmHg", "KPa", "mbar", "hPa", "psi"})
		Me.batmunit.Location = New System.Drawing.Point(307, 62)
		Me.batmunit.Name = "batmunit"
		Me.batmunit.Size = New System.Drawing.Size(72, 21)
		Me.batmunit.TabIndex = 240
		'
		'aatmunit
		'
		Me.aatmunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.aatmunit.Items.AddRange(New Object() {"mmHg", "KPa", "mbar", "hPa", "psi"})
		Me.aatmunit.Location = New System.Drawing.Point(307, 32)
		Me.aatmunit.Name = "aatmunit"
		Me.aatmunit.Size = New System.Drawing.Size(72, 21)
		Me.aatmunit.TabIndex = 234
		'
		'bprounit
		'
		Me.bprounit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.bprounit.Items.AddRange(New Object() {"mmHg", "KPa", "mbar", "hPa", "psi"})
		Me.bprounit.Location = New System.Drawing.Point(488, 62)
		Me.bprounit.Name = "bprounit"
		Me.bprounit.Size = New System.Drawing.Size(76, 21)
		Me.bprounit.TabIndex = 242
		'
		'aprounit
		'
		Me.aprounit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.aprounit.Items.AddRange(New Object() {"mmHg", "KPa", "mbar", "hPa", "psi"})
		Me.aprounit.Location = New System.Drawing.Point(488, 33)
		Me.aprounit.Name = "aprounit"
		Me.aprounit.Size = New System.Drawing.Size(76, 21)
		Me.aprounit.TabIndex = 236
		'
		'bpropressure
		'
		Me.bpropressure.Location = New System.Drawing.Point(404, 63)
		Me.bpropressure.MaxLength = 9
		Me.bpropressure.Name = "bpropressure"
		Me.bpropressure.Size = New System.Drawing.Size(72, 20)
		Me.bpropressure.TabIndex = 241
		'
		'btmpressure
		'
		Me.btmpressure.Location = New System.Drawing.Point(226, 63)
		Me.btmpressure.MaxLength = 9
		Me.btmpressure.Name = "btmpressure"
		Me.btmpressure.Size = New System.Drawing.Size(72, 20)
		Me.btmpressure.TabIndex = 239
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(4, 67)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(32, 16)
		Me.Label2.TabIndex = 57
		Me.Label2.Text = "CHB"
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(4, 38)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(32, 16)
		Me.Label3.TabIndex = 56
		Me.Label3.Text = "CHA"
		'
		'doget
		'
		Me.doget.Location = New System.Drawing.Point(576, 62)
		Me.doget.Name = "doget"
		Me.doget.Size = New System.Drawing.Size(40, 24)
		Me.doget.TabIndex = 244
		Me.doget.Text = "Get"
		'
		'dosend
		'
		Me.dosend.Location = New System.Drawing.Point(576, 23)
		Me.dosend.Name = "dosend"
		Me.dosend.Size = New System.Drawing.Size(40, 24)
		Me.dosend.TabIndex = 243
		Me.dosend.Text = "Send"
		'
		'Label172
		'
		Me.Label172.Location = New System.Drawing.Point(268, 15)
		Me.Label172.Name = "Label172"
		Me.Label172.Size = New System.Drawing.Size(80, 16)
		Me.Label172.TabIndex = 0
		Me.Label172.Text = "Atm Pressure"
		Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'atmpressure
		'
		Me.atmpressure.Location = New System.Drawing.Point(226, 34)
		Me.atmpressure.MaxLength = 9
		Me.atmpressure.Name = "atmpressure"
		Me.atmpressure.Size = New System.Drawing.Size(72, 20)
		Me.atmpressure.TabIndex = 233
		'
		'Label173
		'
		Me.Label173.Location = New System.Drawing.Point(449, 15)
		Me.Label173.Name = "Label173"
		Me.Label173.Size = New System.Drawing.Size(80, 16)
		Me.Label173.TabIndex = 1
		Me.Label173.Text = "Pro Pressure"
		Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'propressure
		'
		Me.propressure.Location = New System.Drawing.Point(404, 34)
		Me.propressure.MaxLength = 9
		Me.propressure.Name = "propressure"
		Me.propressure.Size = New System.Drawing.Size(72, 20)
		Me.propressure.TabIndex = 235
		'
		'chahumidity
		'
		Me.chahumidity.Location = New System.Drawing.Point(127, 34)
		Me.chahumidity.MaxLength = 9
		Me.chahumidity.Name = "chahumidity"
		Me.chahumidity.Size = New System.Drawing.Size(72, 20)
		Me.chahumidity.TabIndex = 232
		'
		'Label183
		'
		Me.Label183.Location = New System.Drawing.Point(127, 15)
		Me.Label183.Name = "Label183"
		Me.Label183.Size = New System.Drawing.Size(72, 16)
		Me.Label183.TabIndex = 46
		Me.Label183.Text = " Humidity%"
		Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'chbsalinity
		'
		Me.chbsalinity.Location = New System.Drawing.Point(40, 63)
		Me.chbsalinity.MaxLength = 9
		Me.chbsalinity.Name = "chbsalinity"
		Me.chbsalinity.Size = New System.Drawing.Size(72, 20)
		Me.chbsalinity.TabIndex = 237
		'
		'chasalinity
		'
		Me.chasalinity.Location = New System.Drawing.Point(40, 34)
		Me.chasalinity.MaxLength = 9
		Me.chasalinity.Name = "chasalinity"
		Me.chasalinity.Size = New System.Drawing.Size(72, 20)
		Me.chasalinity.TabIndex = 231
		'
		'Label182
		'
		Me.Label182.Location = New System.Drawing.Point(36, 16)
		Me.Label182.Name = "Label182"
		Me.Label182.Size = New System.Drawing.Size(64, 16)
		Me.Label182.TabIndex = 43
		Me.Label182.Text = " Salinity"
		Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'chbhumidity
		'
		Me.chbhumidity.Location = New System.Drawing.Point(127, 63)
		Me.chbhumidity.MaxLength = 9
		Me.chbhumidity.Name = "chbhumidity"
		Me.chbhumidity.Size = New System.Drawing.Size(72, 20)
		Me.chbhumidity.TabIndex = 238
		'
		'displaygroup
		'
		Me.displaygroup.BackColor = System.Drawing.SystemColors.Control
		Me.displaygroup.Controls.Add(Me.GroupBox13)
		Me.displaygroup.Controls.Add(Me.GroupBox9)
		Me.displaygroup.Controls.Add(Me.errordisplay)
		Me.displaygroup.Controls.Add(Me.Label260)
		Me.displaygroup.Controls.Add(Me.dispget)
		Me.displaygroup.Controls.Add(Me.dispsend)
		Me.displaygroup.Controls.Add(Me.backlight)
		Me.displaygroup.Controls.Add(Me.Label119)
		Me.displaygroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.displaygroup.Location = New System.Drawing.Point(659, 338)
		Me.displaygroup.Name = "displaygroup"
		Me.displaygroup.Size = New System.Drawing.Size(324, 169)
		Me.displaygroup.TabIndex = 12
		Me.displaygroup.TabStop = False
		Me.displaygroup.Text = "Display"
		'
		'GroupBox13
		'
		Me.GroupBox13.Controls.Add(Me.Label117)
		Me.GroupBox13.Controls.Add(Me.name1)
		Me.GroupBox13.Controls.Add(Me.Label118)
		Me.GroupBox13.Controls.Add(Me.name2)
		Me.GroupBox13.Location = New System.Drawing.Point(118, 24)
		Me.GroupBox13.Name = "GroupBox13"
		Me.GroupBox13.Size = New System.Drawing.Size(146, 69)
		Me.GroupBox13.TabIndex = 290
		Me.GroupBox13.TabStop = False
		Me.GroupBox13.Text = "Name"
		'
		'Label117
		'
		Me.Label117.Location = New System.Drawing.Point(12, 20)
		Me.Label117.Name = "Label117"
		Me.Label117.Size = New System.Drawing.Size(48, 16)
		Me.Label117.TabIndex = 14
		Me.Label117.Text = "Name1"
		Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'name1
		'
		Me.name1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.name1.Location = New System.Drawing.Point(66, 17)
		Me.name1.MaxLength = 9
		Me.name1.Name = "name1"
		Me.name1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.name1.Size = New System.Drawing.Size(72, 20)
		Me.name1.TabIndex = 283
		'
		'Label118
		'
		Me.Label118.Location = New System.Drawing.Point(12, 45)
		Me.Label118.Name = "Label118"
		Me.Label118.Size = New System.Drawing.Size(48, 16)
		Me.Label118.TabIndex = 15
		Me.Label118.Text = "Name2"
		Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'name2
		'
		Me.name2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.name2.Location = New System.Drawing.Point(66, 44)
		Me.name2.MaxLength = 9
		Me.name2.Name = "name2"
		Me.name2.Size = New System.Drawing.Size(72, 20)
		Me.name2.TabIndex = 284
		'
		'GroupBox9
		'
		Me.GroupBox9.Controls.Add(Me.line1sig)
		Me.GroupBox9.Controls.Add(Me.Label111)
		Me.GroupBox9.Controls.Add(Me.Label112)
		Me.GroupBox9.Controls.Add(Me.line2sig)
		Me.GroupBox9.Controls.Add(Me.Label113)
		Me.GroupBox9.Controls.Add(Me.Label114)
		Me.GroupBox9.Controls.Add(Me.line3sig)
		Me.GroupBox9.Controls.Add(Me.line4sig)
		Me.GroupBox9.Location = New System.Drawing.Point(6, 23)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(105, 132)
		Me.GroupBox9.TabIndex = 289
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "Measurement"
		'
		'line1sig
		'
		Me.line1sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line1sig.Items.AddRange(New Object() {"a", "b", "c", "d"})
		Me.line1sig.Location = New System.Drawing.Point(49, 19)
		Me.line1sig.Name = "line1sig"
		Me.line1sig.Size = New System.Drawing.Size(45, 23)
		Me.line1sig.TabIndex = 279
		'
		'Label111
		'
		Me.Label111.Location = New System.Drawing.Point(6, 21)
		Me.Label111.Name = "Label111"
		Me.Label111.Size = New System.Drawing.Size(40, 16)
		Me.Label111.TabIndex = 0
		Me.Label111.Text = "Line1"
		'
		'Label112
		'
		Me.Label112.Location = New System.Drawing.Point(6, 46)
		Me.Label112.Name = "Label112"
		Me.Label112.Size = New System.Drawing.Size(40, 16)
		Me.Label112.TabIndex = 1
		Me.Label112.Text = "Line2"
		'
		'line2sig
		'
		Me.line2sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line2sig.Items.AddRange(New Object() {"a", "b", "c", "d"})
		Me.line2sig.Location = New System.Drawing.Point(49, 46)
		Me.line2sig.Name = "line2sig"
		Me.line2sig.Size = New System.Drawing.Size(45, 23)
		Me.line2sig.TabIndex = 280
		'
		'Label113
		'
		Me.Label113.Location = New System.Drawing.Point(6, 75)
		Me.Label113.Name = "Label113"
		Me.Label113.Size = New System.Drawing.Size(40, 16)
		Me.Label113.TabIndex = 2
		Me.Label113.Text = "Line3"
		'
		'Label114
		'
		Me.Label114.Location = New System.Drawing.Point(6, 103)
		Me.Label114.Name = "Label114"
		Me.Label114.Size = New System.Drawing.Size(40, 16)
		Me.Label114.TabIndex = 3
		Me.Label114.Text = "Line4"
		'
		'line3sig
		'
		Me.line3sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line3sig.Items.AddRange(New Object() {"a", "b", "c", "d"})
		Me.line3sig.Location = New System.Drawing.Point(48, 72)
		Me.line3sig.Name = "line3sig"
		Me.line3sig.Size = New System.Drawing.Size(45, 23)
		Me.line3sig.TabIndex = 281
		'
		'line4sig
		'
		Me.line4sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line4sig.Items.AddRange(New Object() {"a", "b", "c", "d"})
		Me.line4sig.Location = New System.Drawing.Point(49, 101)
		Me.line4sig.Name = "line4sig"
		Me.line4sig.Size = New System.Drawing.Size(45, 23)
		Me.line4sig.TabIndex = 282
		'
		'errordisplay
		'
		Me.errordisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.errordisplay.Items.AddRange(New Object() {"Off", "On"})
		Me.errordisplay.Location = New System.Drawing.Point(192, 132)
		Me.errordisplay.Name = "errordisplay"
		Me.errordisplay.Size = New System.Drawing.Size(72, 23)
		Me.errordisplay.TabIndex = 286
		'
		'Label260
		'
		Me.Label260.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label260.Location = New System.Drawing.Point(123, 134)
		Me.Label260.Name = "Label260"
		Me.Label260.Size = New System.Drawing.Size(72, 16)
		Me.Label260.TabIndex = 22
		Me.Label260.Text = "Error Display"
		'
		'dispget
		'
		Me.dispget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dispget.Location = New System.Drawing.Point(271, 134)
		Me.dispget.Name = "dispget"
		Me.dispget.Size = New System.Drawing.Size(40, 24)
		Me.dispget.TabIndex = 288
		Me.dispget.Text = "Get"
		'
		'dispsend
		'
		Me.dispsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dispsend.Location = New System.Drawing.Point(271, 31)
		Me.dispsend.Name = "dispsend"
		Me.dispsend.Size = New System.Drawing.Size(40, 24)
		Me.dispsend.TabIndex = 287
		Me.dispsend.Text = "Send"
		'
		'backlight
		'
		Me.backlight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.backlight.Items.AddRange(New Object() {"On", "On 50%", "Auto 50%"})
		Me.backlight.Location = New System.Drawing.Point(192, 105)
		Me.backlight.Name = "backlight"
		Me.backlight.Size = New System.Drawing.Size(72, 23)
		Me.backlight.TabIndex = 285
		'
		'Label119
		'
		Me.Label119.Location = New System.Drawing.Point(123, 105)
		Me.Label119.Name = "Label119"
		Me.Label119.Size = New System.Drawing.Size(72, 16)
		Me.Label119.TabIndex = 16
		Me.Label119.Text = "Back Light"
		'
		'channelgroup
		'
		Me.channelgroup.BackColor = System.Drawing.SystemColors.Control
		Me.channelgroup.Controls.Add(Me.atemp)
		Me.channelgroup.Controls.Add(Me.chbsensortype)
		Me.channelgroup.Controls.Add(Me.chasensortype)
		Me.channelgroup.Controls.Add(Me.Label122)
		Me.channelgroup.Controls.Add(Me.btemp)
		Me.channelgroup.Controls.Add(Me.btempsource)
		Me.channelgroup.Controls.Add(Me.btempa)
		Me.channelgroup.Controls.Add(Me.btempm)
		Me.channelgroup.Controls.Add(Me.bcella)
		Me.channelgroup.Controls.Add(Me.bcellm)
		Me.channelgroup.Controls.Add(Me.Label99)
		Me.channelgroup.Controls.Add(Me.atempsource)
		Me.channelgroup.Controls.Add(Me.atempa)
		Me.channelgroup.Controls.Add(Me.atempm)
		Me.channelgroup.Controls.Add(Me.acella)
		Me.channelgroup.Controls.Add(Me.acellm)
		Me.channelgroup.Controls.Add(Me.channel_get)
		Me.channelgroup.Controls.Add(Me.channel_send)
		Me.channelgroup.Controls.Add(Me.Label13)
		Me.channelgroup.Controls.Add(Me.Label8)
		Me.channelgroup.Controls.Add(Me.Label6)
		Me.channelgroup.Controls.Add(Me.Label4)
		Me.channelgroup.Controls.Add(Me.cella)
		Me.channelgroup.Controls.Add(Me.cellm)
		Me.channelgroup.Controls.Add(Me.Label1)
		Me.channelgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.channelgroup.Location = New System.Drawing.Point(17, 17)
		Me.channelgroup.Name = "channelgroup"
		Me.channelgroup.Size = New System.Drawing.Size(632, 101)
		Me.channelgroup.TabIndex = 6
		Me.channelgroup.TabStop = False
		Me.channelgroup.Text = "Channels"
		'
		'atemp
		'
		Me.atemp.Location = New System.Drawing.Point(500, 33)
		Me.atemp.MaxLength = 9
		Me.atemp.Name = "atemp"
		Me.atemp.Size = New System.Drawing.Size(64, 21)
		Me.atemp.TabIndex = 216
		'
		'chbsensortype
		'
		Me.chbsensortype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chbsensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2(I)", "O2(V)", "O3"})
		Me.chbsensortype.Location = New System.Drawing.Point(40, 63)
		Me.chbsensortype.Name = "chbsensortype"
		Me.chbsensortype.Size = New System.Drawing.Size(68, 23)
		Me.chbsensortype.TabIndex = 207
		'
		'chasensortype
		'
		Me.chasensortype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.chasensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2(I)", "O2(V)", "O3"})
		Me.chasensortype.Location = New System.Drawing.Point(40, 33)
		Me.chasensortype.Name = "chasensortype"
		Me.chasensortype.Size = New System.Drawing.Size(68, 23)
		Me.chasensortype.TabIndex = 200
		'
		'Label122
		'
		Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label122.Location = New System.Drawing.Point(36, 13)
		Me.Label122.Name = "Label122"
		Me.Label122.Size = New System.Drawing.Size(76, 16)
		Me.Label122.TabIndex = 22
		Me.Label122.Text = "Sensor Type"
		Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btemp
		'
		Me.btemp.Location = New System.Drawing.Point(500, 63)
		Me.btemp.MaxLength = 9
		Me.btemp.Name = "btemp"
		Me.btemp.Size = New System.Drawing.Size(64, 21)
		Me.btemp.TabIndex = 213
		'
		'btempsource
		'
		Me.btempsource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.btempsource.Items.AddRange(New Object() {"Pt1000/NTC", "NTC22K", "Pt1000", "Pt100", "Other CH", "Fixed"})
		Me.btempsource.Location = New System.Drawing.Point(404, 63)
		Me.btempsource.Name = "btempsource"
		Me.btempsource.Size = New System.Drawing.Size(88, 23)
		Me.btempsource.TabIndex = 212
		'
		'btempa
		'
		Me.btempa.Location = New System.Drawing.Point(332, 63)
		Me.btempa.MaxLength = 9
		Me.btempa.Name = "btempa"
		Me.btempa.Size = New System.Drawing.Size(64, 21)
		Me.btempa.TabIndex = 211

    End Sub
	#End Region

End Class
