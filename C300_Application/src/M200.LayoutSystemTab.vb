Partial Public Class M200
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'pidget
        '
        Me.pidget.Location = New System.Drawing.Point(884, 202)
        Me.pidget.Name = "pidget"
        Me.pidget.Size = New System.Drawing.Size(48, 24)
        Me.pidget.TabIndex = 254
        Me.pidget.Text = "Get"
        '
        'pidsend
        '
        Me.pidsend.Location = New System.Drawing.Point(768, 202)
        Me.pidsend.Name = "pidsend"
        Me.pidsend.Size = New System.Drawing.Size(48, 24)
        Me.pidsend.TabIndex = 253
        Me.pidsend.Text = "Send"
        '
        'pidmodegroup
        '
        Me.pidmodegroup.Controls.Add(Me.pidmoderelay)
        Me.pidmodegroup.Controls.Add(Me.pidmodeanalog)
        Me.pidmodegroup.Controls.Add(Me.Label138)
        Me.pidmodegroup.Controls.Add(Me.pidmode)
        Me.pidmodegroup.Location = New System.Drawing.Point(360, 16)
        Me.pidmodegroup.Name = "pidmodegroup"
        Me.pidmodegroup.Size = New System.Drawing.Size(392, 213)
        Me.pidmodegroup.TabIndex = 9
        Me.pidmodegroup.TabStop = False
        Me.pidmodegroup.Text = "Mode"
        '
        'pidmoderelay
        '
        Me.pidmoderelay.BackColor = System.Drawing.SystemColors.Control
        Me.pidmoderelay.Controls.Add(Me.pidrelayHold)
        Me.pidmoderelay.Controls.Add(Me.Label74)
        Me.pidmoderelay.Controls.Add(Me.relaymode)
        Me.pidmoderelay.Controls.Add(Me.Label154)
        Me.pidmoderelay.Controls.Add(Me.pulsefrequency)
        Me.pidmoderelay.Controls.Add(Me.Label153)
        Me.pidmoderelay.Controls.Add(Me.pulselength)
        Me.pidmoderelay.Controls.Add(Me.Label145)
        Me.pidmoderelay.Controls.Add(Me.secondrelay)
        Me.pidmoderelay.Controls.Add(Me.Label144)
        Me.pidmoderelay.Controls.Add(Me.firstrelay)
        Me.pidmoderelay.Controls.Add(Me.Label143)
        Me.pidmoderelay.Location = New System.Drawing.Point(191, 16)
        Me.pidmoderelay.Name = "pidmoderelay"
        Me.pidmoderelay.Size = New System.Drawing.Size(191, 176)
        Me.pidmoderelay.TabIndex = 7
        Me.pidmoderelay.TabStop = False
        Me.pidmoderelay.Text = "Relays"
        '
        'pidrelayHold
        '
        Me.pidrelayHold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pidrelayHold.Items.AddRange(New Object() {"Off", "Last"})
        Me.pidrelayHold.Location = New System.Drawing.Point(96, 96)
        Me.pidrelayHold.Name = "pidrelayHold"
        Me.pidrelayHold.Size = New System.Drawing.Size(87, 21)
        Me.pidrelayHold.TabIndex = 252
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(7, 98)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(96, 16)
        Me.Label74.TabIndex = 251
        Me.Label74.Text = "Relay Hold"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'relaymode
        '
        Me.relaymode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.relaymode.Items.AddRange(New Object() {"Pulse Length", "Pulse Frequency"})
        Me.relaymode.Location = New System.Drawing.Point(96, 71)
        Me.relaymode.Name = "relaymode"
        Me.relaymode.Size = New System.Drawing.Size(87, 21)
        Me.relaymode.TabIndex = 248
        '
        'Label154
        '
        Me.Label154.Location = New System.Drawing.Point(8, 72)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(72, 16)
        Me.Label154.TabIndex = 8
        Me.Label154.Text = "Relay Mode"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pulsefrequency
        '
        Me.pulsefrequency.Location = New System.Drawing.Point(96, 147)
        Me.pulsefrequency.Name = "pulsefrequency"
        Me.pulsefrequency.Size = New System.Drawing.Size(87, 20)
        Me.pulsefrequency.TabIndex = 250
        '
        'Label153
        '
        Me.Label153.Location = New System.Drawing.Point(8, 149)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(96, 16)
        Me.Label153.TabIndex = 6
        Me.Label153.Text = "Pulse Frequency"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pulselength
        '
        Me.pulselength.Location = New System.Drawing.Point(96, 122)
        Me.pulselength.Name = "pulselength"
        Me.pulselength.Size = New System.Drawing.Size(87, 20)
        Me.pulselength.TabIndex = 249
        '
        'Label145
        '
        Me.Label145.Location = New System.Drawing.Point(8, 123)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(96, 16)
        Me.Label145.TabIndex = 4
        Me.Label145.Text = "Pulse Length"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'secondrelay
        '
        Me.secondrelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.secondrelay.Items.AddRange(New Object() {"", "2", "4"})
        Me.secondrelay.Location = New System.Drawing.Point(96, 45)
        Me.secondrelay.Name = "secondrelay"
        Me.secondrelay.Size = New System.Drawing.Size(87, 21)
        Me.secondrelay.TabIndex = 247
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(8, 48)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(96, 16)
        Me.Label144.TabIndex = 2
        Me.Label144.Text = "Second Relay #"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'firstrelay
        '
        Me.firstrelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.firstrelay.Items.AddRange(New Object() {"", "1", "3"})
        Me.firstrelay.Location = New System.Drawing.Point(96, 19)
        Me.firstrelay.Name = "firstrelay"
        Me.firstrelay.Size = New System.Drawing.Size(87, 21)
        Me.firstrelay.TabIndex = 246
        '
        'Label143
        '
        Me.Label143.Location = New System.Drawing.Point(8, 21)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(96, 16)
        Me.Label143.TabIndex = 0
        Me.Label143.Text = "First Relay #"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pidmodeanalog
        '
        Me.pidmodeanalog.BackColor = System.Drawing.SystemColors.Control
        Me.pidmodeanalog.Controls.Add(Me.pidaHold)
        Me.pidmodeanalog.Controls.Add(Me.Label79)
        Me.pidmodeanalog.Controls.Add(Me.secondaout)
        Me.pidmodeanalog.Controls.Add(Me.Label141)
        Me.pidmodeanalog.Controls.Add(Me.firstaout)
        Me.pidmodeanalog.Controls.Add(Me.Label139)
        Me.pidmodeanalog.Location = New System.Drawing.Point(8, 50)
        Me.pidmodeanalog.Name = "pidmodeanalog"
        Me.pidmodeanalog.Size = New System.Drawing.Size(177, 142)
        Me.pidmodeanalog.TabIndex = 6
        Me.pidmodeanalog.TabStop = False
        Me.pidmodeanalog.Text = "Analogout"
        '
        'pidaHold
        '
        Me.pidaHold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pidaHold.Items.AddRange(New Object() {"Off", "last"})
        Me.pidaHold.Location = New System.Drawing.Point(96, 110)
        Me.pidaHold.Name = "pidaHold"
        Me.pidaHold.Size = New System.Drawing.Size(70, 21)
        Me.pidaHold.TabIndex = 247
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(8, 113)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(65, 13)
        Me.Label79.TabIndex = 246
        Me.Label79.Text = "Analog Hold"
        '
        'secondaout
        '
        Me.secondaout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.secondaout.Items.AddRange(New Object() {"", "1", "2", "3", "4"})
        Me.secondaout.Location = New System.Drawing.Point(96, 67)
        Me.secondaout.Name = "secondaout"
        Me.secondaout.Size = New System.Drawing.Size(70, 21)
        Me.secondaout.TabIndex = 245
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(8, 67)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(88, 24)
        Me.Label141.TabIndex = 4
        Me.Label141.Text = "Second Analog#"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'firstaout
        '
        Me.firstaout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.firstaout.Items.AddRange(New Object() {"", "1", "2", "3", "4"})
        Me.firstaout.Location = New System.Drawing.Point(96, 24)
        Me.firstaout.Name = "firstaout"
        Me.firstaout.Size = New System.Drawing.Size(70, 21)
        Me.firstaout.TabIndex = 244
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(8, 24)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(76, 24)
        Me.Label139.TabIndex = 0
        Me.Label139.Text = "First Analog #"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(16, 23)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(72, 24)
        Me.Label138.TabIndex = 4
        Me.Label138.Text = "PID Mode"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pidmode
        '
        Me.pidmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pidmode.Items.AddRange(New Object() {"Relay", "Analog"})
        Me.pidmode.Location = New System.Drawing.Point(103, 23)
        Me.pidmode.Name = "pidmode"
        Me.pidmode.Size = New System.Drawing.Size(72, 21)
        Me.pidmode.TabIndex = 243
        '
        'pidturngroup
        '
        Me.pidturngroup.Controls.Add(Me.Label133)
        Me.pidturngroup.Controls.Add(Me.pidspunit)
        Me.pidturngroup.Controls.Add(Me.Label132)
        Me.pidturngroup.Controls.Add(Me.pidsig)
        Me.pidturngroup.Controls.Add(Me.Label131)
        Me.pidturngroup.Controls.Add(Me.pidgain)
        Me.pidturngroup.Controls.Add(Me.pidtr)
        Me.pidturngroup.Controls.Add(Me.pidtd)
        Me.pidturngroup.Controls.Add(Me.pidspvalue)
        Me.pidturngroup.Controls.Add(Me.piddeadband)
        Me.pidturngroup.Controls.Add(Me.pidproplow)
        Me.pidturngroup.Controls.Add(Me.pidprophigh)
        Me.pidturngroup.Controls.Add(Me.pidconerlowy)
        Me.pidturngroup.Controls.Add(Me.pidconerlowx)
        Me.pidturngroup.Controls.Add(Me.pidconerhighy)
        Me.pidturngroup.Controls.Add(Me.pidconerhighx)
        Me.pidturngroup.Controls.Add(Me.Label130)
        Me.pidturngroup.Controls.Add(Me.Label129)
        Me.pidturngroup.Controls.Add(Me.Label128)
        Me.pidturngroup.Controls.Add(Me.Label127)
        Me.pidturngroup.Controls.Add(Me.Label134)
        Me.pidturngroup.Controls.Add(Me.Label135)
        Me.pidturngroup.Controls.Add(Me.Label136)
        Me.pidturngroup.Controls.Add(Me.Label137)
        Me.pidturngroup.Location = New System.Drawing.Point(16, 16)
        Me.pidturngroup.Name = "pidturngroup"
        Me.pidturngroup.Size = New System.Drawing.Size(336, 213)
        Me.pidturngroup.TabIndex = 8
        Me.pidturngroup.TabStop = False
        Me.pidturngroup.Text = "Tune Parameter"
        '
        'Label133
        '
        Me.Label133.Location = New System.Drawing.Point(190, 99)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(32, 21)
        Me.Label133.TabIndex = 45
        Me.Label133.Text = "Unit"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pidspunit
        '
        Me.pidspunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pidspunit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.pidspunit.Location = New System.Drawing.Point(226, 99)
        Me.pidspunit.MaxDropDownItems = 10
        Me.pidspunit.Name = "pidspunit"
        Me.pidspunit.Size = New System.Drawing.Size(96, 21)
        Me.pidspunit.TabIndex = 236
        '
        'Label132
        '
        Me.Label132.Location = New System.Drawing.Point(10, 27)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(80, 23)
        Me.Label132.TabIndex = 22
        Me.Label132.Text = "PID On"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pidsig
        '
        Me.pidsig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pidsig.ItemHeight = 13
        Me.pidsig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.pidsig.Location = New System.Drawing.Point(90, 27)
        Me.pidsig.Name = "pidsig"
        Me.pidsig.Size = New System.Drawing.Size(92, 21)
        Me.pidsig.TabIndex = 230
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(202, 35)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(32, 16)
        Me.Label131.TabIndex = 24
        Me.Label131.Text = "Gain"
        '
        'pidgain
        '
        Me.pidgain.Location = New System.Drawing.Point(250, 27)
        Me.pidgain.Name = "pidgain"
        Me.pidgain.Size = New System.Drawing.Size(72, 20)
        Me.pidgain.TabIndex = 231
        '
        'pidtr
        '
        Me.pidtr.Location = New System.Drawing.Point(90, 51)
        Me.pidtr.Name = "pidtr"
        Me.pidtr.Size = New System.Drawing.Size(92, 20)
        Me.pidtr.TabIndex = 232
        '
        'pidtd
        '
        Me.pidtd.Location = New System.Drawing.Point(250, 51)
        Me.pidtd.Name = "pidtd"
        Me.pidtd.Size = New System.Drawing.Size(72, 20)
        Me.pidtd.TabIndex = 233
        '
        'pidspvalue
        '
        Me.pidspvalue.Location = New System.Drawing.Point(90, 99)
        Me.pidspvalue.Name = "pidspvalue"
        Me.pidspvalue.Size = New System.Drawing.Size(92, 20)
        Me.pidspvalue.TabIndex = 235
        '
        'piddeadband
        '
        Me.piddeadband.Location = New System.Drawing.Point(90, 75)
        Me.piddeadband.Name = "piddeadband"
        Me.piddeadband.Size = New System.Drawing.Size(92, 20)
        Me.piddeadband.TabIndex = 234
        '
        'pidproplow
        '
        Me.pidproplow.Location = New System.Drawing.Point(90, 123)
        Me.pidproplow.Name = "pidproplow"
        Me.pidproplow.Size = New System.Drawing.Size(92, 20)
        Me.pidproplow.TabIndex = 237
        '
        'pidprophigh
        '
        Me.pidprophigh.Location = New System.Drawing.Point(226, 123)
        Me.pidprophigh.Name = "pidprophigh"
        Me.pidprophigh.Size = New System.Drawing.Size(96, 20)
        Me.pidprophigh.TabIndex = 238
        '
        'pidconerlowy
        '
        Me.pidconerlowy.Location = New System.Drawing.Point(226, 147)
        Me.pidconerlowy.Name = "pidconerlowy"
        Me.pidconerlowy.Size = New System.Drawing.Size(96, 20)
        Me.pidconerlowy.TabIndex = 240
        '
        'pidconerlowx
        '
        Me.pidconerlowx.Location = New System.Drawing.Point(90, 147)
        Me.pidconerlowx.Name = "pidconerlowx"
        Me.pidconerlowx.Size = New System.Drawing.Size(92, 20)
        Me.pidconerlowx.TabIndex = 239
        '
        'pidconerhighy
        '
        Me.pidconerhighy.Location = New System.Drawing.Point(226, 171)
        Me.pidconerhighy.Name = "pidconerhighy"
        Me.pidconerhighy.Size = New System.Drawing.Size(96, 20)
        Me.pidconerhighy.TabIndex = 242
        '
        'pidconerhighx
        '
        Me.pidconerhighx.Location = New System.Drawing.Point(90, 171)
        Me.pidconerhighx.Name = "pidconerhighx"
        Me.pidconerhighx.Size = New System.Drawing.Size(92, 20)
        Me.pidconerhighx.TabIndex = 241
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(10, 51)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(80, 23)
        Me.Label130.TabIndex = 26
        Me.Label130.Text = "Tr (minute)"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(190, 55)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(68, 16)
        Me.Label129.TabIndex = 28
        Me.Label129.Text = "Td (minute)"
        '
        'Label128
        '
        Me.Label128.Location = New System.Drawing.Point(10, 96)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(80, 23)
        Me.Label128.TabIndex = 30
        Me.Label128.Text = "SetPoint Value"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(10, 79)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(80, 16)
        Me.Label127.TabIndex = 32
        Me.Label127.Text = "Dead Band +/-"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label134
        '
        Me.Label134.Location = New System.Drawing.Point(10, 120)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(80, 23)
        Me.Label134.TabIndex = 34
        Me.Label134.Text = "Prop Limit Low"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(190, 123)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(32, 20)
        Me.Label135.TabIndex = 36
        Me.Label135.Text = " High"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label136
        '
        Me.Label136.Location = New System.Drawing.Point(10, 144)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(80, 23)
        Me.Label136.TabIndex = 38
        Me.Label136.Text = "Corner Low"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(10, 168)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(80, 23)
        Me.Label137.TabIndex = 41
        Me.Label137.Text = "Corner High"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'piddisplaygroup
        '
        Me.piddisplaygroup.Controls.Add(Me.piddisplay)
        Me.piddisplaygroup.Controls.Add(Me.Label300)
        Me.piddisplaygroup.Controls.Add(Me.Label301)
        Me.piddisplaygroup.Controls.Add(Me.autoormanual)
        Me.piddisplaygroup.Location = New System.Drawing.Point(760, 16)
        Me.piddisplaygroup.Name = "piddisplaygroup"
        Me.piddisplaygroup.Size = New System.Drawing.Size(176, 141)
        Me.piddisplaygroup.TabIndex = 10
        Me.piddisplaygroup.TabStop = False
        Me.piddisplaygroup.Text = "Auto/Manual/Display"
        '
        'piddisplay
        '
        Me.piddisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.piddisplay.ItemHeight = 13
        Me.piddisplay.Items.AddRange(New Object() {"No", "Yes"})
        Me.piddisplay.Location = New System.Drawing.Point(104, 85)
        Me.piddisplay.Name = "piddisplay"
        Me.piddisplay.Size = New System.Drawing.Size(64, 21)
        Me.piddisplay.TabIndex = 252
        '
        'Label300
        '
        Me.Label300.Location = New System.Drawing.Point(8, 90)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(96, 16)
        Me.Label300.TabIndex = 6
        Me.Label300.Text = "PID Display"
        Me.Label300.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label301
        '
        Me.Label301.Location = New System.Drawing.Point(8, 38)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(96, 16)
        Me.Label301.TabIndex = 4
        Me.Label301.Text = "PID Auto/Manual"
        Me.Label301.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'autoormanual
        '
        Me.autoormanual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.autoormanual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.autoormanual.ItemHeight = 13
        Me.autoormanual.Items.AddRange(New Object() {"Auto", "Manual"})
        Me.autoormanual.Location = New System.Drawing.Point(104, 34)
        Me.autoormanual.Name = "autoormanual"
        Me.autoormanual.Size = New System.Drawing.Size(64, 21)
        Me.autoormanual.TabIndex = 251
        '
        'holdgroup
        '
        Me.holdgroup.BackColor = System.Drawing.SystemColors.Control
        Me.holdgroup.Controls.Add(Me.holdget)
        Me.holdgroup.Controls.Add(Me.holdsend)
        Me.holdgroup.Controls.Add(Me.calhold)
        Me.holdgroup.Controls.Add(Me.Label179)
        Me.holdgroup.Controls.Add(Me.Label103)
        Me.holdgroup.Controls.Add(Me.usb)
        Me.holdgroup.Controls.Add(Me.digitline2)
        Me.holdgroup.Controls.Add(Me.digitline1)
        Me.holdgroup.Controls.Add(Me.Label126)
        Me.holdgroup.Controls.Add(Me.Label205)
        Me.holdgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.holdgroup.Location = New System.Drawing.Point(505, 26)
        Me.holdgroup.Name = "holdgroup"
        Me.holdgroup.Size = New System.Drawing.Size(465, 211)
        Me.holdgroup.TabIndex = 15
        Me.holdgroup.TabStop = False
        Me.holdgroup.Text = "Hold"
        '
        'holdget
        '
        Me.holdget.Location = New System.Drawing.Point(391, 143)
        Me.holdget.Name = "holdget"
        Me.holdget.Size = New System.Drawing.Size(48, 24)
        Me.holdget.TabIndex = 292
        Me.holdget.Text = "Get"
        '
        'holdsend
        '
        Me.holdsend.Location = New System.Drawing.Point(393, 36)
        Me.holdsend.Name = "holdsend"
        Me.holdsend.Size = New System.Drawing.Size(48, 24)
        Me.holdsend.TabIndex = 291
        Me.holdsend.Text = "Send"
        '
        'calhold
        '
        Me.calhold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.calhold.Items.AddRange(New Object() {"No", "Yes"})
        Me.calhold.Location = New System.Drawing.Point(126, 107)
        Me.calhold.Name = "calhold"
        Me.calhold.Size = New System.Drawing.Size(243, 23)
        Me.calhold.TabIndex = 289
        '
        'Label179
        '
        Me.Label179.Location = New System.Drawing.Point(13, 109)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(100, 16)
        Me.Label179.TabIndex = 11
        Me.Label179.Text = "Hold Outputs"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(13, 145)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(100, 16)
        Me.Label103.TabIndex = 6
        Me.Label103.Text = "USB Output Hold"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'usb
        '
        Me.usb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.usb.Items.AddRange(New Object() {"Off", "Last Values"})
        Me.usb.Location = New System.Drawing.Point(126, 143)
        Me.usb.Name = "usb"
        Me.usb.Size = New System.Drawing.Size(243, 23)
        Me.usb.TabIndex = 290
        '
        'digitline2
        '
        Me.digitline2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.digitline2.Items.AddRange(New Object() {"Low", "High", "Off"})
        Me.digitline2.Location = New System.Drawing.Point(126, 71)
        Me.digitline2.Name = "digitline2"
        Me.digitline2.Size = New System.Drawing.Size(243, 23)
        Me.digitline2.TabIndex = 288
        '
        'digitline1
        '
        Me.digitline1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.digitline1.Items.AddRange(New Object() {"Low", "High", "Off"})
        Me.digitline1.Location = New System.Drawing.Point(126, 35)
        Me.digitline1.Name = "digitline1"
        Me.digitline1.Size = New System.Drawing.Size(243, 23)
        Me.digitline1.TabIndex = 287
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(13, 42)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(100, 16)
        Me.Label126.TabIndex = 10
        Me.Label126.Text = "Digital Line1"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label205
        '
        Me.Label205.Location = New System.Drawing.Point(13, 76)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(100, 16)
        Me.Label205.TabIndex = 12
        Me.Label205.Text = "Digital Line2"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'systemgroup
        '
        Me.systemgroup.BackColor = System.Drawing.SystemColors.Control
        Me.systemgroup.Controls.Add(Me.configoperator)
        Me.systemgroup.Controls.Add(Me.caloffon)
        Me.systemgroup.Controls.Add(Me.Label125)
        Me.systemgroup.Controls.Add(Me.sysget)
        Me.systemgroup.Controls.Add(Me.syssend)
        Me.systemgroup.Controls.Add(Me.lockout)
        Me.systemgroup.Controls.Add(Me.Label104)
        Me.systemgroup.Controls.Add(Me.userpass)
        Me.systemgroup.Controls.Add(Me.Label102)
        Me.systemgroup.Controls.Add(Me.masterpass)
        Me.systemgroup.Controls.Add(Me.Label101)
        Me.systemgroup.Controls.Add(Me.language)
        Me.systemgroup.Controls.Add(Me.Label100)
        Me.systemgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.systemgroup.Location = New System.Drawing.Point(20, 27)
        Me.systemgroup.Name = "systemgroup"
        Me.systemgroup.Size = New System.Drawing.Size(465, 211)
        Me.systemgroup.TabIndex = 14
        Me.systemgroup.TabStop = False
        Me.systemgroup.Text = "System"
        '
        'configoperator
        '
        Me.configoperator.Controls.Add(Me.pidmenu)
        Me.configoperator.Controls.Add(Me.servicemenu)
        Me.configoperator.Controls.Add(Me.systemmenu)
        Me.configoperator.Controls.Add(Me.quicksetup)
        Me.configoperator.Controls.Add(Me.configmenu)
        Me.configoperator.Controls.Add(Me.calkey)
        Me.configoperator.Location = New System.Drawing.Point(213, 19)
        Me.configoperator.Name = "configoperator"
        Me.configoperator.Size = New System.Drawing.Size(151, 161)
        Me.configoperator.TabIndex = 14
        Me.configoperator.TabStop = False
        Me.configoperator.Text = "Config Operator"
        '
        'pidmenu
        '
        Me.pidmenu.Location = New System.Drawing.Point(23, 103)
        Me.pidmenu.Name = "pidmenu"
        Me.pidmenu.Size = New System.Drawing.Size(104, 19)
        Me.pidmenu.TabIndex = 223
        Me.pidmenu.Text = "PID Setup"
        '
        'servicemenu
        '
        Me.servicemenu.Location = New System.Drawing.Point(23, 125)
        Me.servicemenu.Name = "servicemenu"
        Me.servicemenu.Size = New System.Drawing.Size(104, 20)
        Me.servicemenu.TabIndex = 224
        Me.servicemenu.Text = "Service"
        '
        'systemmenu
        '
        Me.systemmenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.systemmenu.Location = New System.Drawing.Point(23, 84)
        Me.systemmenu.Name = "systemmenu"
        Me.systemmenu.Size = New System.Drawing.Size(104, 16)
        Me.systemmenu.TabIndex = 222
        Me.systemmenu.Text = "System"
        '
        'quicksetup
        '
        Me.quicksetup.Location = New System.Drawing.Point(23, 39)
        Me.quicksetup.Name = "quicksetup"
        Me.quicksetup.Size = New System.Drawing.Size(104, 19)
        Me.quicksetup.TabIndex = 220
        Me.quicksetup.Text = "Quick Setup"
        '
        'configmenu
        '
        Me.configmenu.Location = New System.Drawing.Point(23, 61)
        Me.configmenu.Name = "configmenu"
        Me.configmenu.Size = New System.Drawing.Size(104, 20)
        Me.configmenu.TabIndex = 221
        Me.configmenu.Text = "Configuration"
        '
        'calkey
        '
        Me.calkey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.calkey.Location = New System.Drawing.Point(23, 20)
        Me.calkey.Name = "calkey"
        Me.calkey.Size = New System.Drawing.Size(104, 16)
        Me.calkey.TabIndex = 219
        Me.calkey.Text = "Cal Key"
        '
        'caloffon
        '
        Me.caloffon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.caloffon.Items.AddRange(New Object() {"No", "Yes"})
        Me.caloffon.Location = New System.Drawing.Point(89, 123)
        Me.caloffon.Name = "caloffon"
        Me.caloffon.Size = New System.Drawing.Size(101, 23)
        Me.caloffon.TabIndex = 217
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(13, 124)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(72, 16)
        Me.Label125.TabIndex = 12
        Me.Label125.Text = "Cal Unlock"
        '
        'sysget
        '
        Me.sysget.Location = New System.Drawing.Point(393, 156)
        Me.sysget.Name = "sysget"
        Me.sysget.Size = New System.Drawing.Size(48, 24)
        Me.sysget.TabIndex = 220
        Me.sysget.Text = "Get"
        '
        'syssend
        '
        Me.syssend.Location = New System.Drawing.Point(393, 24)
        Me.syssend.Name = "syssend"
        Me.syssend.Size = New System.Drawing.Size(48, 24)
        Me.syssend.TabIndex = 219
        Me.syssend.Text = "Send"
        '
        'lockout
        '
        Me.lockout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lockout.Items.AddRange(New Object() {"No", "Yes"})
        Me.lockout.Location = New System.Drawing.Point(89, 156)
        Me.lockout.Name = "lockout"
        Me.lockout.Size = New System.Drawing.Size(101, 23)
        Me.lockout.TabIndex = 218
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(13, 160)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(72, 16)
        Me.Label104.TabIndex = 7
        Me.Label104.Text = "Lockout"
        '
        'userpass
        '
        Me.userpass.Location = New System.Drawing.Point(89, 92)
        Me.userpass.MaxLength = 5
        Me.userpass.Name = "userpass"
        Me.userpass.Size = New System.Drawing.Size(101, 21)
        Me.userpass.TabIndex = 216
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(13, 92)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(72, 16)
        Me.Label102.TabIndex = 4
        Me.Label102.Text = "User Pass"
        '
        'masterpass
        '
        Me.masterpass.Location = New System.Drawing.Point(89, 61)
        Me.masterpass.MaxLength = 5
        Me.masterpass.Name = "masterpass"
        Me.masterpass.Size = New System.Drawing.Size(101, 21)
        Me.masterpass.TabIndex = 215
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(13, 60)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(76, 16)
        Me.Label101.TabIndex = 2
        Me.Label101.Text = "Master Pass"
        '
        'language
        '
        Me.language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.language.Items.AddRange(New Object() {"English", "French", "German", "Italian", "Spanish", "Portuguese", "Russian", "Japanese"})
        Me.language.Location = New System.Drawing.Point(89, 28)
        Me.language.Name = "language"
        Me.language.Size = New System.Drawing.Size(101, 23)
        Me.language.TabIndex = 214
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(13, 31)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(72, 16)
        Me.Label100.TabIndex = 0
        Me.Label100.Text = "Language"
        '
        'Measurements
        '
        Me.Measurements.BackColor = System.Drawing.Color.White
        Me.Measurements.Controls.Add(Me.GroupBox8)
        Me.Measurements.Controls.Add(Me.GroupBox1)
        Me.Measurements.Controls.Add(Me.GroupBox7)
        Me.Measurements.Controls.Add(Me.label_hello)
        Me.Measurements.Controls.Add(Me.Label_model)
        Me.Measurements.Location = New System.Drawing.Point(4, 23)
        Me.Measurements.Name = "Measurements"
        Me.Measurements.Size = New System.Drawing.Size(993, 542)
        Me.Measurements.TabIndex = 1
        Me.Measurements.Text = "Measurements"
        Me.Measurements.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox8.Controls.Add(Me.LMeasure__b)
        Me.GroupBox8.Controls.Add(Me.LMeasure_B)
        Me.GroupBox8.Controls.Add(Me.LMeasure__a)
        Me.GroupBox8.Controls.Add(Me.LMeasure_A)
        Me.GroupBox8.Controls.Add(Me.Label77)
        Me.GroupBox8.Controls.Add(Me.LabelB)
        Me.GroupBox8.Controls.Add(Me.Lable_a)
        Me.GroupBox8.Controls.Add(Me.LA)
        Me.GroupBox8.Location = New System.Drawing.Point(215, 34)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(529, 304)
        Me.GroupBox8.TabIndex = 40
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Measurements"
        '
        'LMeasure__b
        '
        Me.LMeasure__b.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure__b.Location = New System.Drawing.Point(106, 226)
        Me.LMeasure__b.Name = "LMeasure__b"
        Me.LMeasure__b.Size = New System.Drawing.Size(413, 72)
        Me.LMeasure__b.TabIndex = 12
        Me.LMeasure__b.Text = "0.00"
        Me.LMeasure__b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LMeasure_B
        '
        Me.LMeasure_B.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure_B.Location = New System.Drawing.Point(106, 153)
        Me.LMeasure_B.Name = "LMeasure_B"
        Me.LMeasure_B.Size = New System.Drawing.Size(413, 72)
        Me.LMeasure_B.TabIndex = 11
        Me.LMeasure_B.Text = "0.00"
        Me.LMeasure_B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LMeasure__a
        '
        Me.LMeasure__a.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure__a.Location = New System.Drawing.Point(106, 80)
        Me.LMeasure__a.Name = "LMeasure__a"
        Me.LMeasure__a.Size = New System.Drawing.Size(413, 72)
        Me.LMeasure__a.TabIndex = 10
        Me.LMeasure__a.Text = "0.00"
        Me.LMeasure__a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LMeasure_A
        '
        Me.LMeasure_A.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure_A.Location = New System.Drawing.Point(106, 7)
        Me.LMeasure_A.Name = "LMeasure_A"
        Me.LMeasure_A.Size = New System.Drawing.Size(413, 72)
        Me.LMeasure_A.TabIndex = 9
        Me.LMeasure_A.Text = "0.00"
        Me.LMeasure_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(12, 234)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(80, 64)
        Me.Label77.TabIndex = 8
        Me.Label77.Text = "d:"
        '
        'LabelB
        '
        Me.LabelB.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelB.Location = New System.Drawing.Point(12, 161)
        Me.LabelB.Name = "LabelB"
        Me.LabelB.Size = New System.Drawing.Size(80, 64)
        Me.LabelB.TabIndex = 7
        Me.LabelB.Text = "c:"
        '
        'Lable_a
        '
        Me.Lable_a.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lable_a.Location = New System.Drawing.Point(12, 88)
        Me.Lable_a.Name = "Lable_a"
        Me.Lable_a.Size = New System.Drawing.Size(80, 64)
        Me.Lable_a.TabIndex = 6
        Me.Lable_a.Text = "b:"
        '
        'LA
        '
        Me.LA.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LA.Location = New System.Drawing.Point(12, 15)
        Me.LA.Name = "LA"
        Me.LA.Size = New System.Drawing.Size(80, 64)
        Me.LA.TabIndex = 0
        Me.LA.Text = "a:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.ma4current)
        Me.GroupBox1.Controls.Add(Me.ma3current)
        Me.GroupBox1.Controls.Add(Me.ma3sig)
        Me.GroupBox1.Controls.Add(Me.ma4sig)
        Me.GroupBox1.Controls.Add(Me.Label75)
        Me.GroupBox1.Controls.Add(Me.Label76)
        Me.GroupBox1.Controls.Add(Me.Label78)
        Me.GroupBox1.Controls.Add(Me.ma2current)
        Me.GroupBox1.Controls.Add(Me.ma1current)
        Me.GroupBox1.Controls.Add(Me.Label81)
        Me.GroupBox1.Controls.Add(Me.Label82)
        Me.GroupBox1.Controls.Add(Me.Label85)
        Me.GroupBox1.Controls.Add(Me.Label86)
        Me.GroupBox1.Controls.Add(Me.ma1sig)
        Me.GroupBox1.Controls.Add(Me.ma2sig)
        Me.GroupBox1.Location = New System.Drawing.Point(608, 343)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(356, 191)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Analog Output Status"
        '
        'ma4current
        '
        Me.ma4current.BackColor = System.Drawing.Color.White
        Me.ma4current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma4current.Location = New System.Drawing.Point(112, 152)
        Me.ma4current.Name = "ma4current"
        Me.ma4current.Size = New System.Drawing.Size(216, 20)
        Me.ma4current.TabIndex = 49
        Me.ma4current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma3current
        '
        Me.ma3current.BackColor = System.Drawing.Color.White
        Me.ma3current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma3current.Location = New System.Drawing.Point(112, 120)
        Me.ma3current.Name = "ma3current"
        Me.ma3current.Size = New System.Drawing.Size(216, 20)
        Me.ma3current.TabIndex = 46
        Me.ma3current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma3sig
        '
        Me.ma3sig.BackColor = System.Drawing.SystemColors.Window
        Me.ma3sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma3sig.Location = New System.Drawing.Point(56, 120)
        Me.ma3sig.Name = "ma3sig"
        Me.ma3sig.Size = New System.Drawing.Size(48, 21)
        Me.ma3sig.TabIndex = 50
        Me.ma3sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma4sig
        '
        Me.ma4sig.BackColor = System.Drawing.SystemColors.Window
        Me.ma4sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma4sig.Location = New System.Drawing.Point(56, 152)
        Me.ma4sig.Name = "ma4sig"
        Me.ma4sig.Size = New System.Drawing.Size(48, 21)
        Me.ma4sig.TabIndex = 52
        Me.ma4sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(8, 153)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(32, 20)
        Me.Label75.TabIndex = 45
        Me.Label75.Text = "4"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(8, 121)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(32, 20)
        Me.Label76.TabIndex = 44
        Me.Label76.Text = "3"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label78
        '
        Me.Label78.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(112, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(216, 20)
        Me.Label78.TabIndex = 43
        Me.Label78.Text = "Output"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma2current
        '
        Me.ma2current.BackColor = System.Drawing.Color.White
        Me.ma2current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma2current.Location = New System.Drawing.Point(112, 88)
        Me.ma2current.Name = "ma2current"
        Me.ma2current.Size = New System.Drawing.Size(216, 20)
        Me.ma2current.TabIndex = 37
        Me.ma2current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma1current
        '
        Me.ma1current.BackColor = System.Drawing.Color.White
        Me.ma1current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma1current.Location = New System.Drawing.Point(112, 56)
        Me.ma1current.Name = "ma1current"
        Me.ma1current.Size = New System.Drawing.Size(216, 20)
        Me.ma1current.TabIndex = 35
        Me.ma1current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(8, 89)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(32, 20)
        Me.Label81.TabIndex = 34
        Me.Label81.Text = "2"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(8, 56)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(32, 20)
        Me.Label82.TabIndex = 33
        Me.Label82.Text = "1"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label85
        '
        Me.Label85.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(56, 32)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(48, 20)
        Me.Label85.TabIndex = 30
        Me.Label85.Text = "Signal"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label86.Location = New System.Drawing.Point(8, 32)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(40, 20)
        Me.Label86.TabIndex = 29
        Me.Label86.Text = "Aout"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma1sig
        '
        Me.ma1sig.BackColor = System.Drawing.SystemColors.Window
        Me.ma1sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma1sig.Location = New System.Drawing.Point(56, 56)
        Me.ma1sig.Name = "ma1sig"
        Me.ma1sig.Size = New System.Drawing.Size(48, 21)
        Me.ma1sig.TabIndex = 38
        Me.ma1sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ma2sig
        '
        Me.ma2sig.BackColor = System.Drawing.SystemColors.Window
        Me.ma2sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ma2sig.Location = New System.Drawing.Point(56, 88)
        Me.ma2sig.Name = "ma2sig"
        Me.ma2sig.Size = New System.Drawing.Size(48, 21)
        Me.ma2sig.TabIndex = 41
        Me.ma2sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox7.Controls.Add(Me.Label43)
        Me.GroupBox7.Controls.Add(Me.Label120)
        Me.GroupBox7.Controls.Add(Me.Label146)
        Me.GroupBox7.Controls.Add(Me.Label147)
        Me.GroupBox7.Controls.Add(Me.Label204)
        Me.GroupBox7.Controls.Add(Me.Label206)
        Me.GroupBox7.Controls.Add(Me.Label302)
        Me.GroupBox7.Controls.Add(Me.msp6rs)
        Me.GroupBox7.Controls.Add(Me.msp5rs)
        Me.GroupBox7.Controls.Add(Me.msp5sig)
        Me.GroupBox7.Controls.Add(Me.msp6sig)
        Me.GroupBox7.Controls.Add(Me.msp5type)
        Me.GroupBox7.Controls.Add(Me.msp6type)
        Me.GroupBox7.Controls.Add(Me.sp5status)
        Me.GroupBox7.Controls.Add(Me.sp6status)
        Me.GroupBox7.Controls.Add(Me.msp5relay)
        Me.GroupBox7.Controls.Add(Me.msp6relay)
        Me.GroupBox7.Controls.Add(Me.Label445)
        Me.GroupBox7.Controls.Add(Me.Label446)
        Me.GroupBox7.Controls.Add(Me.msp4rs)
        Me.GroupBox7.Controls.Add(Me.msp3rs)
        Me.GroupBox7.Controls.Add(Me.msp2rs)
    End Sub

End Class
