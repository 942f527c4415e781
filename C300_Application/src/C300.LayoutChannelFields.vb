Option Strict Off
Option Explicit On
Partial Public Class C300
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.
        'Do not modify it using the code editor.
        btempm.Location = New System.Drawing.Point(260, 63)
        btempm.MaxLength = 9
        btempm.Name = "btempm"
        btempm.Size = New System.Drawing.Size(64, 21)
        btempm.TabIndex = 210
        bcella.Location = New System.Drawing.Point(188, 63)
        bcella.MaxLength = 9
        bcella.Name = "bcella"
        bcella.Size = New System.Drawing.Size(64, 21)
        bcella.TabIndex = 209
        bcellm.Location = New System.Drawing.Point(116, 63)
        bcellm.MaxLength = 9
        bcellm.Name = "bcellm"
        bcellm.Size = New System.Drawing.Size(64, 21)
        bcellm.TabIndex = 208
        Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label99.Location = New System.Drawing.Point(4, 65)
        Label99.Name = "Label99"
        Label99.Size = New System.Drawing.Size(32, 16)
        Label99.TabIndex = 15
        Label99.Text = "CHB"
        Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        atempsource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        atempsource.Items.AddRange(New Object() {"Pt1000/NTC", "NTC22K", "Pt1000", "Pt100", "Other CH", "Fixed"})
        atempsource.Location = New System.Drawing.Point(404, 33)
        atempsource.Name = "atempsource"
        atempsource.Size = New System.Drawing.Size(88, 23)
        atempsource.TabIndex = 205
        atempa.Location = New System.Drawing.Point(332, 33)
        atempa.MaxLength = 9
        atempa.Name = "atempa"
        atempa.Size = New System.Drawing.Size(64, 21)
        atempa.TabIndex = 204
        atempm.Location = New System.Drawing.Point(260, 33)
        atempm.MaxLength = 9
        atempm.Name = "atempm"
        atempm.Size = New System.Drawing.Size(64, 21)
        atempm.TabIndex = 203
        acella.Location = New System.Drawing.Point(188, 33)
        acella.MaxLength = 9
        acella.Name = "acella"
        acella.Size = New System.Drawing.Size(64, 21)
        acella.TabIndex = 202
        acellm.Location = New System.Drawing.Point(116, 33)
        acellm.MaxLength = 9
        acellm.Name = "acellm"
        acellm.Size = New System.Drawing.Size(64, 21)
        acellm.TabIndex = 201
        channel_get.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        channel_get.Location = New System.Drawing.Point(576, 64)
        channel_get.Name = "channel_get"
        channel_get.Size = New System.Drawing.Size(40, 24)
        channel_get.TabIndex = 215
        channel_get.Text = "Get"
        channel_send.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        channel_send.Location = New System.Drawing.Point(576, 30)
        channel_send.Name = "channel_send"
        channel_send.Size = New System.Drawing.Size(40, 24)
        channel_send.TabIndex = 214
        channel_send.Text = "Send"
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(493, 13)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(76, 16)
        Label13.TabIndex = 6
        Label13.Text = "Temp Value"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(407, 13)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(76, 16)
        Label8.TabIndex = 5
        Label8.Text = "Temp Source"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New System.Drawing.Point(328, 13)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(76, 16)
        Label6.TabIndex = 4
        Label6.Text = "Temp A"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(255, 13)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(76, 16)
        Label4.TabIndex = 3
        Label4.Text = "Temp M"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cella.Location = New System.Drawing.Point(185, 13)
        cella.Name = "cella"
        cella.Size = New System.Drawing.Size(76, 16)
        cella.TabIndex = 2
        cella.Text = "Add/Zero"
        cella.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cellm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cellm.Location = New System.Drawing.Point(111, 13)
        cellm.Name = "cellm"
        cellm.Size = New System.Drawing.Size(76, 16)
        cellm.TabIndex = 1
        cellm.Text = "Mult/Slope"
        cellm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(4, 37)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(32, 16)
        Label1.TabIndex = 0
        Label1.Text = "CHA"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        measurementgroup.BackColor = System.Drawing.SystemColors.Control
        measurementgroup.Controls.Add(dchannel)
        measurementgroup.Controls.Add(cchannel)
        measurementgroup.Controls.Add(bchannel)
        measurementgroup.Controls.Add(achannel)
        measurementgroup.Controls.Add(Label121)
        measurementgroup.Controls.Add(dlinear)
        measurementgroup.Controls.Add(clinear)
        measurementgroup.Controls.Add(blinear)
        measurementgroup.Controls.Add(alinear)
        measurementgroup.Controls.Add(daverage)
        measurementgroup.Controls.Add(dcomp)
        measurementgroup.Controls.Add(drange)
        measurementgroup.Controls.Add(dmode)
        measurementgroup.Controls.Add(caverage)
        measurementgroup.Controls.Add(ccomp)
        measurementgroup.Controls.Add(crange)
        measurementgroup.Controls.Add(cmode)
        measurementgroup.Controls.Add(baverage)
        measurementgroup.Controls.Add(bcomp)
        measurementgroup.Controls.Add(brange)
        measurementgroup.Controls.Add(bmode)
        measurementgroup.Controls.Add(mget)
        measurementgroup.Controls.Add(msend)
        measurementgroup.Controls.Add(aaverage)
        measurementgroup.Controls.Add(acomp)
        measurementgroup.Controls.Add(arange)
        measurementgroup.Controls.Add(amode)
        measurementgroup.Controls.Add(Label16)
        measurementgroup.Controls.Add(Label15)
        measurementgroup.Controls.Add(Label14)
        measurementgroup.Controls.Add(Label5)
        measurementgroup.Controls.Add(Label7)
        measurementgroup.Controls.Add(Label9)
        measurementgroup.Controls.Add(Label10)
        measurementgroup.Controls.Add(Label11)
        measurementgroup.Controls.Add(Label12)
        measurementgroup.Controls.Add(line1resolution)
        measurementgroup.Controls.Add(Label116)
        measurementgroup.Controls.Add(line4resolution)
        measurementgroup.Controls.Add(line3resolution)
        measurementgroup.Controls.Add(line2resolution)
        measurementgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        measurementgroup.Location = New System.Drawing.Point(17, 338)
        measurementgroup.Name = "measurementgroup"
        measurementgroup.Size = New System.Drawing.Size(632, 169)
        measurementgroup.TabIndex = 10
        measurementgroup.TabStop = False
        measurementgroup.Text = "Measurements"
        dchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        dchannel.Items.AddRange(New Object() {"A", "B", "MIX"})
        dchannel.Location = New System.Drawing.Point(32, 131)
        dchannel.Name = "dchannel"
        dchannel.Size = New System.Drawing.Size(48, 23)
        dchannel.TabIndex = 264
        cchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cchannel.Items.AddRange(New Object() {"A", "B"})
        cchannel.Location = New System.Drawing.Point(32, 98)
        cchannel.Name = "cchannel"
        cchannel.Size = New System.Drawing.Size(48, 23)
        cchannel.TabIndex = 257
        bchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        bchannel.Items.AddRange(New Object() {"A", "B", "MIX"})
        bchannel.Location = New System.Drawing.Point(32, 65)
        bchannel.Name = "bchannel"
        bchannel.Size = New System.Drawing.Size(48, 23)
        bchannel.TabIndex = 250
        achannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        achannel.Items.AddRange(New Object() {"A", "B"})
        achannel.Location = New System.Drawing.Point(32, 32)
        achannel.Name = "achannel"
        achannel.Size = New System.Drawing.Size(48, 23)
        achannel.TabIndex = 243
        Label121.Location = New System.Drawing.Point(32, 16)
        Label121.Name = "Label121"
        Label121.Size = New System.Drawing.Size(56, 16)
        Label121.TabIndex = 35
        Label121.Text = "Channel"
        dlinear.Location = New System.Drawing.Point(360, 131)
        dlinear.Name = "dlinear"
        dlinear.Size = New System.Drawing.Size(64, 21)
        dlinear.TabIndex = 268
        clinear.Location = New System.Drawing.Point(360, 100)
        clinear.Name = "clinear"
        clinear.Size = New System.Drawing.Size(64, 21)
        clinear.TabIndex = 261
        blinear.Location = New System.Drawing.Point(360, 67)
        blinear.Name = "blinear"
        blinear.Size = New System.Drawing.Size(64, 21)
        blinear.TabIndex = 254
        alinear.Location = New System.Drawing.Point(360, 32)
        alinear.Name = "alinear"
        alinear.Size = New System.Drawing.Size(64, 21)
        alinear.TabIndex = 247
        daverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        daverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        daverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        daverage.Location = New System.Drawing.Point(432, 131)
        daverage.Name = "daverage"
        daverage.Size = New System.Drawing.Size(64, 21)
        daverage.TabIndex = 269
        dcomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        dcomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
        dcomp.Location = New System.Drawing.Point(256, 131)
        dcomp.MaxDropDownItems = 12
        dcomp.Name = "dcomp"
        dcomp.Size = New System.Drawing.Size(96, 23)
        dcomp.TabIndex = 267
        drange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        drange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
        drange.Location = New System.Drawing.Point(184, 131)
        drange.MaxDropDownItems = 20
        drange.Name = "drange"
        drange.Size = New System.Drawing.Size(64, 23)
        drange.TabIndex = 266
        dmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        dmode.DropDownWidth = 90
        dmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
        dmode.Location = New System.Drawing.Point(88, 131)
        dmode.MaxDropDownItems = 32
        dmode.Name = "dmode"
        dmode.Size = New System.Drawing.Size(88, 23)
        dmode.TabIndex = 265
        caverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        caverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        caverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        caverage.Location = New System.Drawing.Point(432, 100)
        caverage.Name = "caverage"
        caverage.Size = New System.Drawing.Size(64, 21)
        caverage.TabIndex = 262
        ccomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ccomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
        ccomp.Location = New System.Drawing.Point(256, 98)
        ccomp.MaxDropDownItems = 12
        ccomp.Name = "ccomp"
        ccomp.Size = New System.Drawing.Size(96, 23)
        ccomp.TabIndex = 260
        crange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        crange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
        crange.Location = New System.Drawing.Point(184, 98)
        crange.MaxDropDownItems = 20
        crange.Name = "crange"
        crange.Size = New System.Drawing.Size(64, 23)
        crange.TabIndex = 259
        cmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmode.DropDownWidth = 90
        cmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
        cmode.Location = New System.Drawing.Point(88, 98)
        cmode.MaxDropDownItems = 32
        cmode.Name = "cmode"
        cmode.Size = New System.Drawing.Size(88, 23)
        cmode.TabIndex = 258
        baverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        baverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        baverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        baverage.Location = New System.Drawing.Point(432, 67)
        baverage.Name = "baverage"
        baverage.Size = New System.Drawing.Size(64, 21)
        baverage.TabIndex = 255
        bcomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        bcomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
        bcomp.Location = New System.Drawing.Point(256, 65)
        bcomp.MaxDropDownItems = 12
        bcomp.Name = "bcomp"
        bcomp.Size = New System.Drawing.Size(96, 23)
        bcomp.TabIndex = 253
        brange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        brange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
        brange.Location = New System.Drawing.Point(184, 65)
        brange.MaxDropDownItems = 20
        brange.Name = "brange"
        brange.Size = New System.Drawing.Size(64, 23)
        brange.TabIndex = 252
        bmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        bmode.DropDownWidth = 90
        bmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
        bmode.Location = New System.Drawing.Point(88, 65)
        bmode.MaxDropDownItems = 32
        bmode.Name = "bmode"
        bmode.Size = New System.Drawing.Size(88, 23)
        bmode.TabIndex = 251
        mget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mget.Location = New System.Drawing.Point(576, 131)
        mget.Name = "mget"
        mget.Size = New System.Drawing.Size(40, 24)
        mget.TabIndex = 272
        mget.Text = "Get"
        msend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        msend.Location = New System.Drawing.Point(576, 32)
        msend.Name = "msend"
        msend.Size = New System.Drawing.Size(40, 24)
        msend.TabIndex = 271
        msend.Text = "Send"
        aaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        aaverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        aaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        aaverage.Location = New System.Drawing.Point(432, 32)
        aaverage.Name = "aaverage"
        aaverage.Size = New System.Drawing.Size(64, 21)
        aaverage.TabIndex = 248
        acomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        acomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
        acomp.Location = New System.Drawing.Point(256, 32)
        acomp.MaxDropDownItems = 12
        acomp.Name = "acomp"
        acomp.Size = New System.Drawing.Size(96, 23)
        acomp.TabIndex = 246
        arange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        arange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
        arange.Location = New System.Drawing.Point(184, 32)
        arange.MaxDropDownItems = 20
        arange.Name = "arange"
        arange.Size = New System.Drawing.Size(64, 23)
        arange.TabIndex = 245
        amode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        amode.DropDownWidth = 80
        amode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
        amode.Location = New System.Drawing.Point(88, 32)
        amode.MaxDropDownItems = 32
        amode.Name = "amode"
        amode.Size = New System.Drawing.Size(88, 23)
        amode.TabIndex = 244
        Label16.Location = New System.Drawing.Point(432, 16)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(56, 16)
        Label16.TabIndex = 8
        Label16.Text = "Average"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label15.Location = New System.Drawing.Point(360, 16)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(64, 16)
        Label15.TabIndex = 7
        Label15.Text = "Linear%"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label14.Location = New System.Drawing.Point(259, 16)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(88, 16)
        Label14.TabIndex = 6
        Label14.Text = "Compensation"
        Label5.Location = New System.Drawing.Point(192, 16)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(48, 16)
        Label5.TabIndex = 5
        Label5.Text = "Range"
        Label7.Location = New System.Drawing.Point(88, 16)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(88, 16)
        Label7.TabIndex = 4
        Label7.Text = "Mode"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label9.Location = New System.Drawing.Point(6, 100)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(18, 16)
        Label9.TabIndex = 2
        Label9.Text = "c"
        Label10.Location = New System.Drawing.Point(6, 69)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(18, 16)
        Label10.TabIndex = 1
        Label10.Text = "b"
        Label11.Location = New System.Drawing.Point(6, 36)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(18, 16)
        Label11.TabIndex = 0
        Label11.Text = "a"
        Label12.Location = New System.Drawing.Point(6, 131)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(18, 16)
        Label12.TabIndex = 3
        Label12.Text = "d"
        line1resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        line1resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        line1resolution.Location = New System.Drawing.Point(504, 32)
        line1resolution.Name = "line1resolution"
        line1resolution.Size = New System.Drawing.Size(60, 23)
        line1resolution.TabIndex = 249
        Label116.Location = New System.Drawing.Point(498, 16)
        Label116.Name = "Label116"
        Label116.Size = New System.Drawing.Size(70, 16)
        Label116.TabIndex = 5
        Label116.Text = "Resolution"
        line4resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        line4resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        line4resolution.Location = New System.Drawing.Point(504, 131)
        line4resolution.Name = "line4resolution"
        line4resolution.Size = New System.Drawing.Size(60, 23)
        line4resolution.TabIndex = 270
        line3resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        line3resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        line3resolution.Location = New System.Drawing.Point(504, 98)
        line3resolution.Name = "line3resolution"
        line3resolution.Size = New System.Drawing.Size(60, 23)
        line3resolution.TabIndex = 263
        line2resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        line2resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        line2resolution.Location = New System.Drawing.Point(504, 65)
        line2resolution.Name = "line2resolution"
        line2resolution.Size = New System.Drawing.Size(60, 23)
        line2resolution.TabIndex = 256
        Aout_Sp_Relay.BackColor = System.Drawing.Color.White
        Aout_Sp_Relay.Controls.Add(relaygroup)
        Aout_Sp_Relay.Controls.Add(setpointgroup)
        Aout_Sp_Relay.Controls.Add(aoutgroup)
        Aout_Sp_Relay.Location = New System.Drawing.Point(4, 23)
        Aout_Sp_Relay.Name = "Aout_Sp_Relay"
        Aout_Sp_Relay.Size = New System.Drawing.Size(993, 542)
        Aout_Sp_Relay.TabIndex = 7
        Aout_Sp_Relay.Text = "Analog/SP/Relay"
        Aout_Sp_Relay.UseVisualStyleBackColor = True
        relaygroup.BackColor = System.Drawing.SystemColors.Control
        relaygroup.Controls.Add(r6hold)
        relaygroup.Controls.Add(r5hold)
        relaygroup.Controls.Add(Label270)
        relaygroup.Controls.Add(Label271)
        relaygroup.Controls.Add(r6state)
        relaygroup.Controls.Add(r5state)
        relaygroup.Controls.Add(r6h)
        relaygroup.Controls.Add(r5h)
        relaygroup.Controls.Add(r6delay)
        relaygroup.Controls.Add(r5delay)
        relaygroup.Controls.Add(r4hold)
        relaygroup.Controls.Add(r3hold)
        relaygroup.Controls.Add(r2hold)
        relaygroup.Controls.Add(relayget)
        relaygroup.Controls.Add(relaysend)
        relaygroup.Controls.Add(Label35)
        relaygroup.Controls.Add(Label36)
        relaygroup.Controls.Add(Label37)
        relaygroup.Controls.Add(Label38)
        relaygroup.Controls.Add(r4state)
        relaygroup.Controls.Add(r3state)
        relaygroup.Controls.Add(r2state)
        relaygroup.Controls.Add(r1state)
        relaygroup.Controls.Add(r4h)
        relaygroup.Controls.Add(r3h)
        relaygroup.Controls.Add(r2h)
        relaygroup.Controls.Add(r1h)
        relaygroup.Controls.Add(r4delay)
        relaygroup.Controls.Add(r3delay)
        relaygroup.Controls.Add(r2delay)
        relaygroup.Controls.Add(r1delay)
        relaygroup.Controls.Add(Label28)
        relaygroup.Controls.Add(Label29)
        relaygroup.Controls.Add(Label30)
        relaygroup.Controls.Add(Label31)
        relaygroup.Controls.Add(Label32)
        relaygroup.Controls.Add(Label33)
        relaygroup.Controls.Add(Label34)
        relaygroup.Controls.Add(re)
        relaygroup.Controls.Add(Label178)
        relaygroup.Controls.Add(r1hold)
        relaygroup.Location = New System.Drawing.Point(616, 215)
        relaygroup.Name = "relaygroup"
        relaygroup.Size = New System.Drawing.Size(352, 284)
        relaygroup.TabIndex = 2
        relaygroup.TabStop = False
        relaygroup.Text = "Relays"
        r6hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r6hold.Items.AddRange(New Object() {"Off", "Last", "On"})
        r6hold.Location = New System.Drawing.Point(160, 189)
        r6hold.Name = "r6hold"
        r6hold.Size = New System.Drawing.Size(64, 21)
        r6hold.TabIndex = 226
        r5hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r5hold.Items.AddRange(New Object() {"Off", "Last", "On"})
        r5hold.Location = New System.Drawing.Point(160, 161)
        r5hold.Name = "r5hold"
        r5hold.Size = New System.Drawing.Size(64, 21)
        r5hold.TabIndex = 222
        Label270.Location = New System.Drawing.Point(12, 189)
        Label270.Name = "Label270"
        Label270.Size = New System.Drawing.Size(20, 20)
        Label270.TabIndex = 57
        Label270.Text = "6"
        Label270.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label271.Location = New System.Drawing.Point(12, 161)
        Label271.Name = "Label271"
        Label271.Size = New System.Drawing.Size(20, 20)
        Label271.TabIndex = 56
        Label271.Text = "5"
        Label271.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        r6state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r6state.Items.AddRange(New Object() {"Normal", "Invert"})
        r6state.Location = New System.Drawing.Point(232, 189)
        r6state.Name = "r6state"
        r6state.Size = New System.Drawing.Size(64, 21)
        r6state.TabIndex = 227
        r5state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r5state.Items.AddRange(New Object() {"Normal", "Invert"})
        r5state.Location = New System.Drawing.Point(232, 161)
        r5state.Name = "r5state"
        r5state.Size = New System.Drawing.Size(64, 21)
        r5state.TabIndex = 223
        r6h.Location = New System.Drawing.Point(100, 189)
        r6h.MaxLength = 10
        r6h.Name = "r6h"
        r6h.Size = New System.Drawing.Size(52, 20)
        r6h.TabIndex = 225
        r5h.Location = New System.Drawing.Point(100, 161)
        r5h.MaxLength = 10
        r5h.Name = "r5h"
        r5h.Size = New System.Drawing.Size(52, 20)
        r5h.TabIndex = 221
        r6delay.Location = New System.Drawing.Point(40, 189)
        r6delay.MaxLength = 3
        r6delay.Name = "r6delay"
        r6delay.Size = New System.Drawing.Size(52, 20)
        r6delay.TabIndex = 224
        r5delay.Location = New System.Drawing.Point(40, 161)
        r5delay.MaxLength = 3
        r5delay.Name = "r5delay"
        r5delay.Size = New System.Drawing.Size(52, 20)
        r5delay.TabIndex = 220
        r4hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r4hold.Items.AddRange(New Object() {"Off", "Last", "On"})
        r4hold.Location = New System.Drawing.Point(160, 133)
        r4hold.Name = "r4hold"
        r4hold.Size = New System.Drawing.Size(64, 21)
        r4hold.TabIndex = 218
        r3hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r3hold.Items.AddRange(New Object() {"Off", "Last", "On"})
        r3hold.Location = New System.Drawing.Point(160, 105)
        r3hold.Name = "r3hold"
        r3hold.Size = New System.Drawing.Size(64, 21)
        r3hold.TabIndex = 214
        r2hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r2hold.Items.AddRange(New Object() {"Off", "Last", "On"})
        r2hold.Location = New System.Drawing.Point(160, 77)
        r2hold.Name = "r2hold"
        r2hold.Size = New System.Drawing.Size(64, 21)
        r2hold.TabIndex = 210
        relayget.Location = New System.Drawing.Point(304, 185)
        relayget.Name = "relayget"
        relayget.Size = New System.Drawing.Size(40, 24)
        relayget.TabIndex = 229
        relayget.Text = "Get"
        relaysend.Location = New System.Drawing.Point(304, 49)
        relaysend.Name = "relaysend"
        relaysend.Size = New System.Drawing.Size(40, 24)
        relaysend.TabIndex = 228
        relaysend.Text = "Send"
        Label35.Location = New System.Drawing.Point(12, 133)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(20, 20)
        Label35.TabIndex = 44
        Label35.Text = "4"
        Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label36.Location = New System.Drawing.Point(12, 105)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(20, 20)
        Label36.TabIndex = 43
        Label36.Text = "3"
        Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label37.Location = New System.Drawing.Point(12, 77)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(20, 20)
        Label37.TabIndex = 42
        Label37.Text = "2"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label38.Location = New System.Drawing.Point(12, 49)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(20, 20)
        Label38.TabIndex = 41
        Label38.Text = "1"
        Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        r4state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r4state.Items.AddRange(New Object() {"Normal", "Invert"})
        r4state.Location = New System.Drawing.Point(232, 133)
        r4state.Name = "r4state"
        r4state.Size = New System.Drawing.Size(64, 21)
        r4state.TabIndex = 219
        r3state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r3state.Items.AddRange(New Object() {"Normal", "Invert"})
        r3state.Location = New System.Drawing.Point(232, 105)
        r3state.Name = "r3state"
        r3state.Size = New System.Drawing.Size(64, 21)
        r3state.TabIndex = 215
        r2state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r2state.Items.AddRange(New Object() {"Normal", "Invert"})
        r2state.Location = New System.Drawing.Point(232, 77)
        r2state.Name = "r2state"
        r2state.Size = New System.Drawing.Size(64, 21)
        r2state.TabIndex = 211
        r1state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r1state.Items.AddRange(New Object() {"Normal", "Invert"})
        r1state.Location = New System.Drawing.Point(232, 49)
        r1state.Name = "r1state"
        r1state.Size = New System.Drawing.Size(64, 21)
        r1state.TabIndex = 207
        r4h.Location = New System.Drawing.Point(100, 133)
        r4h.MaxLength = 10
        r4h.Name = "r4h"
        r4h.Size = New System.Drawing.Size(52, 20)
        r4h.TabIndex = 217
        r3h.Location = New System.Drawing.Point(100, 105)
        r3h.MaxLength = 10
        r3h.Name = "r3h"
        r3h.Size = New System.Drawing.Size(52, 20)
        r3h.TabIndex = 213
        r2h.Location = New System.Drawing.Point(100, 77)
        r2h.MaxLength = 10
        r2h.Name = "r2h"
        r2h.Size = New System.Drawing.Size(52, 20)
        r2h.TabIndex = 209
        r1h.Location = New System.Drawing.Point(100, 49)
        r1h.MaxLength = 10
        r1h.Name = "r1h"
        r1h.Size = New System.Drawing.Size(52, 20)
        r1h.TabIndex = 205
        r4delay.Location = New System.Drawing.Point(40, 133)
        r4delay.MaxLength = 3
        r4delay.Name = "r4delay"
        r4delay.Size = New System.Drawing.Size(52, 20)
        r4delay.TabIndex = 216
        r3delay.Location = New System.Drawing.Point(40, 105)
        r3delay.MaxLength = 3
        r3delay.Name = "r3delay"
        r3delay.Size = New System.Drawing.Size(52, 20)
        r3delay.TabIndex = 212
        r2delay.Location = New System.Drawing.Point(40, 77)
        r2delay.MaxLength = 3
        r2delay.Name = "r2delay"
        r2delay.Size = New System.Drawing.Size(52, 20)
        r2delay.TabIndex = 208
        r1delay.Location = New System.Drawing.Point(40, 49)
        r1delay.MaxLength = 3
        r1delay.Name = "r1delay"
        r1delay.Size = New System.Drawing.Size(52, 20)
        r1delay.TabIndex = 204
        Label28.Location = New System.Drawing.Point(-107, 131)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(107, 20)
        Label28.TabIndex = 27
        Label28.Text = "4"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label29.Location = New System.Drawing.Point(-107, 107)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(107, 20)
        Label29.TabIndex = 26
        Label29.Text = "3"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label30.Location = New System.Drawing.Point(-107, 83)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(107, 20)
        Label30.TabIndex = 25
        Label30.Text = "2"
        Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label31.Location = New System.Drawing.Point(-107, 59)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(107, 20)
        Label31.TabIndex = 24
        Label31.Text = "1"
        Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label32.Location = New System.Drawing.Point(224, 33)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(72, 16)
        Label32.TabIndex = 23
        Label32.Text = "State"
        Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.Location = New System.Drawing.Point(92, 33)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(72, 16)
        Label33.TabIndex = 22
        Label33.Text = "Hysteresis"
        Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.Location = New System.Drawing.Point(48, 33)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(36, 16)
        Label34.TabIndex = 21
        Label34.Text = "Delay"
        Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        re.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        re.Location = New System.Drawing.Point(-107, 35)
        re.Name = "re"
    End Sub
#End Region
End Class
