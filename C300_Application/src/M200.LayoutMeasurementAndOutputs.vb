Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Collections.Generic
Partial Public Class M200
	Inherits System.Windows.Forms.Form
	
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart3()
		Me.cmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
		Me.cmode.Location = New System.Drawing.Point(88, 98)
		Me.cmode.MaxDropDownItems = 32
		Me.cmode.Name = "cmode"
		Me.cmode.Size = New System.Drawing.Size(88, 23)
		Me.cmode.TabIndex = 258
		Me.baverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.baverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.baverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
		Me.baverage.Location = New System.Drawing.Point(432, 67)
		Me.baverage.Name = "baverage"
		Me.baverage.Size = New System.Drawing.Size(64, 21)
		Me.baverage.TabIndex = 255
		Me.bcomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.bcomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
		Me.bcomp.Location = New System.Drawing.Point(256, 65)
		Me.bcomp.MaxDropDownItems = 12
		Me.bcomp.Name = "bcomp"
		Me.bcomp.Size = New System.Drawing.Size(96, 23)
		Me.bcomp.TabIndex = 253
		Me.brange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.brange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
		Me.brange.Location = New System.Drawing.Point(184, 65)
		Me.brange.MaxDropDownItems = 20
		Me.brange.Name = "brange"
		Me.brange.Size = New System.Drawing.Size(64, 23)
		Me.brange.TabIndex = 252
		Me.bmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.bmode.DropDownWidth = 90
		Me.bmode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
		Me.bmode.Location = New System.Drawing.Point(88, 65)
		Me.bmode.MaxDropDownItems = 32
		Me.bmode.Name = "bmode"
		Me.bmode.Size = New System.Drawing.Size(88, 23)
		Me.bmode.TabIndex = 251
		Me.mget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mget.Location = New System.Drawing.Point(576, 131)
		Me.mget.Name = "mget"
		Me.mget.Size = New System.Drawing.Size(40, 24)
		Me.mget.TabIndex = 272
		Me.mget.Text = "Get"
		Me.msend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.msend.Location = New System.Drawing.Point(576, 32)
		Me.msend.Name = "msend"
		Me.msend.Size = New System.Drawing.Size(40, 24)
		Me.msend.TabIndex = 271
		Me.msend.Text = "Send"
		Me.aaverage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.aaverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.aaverage.Items.AddRange(New Object() {"None", "Low", "Medium", "High", "Special"})
		Me.aaverage.Location = New System.Drawing.Point(432, 34)
		Me.aaverage.Name = "aaverage"
		Me.aaverage.Size = New System.Drawing.Size(64, 21)
		Me.aaverage.TabIndex = 248
		Me.acomp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.acomp.Items.AddRange(New Object() {"None", "Standard", "Light 84", "Std 75 °C", "Linear 25°C", "Glycol 50%", "Glycol 100%", "Cation", "Alcohol", "Ammonia", "Nat H2O", "Linear 20°C"})
		Me.acomp.Location = New System.Drawing.Point(256, 32)
		Me.acomp.MaxDropDownItems = 12
		Me.acomp.Name = "acomp"
		Me.acomp.Size = New System.Drawing.Size(96, 23)
		Me.acomp.TabIndex = 246
		Me.arange.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.arange.Items.AddRange(New Object() {"auto", "nano", "micro", "milli", "mega", "kilo", "ppk", "ppm", "ppb", "ppt", "", "units"})
		Me.arange.Location = New System.Drawing.Point(184, 32)
		Me.arange.MaxDropDownItems = 20
		Me.arange.Name = "arange"
		Me.arange.Size = New System.Drawing.Size(64, 23)
		Me.arange.TabIndex = 245
		Me.amode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.amode.DropDownWidth = 80
		Me.amode.Items.AddRange(New Object() {"Ω-cm", "S/cm", "s/cm U", "S/m", "TDS(NaCl)", "TDS(CaCO3)", "%Rej", "%HCl", "%NaOH", "%H2SO4", "pH CAL", "CO2 CAL  ", " °C", " °F", " pH ", "Volts pH", "Volts O2", "Amps O2-1", "Amps O2-2", "g/L O2(v)", "g/L O2(i)", "O2(v)", "O2(i-1)", "O2(i-2)", "%sat (v)", "%sat(i-1)", "%sat(i-2)", "O3", "g/L O3", "a/c ", "a-c", "a+c", "H3PO4", "Amps O3", "None"})
		Me.amode.Location = New System.Drawing.Point(88, 32)
		Me.amode.MaxDropDownItems = 32
		Me.amode.Name = "amode"
		Me.amode.Size = New System.Drawing.Size(88, 23)
		Me.amode.TabIndex = 244
		Me.Label16.Location = New System.Drawing.Point(432, 16)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(56, 16)
		Me.Label16.TabIndex = 8
		Me.Label16.Text = "Average"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label15.Location = New System.Drawing.Point(360, 16)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(64, 16)
		Me.Label15.TabIndex = 7
		Me.Label15.Text = "Linear%"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label14.Location = New System.Drawing.Point(259, 16)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(88, 16)
		Me.Label14.TabIndex = 6
		Me.Label14.Text = "Compensation"
		Me.Label5.Location = New System.Drawing.Point(192, 16)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(48, 16)
		Me.Label5.TabIndex = 5
		Me.Label5.Text = "Range"
		Me.Label7.Location = New System.Drawing.Point(88, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(88, 16)
		Me.Label7.TabIndex = 4
		Me.Label7.Text = "Mode"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label9.Location = New System.Drawing.Point(6, 100)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(18, 16)
		Me.Label9.TabIndex = 2
		Me.Label9.Text = "c"
		Me.Label10.Location = New System.Drawing.Point(6, 69)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(18, 16)
		Me.Label10.TabIndex = 1
		Me.Label10.Text = "b"
		Me.Label11.Location = New System.Drawing.Point(6, 36)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(18, 16)
		Me.Label11.TabIndex = 0
		Me.Label11.Text = "a"
		Me.Label12.Location = New System.Drawing.Point(6, 131)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(18, 16)
		Me.Label12.TabIndex = 3
		Me.Label12.Text = "d"
		Me.line1resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line1resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
		Me.line1resolution.Location = New System.Drawing.Point(504, 32)
		Me.line1resolution.Name = "line1resolution"
		Me.line1resolution.Size = New System.Drawing.Size(60, 23)
		Me.line1resolution.TabIndex = 249
		Me.Label116.Location = New System.Drawing.Point(498, 16)
		Me.Label116.Name = "Label116"
		Me.Label116.Size = New System.Drawing.Size(70, 16)
		Me.Label116.TabIndex = 5
		Me.Label116.Text = "Resolution"
		Me.line4resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line4resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
		Me.line4resolution.Location = New System.Drawing.Point(504, 131)
		Me.line4resolution.Name = "line4resolution"
		Me.line4resolution.Size = New System.Drawing.Size(60, 23)
		Me.line4resolution.TabIndex = 270
		Me.line3resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line3resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
		Me.line3resolution.Location = New System.Drawing.Point(504, 98)
		Me.line3resolution.Name = "line3resolution"
		Me.line3resolution.Size = New System.Drawing.Size(60, 23)
		Me.line3resolution.TabIndex = 263
		Me.line2resolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.line2resolution.Items.AddRange(New Object() {"1", "0.1", "0.01", "0.001", "Auto"})
		Me.line2resolution.Location = New System.Drawing.Point(504, 65)
		Me.line2resolution.Name = "line2resolution"
		Me.line2resolution.Size = New System.Drawing.Size(60, 23)
		Me.line2resolution.TabIndex = 256
		Me.Aout_Sp_Relay.BackColor = System.Drawing.Color.White
		Me.Aout_Sp_Relay.Controls.Add(Me.relaygroup)
		Me.Aout_Sp_Relay.Controls.Add(Me.setpointgroup)
		Me.Aout_Sp_Relay.Controls.Add(Me.aoutgroup)
		Me.Aout_Sp_Relay.Location = New System.Drawing.Point(4, 23)
		Me.Aout_Sp_Relay.Name = "Aout_Sp_Relay"
		Me.Aout_Sp_Relay.Size = New System.Drawing.Size(993, 542)
		Me.Aout_Sp_Relay.TabIndex = 7
		Me.Aout_Sp_Relay.Text = "Analog/SP/Relay"
		Me.Aout_Sp_Relay.UseVisualStyleBackColor = True
		Me.relaygroup.BackColor = System.Drawing.SystemColors.Control
		Me.relaygroup.Controls.Add(Me.r6hold)
		Me.relaygroup.Controls.Add(Me.r5hold)
		Me.relaygroup.Controls.Add(Me.Label270)
		Me.relaygroup.Controls.Add(Me.Label271)
		Me.relaygroup.Controls.Add(Me.r6state)
		Me.relaygroup.Controls.Add(Me.r5state)
		Me.relaygroup.Controls.Add(Me.r6h)
		Me.relaygroup.Controls.Add(Me.r5h)
		Me.relaygroup.Controls.Add(Me.r6delay)
		Me.relaygroup.Controls.Add(Me.r5delay)
		Me.relaygroup.Controls.Add(Me.r4hold)
		Me.relaygroup.Controls.Add(Me.r3hold)
		Me.relaygroup.Controls.Add(Me.r2hold)
		Me.relaygroup.Controls.Add(Me.relayget)
		Me.relaygroup.Controls.Add(Me.relaysend)
		Me.relaygroup.Controls.Add(Me.Label35)
		Me.relaygroup.Controls.Add(Me.Label36)
		Me.relaygroup.Controls.Add(Me.Label37)
		Me.relaygroup.Controls.Add(Me.Label38)
		Me.relaygroup.Controls.Add(Me.r4state)
		Me.relaygroup.Controls.Add(Me.r3state)
		Me.relaygroup.Controls.Add(Me.r2state)
		Me.relaygroup.Controls.Add(Me.r1state)
		Me.relaygroup.Controls.Add(Me.r4h)
		Me.relaygroup.Controls.Add(Me.r3h)
		Me.relaygroup.Controls.Add(Me.r2h)
		Me.relaygroup.Controls.Add(Me.r1h)
		Me.relaygroup.Controls.Add(Me.r4delay)
		Me.relaygroup.Controls.Add(Me.r3delay)
		Me.relaygroup.Controls.Add(Me.r2delay)
		Me.relaygroup.Controls.Add(Me.r1delay)
		Me.relaygroup.Controls.Add(Me.Label28)
		Me.relaygroup.Controls.Add(Me.Label29)
		Me.relaygroup.Controls.Add(Me.Label30)
		Me.relaygroup.Controls.Add(Me.Label31)
		Me.relaygroup.Controls.Add(Me.Label32)
		Me.relaygroup.Controls.Add(Me.Label33)
		Me.relaygroup.Controls.Add(Me.Label34)
		Me.relaygroup.Controls.Add(Me.re)
		Me.relaygroup.Controls.Add(Me.Label178)
		Me.relaygroup.Controls.Add(Me.r1hold)
		Me.relaygroup.Location = New System.Drawing.Point(616, 215)
		Me.relaygroup.Name = "relaygroup"
		Me.relaygroup.Size = New System.Drawing.Size(352, 284)
		Me.relaygroup.TabIndex = 2
		Me.relaygroup.TabStop = False
		Me.relaygroup.Text = "Relays"
		Me.r6hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r6hold.Items.AddRange(New Object() {"Off", "Last", "On"})
		Me.r6hold.Location = New System.Drawing.Point(160, 189)
		Me.r6hold.Name = "r6hold"
		Me.r6hold.Size = New System.Drawing.Size(64, 21)
		Me.r6hold.TabIndex = 226
		Me.r5hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r5hold.Items.AddRange(New Object() {"Off", "Last", "On"})
		Me.r5hold.Location = New System.Drawing.Point(160, 161)
		Me.r5hold.Name = "r5hold"
		Me.r5hold.Size = New System.Drawing.Size(64, 21)
		Me.r5hold.TabIndex = 222
		Me.Label270.Location = New System.Drawing.Point(12, 189)
		Me.Label270.Name = "Label270"
		Me.Label270.Size = New System.Drawing.Size(20, 20)
		Me.Label270.TabIndex = 57
		Me.Label270.Text = "6"
		Me.Label270.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label271.Location = New System.Drawing.Point(12, 161)
		Me.Label271.Name = "Label271"
		Me.Label271.Size = New System.Drawing.Size(20, 20)
		Me.Label271.TabIndex = 56
		Me.Label271.Text = "5"
		Me.Label271.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.r6state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r6state.Items.AddRange(New Object() {"Normal", "Invert"})
		Me.r6state.Location = New System.Drawing.Point(232, 189)
		Me.r6state.Name = "r6state"
		Me.r6state.Size = New System.Drawing.Size(64, 21)
		Me.r6state.TabIndex = 227
		Me.r5state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r5state.Items.AddRange(New Object() {"Normal", "Invert"})
		Me.r5state.Location = New System.Drawing.Point(232, 161)
		Me.r5state.Name = "r5state"
		Me.r5state.Size = New System.Drawing.Size(64, 21)
		Me.r5state.TabIndex = 223
		Me.r6h.Location = New System.Drawing.Point(100, 189)
		Me.r6h.MaxLength = 2
		Me.r6h.Name = "r6h"
		Me.r6h.Size = New System.Drawing.Size(52, 20)
		Me.r6h.TabIndex = 225
		Me.r5h.Location = New System.Drawing.Point(100, 161)
		Me.r5h.MaxLength = 2
		Me.r5h.Name = "r5h"
		Me.r5h.Size = New System.Drawing.Size(52, 20)
		Me.r5h.TabIndex = 221
		Me.r6delay.Location = New System.Drawing.Point(40, 189)
		Me.r6delay.MaxLength = 3
		Me.r6delay.Name = "r6delay"
		Me.r6delay.Size = New System.Drawing.Size(52, 20)
		Me.r6delay.TabIndex = 224
		Me.r5delay.Location = New System.Drawing.Point(40, 161)
		Me.r5delay.MaxLength = 3
		Me.r5delay.Name = "r5delay"
		Me.r5delay.Size = New System.Drawing.Size(52, 20)
		Me.r5delay.TabIndex = 220
		Me.r4hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r4hold.Items.AddRange(New Object() {"Off", "Last", "On"})
		Me.r4hold.Location = New System.Drawing.Point(160, 133)
		Me.r4hold.Name = "r4hold"
		Me.r4hold.Size = New System.Drawing.Size(64, 21)
		Me.r4hold.TabIndex = 218
		Me.r3hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r3hold.Items.AddRange(New Object() {"Off", "Last", "On"})
		Me.r3hold.Location = New System.Drawing.Point(160, 105)
		Me.r3hold.Name = "r3hold"
		Me.r3hold.Size = New System.Drawing.Size(64, 21)
		Me.r3hold.TabIndex = 214
		Me.r2hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r2hold.Items.AddRange(New Object() {"Off", "Last", "On"})
		Me.r2hold.Location = New System.Drawing.Point(160, 77)
		Me.r2hold.Name = "r2hold"
		Me.r2hold.Size = New System.Drawing.Size(64, 21)
		Me.r2hold.TabIndex = 210
		Me.relayget.Location = New System.Drawing.Point(304, 185)
		Me.relayget.Name = "relayget"
		Me.relayget.Size = New System.Drawing.Size(40, 24)
		Me.relayget.TabIndex = 229
		Me.relayget.Text = "Get"
		Me.relaysend.Location = New System.Drawing.Point(304, 49)
		Me.relaysend.Name = "relaysend"
		Me.relaysend.Size = New System.Drawing.Size(40, 24)
		Me.relaysend.TabIndex = 228
		Me.relaysend.Text = "Send"
		Me.Label35.Location = New System.Drawing.Point(12, 133)
		Me.Label35.Name = "Label35"
		Me.Label35.Size = New System.Drawing.Size(20, 20)
		Me.Label35.TabIndex = 44
		Me.Label35.Text = "4"
		Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label36.Location = New System.Drawing.Point(12, 105)
		Me.Label36.Name = "Label36"
		Me.Label36.Size = New System.Drawing.Size(20, 20)
		Me.Label36.TabIndex = 43
		Me.Label36.Text = "3"
		Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label37.Location = New System.Drawing.Point(12, 77)
		Me.Label37.Name = "Label37"
		Me.Label37.Size = New System.Drawing.Size(20, 20)
		Me.Label37.TabIndex = 42
		Me.Label37.Text = "2"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label38.Location = New System.Drawing.Point(12, 49)
		Me.Label38.Name = "Label38"
		Me.Label38.Size = New System.Drawing.Size(20, 20)
		Me.Label38.TabIndex = 41
		Me.Label38.Text = "1"
		Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.r4state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r4state.Items.AddRange(New Object() {"Normal", "Invert"})
		Me.r4state.Location = New System.Drawing.Point(232, 133)
		Me.r4state.Name = "r4state"
		Me.r4state.Size = New System.Drawing.Size(64, 21)
		Me.r4state.TabIndex = 219
		Me.r3state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r3state.Items.AddRange(New Object() {"Normal", "Invert"})
		Me.r3state.Location = New System.Drawing.Point(232, 105)
		Me.r3state.Name = "r3state"
		Me.r3state.Size = New System.Drawing.Size(64, 21)
		Me.r3state.TabIndex = 215
		Me.r2state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r2state.Items.AddRange(New Object() {"Normal", "Invert"})
		Me.r2state.Location = New System.Drawing.Point(232, 77)
		Me.r2state.Name = "r2state"
		Me.r2state.Size = New System.Drawing.Size(64, 21)
		Me.r2state.TabIndex = 211
		Me.r1state.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r1state.Items.AddRange(New Object() {"Normal", "Invert"})
		Me.r1state.Location = New System.Drawing.Point(232, 49)
		Me.r1state.Name = "r1state"
		Me.r1state.Size = New System.Drawing.Size(64, 21)
		Me.r1state.TabIndex = 207
		Me.r4h.Location = New System.Drawing.Point(100, 133)
		Me.r4h.MaxLength = 2
		Me.r4h.Name = "r4h"
		Me.r4h.Size = New System.Drawing.Size(52, 20)
		Me.r4h.TabIndex = 217
		Me.r3h.Location = New System.Drawing.Point(100, 105)
		Me.r3h.MaxLength = 2
		Me.r3h.Name = "r3h"
		Me.r3h.Size = New System.Drawing.Size(52, 20)
		Me.r3h.TabIndex = 213
		Me.r2h.Location = New System.Drawing.Point(100, 77)
		Me.r2h.MaxLength = 2
		Me.r2h.Name = "r2h"
		Me.r2h.Size = New System.Drawing.Size(52, 20)
		Me.r2h.TabIndex = 209
		Me.r1h.Location = New System.Drawing.Point(100, 49)
		Me.r1h.MaxLength = 2
		Me.r1h.Name = "r1h"
		Me.r1h.Size = New System.Drawing.Size(52, 20)
		Me.r1h.TabIndex = 205
		Me.r4delay.Location = New System.Drawing.Point(40, 133)
		Me.r4delay.MaxLength = 3
		Me.r4delay.Name = "r4delay"
		Me.r4delay.Size = New System.Drawing.Size(52, 20)
		Me.r4delay.TabIndex = 216
		Me.r3delay.Location = New System.Drawing.Point(40, 105)
		Me.r3delay.MaxLength = 3
		Me.r3delay.Name = "r3delay"
		Me.r3delay.Size = New System.Drawing.Size(52, 20)
		Me.r3delay.TabIndex = 212
		Me.r2delay.Location = New System.Drawing.Point(40, 77)
		Me.r2delay.MaxLength = 3
		Me.r2delay.Name = "r2delay"
		Me.r2delay.Size = New System.Drawing.Size(52, 20)
		Me.r2delay.TabIndex = 208
		Me.r1delay.Location = New System.Drawing.Point(40, 49)
		Me.r1delay.MaxLength = 3
		Me.r1delay.Name = "r1delay"
		Me.r1delay.Size = New System.Drawing.Size(52, 20)
		Me.r1delay.TabIndex = 204
		Me.Label28.Location = New System.Drawing.Point(-107, 131)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(107, 20)
		Me.Label28.TabIndex = 27
		Me.Label28.Text = "4"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label29.Location = New System.Drawing.Point(-107, 107)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(107, 20)
		Me.Label29.TabIndex = 26
		Me.Label29.Text = "3"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label30.Location = New System.Drawing.Point(-107, 83)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(107, 20)
		Me.Label30.TabIndex = 25
		Me.Label30.Text = "2"
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label31.Location = New System.Drawing.Point(-107, 59)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(107, 20)
		Me.Label31.TabIndex = 24
		Me.Label31.Text = "1"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.Location = New System.Drawing.Point(224, 33)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(72, 16)
		Me.Label32.TabIndex = 23
		Me.Label32.Text = "State"
		Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.Location = New System.Drawing.Point(92, 33)
		Me.Label33.Name = "Label33"
		Me.Label33.Size = New System.Drawing.Size(72, 16)
		Me.Label33.TabIndex = 22
		Me.Label33.Text = "Hysteresis%"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.Location = New System.Drawing.Point(48, 33)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(36, 16)
		Me.Label34.TabIndex = 21
		Me.Label34.Text = "Delay"
		Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.re.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.re.Location = New System.Drawing.Point(-107, 35)
		Me.re.Name = "re"
		Me.re.Size = New System.Drawing.Size(107, 20)
		Me.re.TabIndex = 20
		Me.re.Text = "Relay"
		Me.re.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label178.Location = New System.Drawing.Point(168, 33)
		Me.Label178.Name = "Label178"
		Me.Label178.Size = New System.Drawing.Size(44, 16)
		Me.Label178.TabIndex = 9
		Me.Label178.Text = " Hold"
		Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.r1hold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.r1hold.Items.AddRange(New Object() {"Off", "Last", "On"})
		Me.r1hold.Location = New System.Drawing.Point(160, 49)
		Me.r1hold.Name = "r1hold"
		Me.r1hold.Size = New System.Drawing.Size(64, 21)
		Me.r1hold.TabIndex = 206
		Me.setpointgroup.BackColor = System.Drawing.SystemColors.Control
		Me.setpointgroup.Controls.Add(Me.sp8v2)
		Me.setpointgroup.Controls.Add(Me.sp7v2)
		Me.setpointgroup.Controls.Add(Me.sp6v2)
		Me.setpointgroup.Controls.Add(Me.sp5v2)
		Me.setpointgroup.Controls.Add(Me.sp5_unit)
		Me.setpointgroup.Controls.Add(Me.sp8_unit)
		Me.setpointgroup.Controls.Add(Me.sp7_unit)
		Me.setpointgroup.Controls.Add(Me.sp6_unit)
		Me.setpointgroup.Controls.Add(Me.sp8error)
		Me.setpointgroup.Controls.Add(Me.sp7error)
		Me.setpointgroup.Controls.Add(Me.sp6error)
		Me.setpointgroup.Controls.Add(Me.sp5error)
		Me.setpointgroup.Controls.Add(Me.sp8r)
		Me.setpointgroup.Controls.Add(Me.sp7r)
		Me.setpointgroup.Controls.Add(Me.sp6r)
		Me.setpointgroup.Controls.Add(Me.sp5r)
		Me.setpointgroup.Controls.Add(Me.sp8v)
		Me.setpointgroup.Controls.Add(Me.sp7v)
		Me.setpointgroup.Controls.Add(Me.sp6v)
		Me.setpointgroup.Controls.Add(Me.sp5v)
		Me.setpointgroup.Controls.Add(Me.sp8tp)
		Me.setpointgroup.Controls.Add(Me.sp7tp)
		Me.setpointgroup.Controls.Add(Me.sp6tp)
		Me.setpointgroup.Controls.Add(Me.sp5tp)
		Me.setpointgroup.Controls.Add(Me.sp8sig)
		Me.setpointgroup.Controls.Add(Me.sp7sig)
		Me.setpointgroup.Controls.Add(Me.sp6sig)
		Me.setpointgroup.Controls.Add(Me.sp5sig)
		Me.setpointgroup.Controls.Add(Me.Label266)
		Me.setpointgroup.Controls.Add(Me.Label267)
		Me.setpointgroup.Controls.Add(Me.Label268)
		Me.setpointgroup.Controls.Add(Me.Label269)
		Me.setpointgroup.Controls.Add(Me.SPGet)
		Me.setpointgroup.Controls.Add(Me.SPSend)
		Me.setpointgroup.Controls.Add(Me.sp4v2)
		Me.setpointgroup.Controls.Add(Me.sp3v2)
		Me.setpointgroup.Controls.Add(Me.sp2v2)
		Me.setpointgroup.Controls.Add(Me.sp1v2)
		Me.setpointgroup.Controls.Add(Me.Label23)
		Me.setpointgroup.Controls.Add(Me.sp1_unit)
		Me.setpointgroup.Controls.Add(Me.sp4_unit)
		Me.setpointgroup.Controls.Add(Me.sp3_unit)
		Me.setpointgroup.Controls.Add(Me.sp2_unit)
		Me.setpointgroup.Controls.Add(Me.Label62)
		Me.setpointgroup.Controls.Add(Me.sp4error)
		Me.setpointgroup.Controls.Add(Me.sp3error)
		Me.setpointgroup.Controls.Add(Me.sp2error)
		Me.setpointgroup.Controls.Add(Me.sp1error)
		Me.setpointgroup.Controls.Add(Me.sp4r)
		Me.setpointgroup.Controls.Add(Me.sp3r)
		Me.setpointgroup.Controls.Add(Me.sp2r)
		Me.setpointgroup.Controls.Add(Me.sp1r)
		Me.setpointgroup.Controls.Add(Me.sp4v)
		Me.setpointgroup.Controls.Add(Me.sp3v)
		Me.setpointgroup.Controls.Add(Me.sp2v)
		Me.setpointgroup.Controls.Add(Me.sp1v)
		Me.setpointgroup.Controls.Add(Me.sp4tp)
		Me.setpointgroup.Controls.Add(Me.sp3tp)
		Me.setpointgroup.Controls.Add(Me.sp2tp)
		Me.setpointgroup.Controls.Add(Me.sp1tp)
		Me.setpointgroup.Controls.Add(Me.sp4sig)
		Me.setpointgroup.Controls.Add(Me.sp3sig)
		Me.setpointgroup.Controls.Add(Me.sp2sig)
		Me.setpointgroup.Controls.Add(Me.sp1sig)
		Me.setpointgroup.Controls.Add(Me.OV)
		Me.setpointgroup.Controls.Add(Me.relay)
		Me.setpointgroup.Controls.Add(Me.value)
		Me.setpointgroup.Controls.Add(Me.type)
		Me.setpointgroup.Controls.Add(Me.signal)
		Me.setpointgroup.Controls.Add(Me.r4)
		Me.setpointgroup.Controls.Add(Me.r3)
		Me.setpointgroup.Controls.Add(Me.r2)
		Me.setpointgroup.Controls.Add(Me.r1)
		Me.setpointgroup.Location = New System.Drawing.Point(16, 215)
		Me.setpointgroup.Name = "setpointgroup"
		Me.setpointgroup.Size = New System.Drawing.Size(592, 284)
		Me.setpointgroup.TabIndex = 1
		Me.setpointgroup.TabStop = False
		Me.setpointgroup.Text = "Setpoints"
		Me.sp8v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp8v2.Location = New System.Drawing.Point(392, 229)
		Me.sp8v2.MaxLength = 12
		Me.sp8v2.Name = "sp8v2"
		Me.sp8v2.Size = New System.Drawing.Size(72, 20)
		Me.sp8v2.TabIndex = 200
		Me.sp7v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp7v2.Location = New System.Drawing.Point(392, 203)
		Me.sp7v2.MaxLength = 12
		Me.sp7v2.Name = "sp7v2"
		Me.sp7v2.Size = New System.Drawing.Size(72, 20)
		Me.sp7v2.TabIndex = 193
		Me.sp6v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp6v2.Location = New System.Drawing.Point(392, 177)
		Me.sp6v2.MaxLength = 12
		Me.sp6v2.Name = "sp6v2"
		Me.sp6v2.Size = New System.Drawing.Size(72, 20)
		Me.sp6v2.TabIndex = 186
		Me.sp5v2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp5v2.Location = New System.Drawing.Point(392, 151)
		Me.sp5v2.MaxLength = 12
		Me.sp5v2.Name = "sp5v2"
		Me.sp5v2.Size = New System.Drawing.Size(72, 20)
		Me.sp5v2.TabIndex = 179
		Me.sp5_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp5_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
		Me.sp5_unit.Location = New System.Drawing.Point(472, 151)
		Me.sp5_unit.MaxDropDownItems = 15
		Me.sp5_unit.Name = "sp5_unit"
		Me.sp5_unit.Size = New System.Drawing.Size(56, 21)
		Me.sp5_unit.TabIndex = 180
		Me.sp8_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp8_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
		Me.sp8_unit.Location = New System.Drawing.Point(472, 229)
		Me.sp8_unit.MaxDropDownItems = 15
		Me.sp8_unit.Name = "sp8_unit"
		Me.sp8_unit.Size = New System.Drawing.Size(56, 21)
		Me.sp8_unit.TabIndex = 201
		Me.sp7_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp7_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
		Me.sp7_unit.Location = New System.Drawing.Point(472, 203)
		Me.sp7_unit.MaxDropDownItems = 15
		Me.sp7_unit.Name = "sp7_unit"
		Me.sp7_unit.Size = New System.Drawing.Size(56, 21)
		Me.sp7_unit.TabIndex = 194
		Me.sp6_unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp6_unit.Items.AddRange(New Object() {"micro", "milli", "unit", "kilo", "mega", "nano", "ppk", "ppm", "ppb", "ppt"})
		Me.sp6_unit.Location = New System.Drawing.Point(472, 177)
		Me.sp6_unit.MaxDropDownItems = 15
		Me.sp6_unit.Name = "sp6_unit"
		Me.sp6_unit.Size = New System.Drawing.Size(56, 21)
		Me.sp6_unit.TabIndex = 187
		Me.sp8error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp8error.Items.AddRange(New Object() {"No", "Yes"})
		Me.sp8error.Location = New System.Drawing.Point(232, 229)
		Me.sp8error.Name = "sp8error"
		Me.sp8error.Size = New System.Drawing.Size(72, 21)
		Me.sp8error.TabIndex = 198
		Me.sp7error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp7error.Items.AddRange(New Object() {"No", "Yes"})
		Me.sp7error.Location = New System.Drawing.Point(232, 203)
		Me.sp7error.Name = "sp7error"
		Me.sp7error.Size = New System.Drawing.Size(72, 21)
		Me.sp7error.TabIndex = 191
		Me.sp6error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp6error.Items.AddRange(New Object() {"No", "Yes"})
		Me.sp6error.Location = New System.Drawing.Point(232, 177)
		Me.sp6error.Name = "sp6error"
		Me.sp6error.Size = New System.Drawing.Size(72, 21)
		Me.sp6error.TabIndex = 184
		Me.sp5error.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp5error.Items.AddRange(New Object() {"No", "Yes"})
		Me.sp5error.Location = New System.Drawing.Point(232, 151)
		Me.sp5error.Name = "sp5error"
		Me.sp5error.Size = New System.Drawing.Size(72, 21)
		Me.sp5error.TabIndex = 177
		Me.sp8r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp8r.Items.AddRange(New Object() {"", "1", "2"})
		Me.sp8r.Location = New System.Drawing.Point(176, 229)
		Me.sp8r.Name = "sp8r"
		Me.sp8r.Size = New System.Drawing.Size(48, 21)
		Me.sp8r.TabIndex = 197
		Me.sp7r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp7r.Items.AddRange(New Object() {"", "1", "2"})
		Me.sp7r.Location = New System.Drawing.Point(176, 200)
		Me.sp7r.Name = "sp7r"
		Me.sp7r.Size = New System.Drawing.Size(48, 21)
		Me.sp7r.TabIndex = 190
		Me.sp6r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp6r.Items.AddRange(New Object() {"", "1", "2"})
		Me.sp6r.Location = New System.Drawing.Point(176, 176)
		Me.sp6r.Name = "sp6r"
		Me.sp6r.Size = New System.Drawing.Size(48, 21)
		Me.sp6r.TabIndex = 183
		Me.sp5r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp5r.Items.AddRange(New Object() {"", "1", "2"})
		Me.sp5r.Location = New System.Drawing.Point(176, 150)
		Me.sp5r.Name = "sp5r"
		Me.sp5r.Size = New System.Drawing.Size(49, 21)
		Me.sp5r.TabIndex = 176
		Me.sp8v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp8v.Location = New System.Drawing.Point(312, 229)
		Me.sp8v.MaxLength = 12
		Me.sp8v.Name = "sp8v"
		Me.sp8v.Size = New System.Drawing.Size(72, 20)
		Me.sp8v.TabIndex = 199
		Me.sp7v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp7v.Location = New System.Drawing.Point(312, 203)
		Me.sp7v.MaxLength = 12
		Me.sp7v.Name = "sp7v"
		Me.sp7v.Size = New System.Drawing.Size(72, 20)
		Me.sp7v.TabIndex = 192
		Me.sp6v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp6v.Location = New System.Drawing.Point(312, 177)
		Me.sp6v.MaxLength = 12
		Me.sp6v.Name = "sp6v"
		Me.sp6v.Size = New System.Drawing.Size(72, 20)
		Me.sp6v.TabIndex = 185
		Me.sp5v.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.sp5v.Location = New System.Drawing.Point(312, 151)
		Me.sp5v.MaxLength = 12
		Me.sp5v.Name = "sp5v"
		Me.sp5v.Size = New System.Drawing.Size(72, 20)
		Me.sp5v.TabIndex = 178
		Me.sp8tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp8tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
		Me.sp8tp.Location = New System.Drawing.Point(96, 229)
		Me.sp8tp.Name = "sp8tp"
		Me.sp8tp.Size = New System.Drawing.Size(72, 21)
		Me.sp8tp.TabIndex = 196
		Me.sp7tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp7tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
		Me.sp7tp.Location = New System.Drawing.Point(96, 203)
		Me.sp7tp.Name = "sp7tp"
		Me.sp7tp.Size = New System.Drawing.Size(72, 21)
		Me.sp7tp.TabIndex = 189
		Me.sp6tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp6tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
		Me.sp6tp.Location = New System.Drawing.Point(96, 177)
		Me.sp6tp.Name = "sp6tp"
		Me.sp6tp.Size = New System.Drawing.Size(72, 21)
		Me.sp6tp.TabIndex = 182
		Me.sp5tp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp5tp.Items.AddRange(New Object() {"Off", "High", "Low", "Outside", "Between"})
		Me.sp5tp.Location = New System.Drawing.Point(96, 151)
		Me.sp5tp.Name = "sp5tp"
		Me.sp5tp.Size = New System.Drawing.Size(72, 21)
		Me.sp5tp.TabIndex = 175
		Me.sp8sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp8sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
		Me.sp8sig.Location = New System.Drawing.Point(40, 229)
		Me.sp8sig.MaxDropDownItems = 10
		Me.sp8sig.Name = "sp8sig"
		Me.sp8sig.Size = New System.Drawing.Size(49, 21)
		Me.sp8sig.TabIndex = 195
		Me.sp7sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp7sig.Items.AddRange(New Object() {"", "A", "a", "B", "b", "C", "c", "D", "d"})
		Me.sp7sig.Location = New System.Drawing.Point(40, 203)
		Me.sp7sig.MaxDropDownItems = 10
		Me.sp7sig.Name = "sp7sig"
		Me.sp7sig.Size = New System.Drawing.Size(49, 21)
		Me.sp7sig.TabIndex = 188
		Me.sp6sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.sp6sig.Items.AddRange(New Object() {"", "a", "b", "c", "d"})
		Me.sp6sig.Location = New System.Drawing.Point(40, 177)
		Me.sp6sig.MaxDropDownItems = 10
		Me.sp6sig.Name = "sp6sig"
		Me.sp6sig.Size = New System.Drawing.Size(49, 21)
		Me.sp6sig.TabIndex = 181
		Me.sp5sig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
	End Sub
End Class
