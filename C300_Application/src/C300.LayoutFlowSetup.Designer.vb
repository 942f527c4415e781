Partial Public Class C300
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        '
        'flowdisplaygroup
        '
        flowdisplaygroup.TabStop = False
        flowdisplaygroup.Text = "Display"
        '
        'fname4
        '
        fname4.Location = New System.Drawing.Point(176, 104)
        fname4.MaxLength = 4
        fname4.Name = "fname4"
        fname4.Size = New System.Drawing.Size(64, 20)
        fname4.TabIndex = 241
        '
        'fname3
        '
        fname3.Location = New System.Drawing.Point(176, 80)
        fname3.MaxLength = 4
        fname3.Name = "fname3"
        fname3.Size = New System.Drawing.Size(64, 20)
        fname3.TabIndex = 240
        '
        'Label140
        '
        Label140.Location = New System.Drawing.Point(120, 108)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(48, 16)
        Label140.TabIndex = 36
        Label140.Text = "Name4"
        '
        'Label142
        '
        Label142.Location = New System.Drawing.Point(120, 84)
        Label142.Name = "Label142"
        Label142.Size = New System.Drawing.Size(48, 16)
        Label142.TabIndex = 35
        Label142.Text = "Name3"
        '
        'ferrordisplay
        '
        ferrordisplay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ferrordisplay.Items.AddRange(New Object() {"Off", "On"})
        ferrordisplay.Location = New System.Drawing.Point(176, 152)
        ferrordisplay.Name = "ferrordisplay"
        ferrordisplay.Size = New System.Drawing.Size(64, 21)
        ferrordisplay.TabIndex = 243
        '
        'Label174
        '
        Label174.Location = New System.Drawing.Point(104, 152)
        Label174.Name = "Label174"
        Label174.Size = New System.Drawing.Size(72, 16)
        Label174.TabIndex = 33
        Label174.Text = "Error Display"
        Label174.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fline4s
        '
        fline4s.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline4s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline4s.Location = New System.Drawing.Point(48, 200)
        fline4s.Name = "fline4s"
        fline4s.Size = New System.Drawing.Size(56, 21)
        fline4s.TabIndex = 237
        '
        'fline3s
        '
        fline3s.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline3s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline3s.Location = New System.Drawing.Point(48, 176)
        fline3s.Name = "fline3s"
        fline3s.Size = New System.Drawing.Size(56, 21)
        fline3s.TabIndex = 236
        '
        'fline2s
        '
        fline2s.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline2s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline2s.Location = New System.Drawing.Point(48, 152)
        fline2s.Name = "fline2s"
        fline2s.Size = New System.Drawing.Size(56, 21)
        fline2s.TabIndex = 235
        '
        'fline1s
        '
        fline1s.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline1s.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline1s.Location = New System.Drawing.Point(48, 128)
        fline1s.Name = "fline1s"
        fline1s.Size = New System.Drawing.Size(56, 21)
        fline1s.TabIndex = 234
        '
        'Label168
        '
        Label168.Location = New System.Drawing.Point(8, 205)
        Label168.Name = "Label168"
        Label168.Size = New System.Drawing.Size(48, 16)
        Label168.TabIndex = 25
        Label168.Text = "Line4 S"
        '
        'Label169
        '
        Label169.Location = New System.Drawing.Point(8, 181)
        Label169.Name = "Label169"
        Label169.Size = New System.Drawing.Size(48, 16)
        Label169.TabIndex = 24
        Label169.Text = "Line3 S"
        '
        'Label211
        '
        Label211.Location = New System.Drawing.Point(8, 157)
        Label211.Name = "Label211"
        Label211.Size = New System.Drawing.Size(48, 16)
        Label211.TabIndex = 23
        Label211.Text = "Line2 S"
        '
        'Label212
        '
        Label212.Location = New System.Drawing.Point(8, 133)
        Label212.Name = "Label212"
        Label212.Size = New System.Drawing.Size(48, 16)
        Label212.TabIndex = 22
        Label212.Text = "Line1 S"
        '
        'fdisplayget
        '
        fdisplayget.Location = New System.Drawing.Point(200, 192)
        fdisplayget.Name = "fdisplayget"
        fdisplayget.Size = New System.Drawing.Size(40, 24)
        fdisplayget.TabIndex = 245
        fdisplayget.Text = "Get"
        '
        'fdisplaysend
        '
        fdisplaysend.Location = New System.Drawing.Point(120, 192)
        fdisplaysend.Name = "fdisplaysend"
        fdisplaysend.Size = New System.Drawing.Size(40, 24)
        fdisplaysend.TabIndex = 244
        fdisplaysend.Text = "Send"
        '
        'fbacklight
        '
        fbacklight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbacklight.Items.AddRange(New Object() {"On", "On 50%", "Auto "})
        fbacklight.Location = New System.Drawing.Point(176, 128)
        fbacklight.Name = "fbacklight"
        fbacklight.Size = New System.Drawing.Size(64, 21)
        fbacklight.TabIndex = 242
        '
        'fname2
        '
        fname2.Location = New System.Drawing.Point(176, 56)
        fname2.MaxLength = 4
        fname2.Name = "fname2"
        fname2.Size = New System.Drawing.Size(64, 20)
        fname2.TabIndex = 239
        '
        'fname1
        '
        fname1.Location = New System.Drawing.Point(176, 32)
        fname1.MaxLength = 4
        fname1.Name = "fname1"
        fname1.Size = New System.Drawing.Size(64, 20)
        fname1.TabIndex = 238
        '
        'Label234
        '
        Label234.Location = New System.Drawing.Point(104, 128)
        Label234.Name = "Label234"
        Label234.Size = New System.Drawing.Size(64, 16)
        Label234.TabIndex = 16
        Label234.Text = "Back Light"
        Label234.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label235
        '
        Label235.Location = New System.Drawing.Point(120, 60)
        Label235.Name = "Label235"
        Label235.Size = New System.Drawing.Size(48, 16)
        Label235.TabIndex = 15
        Label235.Text = "Name2"
        '
        'Label236
        '
        Label236.Location = New System.Drawing.Point(120, 36)
        Label236.Name = "Label236"
        Label236.Size = New System.Drawing.Size(48, 16)
        Label236.TabIndex = 14
        Label236.Text = "Name1"
        '
        'fline4p
        '
        fline4p.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline4p.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline4p.Location = New System.Drawing.Point(48, 104)
        fline4p.Name = "fline4p"
        fline4p.Size = New System.Drawing.Size(56, 21)
        fline4p.TabIndex = 233
        '
        'fline3p
        '
        fline3p.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline3p.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline3p.Location = New System.Drawing.Point(48, 80)
        fline3p.Name = "fline3p"
        fline3p.Size = New System.Drawing.Size(56, 21)
        fline3p.TabIndex = 231
        '
        'fline2p
        '
        fline2p.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline2p.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline2p.Location = New System.Drawing.Point(48, 56)
        fline2p.Name = "fline2p"
        fline2p.Size = New System.Drawing.Size(56, 21)
        fline2p.TabIndex = 231
        '
        'fline1p
        '
        fline1p.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fline1p.Items.AddRange(New Object() {"A", "a", "B", "b", "C", "c", "D", "d"})
        fline1p.Location = New System.Drawing.Point(48, 32)
        fline1p.Name = "fline1p"
        fline1p.Size = New System.Drawing.Size(56, 21)
        fline1p.TabIndex = 230
        '
        'Label238
        '
        Label238.Location = New System.Drawing.Point(40, 16)
        Label238.Name = "Label238"
        Label238.Size = New System.Drawing.Size(80, 16)
        Label238.TabIndex = 4
        Label238.Text = "Measurement"
        '
        'Label239
        '
        Label239.Location = New System.Drawing.Point(8, 109)
        Label239.Name = "Label239"
        Label239.Size = New System.Drawing.Size(48, 16)
        Label239.TabIndex = 3
        Label239.Text = "Line4 P"
        '
        'Label240
        '
        Label240.Location = New System.Drawing.Point(8, 85)
        Label240.Name = "Label240"
        Label240.Size = New System.Drawing.Size(48, 16)
        Label240.TabIndex = 2
        Label240.Text = "Line3 P"
        '
        'Label241
        '
        Label241.Location = New System.Drawing.Point(8, 61)
        Label241.Name = "Label241"
        Label241.Size = New System.Drawing.Size(48, 16)
        Label241.TabIndex = 1
        Label241.Text = "Line2 P"
        '
        'Label242
        '
        Label242.Location = New System.Drawing.Point(8, 37)
        Label242.Name = "Label242"
        Label242.Size = New System.Drawing.Size(48, 16)
        Label242.TabIndex = 0
        Label242.Text = "Line1 P"
        '
        'flowmeasuregroup
        '
        flowmeasuregroup.BackColor = System.Drawing.SystemColors.Control
        flowmeasuregroup.Controls.Add(fapmode)
        flowmeasuregroup.Controls.Add(fasmode)
        flowmeasuregroup.Controls.Add(fdsaverage)
        flowmeasuregroup.Controls.Add(fdsrange)
        flowmeasuregroup.Controls.Add(fdsmode)
        flowmeasuregroup.Controls.Add(fcsaverage)
        flowmeasuregroup.Controls.Add(fcsrange)
        flowmeasuregroup.Controls.Add(fcsmode)
        flowmeasuregroup.Controls.Add(fbsaverage)
        flowmeasuregroup.Controls.Add(fbsrange)
        flowmeasuregroup.Controls.Add(fbsmode)
        flowmeasuregroup.Controls.Add(fasaverage)
        flowmeasuregroup.Controls.Add(fasrange)
        flowmeasuregroup.Controls.Add(Label187)
        flowmeasuregroup.Controls.Add(Label188)
        flowmeasuregroup.Controls.Add(Label200)
        flowmeasuregroup.Controls.Add(Label203)
        flowmeasuregroup.Controls.Add(fdpaverage)
        flowmeasuregroup.Controls.Add(fdprange)
        flowmeasuregroup.Controls.Add(fdpmode)
        flowmeasuregroup.Controls.Add(fcpaverage)
        flowmeasuregroup.Controls.Add(fcprange)
        flowmeasuregroup.Controls.Add(fcpmode)
        flowmeasuregroup.Controls.Add(fbpaverage)
        flowmeasuregroup.Controls.Add(fbprange)
        flowmeasuregroup.Controls.Add(fbpmode)
        flowmeasuregroup.Controls.Add(fmoderangeget)
        flowmeasuregroup.Controls.Add(fmoderangesend)
        flowmeasuregroup.Controls.Add(fapaverage)
        flowmeasuregroup.Controls.Add(faprange)
        flowmeasuregroup.Controls.Add(Label186)
        flowmeasuregroup.Controls.Add(Label189)
        flowmeasuregroup.Controls.Add(Label192)
        flowmeasuregroup.Controls.Add(Label193)
        flowmeasuregroup.Controls.Add(Label194)
        flowmeasuregroup.Controls.Add(Label195)
        flowmeasuregroup.Controls.Add(Label199)
        flowmeasuregroup.Controls.Add(fdsresolution)
        flowmeasuregroup.Controls.Add(fcsresolution)
        flowmeasuregroup.Controls.Add(fbsresolution)
        flowmeasuregroup.Controls.Add(fasresolution)
        flowmeasuregroup.Controls.Add(fdpresolution)
        flowmeasuregroup.Controls.Add(fcpresolution)
        flowmeasuregroup.Controls.Add(fbpresolution)
        flowmeasuregroup.Controls.Add(fapresolution)
        flowmeasuregroup.Controls.Add(Label237)
        flowmeasuregroup.Location = New System.Drawing.Point(16, 296)
        flowmeasuregroup.Name = "flowmeasuregroup"
        flowmeasuregroup.Size = New System.Drawing.Size(384, 232)
        flowmeasuregroup.TabIndex = 4
        flowmeasuregroup.TabStop = False
        flowmeasuregroup.Text = "Flow Measurements"
        '
        'fapmode
        '
        fapmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fapmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fapmode.Location = New System.Drawing.Point(40, 32)
        fapmode.MaxDropDownItems = 20
        fapmode.Name = "fapmode"
        fapmode.Size = New System.Drawing.Size(64, 21)
        fapmode.TabIndex = 196
        '
        'fasmode
        '
        fasmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fasmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fasmode.Location = New System.Drawing.Point(40, 128)
        fasmode.MaxDropDownItems = 20
        fasmode.Name = "fasmode"
        fasmode.Size = New System.Drawing.Size(64, 21)
        fasmode.TabIndex = 212
        '
        'fdsaverage
        '
        fdsaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdsaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fdsaverage.Location = New System.Drawing.Point(184, 200)
        fdsaverage.Name = "fdsaverage"
        fdsaverage.Size = New System.Drawing.Size(64, 21)
        fdsaverage.TabIndex = 226
        '
        'fdsrange
        '
        fdsrange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdsrange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        fdsrange.Location = New System.Drawing.Point(112, 200)
        fdsrange.MaxDropDownItems = 20
        fdsrange.Name = "fdsrange"
        fdsrange.Size = New System.Drawing.Size(64, 21)
        fdsrange.TabIndex = 225
        '
        'fdsmode
        '
        fdsmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdsmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fdsmode.Location = New System.Drawing.Point(40, 200)
        fdsmode.MaxDropDownItems = 20
        fdsmode.Name = "fdsmode"
        fdsmode.Size = New System.Drawing.Size(64, 21)
        fdsmode.TabIndex = 224
        '
        'fcsaverage
        '
        fcsaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcsaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fcsaverage.Location = New System.Drawing.Point(184, 176)
        fcsaverage.Name = "fcsaverage"
        fcsaverage.Size = New System.Drawing.Size(64, 21)
        fcsaverage.TabIndex = 222
        '
        'fcsrange
        '
        fcsrange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcsrange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        fcsrange.Location = New System.Drawing.Point(112, 176)
        fcsrange.MaxDropDownItems = 20
        fcsrange.Name = "fcsrange"
        fcsrange.Size = New System.Drawing.Size(64, 21)
        fcsrange.TabIndex = 221
        '
        'fcsmode
        '
        fcsmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcsmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fcsmode.Location = New System.Drawing.Point(40, 176)
        fcsmode.MaxDropDownItems = 20
        fcsmode.Name = "fcsmode"
        fcsmode.Size = New System.Drawing.Size(64, 21)
        fcsmode.TabIndex = 220
        '
        'fbsaverage
        '
        fbsaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbsaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fbsaverage.Location = New System.Drawing.Point(184, 152)
        fbsaverage.Name = "fbsaverage"
        fbsaverage.Size = New System.Drawing.Size(64, 21)
        fbsaverage.TabIndex = 218
        '
        'fbsrange
        '
        fbsrange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbsrange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        fbsrange.Location = New System.Drawing.Point(112, 152)
        fbsrange.MaxDropDownItems = 20
        fbsrange.Name = "fbsrange"
        fbsrange.Size = New System.Drawing.Size(64, 21)
        fbsrange.TabIndex = 217
        '
        'fbsmode
        '
        fbsmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbsmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fbsmode.Location = New System.Drawing.Point(40, 152)
        fbsmode.MaxDropDownItems = 20
        fbsmode.Name = "fbsmode"
        fbsmode.Size = New System.Drawing.Size(64, 21)
        fbsmode.TabIndex = 216
        '
        'fasaverage
        '
        fasaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fasaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fasaverage.Location = New System.Drawing.Point(184, 128)
        fasaverage.Name = "fasaverage"
        fasaverage.Size = New System.Drawing.Size(64, 21)
        fasaverage.TabIndex = 214
        '
        'fasrange
        '
        fasrange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fasrange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        fasrange.Location = New System.Drawing.Point(112, 128)
        fasrange.MaxDropDownItems = 20
        fasrange.Name = "fasrange"
        fasrange.Size = New System.Drawing.Size(64, 21)
        fasrange.TabIndex = 213
        '
        'Label187
        '
        Label187.Location = New System.Drawing.Point(8, 176)
        Label187.Name = "Label187"
        Label187.Size = New System.Drawing.Size(32, 21)
        Label187.TabIndex = 42
        Label187.Text = "c"
        Label187.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label188
        '
        Label188.Location = New System.Drawing.Point(8, 152)
        Label188.Name = "Label188"
        Label188.Size = New System.Drawing.Size(32, 21)
        Label188.TabIndex = 41
        Label188.Text = "b"
        Label188.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label200
        '
        Label200.Location = New System.Drawing.Point(8, 128)
        Label200.Name = "Label200"
        Label200.Size = New System.Drawing.Size(32, 21)
        Label200.TabIndex = 40
        Label200.Text = "a"
        Label200.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label203
        '
        Label203.Location = New System.Drawing.Point(8, 200)
        Label203.Name = "Label203"
        Label203.Size = New System.Drawing.Size(32, 21)
        Label203.TabIndex = 43
        Label203.Text = "d"
        Label203.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fdpaverage
        '
        fdpaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdpaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fdpaverage.Location = New System.Drawing.Point(184, 104)
        fdpaverage.Name = "fdpaverage"
        fdpaverage.Size = New System.Drawing.Size(64, 21)
        fdpaverage.TabIndex = 210
        '
        'fdprange
        '
        fdprange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdprange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        fdprange.Location = New System.Drawing.Point(112, 104)
        fdprange.MaxDropDownItems = 20
        fdprange.Name = "fdprange"
        fdprange.Size = New System.Drawing.Size(64, 21)
        fdprange.TabIndex = 209
        '
        'fdpmode
        '
        fdpmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdpmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fdpmode.Location = New System.Drawing.Point(40, 104)
        fdpmode.MaxDropDownItems = 20
        fdpmode.Name = "fdpmode"
        fdpmode.Size = New System.Drawing.Size(64, 21)
        fdpmode.TabIndex = 208
        '
        'fcpaverage
        '
        fcpaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcpaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fcpaverage.Location = New System.Drawing.Point(184, 80)
        fcpaverage.Name = "fcpaverage"
        fcpaverage.Size = New System.Drawing.Size(64, 21)
        fcpaverage.TabIndex = 206
        '
        'fcprange
        '
        fcprange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcprange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        fcprange.Location = New System.Drawing.Point(112, 80)
        fcprange.MaxDropDownItems = 20
        fcprange.Name = "fcprange"
        fcprange.Size = New System.Drawing.Size(64, 21)
        fcprange.TabIndex = 205
        '
        'fcpmode
        '
        fcpmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcpmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fcpmode.Location = New System.Drawing.Point(40, 80)
        fcpmode.MaxDropDownItems = 20
        fcpmode.Name = "fcpmode"
        fcpmode.Size = New System.Drawing.Size(64, 21)
        fcpmode.TabIndex = 204
        '
        'fbpaverage
        '
        fbpaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbpaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fbpaverage.Location = New System.Drawing.Point(184, 56)
        fbpaverage.Name = "fbpaverage"
        fbpaverage.Size = New System.Drawing.Size(64, 21)
        fbpaverage.TabIndex = 202
        '
        'fbprange
        '
        fbprange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbprange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        fbprange.Location = New System.Drawing.Point(112, 56)
        fbprange.MaxDropDownItems = 20
        fbprange.Name = "fbprange"
        fbprange.Size = New System.Drawing.Size(64, 21)
        fbprange.TabIndex = 201
        '
        'fbpmode
        '
        fbpmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbpmode.Items.AddRange(New Object() {"GPM", "Gals", "m3/hr", "m3", "L/min", "Ltrs", "Hz", "ft/sec", "%Rec", "None", "m/sec"})
        fbpmode.Location = New System.Drawing.Point(40, 56)
        fbpmode.MaxDropDownItems = 20
        fbpmode.Name = "fbpmode"
        fbpmode.Size = New System.Drawing.Size(64, 21)
        fbpmode.TabIndex = 200
        '
        'fmoderangeget
        '
        fmoderangeget.Location = New System.Drawing.Point(328, 192)
        fmoderangeget.Name = "fmoderangeget"
        fmoderangeget.Size = New System.Drawing.Size(40, 24)
        fmoderangeget.TabIndex = 229
        fmoderangeget.Text = "Get"
        '
        'fmoderangesend
        '
        fmoderangesend.Location = New System.Drawing.Point(328, 32)
        fmoderangesend.Name = "fmoderangesend"
        fmoderangesend.Size = New System.Drawing.Size(40, 24)
        fmoderangesend.TabIndex = 228
        fmoderangesend.Text = "Send"
        '
        'fapaverage
        '
        fapaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fapaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        fapaverage.Location = New System.Drawing.Point(184, 32)
        fapaverage.Name = "fapaverage"
        fapaverage.Size = New System.Drawing.Size(64, 21)
        fapaverage.TabIndex = 198
        '
        'faprange
        '
        faprange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        faprange.Items.AddRange(New Object() {"auto", "mega", "kilo", "units", "none"})
        faprange.Location = New System.Drawing.Point(112, 32)
        faprange.MaxDropDownItems = 20
        faprange.Name = "faprange"
        faprange.Size = New System.Drawing.Size(64, 21)
        faprange.TabIndex = 197
        '
        'Label186
        '
        Label186.Location = New System.Drawing.Point(184, 16)
        Label186.Name = "Label186"
        Label186.Size = New System.Drawing.Size(56, 16)
        Label186.TabIndex = 8
        Label186.Text = "Average"
        Label186.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label189
        '
        Label189.Location = New System.Drawing.Point(112, 16)
        Label189.Name = "Label189"
        Label189.Size = New System.Drawing.Size(64, 16)
        Label189.TabIndex = 5
        Label189.Text = "Range"
        Label189.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label192
        '
        Label192.Location = New System.Drawing.Point(56, 16)
        Label192.Name = "Label192"
        Label192.Size = New System.Drawing.Size(48, 16)
        Label192.TabIndex = 4
        Label192.Text = "Mode"
        '
        'Label193
        '
        Label193.Location = New System.Drawing.Point(8, 80)
        Label193.Name = "Label193"
        Label193.Size = New System.Drawing.Size(32, 21)
        Label193.TabIndex = 2
        Label193.Text = "C"
        Label193.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label194
        '
        Label194.Location = New System.Drawing.Point(8, 56)
        Label194.Name = "Label194"
        Label194.Size = New System.Drawing.Size(32, 21)
        Label194.TabIndex = 1
        Label194.Text = "B"
        Label194.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label195
        '
        Label195.Location = New System.Drawing.Point(8, 32)
        Label195.Name = "Label195"
        Label195.Size = New System.Drawing.Size(32, 21)
        Label195.TabIndex = 0
        Label195.Text = "A"
        Label195.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label199
        '
        Label199.Location = New System.Drawing.Point(8, 104)
        Label199.Name = "Label199"
        Label199.Size = New System.Drawing.Size(32, 21)
        Label199.TabIndex = 3
        Label199.Text = "D"
        Label199.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fdsresolution
        '
        fdsresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdsresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fdsresolution.Location = New System.Drawing.Point(256, 200)
        fdsresolution.Name = "fdsresolution"
        fdsresolution.Size = New System.Drawing.Size(56, 21)
        fdsresolution.TabIndex = 227
        '
        'fcsresolution
        '
        fcsresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcsresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fcsresolution.Location = New System.Drawing.Point(256, 176)
        fcsresolution.Name = "fcsresolution"
        fcsresolution.Size = New System.Drawing.Size(56, 21)
        fcsresolution.TabIndex = 223
        '
        'fbsresolution
        '
        fbsresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbsresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fbsresolution.Location = New System.Drawing.Point(256, 152)
        fbsresolution.Name = "fbsresolution"
        fbsresolution.Size = New System.Drawing.Size(56, 21)
        fbsresolution.TabIndex = 219
        '
        'fasresolution
        '
        fasresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fasresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fasresolution.Location = New System.Drawing.Point(256, 128)
        fasresolution.Name = "fasresolution"
        fasresolution.Size = New System.Drawing.Size(56, 21)
        fasresolution.TabIndex = 215
        '
        'fdpresolution
        '
        fdpresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdpresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fdpresolution.Location = New System.Drawing.Point(256, 104)
        fdpresolution.Name = "fdpresolution"
        fdpresolution.Size = New System.Drawing.Size(56, 21)
        fdpresolution.TabIndex = 211
        '
        'fcpresolution
        '
        fcpresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcpresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fcpresolution.Location = New System.Drawing.Point(256, 80)
        fcpresolution.Name = "fcpresolution"
        fcpresolution.Size = New System.Drawing.Size(56, 21)
        fcpresolution.TabIndex = 207
        '
        'fbpresolution
        '
        fbpresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbpresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fbpresolution.Location = New System.Drawing.Point(256, 56)
        fbpresolution.Name = "fbpresolution"
        fbpresolution.Size = New System.Drawing.Size(56, 21)
        fbpresolution.TabIndex = 203
        '
        'fapresolution
        '
        fapresolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fapresolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
        fapresolution.Location = New System.Drawing.Point(256, 32)
        fapresolution.Name = "fapresolution"
        fapresolution.Size = New System.Drawing.Size(56, 21)
        fapresolution.TabIndex = 199
        '
        'Label237
        '
        Label237.Location = New System.Drawing.Point(248, 16)
        Label237.Name = "Label237"
        Label237.Size = New System.Drawing.Size(64, 16)
        Label237.TabIndex = 5
        Label237.Text = "Resolution"
        Label237.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flowchannelgroup
        '
        flowchannelgroup.BackColor = System.Drawing.SystemColors.Control
        flowchannelgroup.Controls.Add(fdreset)
        flowchannelgroup.Controls.Add(fcreset)
        flowchannelgroup.Controls.Add(fbreset)
        flowchannelgroup.Controls.Add(fareset)
        flowchannelgroup.Controls.Add(dpipeunit)
        flowchannelgroup.Controls.Add(cpipeunit)
        flowchannelgroup.Controls.Add(bpipeunit)
        flowchannelgroup.Controls.Add(apipeunit)
        flowchannelgroup.Controls.Add(fchdtype)
        flowchannelgroup.Controls.Add(fchctype)
        flowchannelgroup.Controls.Add(fchbtype)
        flowchannelgroup.Controls.Add(fchatype)
        flowchannelgroup.Controls.Add(fdexreset)
        flowchannelgroup.Controls.Add(fdpipe)
        flowchannelgroup.Controls.Add(fda)
        flowchannelgroup.Controls.Add(fdm)
        flowchannelgroup.Controls.Add(Label201)
        flowchannelgroup.Controls.Add(fcexreset)
        flowchannelgroup.Controls.Add(fcpipe)
        flowchannelgroup.Controls.Add(fca)
        flowchannelgroup.Controls.Add(fcm)
        flowchannelgroup.Controls.Add(Label202)
        flowchannelgroup.Controls.Add(Label190)
        flowchannelgroup.Controls.Add(fbexreset)
        flowchannelgroup.Controls.Add(fbpipe)
        flowchannelgroup.Controls.Add(fba)
        flowchannelgroup.Controls.Add(fbm)
        flowchannelgroup.Controls.Add(Label191)
        flowchannelgroup.Controls.Add(faexreset)
        flowchannelgroup.Controls.Add(fapipe)
        flowchannelgroup.Controls.Add(faa)
        flowchannelgroup.Controls.Add(fam)
        flowchannelgroup.Controls.Add(fchannelget)
        flowchannelgroup.Controls.Add(fchannelsend)
        flowchannelgroup.Controls.Add(Label196)
        flowchannelgroup.Controls.Add(Label197)
        flowchannelgroup.Controls.Add(Label198)
        flowchannelgroup.Controls.Add(Label175)
        flowchannelgroup.Controls.Add(Label176)
        flowchannelgroup.Location = New System.Drawing.Point(16, 8)
        flowchannelgroup.Name = "flowchannelgroup"
        flowchannelgroup.Size = New System.Drawing.Size(544, 136)
        flowchannelgroup.TabIndex = 0
        flowchannelgroup.TabStop = False
        flowchannelgroup.Text = "Channels"
        '
        'fdreset
        '
        fdreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdreset.Items.AddRange(New Object() {"No", "Yes"})
        fdreset.Location = New System.Drawing.Point(244, 104)
        fdreset.Name = "fdreset"
        fdreset.Size = New System.Drawing.Size(56, 21)
        fdreset.TabIndex = 124
        '
        'fcreset
        '
        fcreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcreset.Items.AddRange(New Object() {"No", "Yes"})
        fcreset.Location = New System.Drawing.Point(244, 80)
        fcreset.Name = "fcreset"
        fcreset.Size = New System.Drawing.Size(56, 21)
        fcreset.TabIndex = 117
        '
        'fbreset
        '
        fbreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fbreset.Items.AddRange(New Object() {"No", "Yes"})
        fbreset.Location = New System.Drawing.Point(244, 56)
        fbreset.Name = "fbreset"
        fbreset.Size = New System.Drawing.Size(56, 21)
        fbreset.TabIndex = 110
        '
        'fareset
        '
        fareset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fareset.Items.AddRange(New Object() {"No", "Yes"})
        fareset.Location = New System.Drawing.Point(244, 32)
        fareset.Name = "fareset"
        fareset.Size = New System.Drawing.Size(56, 21)
        fareset.TabIndex = 103
        '
        'dpipeunit
        '
        dpipeunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        dpipeunit.Items.AddRange(New Object() {"inch", "cm"})
        dpipeunit.Location = New System.Drawing.Point(428, 104)
        dpipeunit.Name = "dpipeunit"
        dpipeunit.Size = New System.Drawing.Size(48, 21)
        dpipeunit.TabIndex = 127
        '
        'cpipeunit
        '
        cpipeunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cpipeunit.Items.AddRange(New Object() {"inch", "cm"})
        cpipeunit.Location = New System.Drawing.Point(428, 80)
        cpipeunit.Name = "cpipeunit"
        cpipeunit.Size = New System.Drawing.Size(48, 21)
        cpipeunit.TabIndex = 120
        '
        'bpipeunit
        '
        bpipeunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        bpipeunit.Items.AddRange(New Object() {"inch", "cm"})
        bpipeunit.Location = New System.Drawing.Point(428, 56)
        bpipeunit.Name = "bpipeunit"
        bpipeunit.Size = New System.Drawing.Size(48, 21)
        bpipeunit.TabIndex = 113
        '
        'apipeunit
        '
        apipeunit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        apipeunit.Items.AddRange(New Object() {"inch", "cm"})
        apipeunit.Location = New System.Drawing.Point(428, 32)
        apipeunit.Name = "apipeunit"
        apipeunit.Size = New System.Drawing.Size(48, 21)
        apipeunit.TabIndex = 106
        '
        'fchdtype
        '
        fchdtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fchdtype.Items.AddRange(New Object() {"Low", "High", "Type2 "})
        fchdtype.Location = New System.Drawing.Point(40, 104)
        fchdtype.Name = "fchdtype"
        fchdtype.Size = New System.Drawing.Size(64, 21)
        fchdtype.TabIndex = 121
        '
        'fchctype
        '
        fchctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fchctype.Items.AddRange(New Object() {"Low", "High", "Type2 "})
        fchctype.Location = New System.Drawing.Point(40, 80)
        fchctype.Name = "fchctype"
        fchctype.Size = New System.Drawing.Size(64, 21)
        fchctype.TabIndex = 114
        '
        'fchbtype
        '
        fchbtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fchbtype.Items.AddRange(New Object() {"Low", "High", "Type2 "})
        fchbtype.Location = New System.Drawing.Point(40, 56)
        fchbtype.Name = "fchbtype"
        fchbtype.Size = New System.Drawing.Size(64, 21)
        fchbtype.TabIndex = 107
        '
        'fchatype
        '
        fchatype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fchatype.Items.AddRange(New Object() {"Low", "High", "Type2 "})
        fchatype.Location = New System.Drawing.Point(40, 32)
        fchatype.Name = "fchatype"
        fchatype.Size = New System.Drawing.Size(64, 21)
        fchatype.TabIndex = 100
        '
        'fdexreset
        '
        fdexreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fdexreset.Items.AddRange(New Object() {"DI 1", "DI 2"})
        fdexreset.Location = New System.Drawing.Point(300, 104)
        fdexreset.Name = "fdexreset"
        fdexreset.Size = New System.Drawing.Size(56, 21)
        fdexreset.TabIndex = 125
        '
        'fdpipe
        '
        fdpipe.Location = New System.Drawing.Point(360, 104)
        fdpipe.MaxLength = 10
        fdpipe.Name = "fdpipe"
        fdpipe.Size = New System.Drawing.Size(64, 20)
        fdpipe.TabIndex = 126
        '
        'fda
        '
        fda.Location = New System.Drawing.Point(176, 104)
        fda.MaxLength = 9
        fda.Name = "fda"
        fda.Size = New System.Drawing.Size(64, 20)
        fda.TabIndex = 123
        '
        'fdm
        '
        fdm.Location = New System.Drawing.Point(108, 104)
        fdm.MaxLength = 9
        fdm.Name = "fdm"
        fdm.Size = New System.Drawing.Size(64, 20)
        fdm.TabIndex = 122
        '
        'Label201
        '
        Label201.Location = New System.Drawing.Point(8, 104)
        Label201.Name = "Label201"
        Label201.Size = New System.Drawing.Size(32, 16)
        Label201.TabIndex = 48
        Label201.Text = "CHD"
        '
        'fcexreset
        '
        fcexreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        fcexreset.Items.AddRange(New Object() {"DI 1", "DI 2"})
        fcexreset.Location = New System.Drawing.Point(300, 80)
        fcexreset.Name = "fcexreset"
        fcexreset.Size = New System.Drawing.Size(56, 21)
        fcexreset.TabIndex = 118
        '
        'fcpipe
        '
        fcpipe.Location = New System.Drawing.Point(360, 80)
        fcpipe.MaxLength = 10
        fcpipe.Name = "fcpipe"
        fcpipe.Size = New System.Drawing.Size(64, 20)
        fcpipe.TabIndex = 119
        '
        'fca
        '
        fca.Location = New System.Drawing.Point(176, 80)
        fca.MaxLength = 9
        fca.Name = "fca"
        fca.Size = New System.Drawing.Size(64, 20)
    End Sub

End Class
