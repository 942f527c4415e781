Partial Class M200
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'sp5sig
        '
        Me.sp5sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.sp5sig.Location = New System.Drawing.Point(40, 151)
        Me.sp5sig.MaxDropDownItems = 10
        Me.sp5sig.Name = "sp5sig"
        Me.sp5sig.Size = New System.Drawing.Size(49, 21)
        Me.sp5sig.TabIndex = 174
        '
        'Label266
        '
        Me.Label266.Location = New System.Drawing.Point(12, 229)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(24, 21)
        Me.Label266.TabIndex = 84
        Me.Label266.Text = "8"
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label267
        '
        Me.Label267.Location = New System.Drawing.Point(12, 203)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(24, 21)
        Me.Label267.TabIndex = 83
        Me.Label267.Text = "7"
        Me.Label267.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label268
        '
        Me.Label268.Location = New System.Drawing.Point(12, 177)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(24, 21)
        Me.Label268.TabIndex = 82
        Me.Label268.Text = "6"
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label269
        '
        Me.Label269.Location = New System.Drawing.Point(12, 151)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(24, 21)
        Me.Label269.TabIndex = 81
        Me.Label269.Text = "5"
        Me.Label269.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SPGet
        '
        Me.SPGet.Location = New System.Drawing.Point(536, 227)
        Me.SPGet.Name = "SPGet"
        Me.SPGet.Size = New System.Drawing.Size(40, 24)
        Me.SPGet.TabIndex = 203
        Me.SPGet.Text = "Get"
        '
        'SPSend
        '
        Me.SPSend.Location = New System.Drawing.Point(536, 47)
        Me.SPSend.Name = "SPSend"
        Me.SPSend.Size = New System.Drawing.Size(40, 24)
        Me.SPSend.TabIndex = 202
        Me.SPSend.Text = "Send"
        '
        'sp4v2
        '
        Me.sp4v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp4v2.Location = New System.Drawing.Point(392, 125)
        Me.sp4v2.MaxLength = 12
        Me.sp4v2.Name = "sp4v2"
        Me.sp4v2.Size = New System.Drawing.Size(72, 20)
        Me.sp4v2.TabIndex = 172
        '
        'sp3v2
        '
        Me.sp3v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp3v2.Location = New System.Drawing.Point(392, 99)
        Me.sp3v2.MaxLength = 12
        Me.sp3v2.Name = "sp3v2"
        Me.sp3v2.Size = New System.Drawing.Size(72, 20)
        Me.sp3v2.TabIndex = 165
        '
        'sp2v2
        '
        Me.sp2v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp2v2.Location = New System.Drawing.Point(392, 73)
        Me.sp2v2.MaxLength = 12
        Me.sp2v2.Name = "sp2v2"
        Me.sp2v2.Size = New System.Drawing.Size(72, 20)
        Me.sp2v2.TabIndex = 158
        '
        'sp1v2
        '
        Me.sp1v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp1v2.Location = New System.Drawing.Point(392, 47)
        Me.sp1v2.MaxLength = 12
        Me.sp1v2.Name = "sp1v2"
        Me.sp1v2.Size = New System.Drawing.Size(72, 20)
        Me.sp1v2.TabIndex = 151
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(400, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 16)
        Me.Label23.TabIndex = 74
        Me.Label23.Text = "Value 2"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp1_unit
        '
        Me.sp1_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp1_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.sp1_unit.Location = New System.Drawing.Point(472, 47)
        Me.sp1_unit.MaxDropDownItems = 15
        Me.sp1_unit.Name = "sp1_unit"
        Me.sp1_unit.Size = New System.Drawing.Size(56, 21)
        Me.sp1_unit.TabIndex = 152
        '
        'sp4_unit
        '
        Me.sp4_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp4_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.sp4_unit.Location = New System.Drawing.Point(472, 125)
        Me.sp4_unit.MaxDropDownItems = 15
        Me.sp4_unit.Name = "sp4_unit"
        Me.sp4_unit.Size = New System.Drawing.Size(56, 21)
        Me.sp4_unit.TabIndex = 173
        '
        'sp3_unit
        '
        Me.sp3_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp3_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.sp3_unit.Location = New System.Drawing.Point(472, 99)
        Me.sp3_unit.MaxDropDownItems = 15
        Me.sp3_unit.Name = "sp3_unit"
        Me.sp3_unit.Size = New System.Drawing.Size(56, 21)
        Me.sp3_unit.TabIndex = 166
        '
        'sp2_unit
        '
        Me.sp2_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp2_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.sp2_unit.Location = New System.Drawing.Point(472, 73)
        Me.sp2_unit.MaxDropDownItems = 15
        Me.sp2_unit.Name = "sp2_unit"
        Me.sp2_unit.Size = New System.Drawing.Size(56, 21)
        Me.sp2_unit.TabIndex = 159
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(464, 31)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(64, 16)
        Me.Label62.TabIndex = 69
        Me.Label62.Text = "Unit"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp4error
        '
        Me.sp4error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp4error.Items.AddRange(New Object() {"No", "Yes"})
        Me.sp4error.Location = New System.Drawing.Point(232, 125)
        Me.sp4error.Name = "sp4error"
        Me.sp4error.Size = New System.Drawing.Size(72, 21)
        Me.sp4error.TabIndex = 170
        '
        'sp3error
        '
        Me.sp3error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp3error.Items.AddRange(New Object() {"No", "Yes"})
        Me.sp3error.Location = New System.Drawing.Point(232, 99)
        Me.sp3error.Name = "sp3error"
        Me.sp3error.Size = New System.Drawing.Size(72, 21)
        Me.sp3error.TabIndex = 163
        '
        'sp2error
        '
        Me.sp2error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp2error.Items.AddRange(New Object() {"No", "Yes"})
        Me.sp2error.Location = New System.Drawing.Point(232, 73)
        Me.sp2error.Name = "sp2error"
        Me.sp2error.Size = New System.Drawing.Size(72, 21)
        Me.sp2error.TabIndex = 156
        '
        'sp1error
        '
        Me.sp1error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp1error.Items.AddRange(New Object() {"No", "Yes"})
        Me.sp1error.Location = New System.Drawing.Point(232, 47)
        Me.sp1error.Name = "sp1error"
        Me.sp1error.Size = New System.Drawing.Size(72, 21)
        Me.sp1error.TabIndex = 149
        '
        'sp4r
        '
        Me.sp4r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp4r.Items.AddRange(New Object() {"", "1", "2"})
        Me.sp4r.Location = New System.Drawing.Point(176, 125)
        Me.sp4r.Name = "sp4r"
        Me.sp4r.Size = New System.Drawing.Size(48, 21)
        Me.sp4r.TabIndex = 169
        '
        'sp3r
        '
        Me.sp3r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp3r.Items.AddRange(New Object() {"", "1", "2"})
        Me.sp3r.Location = New System.Drawing.Point(176, 99)
        Me.sp3r.Name = "sp3r"
        Me.sp3r.Size = New System.Drawing.Size(48, 21)
        Me.sp3r.TabIndex = 162
        '
        'sp2r
        '
        Me.sp2r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp2r.Items.AddRange(New Object() {"", "1", "2"})
        Me.sp2r.Location = New System.Drawing.Point(176, 73)
        Me.sp2r.Name = "sp2r"
        Me.sp2r.Size = New System.Drawing.Size(48, 21)
        Me.sp2r.TabIndex = 155
        '
        'sp1r
        '
        Me.sp1r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp1r.Items.AddRange(New Object() {"", "1", "2"})
        Me.sp1r.Location = New System.Drawing.Point(176, 47)
        Me.sp1r.Name = "sp1r"
        Me.sp1r.Size = New System.Drawing.Size(49, 21)
        Me.sp1r.TabIndex = 148
        '
        'sp4v
        '
        Me.sp4v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp4v.Location = New System.Drawing.Point(312, 125)
        Me.sp4v.MaxLength = 12
        Me.sp4v.Name = "sp4v"
        Me.sp4v.Size = New System.Drawing.Size(72, 20)
        Me.sp4v.TabIndex = 171
        '
        'sp3v
        '
        Me.sp3v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp3v.Location = New System.Drawing.Point(312, 99)
        Me.sp3v.MaxLength = 12
        Me.sp3v.Name = "sp3v"
        Me.sp3v.Size = New System.Drawing.Size(72, 20)
        Me.sp3v.TabIndex = 164
        '
        'sp2v
        '
        Me.sp2v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp2v.Location = New System.Drawing.Point(312, 73)
        Me.sp2v.MaxLength = 12
        Me.sp2v.Name = "sp2v"
        Me.sp2v.Size = New System.Drawing.Size(72, 20)
        Me.sp2v.TabIndex = 157
        '
        'sp1v
        '
        Me.sp1v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sp1v.Location = New System.Drawing.Point(312, 47)
        Me.sp1v.MaxLength = 12
        Me.sp1v.Name = "sp1v"
        Me.sp1v.Size = New System.Drawing.Size(72, 20)
        Me.sp1v.TabIndex = 150
        '
        'sp4tp
        '
        Me.sp4tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp4tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
        Me.sp4tp.Location = New System.Drawing.Point(96, 125)
        Me.sp4tp.Name = "sp4tp"
        Me.sp4tp.Size = New System.Drawing.Size(72, 21)
        Me.sp4tp.TabIndex = 168
        '
        'sp3tp
        '
        Me.sp3tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp3tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
        Me.sp3tp.Location = New System.Drawing.Point(96, 99)
        Me.sp3tp.Name = "sp3tp"
        Me.sp3tp.Size = New System.Drawing.Size(72, 21)
        Me.sp3tp.TabIndex = 161
        '
        'sp2tp
        '
        Me.sp2tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp2tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
        Me.sp2tp.Location = New System.Drawing.Point(96, 73)
        Me.sp2tp.Name = "sp2tp"
        Me.sp2tp.Size = New System.Drawing.Size(72, 21)
        Me.sp2tp.TabIndex = 154
        '
        'sp1tp
        '
        Me.sp1tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp1tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
        Me.sp1tp.Location = New System.Drawing.Point(96, 47)
        Me.sp1tp.Name = "sp1tp"
        Me.sp1tp.Size = New System.Drawing.Size(72, 21)
        Me.sp1tp.TabIndex = 147
        '
        'sp4sig
        '
        Me.sp4sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp4sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.sp4sig.Location = New System.Drawing.Point(40, 125)
        Me.sp4sig.MaxDropDownItems = 10
        Me.sp4sig.Name = "sp4sig"
        Me.sp4sig.Size = New System.Drawing.Size(49, 21)
        Me.sp4sig.TabIndex = 167
        '
        'sp3sig
        '
        Me.sp3sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp3sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.sp3sig.Location = New System.Drawing.Point(40, 99)
        Me.sp3sig.MaxDropDownItems = 10
        Me.sp3sig.Name = "sp3sig"
        Me.sp3sig.Size = New System.Drawing.Size(49, 21)
        Me.sp3sig.TabIndex = 160
        '
        'sp2sig
        '
        Me.sp2sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp2sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.sp2sig.Location = New System.Drawing.Point(40, 73)
        Me.sp2sig.MaxDropDownItems = 10
        Me.sp2sig.Name = "sp2sig"
        Me.sp2sig.Size = New System.Drawing.Size(49, 21)
        Me.sp2sig.TabIndex = 153
        '
        'sp1sig
        '
        Me.sp1sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.sp1sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        Me.sp1sig.Location = New System.Drawing.Point(40, 47)
        Me.sp1sig.MaxDropDownItems = 10
        Me.sp1sig.Name = "sp1sig"
        Me.sp1sig.Size = New System.Drawing.Size(49, 21)
        Me.sp1sig.TabIndex = 146
        '
        'OV
        '
        Me.OV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OV.Location = New System.Drawing.Point(224, 31)
        Me.OV.Name = "OV"
        Me.OV.Size = New System.Drawing.Size(78, 16)
        Me.OV.TabIndex = 48
        Me.OV.Text = " Overange"
        Me.OV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'relay
        '
        Me.relay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.relay.Location = New System.Drawing.Point(176, 31)
        Me.relay.Name = "relay"
        Me.relay.Size = New System.Drawing.Size(52, 16)
        Me.relay.TabIndex = 47
        Me.relay.Text = "Relay"
        Me.relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'value
        '
        Me.value.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.value.Location = New System.Drawing.Point(312, 31)
        Me.value.Name = "value"
        Me.value.Size = New System.Drawing.Size(72, 16)
        Me.value.TabIndex = 46
        Me.value.Text = "Value 1"
        Me.value.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'type
        '
        Me.type.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.type.Location = New System.Drawing.Point(104, 31)
        Me.type.Name = "type"
        Me.type.Size = New System.Drawing.Size(52, 16)
        Me.type.TabIndex = 45
        Me.type.Text = "Type"
        Me.type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'signal
        '
        Me.signal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.signal.Location = New System.Drawing.Point(40, 31)
        Me.signal.Name = "signal"
        Me.signal.Size = New System.Drawing.Size(48, 16)
        Me.signal.TabIndex = 44
        Me.signal.Text = "Signal"
        Me.signal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'r4
        '
        Me.r4.Location = New System.Drawing.Point(12, 125)
        Me.r4.Name = "r4"
        Me.r4.Size = New System.Drawing.Size(24, 21)
        Me.r4.TabIndex = 11
        Me.r4.Text = "4"
        Me.r4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'r3
        '
        Me.r3.Location = New System.Drawing.Point(12, 99)
        Me.r3.Name = "r3"
        Me.r3.Size = New System.Drawing.Size(24, 21)
        Me.r3.TabIndex = 10
        Me.r3.Text = "3"
        Me.r3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'r2
        '
        Me.r2.Location = New System.Drawing.Point(12, 73)
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(24, 21)
        Me.r2.TabIndex = 9
        Me.r2.Text = "2"
        Me.r2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'r1
        '
        Me.r1.Location = New System.Drawing.Point(12, 47)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(24, 21)
        Me.r1.TabIndex = 8
        Me.r1.Text = "1"
        Me.r1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'aoutgroup
        '
        Me.aoutgroup.BackColor = System.Drawing.SystemColors.Control
        Me.aoutgroup.Controls.Add(Me.a4fixedvalue)
        Me.aoutgroup.Controls.Add(Me.a3fixedvalue)
        Me.aoutgroup.Controls.Add(Me.a4hold)
        Me.aoutgroup.Controls.Add(Me.a3hold)
        Me.aoutgroup.Controls.Add(Me.a4decade)
        Me.aoutgroup.Controls.Add(Me.a3decade)
        Me.aoutgroup.Controls.Add(Me.a4max)
        Me.aoutgroup.Controls.Add(Me.a4mid)
        Me.aoutgroup.Controls.Add(Me.a4min)
        Me.aoutgroup.Controls.Add(Me.a3max)
        Me.aoutgroup.Controls.Add(Me.a3mid)
        Me.aoutgroup.Controls.Add(Me.a3min)
        Me.aoutgroup.Controls.Add(Me.a4_unit)
        Me.aoutgroup.Controls.Add(Me.a4range)
        Me.aoutgroup.Controls.Add(Me.a4type)
        Me.aoutgroup.Controls.Add(Me.a4err)
        Me.aoutgroup.Controls.Add(Me.a4sig)
        Me.aoutgroup.Controls.Add(Me.a3_unit)
        Me.aoutgroup.Controls.Add(Me.a3range)
        Me.aoutgroup.Controls.Add(Me.a3type)
        Me.aoutgroup.Controls.Add(Me.a3err)
        Me.aoutgroup.Controls.Add(Me.a3sig)
        Me.aoutgroup.Controls.Add(Me.Label265)
        Me.aoutgroup.Controls.Add(Me.Label264)
        Me.aoutgroup.Controls.Add(Me.Label124)
        Me.aoutgroup.Controls.Add(Me.a2fixedvalue)
        Me.aoutgroup.Controls.Add(Me.a1fixedvalue)
        Me.aoutgroup.Controls.Add(Me.a2hold)
        Me.aoutgroup.Controls.Add(Me.a1hold)
        Me.aoutgroup.Controls.Add(Me.Label123)
        Me.aoutgroup.Controls.Add(Me.Decade)
        Me.aoutgroup.Controls.Add(Me.a2decade)
        Me.aoutgroup.Controls.Add(Me.a1decade)
        Me.aoutgroup.Controls.Add(Me.a2max)
        Me.aoutgroup.Controls.Add(Me.a2mid)
        Me.aoutgroup.Controls.Add(Me.a2min)
        Me.aoutgroup.Controls.Add(Me.a1max)
        Me.aoutgroup.Controls.Add(Me.a1mid)
        Me.aoutgroup.Controls.Add(Me.a1min)
        Me.aoutgroup.Controls.Add(Me.aoutget)
        Me.aoutgroup.Controls.Add(Me.aoutsend)
        Me.aoutgroup.Controls.Add(Me.a2_unit)
        Me.aoutgroup.Controls.Add(Me.a2range)
        Me.aoutgroup.Controls.Add(Me.a2type)
        Me.aoutgroup.Controls.Add(Me.a2err)
        Me.aoutgroup.Controls.Add(Me.a2sig)
        Me.aoutgroup.Controls.Add(Me.a1_unit)
        Me.aoutgroup.Controls.Add(Me.a1range)
        Me.aoutgroup.Controls.Add(Me.a1type)
        Me.aoutgroup.Controls.Add(Me.a1err)
        Me.aoutgroup.Controls.Add(Me.a1sig)
        Me.aoutgroup.Controls.Add(Me.Label27)
        Me.aoutgroup.Controls.Add(Me.Label26)
        Me.aoutgroup.Controls.Add(Me.Label25)
        Me.aoutgroup.Controls.Add(Me.Label24)
        Me.aoutgroup.Controls.Add(Me.Label22)
        Me.aoutgroup.Controls.Add(Me.Label21)
        Me.aoutgroup.Controls.Add(Me.Label20)
        Me.aoutgroup.Controls.Add(Me.Label19)
        Me.aoutgroup.Controls.Add(Me.Label18)
        Me.aoutgroup.Controls.Add(Me.Label17)
        Me.aoutgroup.Location = New System.Drawing.Point(16, 20)
        Me.aoutgroup.Name = "aoutgroup"
        Me.aoutgroup.Size = New System.Drawing.Size(952, 173)
        Me.aoutgroup.TabIndex = 0
        Me.aoutgroup.TabStop = False
        Me.aoutgroup.Text = "Analog Outputs"
        '
        'a4fixedvalue
        '
        Me.a4fixedvalue.Location = New System.Drawing.Point(800, 126)
        Me.a4fixedvalue.Name = "a4fixedvalue"
        Me.a4fixedvalue.Size = New System.Drawing.Size(64, 20)
        Me.a4fixedvalue.TabIndex = 143
        '
        'a3fixedvalue
        '
        Me.a3fixedvalue.Location = New System.Drawing.Point(800, 97)
        Me.a3fixedvalue.Name = "a3fixedvalue"
        Me.a3fixedvalue.Size = New System.Drawing.Size(64, 20)
        Me.a3fixedvalue.TabIndex = 132
        '
        'a4hold
        '
        Me.a4hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a4hold.Items.AddRange(New Object() {"Last Value", "Fixed"})
        Me.a4hold.Location = New System.Drawing.Point(715, 126)
        Me.a4hold.Name = "a4hold"
        Me.a4hold.Size = New System.Drawing.Size(76, 21)
        Me.a4hold.TabIndex = 142
        '
        'a3hold
        '
        Me.a3hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3hold.Items.AddRange(New Object() {"Last Value", "Fixed"})
        Me.a3hold.Location = New System.Drawing.Point(715, 97)
        Me.a3hold.Name = "a3hold"
        Me.a3hold.Size = New System.Drawing.Size(76, 21)
        Me.a3hold.TabIndex = 131
        '
        'a4decade
        '
        Me.a4decade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a4decade.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.a4decade.Location = New System.Drawing.Point(643, 126)
        Me.a4decade.Name = "a4decade"
        Me.a4decade.Size = New System.Drawing.Size(64, 21)
        Me.a4decade.TabIndex = 141
        '
        'a3decade
        '
        Me.a3decade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a3decade.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.a3decade.Location = New System.Drawing.Point(643, 97)
        Me.a3decade.Name = "a3decade"
        Me.a3decade.Size = New System.Drawing.Size(64, 21)
        Me.a3decade.TabIndex = 130
        '
        'a4max
        '
        Me.a4max.Location = New System.Drawing.Point(499, 126)
        Me.a4max.Name = "a4max"
        Me.a4max.Size = New System.Drawing.Size(64, 20)
        Me.a4max.TabIndex = 139
        '
        'a4mid
        '
        Me.a4mid.Location = New System.Drawing.Point(427, 126)
        Me.a4mid.Name = "a4mid"
        Me.a4mid.Size = New System.Drawing.Size(64, 20)
        Me.a4mid.TabIndex = 138
        '
        'a4min
        '
        Me.a4min.Location = New System.Drawing.Point(355, 126)
        Me.a4min.Name = "a4min"
        Me.a4min.Size = New System.Drawing.Size(64, 20)
        Me.a4min.TabIndex = 137
        '
        'a3max
        '
        Me.a3max.Location = New System.Drawing.Point(499, 97)
        Me.a3max.Name = "a3max"
        Me.a3max.Size = New System.Drawing.Size(64, 20)
        Me.a3max.TabIndex = 128
        '
        'a3mid
        '
        Me.a3mid.Location = New System.Drawing.Point(427, 97)
        Me.a3mid.Name = "a3mid"
        Me.a3mid.Size = New System.Drawing.Size(64, 20)
        Me.a3mid.TabIndex = 127
        '
        'a3min
        '
        Me.a3min.Location = New System.Drawing.Point(355, 97)
        Me.a3min.Name = "a3min"
        Me.a3min.Size = New System.Drawing.Size(64, 20)
        Me.a3min.TabIndex = 126
        '
        'a4_unit
        '
        Me.a4_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a4_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        Me.a4_unit.Location = New System.Drawing.Point(571, 126)
        Me.a4_unit.MaxDropDownItems = 15
        Me.a4_unit.Name = "a4_unit"
        Me.a4_unit.Size = New System.Drawing.Size(64, 21)
        Me.a4_unit.TabIndex = 140
        '
        'a4range
        '
        Me.a4range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a4range.Items.AddRange(New Object() {"0-20mA", "4-20mA"})
        Me.a4range.Location = New System.Drawing.Point(283, 126)
        Me.a4range.Name = "a4range"
        Me.a4range.Size = New System.Drawing.Size(64, 21)
        Me.a4range.TabIndex = 136
        '
        'a4type
        '
        Me.a4type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.a4type.Enabled = False
        Me.a4type.Items.AddRange(New Object() {"Normal", "Bilinear", "Auto range ", "logarithm"})
        Me.a4type.Location = New System.Drawing.Point(195, 126)
        Me.a4type.Name = "a4type"
        Me.a4type.Size = New System.Drawing.Size(80, 21)
        Me.a4type.TabIndex = 135
        '
        'a4err
        '
        Me.a4err.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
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
        Me.a3type.Enabled = False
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
        Me.aoutget.Location = New System.Drawing.Point(887, 122)
        Me.aoutget.Name = "aoutget"
        Me.aoutget.Size = New System.Drawing.Size(40, 24)
        Me.aoutget.TabIndex = 145
        Me.aoutget.Text = "Get"
        '
        'aoutsend
        '
        Me.aoutsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aoutsend.Location = New System.Drawing.Point(887, 39)
        Me.aoutsend.Name = "aoutsend"
        Me.aoutsend.Size = New System.Drawing.Size(40, 24)
        Me.aoutsend.TabIndex = 144
        Me.aoutsend.Text = "Send"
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
        Me.a2type.Enabled = False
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
        Me.a1type.Enabled = False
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
        Me.pidgroup.Enabled = False
        Me.pidgroup.Location = New System.Drawing.Point(20, 256)
        Me.pidgroup.Name = "pidgroup"
        Me.pidgroup.Size = New System.Drawing.Size(952, 258)
        Me.pidgroup.TabIndex = 16
        Me.pidgroup.TabStop = False
        Me.pidgroup.Text = "PID"
    End Sub

End Class
