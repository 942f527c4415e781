Imports System.IO.Ports 'Add serial port namespace
Imports System.Timers
Imports System.Diagnostics.Debug
Imports System.Security.Permissions

Partial Public Class C300

	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        re.Size = New System.Drawing.Size(107, 20)
        re.TabIndex = 20
        re.Text = "Relay"
        re.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label178.Location = New System.Drawing.Point(168, 33)
        Label178.Name = "Label178"
        Label178.Size = New System.Drawing.Size(44, 16)
        Label178.TabIndex = 9
        Label178.Text = " Hold"
        Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        r1hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        r1hold.Items.AddRange(New Object() {"Off", "Last", "On"})
        r1hold.Location = New System.Drawing.Point(160, 49)
        r1hold.Name = "r1hold"
        r1hold.Size = New System.Drawing.Size(64, 21)
        r1hold.TabIndex = 206
        setpointgroup.BackColor = System.Drawing.SystemColors.Control
        setpointgroup.Controls.Add(sp8v2)
        setpointgroup.Controls.Add(sp7v2)
        setpointgroup.Controls.Add(sp6v2)
        setpointgroup.Controls.Add(sp5v2)
        setpointgroup.Controls.Add(sp5_unit)
        setpointgroup.Controls.Add(sp8_unit)
        setpointgroup.Controls.Add(sp7_unit)
        setpointgroup.Controls.Add(sp6_unit)
        setpointgroup.Controls.Add(sp8error)
        setpointgroup.Controls.Add(sp7error)
        setpointgroup.Controls.Add(sp6error)
        setpointgroup.Controls.Add(sp5error)
        setpointgroup.Controls.Add(sp8r)
        setpointgroup.Controls.Add(sp7r)
        setpointgroup.Controls.Add(sp6r)
        setpointgroup.Controls.Add(sp5r)
        setpointgroup.Controls.Add(sp8v)
        setpointgroup.Controls.Add(sp7v)
        setpointgroup.Controls.Add(sp6v)
        setpointgroup.Controls.Add(sp5v)
        setpointgroup.Controls.Add(sp8tp)
        setpointgroup.Controls.Add(sp7tp)
        setpointgroup.Controls.Add(sp6tp)
        setpointgroup.Controls.Add(sp5tp)
        setpointgroup.Controls.Add(sp8sig)
        setpointgroup.Controls.Add(sp7sig)
        setpointgroup.Controls.Add(sp6sig)
        setpointgroup.Controls.Add(sp5sig)
        setpointgroup.Controls.Add(Label266)
        setpointgroup.Controls.Add(Label267)
        setpointgroup.Controls.Add(Label268)
        setpointgroup.Controls.Add(Label269)
        setpointgroup.Controls.Add(SPGet)
        setpointgroup.Controls.Add(SPSend)
        setpointgroup.Controls.Add(sp4v2)
        setpointgroup.Controls.Add(sp3v2)
        setpointgroup.Controls.Add(sp2v2)
        setpointgroup.Controls.Add(sp1v2)
        setpointgroup.Controls.Add(Label23)
        setpointgroup.Controls.Add(sp1_unit)
        setpointgroup.Controls.Add(sp4_unit)
        setpointgroup.Controls.Add(sp3_unit)
        setpointgroup.Controls.Add(sp2_unit)
        setpointgroup.Controls.Add(Label62)
        setpointgroup.Controls.Add(sp4error)
        setpointgroup.Controls.Add(sp3error)
        setpointgroup.Controls.Add(sp2error)
        setpointgroup.Controls.Add(sp1error)
        setpointgroup.Controls.Add(sp4r)
        setpointgroup.Controls.Add(sp3r)
        setpointgroup.Controls.Add(sp2r)
        setpointgroup.Controls.Add(sp1r)
        setpointgroup.Controls.Add(sp4v)
        setpointgroup.Controls.Add(sp3v)
        setpointgroup.Controls.Add(sp2v)
        setpointgroup.Controls.Add(sp1v)
        setpointgroup.Controls.Add(sp4tp)
        setpointgroup.Controls.Add(sp3tp)
        setpointgroup.Controls.Add(sp2tp)
        setpointgroup.Controls.Add(sp1tp)
        setpointgroup.Controls.Add(sp4sig)
        setpointgroup.Controls.Add(sp3sig)
        setpointgroup.Controls.Add(sp2sig)
        setpointgroup.Controls.Add(sp1sig)
        setpointgroup.Controls.Add(OV)
        setpointgroup.Controls.Add(relay)
        setpointgroup.Controls.Add(value)
        setpointgroup.Controls.Add([type])
        setpointgroup.Controls.Add(signal)
        setpointgroup.Controls.Add(r4)
        setpointgroup.Controls.Add(r3)
        setpointgroup.Controls.Add(r2)
        setpointgroup.Controls.Add(r1)
        setpointgroup.Location = New System.Drawing.Point(16, 215)
        setpointgroup.Name = "setpointgroup"
        setpointgroup.Size = New System.Drawing.Size(592, 284)
        setpointgroup.TabIndex = 1
        setpointgroup.TabStop = False
        setpointgroup.Text = "Setpoints"
        sp8v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp8v2.Location = New System.Drawing.Point(392, 229)
        sp8v2.MaxLength = 12
        sp8v2.Name = "sp8v2"
        sp8v2.Size = New System.Drawing.Size(72, 20)
        sp8v2.TabIndex = 200
        sp7v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp7v2.Location = New System.Drawing.Point(392, 203)
        sp7v2.MaxLength = 12
        sp7v2.Name = "sp7v2"
        sp7v2.Size = New System.Drawing.Size(72, 20)
        sp7v2.TabIndex = 193
        sp6v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp6v2.Location = New System.Drawing.Point(392, 177)
        sp6v2.MaxLength = 12
        sp6v2.Name = "sp6v2"
        sp6v2.Size = New System.Drawing.Size(72, 20)
        sp6v2.TabIndex = 186
        sp5v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp5v2.Location = New System.Drawing.Point(392, 151)
        sp5v2.MaxLength = 12
        sp5v2.Name = "sp5v2"
        sp5v2.Size = New System.Drawing.Size(72, 20)
        sp5v2.TabIndex = 179
        sp5_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp5_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp5_unit.Location = New System.Drawing.Point(472, 151)
        sp5_unit.MaxDropDownItems = 15
        sp5_unit.Name = "sp5_unit"
        sp5_unit.Size = New System.Drawing.Size(56, 21)
        sp5_unit.TabIndex = 180
        sp8_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp8_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp8_unit.Location = New System.Drawing.Point(472, 229)
        sp8_unit.MaxDropDownItems = 15
        sp8_unit.Name = "sp8_unit"
        sp8_unit.Size = New System.Drawing.Size(56, 21)
        sp8_unit.TabIndex = 201
        sp7_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp7_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp7_unit.Location = New System.Drawing.Point(472, 203)
        sp7_unit.MaxDropDownItems = 15
        sp7_unit.Name = "sp7_unit"
        sp7_unit.Size = New System.Drawing.Size(56, 21)
        sp7_unit.TabIndex = 194
        sp6_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp6_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp6_unit.Location = New System.Drawing.Point(472, 177)
        sp6_unit.MaxDropDownItems = 15
        sp6_unit.Name = "sp6_unit"
        sp6_unit.Size = New System.Drawing.Size(56, 21)
        sp6_unit.TabIndex = 187
        sp8error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp8error.Items.AddRange(New Object() {"No", "Yes"})
        sp8error.Location = New System.Drawing.Point(232, 229)
        sp8error.Name = "sp8error"
        sp8error.Size = New System.Drawing.Size(72, 21)
        sp8error.TabIndex = 198
        sp7error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp7error.Items.AddRange(New Object() {"No", "Yes"})
        sp7error.Location = New System.Drawing.Point(232, 203)
        sp7error.Name = "sp7error"
        sp7error.Size = New System.Drawing.Size(72, 21)
        sp7error.TabIndex = 191
        sp6error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp6error.Items.AddRange(New Object() {"No", "Yes"})
        sp6error.Location = New System.Drawing.Point(232, 177)
        sp6error.Name = "sp6error"
        sp6error.Size = New System.Drawing.Size(72, 21)
        sp6error.TabIndex = 184
        sp5error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp5error.Items.AddRange(New Object() {"No", "Yes"})
        sp5error.Location = New System.Drawing.Point(232, 151)
        sp5error.Name = "sp5error"
        sp5error.Size = New System.Drawing.Size(72, 21)
        sp5error.TabIndex = 177
        sp8r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp8r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp8r.Location = New System.Drawing.Point(176, 229)
        sp8r.Name = "sp8r"
        sp8r.Size = New System.Drawing.Size(48, 21)
        sp8r.TabIndex = 197
        sp7r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp7r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp7r.Location = New System.Drawing.Point(176, 200)
        sp7r.Name = "sp7r"
        sp7r.Size = New System.Drawing.Size(48, 21)
        sp7r.TabIndex = 190
        sp6r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp6r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp6r.Location = New System.Drawing.Point(176, 176)
        sp6r.Name = "sp6r"
        sp6r.Size = New System.Drawing.Size(48, 21)
        sp6r.TabIndex = 183
        sp5r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp5r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp5r.Location = New System.Drawing.Point(176, 150)
        sp5r.Name = "sp5r"
        sp5r.Size = New System.Drawing.Size(49, 21)
        sp5r.TabIndex = 176
        sp8v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp8v.Location = New System.Drawing.Point(312, 229)
        sp8v.MaxLength = 12
        sp8v.Name = "sp8v"
        sp8v.Size = New System.Drawing.Size(72, 20)
        sp8v.TabIndex = 199
        sp7v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp7v.Location = New System.Drawing.Point(312, 203)
        sp7v.MaxLength = 12
        sp7v.Name = "sp7v"
        sp7v.Size = New System.Drawing.Size(72, 20)
        sp7v.TabIndex = 192
        sp6v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp6v.Location = New System.Drawing.Point(312, 177)
        sp6v.MaxLength = 12
        sp6v.Name = "sp6v"
        sp6v.Size = New System.Drawing.Size(72, 20)
        sp6v.TabIndex = 185
        sp5v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp5v.Location = New System.Drawing.Point(312, 151)
        sp5v.MaxLength = 12
        sp5v.Name = "sp5v"
        sp5v.Size = New System.Drawing.Size(72, 20)
        sp5v.TabIndex = 178
        sp8tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp8tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
        sp8tp.Location = New System.Drawing.Point(96, 229)
        sp8tp.Name = "sp8tp"
        sp8tp.Size = New System.Drawing.Size(72, 21)
        sp8tp.TabIndex = 196
        sp7tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp7tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "Total Flow"})
        sp7tp.Location = New System.Drawing.Point(96, 203)
        sp7tp.Name = "sp7tp"
        sp7tp.Size = New System.Drawing.Size(72, 21)
        sp7tp.TabIndex = 189
        sp6tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp6tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EP WFI"})
        sp6tp.Location = New System.Drawing.Point(96, 177)
        sp6tp.Name = "sp6tp"
        sp6tp.Size = New System.Drawing.Size(72, 21)
        sp6tp.TabIndex = 182
        sp5tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp5tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EP WFI"})
        sp5tp.Location = New System.Drawing.Point(96, 151)
        sp5tp.Name = "sp5tp"
        sp5tp.Size = New System.Drawing.Size(72, 21)
        sp5tp.TabIndex = 175
        sp8sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp8sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
        sp8sig.Location = New System.Drawing.Point(40, 229)
        sp8sig.MaxDropDownItems = 10
        sp8sig.Name = "sp8sig"
        sp8sig.Size = New System.Drawing.Size(49, 21)
        sp8sig.TabIndex = 195
        sp7sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp7sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
        sp7sig.Location = New System.Drawing.Point(40, 203)
        sp7sig.MaxDropDownItems = 10
        sp7sig.Name = "sp7sig"
        sp7sig.Size = New System.Drawing.Size(49, 21)
        sp7sig.TabIndex = 188
        sp6sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp6sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        sp6sig.Location = New System.Drawing.Point(40, 177)
        sp6sig.MaxDropDownItems = 10
        sp6sig.Name = "sp6sig"
        sp6sig.Size = New System.Drawing.Size(49, 21)
        sp6sig.TabIndex = 181
        sp5sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp5sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        sp5sig.Location = New System.Drawing.Point(40, 151)
        sp5sig.MaxDropDownItems = 10
        sp5sig.Name = "sp5sig"
        sp5sig.Size = New System.Drawing.Size(49, 21)
        sp5sig.TabIndex = 174
        Label266.Location = New System.Drawing.Point(12, 229)
        Label266.Name = "Label266"
        Label266.Size = New System.Drawing.Size(24, 21)
        Label266.TabIndex = 84
        Label266.Text = "8"
        Label266.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label267.Location = New System.Drawing.Point(12, 203)
        Label267.Name = "Label267"
        Label267.Size = New System.Drawing.Size(24, 21)
        Label267.TabIndex = 83
        Label267.Text = "7"
        Label267.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label268.Location = New System.Drawing.Point(12, 177)
        Label268.Name = "Label268"
        Label268.Size = New System.Drawing.Size(24, 21)
        Label268.TabIndex = 82
        Label268.Text = "6"
        Label268.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label269.Location = New System.Drawing.Point(12, 151)
        Label269.Name = "Label269"
        Label269.Size = New System.Drawing.Size(24, 21)
        Label269.TabIndex = 81
        Label269.Text = "5"
        Label269.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        SPGet.Location = New System.Drawing.Point(536, 227)
        SPGet.Name = "SPGet"
        SPGet.Size = New System.Drawing.Size(40, 24)
        SPGet.TabIndex = 203
        SPGet.Text = "Get"
        SPSend.Location = New System.Drawing.Point(536, 47)
        SPSend.Name = "SPSend"
        SPSend.Size = New System.Drawing.Size(40, 24)
        SPSend.TabIndex = 202
        SPSend.Text = "Send"
        sp4v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp4v2.Location = New System.Drawing.Point(392, 125)
        sp4v2.MaxLength = 12
        sp4v2.Name = "sp4v2"
        sp4v2.Size = New System.Drawing.Size(72, 20)
        sp4v2.TabIndex = 172
        sp3v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp3v2.Location = New System.Drawing.Point(392, 99)
        sp3v2.MaxLength = 12
        sp3v2.Name = "sp3v2"
        sp3v2.Size = New System.Drawing.Size(72, 20)
        sp3v2.TabIndex = 165
        sp2v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp2v2.Location = New System.Drawing.Point(392, 73)
        sp2v2.MaxLength = 12
        sp2v2.Name = "sp2v2"
        sp2v2.Size = New System.Drawing.Size(72, 20)
        sp2v2.TabIndex = 158
        sp1v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp1v2.Location = New System.Drawing.Point(392, 47)
        sp1v2.MaxLength = 12
        sp1v2.Name = "sp1v2"
        sp1v2.Size = New System.Drawing.Size(72, 20)
        sp1v2.TabIndex = 151
        Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(400, 31)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(72, 16)
        Label23.TabIndex = 74
        Label23.Text = "Value 2"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        sp1_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp1_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp1_unit.Location = New System.Drawing.Point(472, 47)
        sp1_unit.MaxDropDownItems = 15
        sp1_unit.Name = "sp1_unit"
        sp1_unit.Size = New System.Drawing.Size(56, 21)
        sp1_unit.TabIndex = 152
        sp4_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp4_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp4_unit.Location = New System.Drawing.Point(472, 125)
        sp4_unit.MaxDropDownItems = 15
        sp4_unit.Name = "sp4_unit"
        sp4_unit.Size = New System.Drawing.Size(56, 21)
        sp4_unit.TabIndex = 173
        sp3_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp3_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp3_unit.Location = New System.Drawing.Point(472, 99)
        sp3_unit.MaxDropDownItems = 15
        sp3_unit.Name = "sp3_unit"
        sp3_unit.Size = New System.Drawing.Size(56, 21)
        sp3_unit.TabIndex = 166
        sp2_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp2_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        sp2_unit.Location = New System.Drawing.Point(472, 73)
        sp2_unit.MaxDropDownItems = 15
        sp2_unit.Name = "sp2_unit"
        sp2_unit.Size = New System.Drawing.Size(56, 21)
        sp2_unit.TabIndex = 159
        Label62.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label62.Location = New System.Drawing.Point(464, 31)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(64, 16)
        Label62.TabIndex = 69
        Label62.Text = "Unit"
        Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        sp4error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp4error.Items.AddRange(New Object() {"No", "Yes"})
        sp4error.Location = New System.Drawing.Point(232, 125)
        sp4error.Name = "sp4error"
        sp4error.Size = New System.Drawing.Size(72, 21)
        sp4error.TabIndex = 170
        sp3error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp3error.Items.AddRange(New Object() {"No", "Yes"})
        sp3error.Location = New System.Drawing.Point(232, 99)
        sp3error.Name = "sp3error"
        sp3error.Size = New System.Drawing.Size(72, 21)
        sp3error.TabIndex = 163
        sp2error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp2error.Items.AddRange(New Object() {"No", "Yes"})
        sp2error.Location = New System.Drawing.Point(232, 73)
        sp2error.Name = "sp2error"
        sp2error.Size = New System.Drawing.Size(72, 21)
        sp2error.TabIndex = 156
        sp1error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp1error.Items.AddRange(New Object() {"No", "Yes"})
        sp1error.Location = New System.Drawing.Point(232, 47)
        sp1error.Name = "sp1error"
        sp1error.Size = New System.Drawing.Size(72, 21)
        sp1error.TabIndex = 149
        sp4r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp4r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp4r.Location = New System.Drawing.Point(176, 125)
        sp4r.Name = "sp4r"
        sp4r.Size = New System.Drawing.Size(48, 21)
        sp4r.TabIndex = 169
        sp3r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp3r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp3r.Location = New System.Drawing.Point(176, 99)
        sp3r.Name = "sp3r"
        sp3r.Size = New System.Drawing.Size(48, 21)
        sp3r.TabIndex = 162
        sp2r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp2r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp2r.Location = New System.Drawing.Point(176, 73)
        sp2r.Name = "sp2r"
        sp2r.Size = New System.Drawing.Size(48, 21)
        sp2r.TabIndex = 155
        sp1r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp1r.Items.AddRange(New Object() {"", "1", "2", "3", "4", "5", "6"})
        sp1r.Location = New System.Drawing.Point(176, 47)
        sp1r.Name = "sp1r"
        sp1r.Size = New System.Drawing.Size(49, 21)
        sp1r.TabIndex = 148
        sp4v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp4v.Location = New System.Drawing.Point(312, 125)
        sp4v.MaxLength = 12
        sp4v.Name = "sp4v"
        sp4v.Size = New System.Drawing.Size(72, 20)
        sp4v.TabIndex = 171
        sp3v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp3v.Location = New System.Drawing.Point(312, 99)
        sp3v.MaxLength = 12
        sp3v.Name = "sp3v"
        sp3v.Size = New System.Drawing.Size(72, 20)
        sp3v.TabIndex = 164
        sp2v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp2v.Location = New System.Drawing.Point(312, 73)
        sp2v.MaxLength = 12
        sp2v.Name = "sp2v"
        sp2v.Size = New System.Drawing.Size(72, 20)
        sp2v.TabIndex = 157
        sp1v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        sp1v.Location = New System.Drawing.Point(312, 47)
        sp1v.MaxLength = 12
        sp1v.Name = "sp1v"
        sp1v.Size = New System.Drawing.Size(72, 20)
        sp1v.TabIndex = 150
        sp4tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp4tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EP WFI"})
        sp4tp.Location = New System.Drawing.Point(96, 125)
        sp4tp.Name = "sp4tp"
        sp4tp.Size = New System.Drawing.Size(72, 21)
        sp4tp.TabIndex = 168
        sp3tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp3tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EP WFI"})
        sp3tp.Location = New System.Drawing.Point(96, 99)
        sp3tp.Name = "sp3tp"
        sp3tp.Size = New System.Drawing.Size(72, 21)
        sp3tp.TabIndex = 161
        sp2tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp2tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EP WFI"})
        sp2tp.Location = New System.Drawing.Point(96, 73)
        sp2tp.Name = "sp2tp"
        sp2tp.Size = New System.Drawing.Size(72, 21)
        sp2tp.TabIndex = 154
        sp1tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp1tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between", "%USP", "%EP PW", "%EP WFI"})
        sp1tp.Location = New System.Drawing.Point(96, 47)
        sp1tp.Name = "sp1tp"
        sp1tp.Size = New System.Drawing.Size(72, 21)
        sp1tp.TabIndex = 147
        sp4sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp4sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        sp4sig.Location = New System.Drawing.Point(40, 125)
        sp4sig.MaxDropDownItems = 10
        sp4sig.Name = "sp4sig"
        sp4sig.Size = New System.Drawing.Size(49, 21)
        sp4sig.TabIndex = 167
        sp3sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp3sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        sp3sig.Location = New System.Drawing.Point(40, 99)
        sp3sig.MaxDropDownItems = 10
        sp3sig.Name = "sp3sig"
        sp3sig.Size = New System.Drawing.Size(49, 21)
        sp3sig.TabIndex = 160
        sp2sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp2sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        sp2sig.Location = New System.Drawing.Point(40, 73)
        sp2sig.MaxDropDownItems = 10
        sp2sig.Name = "sp2sig"
        sp2sig.Size = New System.Drawing.Size(49, 21)
        sp2sig.TabIndex = 153
        sp1sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        sp1sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
        sp1sig.Location = New System.Drawing.Point(40, 47)
        sp1sig.MaxDropDownItems = 10
        sp1sig.Name = "sp1sig"
        sp1sig.Size = New System.Drawing.Size(49, 21)
        sp1sig.TabIndex = 146
        OV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        OV.Location = New System.Drawing.Point(224, 31)
        OV.Name = "OV"
        OV.Size = New System.Drawing.Size(78, 16)
        OV.TabIndex = 48
        OV.Text = " Overange"
        OV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        relay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        relay.Location = New System.Drawing.Point(176, 31)
        relay.Name = "relay"
        relay.Size = New System.Drawing.Size(52, 16)
        relay.TabIndex = 47
        relay.Text = "Relay"
        relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        value.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        value.Location = New System.Drawing.Point(312, 31)
        value.Name = "value"
        value.Size = New System.Drawing.Size(72, 16)
        value.TabIndex = 46
        value.Text = "Value 1"
        value.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        [type].Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        [type].Location = New System.Drawing.Point(104, 31)
        [type].Name = "type"
        [type].Size = New System.Drawing.Size(52, 16)
        [type].TabIndex = 45
        [type].Text = "Type"
        [type].TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        signal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        signal.Location = New System.Drawing.Point(40, 31)
        signal.Name = "signal"
        signal.Size = New System.Drawing.Size(48, 16)
        signal.TabIndex = 44
        signal.Text = "Signal"
        signal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        r4.Location = New System.Drawing.Point(12, 125)
        r4.Name = "r4"
        r4.Size = New System.Drawing.Size(24, 21)
        r4.TabIndex = 11
        r4.Text = "4"
        r4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        r3.Location = New System.Drawing.Point(12, 99)
        r3.Name = "r3"
        r3.Size = New System.Drawing.Size(24, 21)
        r3.TabIndex = 10
        r3.Text = "3"
        r3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        r2.Location = New System.Drawing.Point(12, 73)
        r2.Name = "r2"
        r2.Size = New System.Drawing.Size(24, 21)
        r2.TabIndex = 9
        r2.Text = "2"
        r2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        r1.Location = New System.Drawing.Point(12, 47)
        r1.Name = "r1"
        r1.Size = New System.Drawing.Size(24, 21)
        r1.TabIndex = 8
        r1.Text = "1"
        r1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        aoutgroup.BackColor = System.Drawing.SystemColors.ControlLight
        aoutgroup.Controls.Add(a4fixedvalue)
        aoutgroup.Controls.Add(a3fixedvalue)
        aoutgroup.Controls.Add(a4hold)
        aoutgroup.Controls.Add(a3hold)
        aoutgroup.Controls.Add(a4decade)
        aoutgroup.Controls.Add(a3decade)
        aoutgroup.Controls.Add(a4max)
        aoutgroup.Controls.Add(a4mid)
        aoutgroup.Controls.Add(a4min)
        aoutgroup.Controls.Add(a3max)
        aoutgroup.Controls.Add(a3mid)
        aoutgroup.Controls.Add(a3min)
        aoutgroup.Controls.Add(a4_unit)
        aoutgroup.Controls.Add(a4range)
        aoutgroup.Controls.Add(a4type)
        aoutgroup.Controls.Add(a4err)
        aoutgroup.Controls.Add(a4sig)
        aoutgroup.Controls.Add(a3_unit)
        aoutgroup.Controls.Add(a3range)
        aoutgroup.Controls.Add(a3type)
        aoutgroup.Controls.Add(a3err)
        aoutgroup.Controls.Add(a3sig)
        aoutgroup.Controls.Add(Label265)
        aoutgroup.Controls.Add(Label264)
        aoutgroup.Controls.Add(Label124)
        aoutgroup.Controls.Add(a2fixedvalue)
        aoutgroup.Controls.Add(a1fixedvalue)
        aoutgroup.Controls.Add(a2hold)
        aoutgroup.Controls.Add(a1hold)
        aoutgroup.Controls.Add(Label123)
        aoutgroup.Controls.Add(Decade)
        aoutgroup.Controls.Add(a2decade)
        aoutgroup.Controls.Add(a1decade)
        aoutgroup.Controls.Add(a2max)
        aoutgroup.Controls.Add(a2mid)
        aoutgroup.Controls.Add(a2min)
        aoutgroup.Controls.Add(a1max)
        aoutgroup.Controls.Add(a1mid)
        aoutgroup.Controls.Add(a1min)
        aoutgroup.Controls.Add(aoutget)
        aoutgroup.Controls.Add(aoutsend)
        aoutgroup.Controls.Add(a2_unit)
        aoutgroup.Controls.Add(a2range)
        aoutgroup.Controls.Add(a2type)
        aoutgroup.Controls.Add(a2err)
        aoutgroup.Controls.Add(a2sig)
        aoutgroup.Controls.Add(a1_unit)
        aoutgroup.Controls.Add(a1range)
        aoutgroup.Controls.Add(a1type)
        aoutgroup.Controls.Add(a1err)
        aoutgroup.Controls.Add(a1sig)
        aoutgroup.Controls.Add(Label27)
        aoutgroup.Controls.Add(Label26)
        aoutgroup.Controls.Add(Label25)
        aoutgroup.Controls.Add(Label24)
        aoutgroup.Controls.Add(Label22)
        aoutgroup.Controls.Add(Label21)
        aoutgroup.Controls.Add(Label20)
        aoutgroup.Controls.Add(Label19)
        aoutgroup.Controls.Add(Label18)
        aoutgroup.Controls.Add(Label17)
        aoutgroup.Location = New System.Drawing.Point(16, 20)
        aoutgroup.Name = "aoutgroup"
        aoutgroup.Size = New System.Drawing.Size(952, 173)
        aoutgroup.TabIndex = 0
        aoutgroup.TabStop = False
        aoutgroup.Text = "Analog Outputs"
        a4fixedvalue.Location = New System.Drawing.Point(800, 126)
        a4fixedvalue.Name = "a4fixedvalue"
        a4fixedvalue.Size = New System.Drawing.Size(64, 20)
        a4fixedvalue.TabIndex = 143
        a3fixedvalue.Location = New System.Drawing.Point(800, 97)
        a3fixedvalue.Name = "a3fixedvalue"
        a3fixedvalue.Size = New System.Drawing.Size(64, 20)
        a3fixedvalue.TabIndex = 132
        a4hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        a4hold.Items.AddRange(New Object() {"Last Value", "Fixed"})
        a4hold.Location = New System.Drawing.Point(715, 126)
        a4hold.Name = "a4hold"
        a4hold.Size = New System.Drawing.Size(76, 21)
        a4hold.TabIndex = 142
        a3hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        a3hold.Items.AddRange(New Object() {"Last Value", "Fixed"})
        a3hold.Location = New System.Drawing.Point(715, 97)
        a3hold.Name = "a3hold"
        a3hold.Size = New System.Drawing.Size(76, 21)
        a3hold.TabIndex = 131
        a4decade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        a4decade.Items.AddRange(New Object() {"1", "2", "3", "4"})
        a4decade.Location = New System.Drawing.Point(643, 126)
        a4decade.Name = "a4decade"
        a4decade.Size = New System.Drawing.Size(64, 21)
        a4decade.TabIndex = 141
        a3decade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        a3decade.Items.AddRange(New Object() {"1", "2", "3", "4"})
        a3decade.Location = New System.Drawing.Point(643, 97)
        a3decade.Name = "a3decade"
        a3decade.Size = New System.Drawing.Size(64, 21)
        a3decade.TabIndex = 130
        a4max.Location = New System.Drawing.Point(499, 126)
        a4max.Name = "a4max"
        a4max.Size = New System.Drawing.Size(64, 20)
        a4max.TabIndex = 139
        a4mid.Location = New System.Drawing.Point(427, 126)
        a4mid.Name = "a4mid"
        a4mid.Size = New System.Drawing.Size(64, 20)
        a4mid.TabIndex = 138
        a4min.Location = New System.Drawing.Point(355, 126)
        a4min.Name = "a4min"
        a4min.Size = New System.Drawing.Size(64, 20)
        a4min.TabIndex = 137
        a3max.Location = New System.Drawing.Point(499, 97)
        a3max.Name = "a3max"
        a3max.Size = New System.Drawing.Size(64, 20)
        a3max.TabIndex = 128
        a3mid.Location = New System.Drawing.Point(427, 97)
        a3mid.Name = "a3mid"
        a3mid.Size = New System.Drawing.Size(64, 20)
        a3mid.TabIndex = 127
        a3min.Location = New System.Drawing.Point(355, 97)
        a3min.Name = "a3min"
        a3min.Size = New System.Drawing.Size(64, 20)
        a3min.TabIndex = 126
        a4_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        a4_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
        a4_unit.Location = New System.Drawing.Point(571, 126)
        a4_unit.MaxDropDownItems = 15
        a4_unit.Name = "a4_unit"
        a4_unit.Size = New System.Drawing.Size(64, 21)
        a4_unit.TabIndex = 140
        a4range.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        a4range.Items.AddRange(New Object() {"0-20mA", "4-20mA"})
        a4range.Location = New System.Drawing.Point(283, 126)
        a4range.Name = "a4range"
        a4range.Size = New System.Drawing.Size(64, 21)
        a4range.TabIndex = 136
        a4type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        a4type.Items.AddRange(New Object() {"Normal", "Bilinear", "Auto range ", "logarithm"})
        a4type.Location = New System.Drawing.Point(195, 126)
        a4type.Name = "a4type"
        a4type.Size = New System.Drawing.Size(80, 21)
        a4type.TabIndex = 135
        a4err.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub

#End Region

End Class
