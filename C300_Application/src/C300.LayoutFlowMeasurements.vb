Partial Public Class C300
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart10()
        Me.fca.TabIndex = 116
        '
        'fcm
        '
        Me.fcm.Location = New System.Drawing.Point(108, 80)
        Me.fcm.MaxLength = 9
        Me.fcm.Name = "fcm"
        Me.fcm.Size = New System.Drawing.Size(64, 20)
        Me.fcm.TabIndex = 115
        '
        'Label202
        '
        Me.Label202.Location = New System.Drawing.Point(8, 80)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(32, 16)
        Me.Label202.TabIndex = 36
        Me.Label202.Text = "CHC"
        '
        'Label190
        '
        Me.Label190.Location = New System.Drawing.Point(40, 16)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(72, 16)
        Me.Label190.TabIndex = 22
        Me.Label190.Text = "Sensor Type"
        '
        'fbexreset
        '
        Me.fbexreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fbexreset.Items.AddRange(New Object() {"DI 1", "DI 2"})
        Me.fbexreset.Location = New System.Drawing.Point(300, 56)
        Me.fbexreset.Name = "fbexreset"
        Me.fbexreset.Size = New System.Drawing.Size(56, 21)
        Me.fbexreset.TabIndex = 111
        '
        'fbpipe
        '
        Me.fbpipe.Location = New System.Drawing.Point(360, 56)
        Me.fbpipe.MaxLength = 10
        Me.fbpipe.Name = "fbpipe"
        Me.fbpipe.Size = New System.Drawing.Size(64, 20)
        Me.fbpipe.TabIndex = 112
        '
        'fba
        '
        Me.fba.Location = New System.Drawing.Point(176, 56)
        Me.fba.MaxLength = 9
        Me.fba.Name = "fba"
        Me.fba.Size = New System.Drawing.Size(64, 20)
        Me.fba.TabIndex = 109
        '
        'fbm
        '
        Me.fbm.Location = New System.Drawing.Point(108, 56)
        Me.fbm.MaxLength = 9
        Me.fbm.Name = "fbm"
        Me.fbm.Size = New System.Drawing.Size(64, 20)
        Me.fbm.TabIndex = 108
        '
        'Label191
        '
        Me.Label191.Location = New System.Drawing.Point(8, 56)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(32, 16)
        Me.Label191.TabIndex = 15
        Me.Label191.Text = "CHB"
        '
        'faexreset
        '
        Me.faexreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.faexreset.Items.AddRange(New Object() {"DI 1", "DI 2"})
        Me.faexreset.Location = New System.Drawing.Point(300, 32)
        Me.faexreset.Name = "faexreset"
        Me.faexreset.Size = New System.Drawing.Size(56, 21)
        Me.faexreset.TabIndex = 104
        '
        'fapipe
        '
        Me.fapipe.Location = New System.Drawing.Point(360, 32)
        Me.fapipe.MaxLength = 10
        Me.fapipe.Name = "fapipe"
        Me.fapipe.Size = New System.Drawing.Size(64, 20)
        Me.fapipe.TabIndex = 105
        '
        'faa
        '
        Me.faa.Location = New System.Drawing.Point(176, 32)
        Me.faa.MaxLength = 9
        Me.faa.Name = "faa"
        Me.faa.Size = New System.Drawing.Size(64, 20)
        Me.faa.TabIndex = 102
        '
        'fam
        '
        Me.fam.Location = New System.Drawing.Point(108, 32)
        Me.fam.MaxLength = 9
        Me.fam.Name = "fam"
        Me.fam.Size = New System.Drawing.Size(64, 20)
        Me.fam.TabIndex = 101
        '
        'fchannelget
        '
        Me.fchannelget.Location = New System.Drawing.Point(488, 98)
        Me.fchannelget.Name = "fchannelget"
        Me.fchannelget.Size = New System.Drawing.Size(40, 24)
        Me.fchannelget.TabIndex = 129
        Me.fchannelget.Text = "Get"
        '
        'fchannelsend
        '
        Me.fchannelsend.Location = New System.Drawing.Point(488, 32)
        Me.fchannelsend.Name = "fchannelsend"
        Me.fchannelsend.Size = New System.Drawing.Size(40, 24)
        Me.fchannelsend.TabIndex = 128
        Me.fchannelsend.Text = "Send"
        '
        'Label196
        '
        Me.Label196.Location = New System.Drawing.Point(176, 16)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(56, 16)
        Me.Label196.TabIndex = 2
        Me.Label196.Text = " A"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label197
        '
        Me.Label197.Location = New System.Drawing.Point(116, 16)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(48, 16)
        Me.Label197.TabIndex = 1
        Me.Label197.Text = "M"
        Me.Label197.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label198
        '
        Me.Label198.Location = New System.Drawing.Point(8, 32)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(32, 16)
        Me.Label198.TabIndex = 0
        Me.Label198.Text = "CHA"
        '
        'Label175
        '
        Me.Label175.Location = New System.Drawing.Point(368, 16)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(96, 16)
        Me.Label175.TabIndex = 2
        Me.Label175.Text = "Pipe ID"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label176
        '
        Me.Label176.Location = New System.Drawing.Point(244, 16)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(112, 16)
        Me.Label176.TabIndex = 4
        Me.Label176.Text = "Ext Reset     Source"
        '
        'Flow_Measurements
        '
        Me.Flow_Measurements.BackColor = System.Drawing.Color.White
        Me.Flow_Measurements.Controls.Add(Me.GroupBox5)
        Me.Flow_Measurements.Controls.Add(Me.GroupBox4)
        Me.Flow_Measurements.Controls.Add(Me.totalflow)
        Me.Flow_Measurements.Controls.Add(Me.flowmeasurements)
        Me.Flow_Measurements.Location = New System.Drawing.Point(4, 23)
        Me.Flow_Measurements.Name = "Flow_Measurements"
        Me.Flow_Measurements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Flow_Measurements.Size = New System.Drawing.Size(993, 542)
        Me.Flow_Measurements.TabIndex = 8
        Me.Flow_Measurements.Text = "Flow Measurements"
        Me.Flow_Measurements.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.fa4current)
        Me.GroupBox5.Controls.Add(Me.fa3current)
        Me.GroupBox5.Controls.Add(Me.fa3sig)
        Me.GroupBox5.Controls.Add(Me.fa4sig)
        Me.GroupBox5.Controls.Add(Me.Label360)
        Me.GroupBox5.Controls.Add(Me.Label361)
        Me.GroupBox5.Controls.Add(Me.Label362)
        Me.GroupBox5.Controls.Add(Me.fa2current)
        Me.GroupBox5.Controls.Add(Me.fa1current)
        Me.GroupBox5.Controls.Add(Me.Label365)
        Me.GroupBox5.Controls.Add(Me.Label366)
        Me.GroupBox5.Controls.Add(Me.Label369)
        Me.GroupBox5.Controls.Add(Me.Label370)
        Me.GroupBox5.Controls.Add(Me.fa1sig)
        Me.GroupBox5.Controls.Add(Me.fa2sig)
        Me.GroupBox5.Location = New System.Drawing.Point(552, 293)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(424, 240)
        Me.GroupBox5.TabIndex = 37
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Analog Output Status"
        '
        'fa4current
        '
        Me.fa4current.BackColor = System.Drawing.Color.White
        Me.fa4current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa4current.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa4current.Location = New System.Drawing.Point(152, 160)
        Me.fa4current.Name = "fa4current"
        Me.fa4current.Size = New System.Drawing.Size(232, 20)
        Me.fa4current.TabIndex = 49
        Me.fa4current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fa3current
        '
        Me.fa3current.BackColor = System.Drawing.Color.White
        Me.fa3current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa3current.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa3current.Location = New System.Drawing.Point(152, 128)
        Me.fa3current.Name = "fa3current"
        Me.fa3current.Size = New System.Drawing.Size(232, 20)
        Me.fa3current.TabIndex = 46
        Me.fa3current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fa3sig
        '
        Me.fa3sig.BackColor = System.Drawing.SystemColors.Window
        Me.fa3sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa3sig.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa3sig.Location = New System.Drawing.Point(80, 128)
        Me.fa3sig.Name = "fa3sig"
        Me.fa3sig.Size = New System.Drawing.Size(56, 21)
        Me.fa3sig.TabIndex = 50
        Me.fa3sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fa4sig
        '
        Me.fa4sig.BackColor = System.Drawing.SystemColors.Window
        Me.fa4sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa4sig.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa4sig.Location = New System.Drawing.Point(80, 160)
        Me.fa4sig.Name = "fa4sig"
        Me.fa4sig.Size = New System.Drawing.Size(56, 21)
        Me.fa4sig.TabIndex = 52
        Me.fa4sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label360
        '
        Me.Label360.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label360.Location = New System.Drawing.Point(32, 160)
        Me.Label360.Name = "Label360"
        Me.Label360.Size = New System.Drawing.Size(32, 20)
        Me.Label360.TabIndex = 45
        Me.Label360.Text = "4"
        Me.Label360.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label361
        '
        Me.Label361.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label361.Location = New System.Drawing.Point(32, 128)
        Me.Label361.Name = "Label361"
        Me.Label361.Size = New System.Drawing.Size(32, 20)
        Me.Label361.TabIndex = 44
        Me.Label361.Text = "3"
        Me.Label361.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label362
        '
        Me.Label362.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label362.Location = New System.Drawing.Point(152, 40)
        Me.Label362.Name = "Label362"
        Me.Label362.Size = New System.Drawing.Size(232, 20)
        Me.Label362.TabIndex = 43
        Me.Label362.Text = "Output"
        Me.Label362.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fa2current
        '
        Me.fa2current.BackColor = System.Drawing.Color.White
        Me.fa2current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa2current.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa2current.Location = New System.Drawing.Point(152, 96)
        Me.fa2current.Name = "fa2current"
        Me.fa2current.Size = New System.Drawing.Size(232, 20)
        Me.fa2current.TabIndex = 37
        Me.fa2current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fa1current
        '
        Me.fa1current.BackColor = System.Drawing.Color.White
        Me.fa1current.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa1current.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa1current.Location = New System.Drawing.Point(152, 64)
        Me.fa1current.Name = "fa1current"
        Me.fa1current.Size = New System.Drawing.Size(232, 20)
        Me.fa1current.TabIndex = 35
        Me.fa1current.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label365
        '
        Me.Label365.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label365.Location = New System.Drawing.Point(32, 96)
        Me.Label365.Name = "Label365"
        Me.Label365.Size = New System.Drawing.Size(32, 20)
        Me.Label365.TabIndex = 34
        Me.Label365.Text = "2"
        Me.Label365.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label366
        '
        Me.Label366.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label366.Location = New System.Drawing.Point(32, 64)
        Me.Label366.Name = "Label366"
        Me.Label366.Size = New System.Drawing.Size(32, 20)
        Me.Label366.TabIndex = 33
        Me.Label366.Text = "1"
        Me.Label366.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label369
        '
        Me.Label369.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label369.Location = New System.Drawing.Point(80, 40)
        Me.Label369.Name = "Label369"
        Me.Label369.Size = New System.Drawing.Size(56, 20)
        Me.Label369.TabIndex = 30
        Me.Label369.Text = "Signal"
        Me.Label369.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label370
        '
        Me.Label370.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label370.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label370.Location = New System.Drawing.Point(24, 40)
        Me.Label370.Name = "Label370"
        Me.Label370.Size = New System.Drawing.Size(56, 20)
        Me.Label370.TabIndex = 29
        Me.Label370.Text = "Aout"
        Me.Label370.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fa1sig
        '
        Me.fa1sig.BackColor = System.Drawing.SystemColors.Window
        Me.fa1sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa1sig.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa1sig.Location = New System.Drawing.Point(80, 64)
        Me.fa1sig.Name = "fa1sig"
        Me.fa1sig.Size = New System.Drawing.Size(56, 21)
        Me.fa1sig.TabIndex = 38
        Me.fa1sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fa2sig
        '
        Me.fa2sig.BackColor = System.Drawing.SystemColors.Window
        Me.fa2sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fa2sig.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fa2sig.Location = New System.Drawing.Point(80, 96)
        Me.fa2sig.Name = "fa2sig"
        Me.fa2sig.Size = New System.Drawing.Size(56, 21)
        Me.fa2sig.TabIndex = 41
        Me.fa2sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Label410)
        Me.GroupBox4.Controls.Add(Me.Label411)
        Me.GroupBox4.Controls.Add(Me.Label412)
        Me.GroupBox4.Controls.Add(Me.Label413)
        Me.GroupBox4.Controls.Add(Me.Label405)
        Me.GroupBox4.Controls.Add(Me.Label406)
        Me.GroupBox4.Controls.Add(Me.Label407)
        Me.GroupBox4.Controls.Add(Me.Label408)
        Me.GroupBox4.Controls.Add(Me.Label409)
        Me.GroupBox4.Controls.Add(Me.fsp8rs)
        Me.GroupBox4.Controls.Add(Me.fsp7rs)
        Me.GroupBox4.Controls.Add(Me.fsp6rs)
        Me.GroupBox4.Controls.Add(Me.fsp5rs)
        Me.GroupBox4.Controls.Add(Me.fsp5sig)
        Me.GroupBox4.Controls.Add(Me.fsp8sig)
        Me.GroupBox4.Controls.Add(Me.fsp6sig)
        Me.GroupBox4.Controls.Add(Me.fsp7sig)
        Me.GroupBox4.Controls.Add(Me.fsp5type)
        Me.GroupBox4.Controls.Add(Me.fsp6type)
        Me.GroupBox4.Controls.Add(Me.fsp7type)
        Me.GroupBox4.Controls.Add(Me.fsp8type)
        Me.GroupBox4.Controls.Add(Me.fsp5status)
        Me.GroupBox4.Controls.Add(Me.fsp6status)
        Me.GroupBox4.Controls.Add(Me.fsp7status)
        Me.GroupBox4.Controls.Add(Me.fsp8status)
        Me.GroupBox4.Controls.Add(Me.fsp5relay)
        Me.GroupBox4.Controls.Add(Me.fsp6relay)
        Me.GroupBox4.Controls.Add(Me.fsp7relay)
        Me.GroupBox4.Controls.Add(Me.fsp8relay)
        Me.GroupBox4.Controls.Add(Me.Label252)
        Me.GroupBox4.Controls.Add(Me.Label253)
        Me.GroupBox4.Controls.Add(Me.fsp4rs)
        Me.GroupBox4.Controls.Add(Me.fsp3rs)
        Me.GroupBox4.Controls.Add(Me.fsp2rs)
        Me.GroupBox4.Controls.Add(Me.fsp1rs)
        Me.GroupBox4.Controls.Add(Me.Label277)
        Me.GroupBox4.Controls.Add(Me.Label305)
        Me.GroupBox4.Controls.Add(Me.Label306)
        Me.GroupBox4.Controls.Add(Me.Label307)
        Me.GroupBox4.Controls.Add(Me.Label308)
        Me.GroupBox4.Controls.Add(Me.Label309)
        Me.GroupBox4.Controls.Add(Me.Label310)
        Me.GroupBox4.Controls.Add(Me.Label311)
        Me.GroupBox4.Controls.Add(Me.fsp1sig)
        Me.GroupBox4.Controls.Add(Me.fsp4sig)
        Me.GroupBox4.Controls.Add(Me.fsp2sig)
        Me.GroupBox4.Controls.Add(Me.fsp3sig)
        Me.GroupBox4.Controls.Add(Me.fsp1type)
        Me.GroupBox4.Controls.Add(Me.fsp2type)
        Me.GroupBox4.Controls.Add(Me.fsp3type)
        Me.GroupBox4.Controls.Add(Me.fsp4type)
        Me.GroupBox4.Controls.Add(Me.fsp1status)
        Me.GroupBox4.Controls.Add(Me.fsp2status)
        Me.GroupBox4.Controls.Add(Me.fsp3status)
        Me.GroupBox4.Controls.Add(Me.fsp4status)
        Me.GroupBox4.Controls.Add(Me.fsp1relay)
        Me.GroupBox4.Controls.Add(Me.fsp2relay)
        Me.GroupBox4.Controls.Add(Me.fsp3relay)
        Me.GroupBox4.Controls.Add(Me.fsp4relay)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(16, 294)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(512, 240)
        Me.GroupBox4.TabIndex = 36
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Setpoint/Relay Status"
        '
        'Label410
        '
        Me.Label410.Location = New System.Drawing.Point(8, 208)
        Me.Label410.Name = "Label410"
        Me.Label410.Size = New System.Drawing.Size(32, 20)
        Me.Label410.TabIndex = 113
        Me.Label410.Text = "8"
        Me.Label410.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label411
        '
        Me.Label411.Location = New System.Drawing.Point(8, 184)
        Me.Label411.Name = "Label411"
        Me.Label411.Size = New System.Drawing.Size(32, 20)
        Me.Label411.TabIndex = 112
        Me.Label411.Text = "7"
        Me.Label411.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label412
        '
        Me.Label412.Location = New System.Drawing.Point(8, 160)
        Me.Label412.Name = "Label412"
        Me.Label412.Size = New System.Drawing.Size(32, 20)
        Me.Label412.TabIndex = 111
        Me.Label412.Text = "6"
        Me.Label412.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label413
        '
        Me.Label413.Location = New System.Drawing.Point(8, 136)
        Me.Label413.Name = "Label413"
        Me.Label413.Size = New System.Drawing.Size(32, 20)
        Me.Label413.TabIndex = 110
        Me.Label413.Text = "5"
        Me.Label413.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label405
        '
        Me.Label405.Location = New System.Drawing.Point(8, 113)
        Me.Label405.Name = "Label405"
        Me.Label405.Size = New System.Drawing.Size(32, 20)
        Me.Label405.TabIndex = 109
        Me.Label405.Text = "4"
        Me.Label405.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label406
        '
        Me.Label406.Location = New System.Drawing.Point(8, 89)
        Me.Label406.Name = "Label406"
        Me.Label406.Size = New System.Drawing.Size(32, 20)
        Me.Label406.TabIndex = 108
        Me.Label406.Text = "3"
        Me.Label406.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label407
        '
        Me.Label407.Location = New System.Drawing.Point(8, 65)
        Me.Label407.Name = "Label407"
        Me.Label407.Size = New System.Drawing.Size(32, 20)
        Me.Label407.TabIndex = 107
        Me.Label407.Text = "2"
        Me.Label407.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label408
        '
        Me.Label408.Location = New System.Drawing.Point(8, 40)
        Me.Label408.Name = "Label408"
        Me.Label408.Size = New System.Drawing.Size(32, 20)
        Me.Label408.TabIndex = 106
        Me.Label408.Text = "1"
        Me.Label408.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label409
        '
        Me.Label409.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label409.Location = New System.Drawing.Point(8, 16)
        Me.Label409.Name = "Label409"
        Me.Label409.Size = New System.Drawing.Size(40, 20)
        Me.Label409.TabIndex = 105
        Me.Label409.Text = "SP"
        Me.Label409.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp8rs
        '
        Me.fsp8rs.BackColor = System.Drawing.Color.White
        Me.fsp8rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp8rs.Location = New System.Drawing.Point(368, 208)
        Me.fsp8rs.Name = "fsp8rs"
        Me.fsp8rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp8rs.TabIndex = 104
        Me.fsp8rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp7rs
        '
        Me.fsp7rs.BackColor = System.Drawing.Color.White
        Me.fsp7rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp7rs.Location = New System.Drawing.Point(368, 184)
        Me.fsp7rs.Name = "fsp7rs"
        Me.fsp7rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp7rs.TabIndex = 103
        Me.fsp7rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp6rs
        '
        Me.fsp6rs.BackColor = System.Drawing.Color.White
        Me.fsp6rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp6rs.Location = New System.Drawing.Point(368, 160)
        Me.fsp6rs.Name = "fsp6rs"
        Me.fsp6rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp6rs.TabIndex = 102
        Me.fsp6rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp5rs
        '
        Me.fsp5rs.BackColor = System.Drawing.Color.White
        Me.fsp5rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp5rs.Location = New System.Drawing.Point(368, 136)
        Me.fsp5rs.Name = "fsp5rs"
        Me.fsp5rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp5rs.TabIndex = 101
        Me.fsp5rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp5sig
        '
        Me.fsp5sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp5sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp5sig.Location = New System.Drawing.Point(48, 136)
        Me.fsp5sig.Name = "fsp5sig"
        Me.fsp5sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp5sig.TabIndex = 77
        Me.fsp5sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp8sig
        '
        Me.fsp8sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp8sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp8sig.Location = New System.Drawing.Point(48, 208)
        Me.fsp8sig.Name = "fsp8sig"
        Me.fsp8sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp8sig.TabIndex = 96
        Me.fsp8sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp6sig
        '
        Me.fsp6sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp6sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp6sig.Location = New System.Drawing.Point(48, 160)
        Me.fsp6sig.Name = "fsp6sig"
        Me.fsp6sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp6sig.TabIndex = 83
        Me.fsp6sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp7sig
        '
        Me.fsp7sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp7sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp7sig.Location = New System.Drawing.Point(48, 184)
        Me.fsp7sig.Name = "fsp7sig"
        Me.fsp7sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp7sig.TabIndex = 91
        Me.fsp7sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp5type
        '
        Me.fsp5type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp5type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp5type.Location = New System.Drawing.Point(104, 136)
        Me.fsp5type.Name = "fsp5type"
        Me.fsp5type.Size = New System.Drawing.Size(80, 21)
        Me.fsp5type.TabIndex = 79
        Me.fsp5type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp6type
        '
        Me.fsp6type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp6type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp6type.Location = New System.Drawing.Point(104, 160)
        Me.fsp6type.Name = "fsp6type"
        Me.fsp6type.Size = New System.Drawing.Size(80, 21)
        Me.fsp6type.TabIndex = 84
        Me.fsp6type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp7type
        '
        Me.fsp7type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp7type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp7type.Location = New System.Drawing.Point(104, 184)
        Me.fsp7type.Name = "fsp7type"
        Me.fsp7type.Size = New System.Drawing.Size(80, 21)
        Me.fsp7type.TabIndex = 90
        Me.fsp7type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp8type
        '
        Me.fsp8type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp8type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp8type.Location = New System.Drawing.Point(104, 208)
        Me.fsp8type.Name = "fsp8type"
        Me.fsp8type.Size = New System.Drawing.Size(80, 21)
        Me.fsp8type.TabIndex = 95
        Me.fsp8type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp5status
        '
        Me.fsp5status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp5status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp5status.Location = New System.Drawing.Point(192, 136)
        Me.fsp5status.Name = "fsp5status"
        Me.fsp5status.Size = New System.Drawing.Size(80, 21)
        Me.fsp5status.TabIndex = 97
        Me.fsp5status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp6status
        '
        Me.fsp6status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp6status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp6status.Location = New System.Drawing.Point(192, 160)
        Me.fsp6status.Name = "fsp6status"
        Me.fsp6status.Size = New System.Drawing.Size(80, 21)
        Me.fsp6status.TabIndex = 98
        Me.fsp6status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp7status
        '
        Me.fsp7status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp7status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp7status.Location = New System.Drawing.Point(192, 184)
        Me.fsp7status.Name = "fsp7status"
        Me.fsp7status.Size = New System.Drawing.Size(80, 21)
        Me.fsp7status.TabIndex = 99
        Me.fsp7status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp8status
        '
        Me.fsp8status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp8status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp8status.Location = New System.Drawing.Point(192, 208)
        Me.fsp8status.Name = "fsp8status"
        Me.fsp8status.Size = New System.Drawing.Size(80, 21)
        Me.fsp8status.TabIndex = 100
        Me.fsp8status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp5relay
        '
        Me.fsp5relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp5relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp5relay.Location = New System.Drawing.Point(280, 136)
        Me.fsp5relay.Name = "fsp5relay"
        Me.fsp5relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp5relay.TabIndex = 81
        Me.fsp5relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp6relay
        '
        Me.fsp6relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp6relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp6relay.Location = New System.Drawing.Point(280, 160)
        Me.fsp6relay.Name = "fsp6relay"
        Me.fsp6relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp6relay.TabIndex = 86
        Me.fsp6relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp7relay
        '
        Me.fsp7relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp7relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp7relay.Location = New System.Drawing.Point(280, 184)
        Me.fsp7relay.Name = "fsp7relay"
        Me.fsp7relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp7relay.TabIndex = 87
        Me.fsp7relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp8relay
        '
        Me.fsp8relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp8relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp8relay.Location = New System.Drawing.Point(280, 208)
        Me.fsp8relay.Name = "fsp8relay"
        Me.fsp8relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp8relay.TabIndex = 93
        Me.fsp8relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label252
        '
        Me.Label252.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.Location = New System.Drawing.Point(368, 16)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(112, 20)
        Me.Label252.TabIndex = 75
        Me.Label252.Text = "Relay Status"
        Me.Label252.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label253
        '
        Me.Label253.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label253.Location = New System.Drawing.Point(192, 16)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(80, 20)
        Me.Label253.TabIndex = 74
        Me.Label253.Text = "SP State"
        Me.Label253.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp4rs
        '
        Me.fsp4rs.BackColor = System.Drawing.Color.White
        Me.fsp4rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp4rs.Location = New System.Drawing.Point(368, 112)
        Me.fsp4rs.Name = "fsp4rs"
        Me.fsp4rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp4rs.TabIndex = 73
        Me.fsp4rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp3rs
        '
        Me.fsp3rs.BackColor = System.Drawing.Color.White
        Me.fsp3rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp3rs.Location = New System.Drawing.Point(368, 88)
        Me.fsp3rs.Name = "fsp3rs"
        Me.fsp3rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp3rs.TabIndex = 72
        Me.fsp3rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp2rs
        '
        Me.fsp2rs.BackColor = System.Drawing.Color.White
        Me.fsp2rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp2rs.Location = New System.Drawing.Point(368, 64)
        Me.fsp2rs.Name = "fsp2rs"
        Me.fsp2rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp2rs.TabIndex = 71
        Me.fsp2rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp1rs
        '
        Me.fsp1rs.BackColor = System.Drawing.Color.White
        Me.fsp1rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp1rs.Location = New System.Drawing.Point(368, 40)
        Me.fsp1rs.Name = "fsp1rs"
        Me.fsp1rs.Size = New System.Drawing.Size(120, 21)
        Me.fsp1rs.TabIndex = 70
        Me.fsp1rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label277
        '
        Me.Label277.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label277.Location = New System.Drawing.Point(288, 16)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(64, 20)
        Me.Label277.TabIndex = 45
        Me.Label277.Text = "Relay"
        Me.Label277.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label305
        '
        Me.Label305.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.Location = New System.Drawing.Point(112, 16)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(52, 20)
        Me.Label305.TabIndex = 43
        Me.Label305.Text = "Type"
        Me.Label305.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label306
        '
        Me.Label306.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label306.Location = New System.Drawing.Point(48, 16)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(56, 20)
        Me.Label306.TabIndex = 42
        Me.Label306.Text = "Signal"
        Me.Label306.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label307
        '
        Me.Label307.Location = New System.Drawing.Point(-40, 128)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(40, 20)
        Me.Label307.TabIndex = 41
        Me.Label307.Text = "4"
        Me.Label307.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label308
        '
        Me.Label308.Location = New System.Drawing.Point(-40, 104)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(40, 20)
        Me.Label308.TabIndex = 40
        Me.Label308.Text = "3"
        Me.Label308.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label309
        '
        Me.Label309.Location = New System.Drawing.Point(-40, 72)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(40, 20)
        Me.Label309.TabIndex = 39
        Me.Label309.Text = "2"
        Me.Label309.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label310
        '
        Me.Label310.Location = New System.Drawing.Point(-40, 40)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(40, 20)
        Me.Label310.TabIndex = 38
        Me.Label310.Text = "1"
        Me.Label310.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label311
        '
        Me.Label311.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.Location = New System.Drawing.Point(-40, 16)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(40, 20)
        Me.Label311.TabIndex = 37
        Me.Label311.Text = "SP"
        Me.Label311.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp1sig
        '
        Me.fsp1sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp1sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp1sig.Location = New System.Drawing.Point(48, 40)
        Me.fsp1sig.Name = "fsp1sig"
        Me.fsp1sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp1sig.TabIndex = 46
        Me.fsp1sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp4sig
        '
        Me.fsp4sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp4sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp4sig.Location = New System.Drawing.Point(48, 112)
        Me.fsp4sig.Name = "fsp4sig"
        Me.fsp4sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp4sig.TabIndex = 65
        Me.fsp4sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp2sig
        '
        Me.fsp2sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp2sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp2sig.Location = New System.Drawing.Point(48, 64)
        Me.fsp2sig.Name = "fsp2sig"
        Me.fsp2sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp2sig.TabIndex = 52
        Me.fsp2sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp3sig
        '
        Me.fsp3sig.BackColor = System.Drawing.SystemColors.Window
        Me.fsp3sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp3sig.Location = New System.Drawing.Point(48, 88)
        Me.fsp3sig.Name = "fsp3sig"
        Me.fsp3sig.Size = New System.Drawing.Size(49, 21)
        Me.fsp3sig.TabIndex = 60
        Me.fsp3sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp1type
        '
        Me.fsp1type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp1type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp1type.Location = New System.Drawing.Point(104, 40)
        Me.fsp1type.Name = "fsp1type"
        Me.fsp1type.Size = New System.Drawing.Size(80, 21)
        Me.fsp1type.TabIndex = 48
        Me.fsp1type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp2type
        '
        Me.fsp2type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp2type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp2type.Location = New System.Drawing.Point(104, 64)
        Me.fsp2type.Name = "fsp2type"
        Me.fsp2type.Size = New System.Drawing.Size(80, 21)
        Me.fsp2type.TabIndex = 53
        Me.fsp2type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp3type
        '
        Me.fsp3type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp3type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp3type.Location = New System.Drawing.Point(104, 88)
        Me.fsp3type.Name = "fsp3type"
        Me.fsp3type.Size = New System.Drawing.Size(80, 21)
        Me.fsp3type.TabIndex = 59
        Me.fsp3type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp4type
        '
        Me.fsp4type.BackColor = System.Drawing.SystemColors.Window
        Me.fsp4type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp4type.Location = New System.Drawing.Point(104, 112)
        Me.fsp4type.Name = "fsp4type"
        Me.fsp4type.Size = New System.Drawing.Size(80, 21)
        Me.fsp4type.TabIndex = 64
        Me.fsp4type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp1status
        '
        Me.fsp1status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp1status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp1status.Location = New System.Drawing.Point(192, 40)
        Me.fsp1status.Name = "fsp1status"
        Me.fsp1status.Size = New System.Drawing.Size(80, 21)
        Me.fsp1status.TabIndex = 66
        Me.fsp1status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp2status
        '
        Me.fsp2status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp2status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp2status.Location = New System.Drawing.Point(192, 64)
        Me.fsp2status.Name = "fsp2status"
        Me.fsp2status.Size = New System.Drawing.Size(80, 21)
        Me.fsp2status.TabIndex = 67
        Me.fsp2status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp3status
        '
        Me.fsp3status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp3status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp3status.Location = New System.Drawing.Point(192, 88)
        Me.fsp3status.Name = "fsp3status"
        Me.fsp3status.Size = New System.Drawing.Size(80, 21)
        Me.fsp3status.TabIndex = 68
        Me.fsp3status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp4status
        '
        Me.fsp4status.BackColor = System.Drawing.SystemColors.Window
        Me.fsp4status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp4status.Location = New System.Drawing.Point(192, 112)
        Me.fsp4status.Name = "fsp4status"
        Me.fsp4status.Size = New System.Drawing.Size(80, 21)
        Me.fsp4status.TabIndex = 69
        Me.fsp4status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp1relay
        '
        Me.fsp1relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp1relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp1relay.Location = New System.Drawing.Point(280, 40)
        Me.fsp1relay.Name = "fsp1relay"
        Me.fsp1relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp1relay.TabIndex = 50
        Me.fsp1relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp2relay
        '
        Me.fsp2relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp2relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp2relay.Location = New System.Drawing.Point(280, 64)
        Me.fsp2relay.Name = "fsp2relay"
        Me.fsp2relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp2relay.TabIndex = 55
        Me.fsp2relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp3relay
        '
        Me.fsp3relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp3relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp3relay.Location = New System.Drawing.Point(280, 88)
        Me.fsp3relay.Name = "fsp3relay"
        Me.fsp3relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp3relay.TabIndex = 56
        Me.fsp3relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fsp4relay
        '
        Me.fsp4relay.BackColor = System.Drawing.SystemColors.Window
        Me.fsp4relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.fsp4relay.Location = New System.Drawing.Point(280, 112)
        Me.fsp4relay.Name = "fsp4relay"
        Me.fsp4relay.Size = New System.Drawing.Size(80, 21)
        Me.fsp4relay.TabIndex = 62
        Me.fsp4relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'totalflow
        '
        Me.totalflow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.totalflow.Controls.Add(Me.chdtotal)
        Me.totalflow.Controls.Add(Me.chctotal)
        Me.totalflow.Controls.Add(Me.chbtotal)
        Me.totalflow.Controls.Add(Me.chatotal)
        Me.totalflow.Controls.Add(Me.Label292)
        Me.totalflow.Controls.Add(Me.Label293)
        Me.totalflow.Controls.Add(Me.Label294)
        Me.totalflow.Controls.Add(Me.Label295)
        Me.totalflow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totalflow.Location = New System.Drawing.Point(24, 6)
        Me.totalflow.Name = "totalflow"
        Me.totalflow.Size = New System.Drawing.Size(504, 280)
        Me.totalflow.TabIndex = 35
        Me.totalflow.TabStop = False
        Me.totalflow.Text = "Total Flows"
        '
        'chdtotal
        '
        Me.chdtotal.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chdtotal.Location = New System.Drawing.Point(128, 231)
        Me.chdtotal.Name = "chdtotal"
        Me.chdtotal.Size = New System.Drawing.Size(352, 48)
        Me.chdtotal.TabIndex = 24
        Me.chdtotal.Text = "0.00"
        Me.chdtotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chctotal
        '
        Me.chctotal.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chctotal.Location = New System.Drawing.Point(128, 162)
        Me.chctotal.Name = "chctotal"
        Me.chctotal.Size = New System.Drawing.Size(352, 48)
        Me.chctotal.TabIndex = 23
        Me.chctotal.Text = "0.00"
        Me.chctotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chbtotal
        '
        Me.chbtotal.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbtotal.Location = New System.Drawing.Point(128, 93)
        Me.chbtotal.Name = "chbtotal"
        Me.chbtotal.Size = New System.Drawing.Size(352, 48)
        Me.chbtotal.TabIndex = 22
        Me.chbtotal.Text = "0.00"
        Me.chbtotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chatotal
        '
        Me.chatotal.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chatotal.Location = New System.Drawing.Point(128, 24)
        Me.chatotal.Name = "chatotal"
        Me.chatotal.Size = New System.Drawing.Size(352, 48)
        Me.chatotal.TabIndex = 21
        Me.chatotal.Text = "0.00"
        Me.chatotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label292
        '
        Me.Label292.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label292.Location = New System.Drawing.Point(16, 232)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(112, 48)
        Me.Label292.TabIndex = 12
        Me.Label292.Text = "CHD:"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label293
        '
        Me.Label293.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label293.Location = New System.Drawing.Point(16, 162)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(112, 48)
        Me.Label293.TabIndex = 11
        Me.Label293.Text = "CHC:"
        Me.Label293.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label294
        '
        Me.Label294.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label294.Location = New System.Drawing.Point(16, 93)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(112, 48)
        Me.Label294.TabIndex = 10
        Me.Label294.Text = "CHB:"
        Me.Label294.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label295
        '
        Me.Label295.Font = New System.Drawing.Font("Arial", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label295.Location = New System.Drawing.Point(16, 24)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(112, 48)
        Me.Label295.TabIndex = 9
        Me.Label295.Text = "CHA:"
        Me.Label295.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'flowmeasurements
        '
        Me.flowmeasurements.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.flowmeasurements.Controls.Add(Me.dsmeasurement)
        Me.flowmeasurements.Controls.Add(Me.csmeasurement)
        Me.flowmeasurements.Controls.Add(Me.bsmeasurement)
        Me.flowmeasurements.Controls.Add(Me.asmeasurement)
        Me.flowmeasurements.Controls.Add(Me.Label284)
        Me.flowmeasurements.Controls.Add(Me.Label285)
        Me.flowmeasurements.Controls.Add(Me.Label286)
        Me.flowmeasurements.Controls.Add(Me.Label287)
        Me.flowmeasurements.Controls.Add(Me.dpmeasurement)
        Me.flowmeasurements.Controls.Add(Me.cpmeasurement)
        Me.flowmeasurements.Controls.Add(Me.bpmeasurement)
        Me.flowmeasurements.Controls.Add(Me.apmeasurement)
        Me.flowmeasurements.Controls.Add(Me.Label288)
        Me.flowmeasurements.Controls.Add(Me.Label289)
        Me.flowmeasurements.Controls.Add(Me.Label290)
        Me.flowmeasurements.Controls.Add(Me.Label291)
        Me.flowmeasurements.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flowmeasurements.Location = New System.Drawing.Point(552, 6)
        Me.flowmeasurements.Name = "flowmeasurements"
        Me.flowmeasurements.Size = New System.Drawing.Size(424, 280)
    End Sub

#End Region

End Class
