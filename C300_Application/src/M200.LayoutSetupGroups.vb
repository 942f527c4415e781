Partial Public Class M200
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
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
        Me.Label181.Location = New System.Drawing.Point(109, 13)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(81, 16)
        Me.Label181.TabIndex = 39
        Me.Label181.Text = "STC ( pH/°C )"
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
        Me.atemp.Enabled = False
        Me.atemp.Location = New System.Drawing.Point(500, 33)
        Me.atemp.MaxLength = 9
        Me.atemp.Name = "atemp"
        Me.atemp.Size = New System.Drawing.Size(64, 21)
        Me.atemp.TabIndex = 216
        '
        'chbsensortype
        '
        Me.chbsensortype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.chbsensortype.Items.AddRange(New Object() {"pH", "Cond(2)", "Cond(4)", "O2 HI", "ORP", "Auto"})
        Me.chbsensortype.Location = New System.Drawing.Point(40, 63)
        Me.chbsensortype.Name = "chbsensortype"
        Me.chbsensortype.Size = New System.Drawing.Size(68, 23)
        Me.chbsensortype.TabIndex = 207
        '
        'chasensortype
        '
        Me.chasensortype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.chasensortype.Items.AddRange(New Object() {"pH", "Cond(2)", "Cond(4)", "O2 HI", "ORP", "Auto"})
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
        Me.btemp.Enabled = False
        Me.btemp.Location = New System.Drawing.Point(500, 63)
        Me.btemp.MaxLength = 9
        Me.btemp.Name = "btemp"
        Me.btemp.Size = New System.Drawing.Size(64, 21)
        Me.btemp.TabIndex = 213
        '
        'btempsource
        '
        Me.btempsource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.btempsource.Enabled = False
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
        Me.btempa.ReadOnly = True
        Me.btempa.Size = New System.Drawing.Size(64, 21)
        Me.btempa.TabIndex = 211
        '
        'btempm
        '
        Me.btempm.Location = New System.Drawing.Point(260, 63)
        Me.btempm.MaxLength = 9
        Me.btempm.Name = "btempm"
        Me.btempm.ReadOnly = True
        Me.btempm.Size = New System.Drawing.Size(64, 21)
        Me.btempm.TabIndex = 210
        '
        'bcella
        '
        Me.bcella.Location = New System.Drawing.Point(188, 63)
        Me.bcella.MaxLength = 9
        Me.bcella.Name = "bcella"
        Me.bcella.ReadOnly = True
        Me.bcella.Size = New System.Drawing.Size(64, 21)
        Me.bcella.TabIndex = 209
        '
        'bcellm
        '
        Me.bcellm.Location = New System.Drawing.Point(116, 63)
        Me.bcellm.MaxLength = 9
        Me.bcellm.Name = "bcellm"
        Me.bcellm.ReadOnly = True
        Me.bcellm.Size = New System.Drawing.Size(64, 21)
        Me.bcellm.TabIndex = 208
        '
        'Label99
        '
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(4, 65)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(32, 16)
        Me.Label99.TabIndex = 15
        Me.Label99.Text = "CHB"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'atempsource
        '
        Me.atempsource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.atempsource.Enabled = False
        Me.atempsource.Items.AddRange(New Object() {"Pt1000/NTC", "NTC22K", "Pt1000", "Pt100", "Other CH", "Fixed"})
        Me.atempsource.Location = New System.Drawing.Point(404, 33)
        Me.atempsource.Name = "atempsource"
        Me.atempsource.Size = New System.Drawing.Size(88, 23)
        Me.atempsource.TabIndex = 205
        '
        'atempa
        '
        Me.atempa.Location = New System.Drawing.Point(332, 33)
        Me.atempa.MaxLength = 9
        Me.atempa.Name = "atempa"
        Me.atempa.ReadOnly = True
        Me.atempa.Size = New System.Drawing.Size(64, 21)
        Me.atempa.TabIndex = 204
        '
        'atempm
        '
        Me.atempm.Location = New System.Drawing.Point(260, 33)
        Me.atempm.MaxLength = 9
        Me.atempm.Name = "atempm"
        Me.atempm.ReadOnly = True
        Me.atempm.Size = New System.Drawing.Size(64, 21)
        Me.atempm.TabIndex = 203
        '
        'acella
        '
        Me.acella.Location = New System.Drawing.Point(188, 33)
        Me.acella.MaxLength = 9
        Me.acella.Name = "acella"
        Me.acella.ReadOnly = True
        Me.acella.Size = New System.Drawing.Size(64, 21)
        Me.acella.TabIndex = 202
        '
        'acellm
        '
        Me.acellm.Location = New System.Drawing.Point(116, 33)
        Me.acellm.MaxLength = 9
        Me.acellm.Name = "acellm"
        Me.acellm.ReadOnly = True
        Me.acellm.Size = New System.Drawing.Size(64, 21)
        Me.acellm.TabIndex = 201
        '
        'channel_get
        '
        Me.channel_get.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.channel_get.Location = New System.Drawing.Point(576, 64)
        Me.channel_get.Name = "channel_get"
        Me.channel_get.Size = New System.Drawing.Size(40, 24)
        Me.channel_get.TabIndex = 215
        Me.channel_get.Text = "Get"
        '
        'channel_send
        '
        Me.channel_send.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.channel_send.Location = New System.Drawing.Point(576, 30)
        Me.channel_send.Name = "channel_send"
        Me.channel_send.Size = New System.Drawing.Size(40, 24)
        Me.channel_send.TabIndex = 214
        Me.channel_send.Text = "Send"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(493, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Temp Value"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(404, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Temp Source"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(336, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Temp A"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(264, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Temp M"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cella
        '
        Me.cella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cella.Location = New System.Drawing.Point(185, 13)
        Me.cella.Name = "cella"
        Me.cella.Size = New System.Drawing.Size(74, 16)
        Me.cella.TabIndex = 2
        Me.cella.Text = "Add/Zero"
        Me.cella.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cellm
        '
        Me.cellm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cellm.Location = New System.Drawing.Point(114, 13)
        Me.cellm.Name = "cellm"
        Me.cellm.Size = New System.Drawing.Size(70, 16)
        Me.cellm.TabIndex = 1
        Me.cellm.Text = "Mult/Slope"
        Me.cellm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CHA"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'measurementgroup
        '
        Me.measurementgroup.BackColor = System.Drawing.SystemColors.Control
        Me.measurementgroup.Controls.Add(Me.dchannel)
        Me.measurementgroup.Controls.Add(Me.cchannel)
        Me.measurementgroup.Controls.Add(Me.bchannel)
        Me.measurementgroup.Controls.Add(Me.achannel)
        Me.measurementgroup.Controls.Add(Me.Label121)
        Me.measurementgroup.Controls.Add(Me.dlinear)
        Me.measurementgroup.Controls.Add(Me.clinear)
        Me.measurementgroup.Controls.Add(Me.blinear)
        Me.measurementgroup.Controls.Add(Me.alinear)
        Me.measurementgroup.Controls.Add(Me.daverage)
        Me.measurementgroup.Controls.Add(Me.dcomp)
        Me.measurementgroup.Controls.Add(Me.drange)
        Me.measurementgroup.Controls.Add(Me.dmode)
        Me.measurementgroup.Controls.Add(Me.caverage)
        Me.measurementgroup.Controls.Add(Me.ccomp)
        Me.measurementgroup.Controls.Add(Me.crange)
        Me.measurementgroup.Controls.Add(Me.cmode)
        Me.measurementgroup.Controls.Add(Me.baverage)
        Me.measurementgroup.Controls.Add(Me.bcomp)
        Me.measurementgroup.Controls.Add(Me.brange)
        Me.measurementgroup.Controls.Add(Me.bmode)
        Me.measurementgroup.Controls.Add(Me.mget)
        Me.measurementgroup.Controls.Add(Me.msend)
        Me.measurementgroup.Controls.Add(Me.aaverage)
        Me.measurementgroup.Controls.Add(Me.acomp)
        Me.measurementgroup.Controls.Add(Me.arange)
        Me.measurementgroup.Controls.Add(Me.amode)
        Me.measurementgroup.Controls.Add(Me.Label16)
        Me.measurementgroup.Controls.Add(Me.Label15)
        Me.measurementgroup.Controls.Add(Me.Label14)
        Me.measurementgroup.Controls.Add(Me.Label5)
        Me.measurementgroup.Controls.Add(Me.Label7)
        Me.measurementgroup.Controls.Add(Me.Label9)
        Me.measurementgroup.Controls.Add(Me.Label10)
        Me.measurementgroup.Controls.Add(Me.Label11)
        Me.measurementgroup.Controls.Add(Me.Label12)
        Me.measurementgroup.Controls.Add(Me.line1resolution)
        Me.measurementgroup.Controls.Add(Me.Label116)
        Me.measurementgroup.Controls.Add(Me.line4resolution)
        Me.measurementgroup.Controls.Add(Me.line3resolution)
        Me.measurementgroup.Controls.Add(Me.line2resolution)
        Me.measurementgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.measurementgroup.Location = New System.Drawing.Point(17, 338)
        Me.measurementgroup.Name = "measurementgroup"
        Me.measurementgroup.Size = New System.Drawing.Size(632, 169)
        Me.measurementgroup.TabIndex = 10
        Me.measurementgroup.TabStop = False
        Me.measurementgroup.Text = "Measurements"
        '
        'dchannel
        '
        Me.dchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dchannel.Items.AddRange(New Object() {"A", "B", "MIX"})
        Me.dchannel.Location = New System.Drawing.Point(32, 131)
        Me.dchannel.Name = "dchannel"
        Me.dchannel.Size = New System.Drawing.Size(48, 23)
        Me.dchannel.TabIndex = 264
        '
        'cchannel
        '
        Me.cchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cchannel.Items.AddRange(New Object() {"A", "B"})
        Me.cchannel.Location = New System.Drawing.Point(32, 98)
        Me.cchannel.Name = "cchannel"
        Me.cchannel.Size = New System.Drawing.Size(48, 23)
        Me.cchannel.TabIndex = 257
        '
        'bchannel
        '
        Me.bchannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.bchannel.Items.AddRange(New Object() {"A", "B", "MIX"})
        Me.bchannel.Location = New System.Drawing.Point(32, 65)
        Me.bchannel.Name = "bchannel"
        Me.bchannel.Size = New System.Drawing.Size(48, 23)
        Me.bchannel.TabIndex = 250
        '
        'achannel
        '
        Me.achannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.achannel.Items.AddRange(New Object() {"A", "B"})
        Me.achannel.Location = New System.Drawing.Point(32, 32)
        Me.achannel.Name = "achannel"
        Me.achannel.Size = New System.Drawing.Size(48, 23)
        Me.achannel.TabIndex = 243
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(32, 16)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(56, 16)
        Me.Label121.TabIndex = 35
        Me.Label121.Text = "Channel"
        '
        'dlinear
        '
        Me.dlinear.Location = New System.Drawing.Point(360, 133)
        Me.dlinear.Name = "dlinear"
        Me.dlinear.Size = New System.Drawing.Size(64, 21)
        Me.dlinear.TabIndex = 268
        '
        'clinear
        '
        Me.clinear.Location = New System.Drawing.Point(360, 100)
        Me.clinear.Name = "clinear"
        Me.clinear.Size = New System.Drawing.Size(64, 21)
        Me.clinear.TabIndex = 261
        '
        'blinear
        '
        Me.blinear.Location = New System.Drawing.Point(360, 67)
        Me.blinear.Name = "blinear"
        Me.blinear.Size = New System.Drawing.Size(64, 21)
        Me.blinear.TabIndex = 254
        '
        'alinear
        '
        Me.alinear.Location = New System.Drawing.Point(360, 34)
        Me.alinear.Name = "alinear"
        Me.alinear.Size = New System.Drawing.Size(64, 21)
        Me.alinear.TabIndex = 247
        '
        'daverage
        '
        Me.daverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.daverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.daverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        Me.daverage.Location = New System.Drawing.Point(432, 133)
        Me.daverage.Name = "daverage"
        Me.daverage.Size = New System.Drawing.Size(64, 21)
        Me.daverage.TabIndex = 269
        '
        'dcomp
        '
        Me.dcomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dcomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
        Me.dcomp.Location = New System.Drawing.Point(256, 131)
        Me.dcomp.MaxDropDownItems = 12
        Me.dcomp.Name = "dcomp"
        Me.dcomp.Size = New System.Drawing.Size(96, 23)
        Me.dcomp.TabIndex = 267
        '
        'drange
        '
        Me.drange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.drange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
        Me.drange.Location = New System.Drawing.Point(184, 131)
        Me.drange.MaxDropDownItems = 20
        Me.drange.Name = "drange"
        Me.drange.Size = New System.Drawing.Size(64, 23)
        Me.drange.TabIndex = 266
        '
        'dmode
        '
        Me.dmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dmode.DropDownWidth = 90
        Me.dmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
        Me.dmode.Location = New System.Drawing.Point(88, 131)
        Me.dmode.MaxDropDownItems = 32
        Me.dmode.Name = "dmode"
        Me.dmode.Size = New System.Drawing.Size(88, 23)
        Me.dmode.TabIndex = 265
        '
        'caverage
        '
        Me.caverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.caverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.caverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
        Me.caverage.Location = New System.Drawing.Point(432, 100)
        Me.caverage.Name = "caverage"
        Me.caverage.Size = New System.Drawing.Size(64, 21)
        Me.caverage.TabIndex = 262
        '
        'ccomp
        '
        Me.ccomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ccomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
        Me.ccomp.Location = New System.Drawing.Point(256, 98)
        Me.ccomp.MaxDropDownItems = 12
        Me.ccomp.Name = "ccomp"
        Me.ccomp.Size = New System.Drawing.Size(96, 23)
        Me.ccomp.TabIndex = 260
        '
        'crange
        '
        Me.crange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.crange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
        Me.crange.Location = New System.Drawing.Point(184, 98)
        Me.crange.MaxDropDownItems = 20
        Me.crange.Name = "crange"
        Me.crange.Size = New System.Drawing.Size(64, 23)
        Me.crange.TabIndex = 259
        '
        'cmode
        '
        Me.cmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmode.DropDownWidth = 90
    End Sub

#End Region

End Class
