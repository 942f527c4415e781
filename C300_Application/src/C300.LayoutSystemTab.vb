Imports BitmapButton
Partial Public Class C300
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        '
        'a4err
        '
        Me.a4err.Items.AddRange(New Object() {"Off", "3.6mA", "22.0mA"})
        Me.a4err.Location = New System.Drawing.Point(123, 126)
        Me.a4err.Name = "a4err"
        Me.a4err.Size = New System.Drawing.Size(64, 21)
        Me.a4err.TabIndex = 134
        '
        'a4sig
        '
        Me.a4sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a4sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.a4sig.Location = New System.Drawing.Point(51, 126)
        Me.a4sig.MaxDropDownItems = 10
        Me.a4sig.Name = "a4sig"
        Me.a4sig.Size = New System.Drawing.Size(64, 21)
        Me.a4sig.TabIndex = 133
        '
        'a3_unit
        '
        Me.a3_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.a3_unit.Location = New System.Drawing.Point(571, 97)
        Me.a3_unit.MaxDropDownItems = 15
        Me.a3_unit.Name = "a3_unit"
        Me.a3_unit.Size = New System.Drawing.Size(64, 21)
        Me.a3_unit.TabIndex = 129
        '
        'a3range
        '
        Me.a3range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3range.Items.AddRange(New Object() {"0-20mA", "4-20mA"})
        Me.a3range.Location = New System.Drawing.Point(283, 97)
        Me.a3range.Name = "a3range"
        Me.a3range.Size = New System.Drawing.Size(64, 21)
        Me.a3range.TabIndex = 125
        '
        'a3type
        '
        Me.a3type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3type.Items.AddRange(New Object() {"Normal", "Bilinear", "Auto range ", "logarithm"})
        Me.a3type.Location = New System.Drawing.Point(195, 97)
        Me.a3type.Name = "a3type"
        Me.a3type.Size = New System.Drawing.Size(80, 21)
        Me.a3type.TabIndex = 124
        '
        'a3err
        '
        Me.a3err.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3err.Items.AddRange(New Object() {"Off", "3.6mA", "22.0mA"})
        Me.a3err.Location = New System.Drawing.Point(123, 97)
        Me.a3err.Name = "a3err"
        Me.a3err.Size = New System.Drawing.Size(64, 21)
        Me.a3err.TabIndex = 123
        '
        'a3sig
        '
        Me.a3sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3sig.Items.AddRange(New Object() {"", "a", "b", "c", "d", ""})
        Me.a3sig.Location = New System.Drawing.Point(51, 97)
        Me.a3sig.MaxDropDownItems = 10
        Me.a3sig.Name = "a3sig"
        Me.a3sig.Size = New System.Drawing.Size(64, 21)
        Me.a3sig.TabIndex = 122
        '
        'Label265
        '
        Me.Label265.Location = New System.Drawing.Point(19, 127)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(16, 16)
        Me.Label265.TabIndex = 45
        Me.Label265.Text = "4"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label264
        '
        Me.Label264.Location = New System.Drawing.Point(19, 97)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(16, 16)
        Me.Label264.TabIndex = 44
        Me.Label264.Text = "3"
        Me.Label264.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(800, 23)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(64, 16)
        Me.Label124.TabIndex = 43
        Me.Label124.Text = "Fixed value"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a2fixedvalue
        '
        Me.a2fixedvalue.Location = New System.Drawing.Point(800, 68)
        Me.a2fixedvalue.Name = "a2fixedvalue"
        Me.a2fixedvalue.Size = New System.Drawing.Size(64, 20)
        Me.a2fixedvalue.TabIndex = 121
        '
        'a1fixedvalue
        '
        Me.a1fixedvalue.Location = New System.Drawing.Point(800, 39)
        Me.a1fixedvalue.Name = "a1fixedvalue"
        Me.a1fixedvalue.Size = New System.Drawing.Size(64, 20)
        Me.a1fixedvalue.TabIndex = 110
        '
        'a2hold
        '
        Me.a2hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2hold.Items.AddRange(New Object() {"Last Value", "Fixed"})
        Me.a2hold.Location = New System.Drawing.Point(715, 68)
        Me.a2hold.Name = "a2hold"
        Me.a2hold.Size = New System.Drawing.Size(76, 21)
        Me.a2hold.TabIndex = 120
        '
        'a1hold
        '
        Me.a1hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1hold.Items.AddRange(New Object() {"Last Value", "Fixed"})
        Me.a1hold.Location = New System.Drawing.Point(715, 39)
        Me.a1hold.Name = "a1hold"
        Me.a1hold.Size = New System.Drawing.Size(76, 21)
        Me.a1hold.TabIndex = 109
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.SystemColors.Control
        Me.Label123.Location = New System.Drawing.Point(715, 23)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(76, 16)
        Me.Label123.TabIndex = 38
        Me.Label123.Text = "Hold"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Decade
        '
        Me.Decade.Location = New System.Drawing.Point(651, 23)
        Me.Decade.Name = "Decade"
        Me.Decade.Size = New System.Drawing.Size(48, 16)
        Me.Decade.TabIndex = 37
        Me.Decade.Text = "Decade"
        Me.Decade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a2decade
        '
        Me.a2decade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2decade.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.a2decade.Location = New System.Drawing.Point(643, 68)
        Me.a2decade.Name = "a2decade"
        Me.a2decade.Size = New System.Drawing.Size(64, 21)
        Me.a2decade.TabIndex = 119
        '
        'a1decade
        '
        Me.a1decade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1decade.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.a1decade.Location = New System.Drawing.Point(643, 39)
        Me.a1decade.Name = "a1decade"
        Me.a1decade.Size = New System.Drawing.Size(64, 21)
        Me.a1decade.TabIndex = 108
        '
        'a2max
        '
        Me.a2max.Location = New System.Drawing.Point(499, 68)
        Me.a2max.Name = "a2max"
        Me.a2max.Size = New System.Drawing.Size(64, 20)
        Me.a2max.TabIndex = 117
        '
        'a2mid
        '
        Me.a2mid.Location = New System.Drawing.Point(427, 68)
        Me.a2mid.Name = "a2mid"
        Me.a2mid.Size = New System.Drawing.Size(64, 20)
        Me.a2mid.TabIndex = 116
        '
        'a2min
        '
        Me.a2min.Location = New System.Drawing.Point(355, 68)
        Me.a2min.Name = "a2min"
        Me.a2min.Size = New System.Drawing.Size(64, 20)
        Me.a2min.TabIndex = 115
        '
        'a1max
        '
        Me.a1max.Location = New System.Drawing.Point(499, 39)
        Me.a1max.Name = "a1max"
        Me.a1max.Size = New System.Drawing.Size(64, 20)
        Me.a1max.TabIndex = 106
        '
        'a1mid
        '
        Me.a1mid.Location = New System.Drawing.Point(427, 39)
        Me.a1mid.Name = "a1mid"
        Me.a1mid.Size = New System.Drawing.Size(64, 20)
        Me.a1mid.TabIndex = 105
        '
        'a1min
        '
        Me.a1min.Location = New System.Drawing.Point(355, 39)
        Me.a1min.Name = "a1min"
        Me.a1min.Size = New System.Drawing.Size(64, 20)
        Me.a1min.TabIndex = 104
        '
        'aoutget
        '
        Me.aoutget.BackColor = System.Drawing.SystemColors.Control
        Me.aoutget.Location = New System.Drawing.Point(887, 122)
        Me.aoutget.Name = "aoutget"
        Me.aoutget.Size = New System.Drawing.Size(40, 24)
        Me.aoutget.TabIndex = 145
        Me.aoutget.Text = "Get"
        Me.aoutget.UseVisualStyleBackColor = False
        '
        'aoutsend
        '
        Me.aoutsend.BackColor = System.Drawing.SystemColors.Control
        Me.aoutsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aoutsend.Location = New System.Drawing.Point(887, 39)
        Me.aoutsend.Name = "aoutsend"
        Me.aoutsend.Size = New System.Drawing.Size(40, 24)
        Me.aoutsend.TabIndex = 144
        Me.aoutsend.Text = "Send"
        Me.aoutsend.UseVisualStyleBackColor = False
        '
        'a2_unit
        '
        Me.a2_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.a2_unit.Location = New System.Drawing.Point(571, 68)
        Me.a2_unit.MaxDropDownItems = 15
        Me.a2_unit.Name = "a2_unit"
        Me.a2_unit.Size = New System.Drawing.Size(64, 21)
        Me.a2_unit.TabIndex = 118
        '
        'a2range
        '
        Me.a2range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2range.Items.AddRange(New Object() {"0-20mA", "4-20mA"})
        Me.a2range.Location = New System.Drawing.Point(283, 68)
        Me.a2range.Name = "a2range"
        Me.a2range.Size = New System.Drawing.Size(64, 21)
        Me.a2range.TabIndex = 114
        '
        'a2type
        '
        Me.a2type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2type.Items.AddRange(New Object() {"Normal", "Bilinear", "Auto range ", "logarithm"})
        Me.a2type.Location = New System.Drawing.Point(195, 68)
        Me.a2type.Name = "a2type"
        Me.a2type.Size = New System.Drawing.Size(80, 21)
        Me.a2type.TabIndex = 113
        '
        'a2err
        '
        Me.a2err.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2err.Items.AddRange(New Object() {"Off", "3.6mA", "22.0mA"})
        Me.a2err.Location = New System.Drawing.Point(123, 68)
        Me.a2err.Name = "a2err"
        Me.a2err.Size = New System.Drawing.Size(64, 21)
        Me.a2err.TabIndex = 112
        '
        'a2sig
        '
        Me.a2sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a2sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.a2sig.Location = New System.Drawing.Point(51, 68)
        Me.a2sig.MaxDropDownItems = 10
        Me.a2sig.Name = "a2sig"
        Me.a2sig.Size = New System.Drawing.Size(64, 21)
        Me.a2sig.TabIndex = 111
        '
        'a1_unit
        '
        Me.a1_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.a1_unit.Location = New System.Drawing.Point(571, 39)
        Me.a1_unit.MaxDropDownItems = 15
        Me.a1_unit.Name = "a1_unit"
        Me.a1_unit.Size = New System.Drawing.Size(64, 21)
        Me.a1_unit.TabIndex = 107
        '
        'a1range
        '
        Me.a1range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1range.Items.AddRange(New Object() {"0-20mA", "4-20mA"})
        Me.a1range.Location = New System.Drawing.Point(283, 39)
        Me.a1range.Name = "a1range"
        Me.a1range.Size = New System.Drawing.Size(64, 21)
        Me.a1range.TabIndex = 103
        '
        'a1type
        '
        Me.a1type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1type.Items.AddRange(New Object() {"Normal", "Bilinear", "Auto range ", "logarithm"})
        Me.a1type.Location = New System.Drawing.Point(195, 39)
        Me.a1type.Name = "a1type"
        Me.a1type.Size = New System.Drawing.Size(80, 21)
        Me.a1type.TabIndex = 102
        '
        'a1err
        '
        Me.a1err.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1err.Items.AddRange(New Object() {"Off", "3.6mA", "22.0mA"})
        Me.a1err.Location = New System.Drawing.Point(123, 39)
        Me.a1err.Name = "a1err"
        Me.a1err.Size = New System.Drawing.Size(64, 21)
        Me.a1err.TabIndex = 101
        '
        'a1sig
        '
        Me.a1sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a1sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.a1sig.Location = New System.Drawing.Point(51, 39)
        Me.a1sig.MaxDropDownItems = 10
        Me.a1sig.Name = "a1sig"
        Me.a1sig.Size = New System.Drawing.Size(64, 21)
        Me.a1sig.TabIndex = 100
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(571, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 16)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Unit"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(499, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 16)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "Max"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(427, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 16)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "Mid"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(355, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 16)
        Me.Label24.TabIndex = 7
        Me.Label24.Text = "Min"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(291, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 16)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Range"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(195, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 16)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Type"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(123, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 16)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "On Alarm"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(59, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Signal"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(19, 71)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 16)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "2"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(19, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 16)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "1"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabSystem
        '
        Me.tabSystem.BackColor = System.Drawing.Color.White
        Me.tabSystem.Controls.Add(Me.pidgroup)
        Me.tabSystem.Controls.Add(Me.holdgroup)
        Me.tabSystem.Controls.Add(Me.systemgroup)
        Me.tabSystem.Location = New System.Drawing.Point(4, 23)
        Me.tabSystem.Name = "tabSystem"
        Me.tabSystem.Size = New System.Drawing.Size(993, 542)
        Me.tabSystem.TabIndex = 9
        Me.tabSystem.Text = "System/Hold/PID"
        Me.tabSystem.UseVisualStyleBackColor = True
        '
        'pidgroup
        '
        Me.pidgroup.BackColor = System.Drawing.SystemColors.Control
        Me.pidgroup.Controls.Add(Me.pidget)
        Me.pidgroup.Controls.Add(Me.pidsend)
        Me.pidgroup.Controls.Add(Me.pidmodegroup)
        Me.pidgroup.Controls.Add(Me.pidturngroup)
        Me.pidgroup.Controls.Add(Me.piddisplaygroup)
        Me.pidgroup.Location = New System.Drawing.Point(20, 256)
        Me.pidgroup.Name = "pidgroup"
        Me.pidgroup.Size = New System.Drawing.Size(952, 258)
        Me.pidgroup.TabIndex = 16
        Me.pidgroup.TabStop = False
        Me.pidgroup.Text = "PID"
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
    End Sub

#End Region

End Class
