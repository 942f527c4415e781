Partial Public Class C300
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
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
        Me.Measurements.Controls.Add(Me.ChBSensorGroup)
        Me.Measurements.Controls.Add(Me.ChASensorGroup)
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
        'ChBSensorGroup
        '
        Me.ChBSensorGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ChBSensorGroup.Controls.Add(Me.bSerialNumber)
        Me.ChBSensorGroup.Controls.Add(Me.bPartNumber)
        Me.ChBSensorGroup.Controls.Add(Me.bSensorType)
        Me.ChBSensorGroup.Controls.Add(Me.Label91)
        Me.ChBSensorGroup.Controls.Add(Me.Label93)
        Me.ChBSensorGroup.Controls.Add(Me.Label94)
        Me.ChBSensorGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChBSensorGroup.Location = New System.Drawing.Point(608, 190)
        Me.ChBSensorGroup.Name = "ChBSensorGroup"
        Me.ChBSensorGroup.Size = New System.Drawing.Size(356, 148)
        Me.ChBSensorGroup.TabIndex = 75
        Me.ChBSensorGroup.TabStop = False
        Me.ChBSensorGroup.Text = "Channel B ISM Sensor Information"
        '
        'bSerialNumber
        '
        Me.bSerialNumber.BackColor = System.Drawing.SystemColors.Control
        Me.bSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSerialNumber.Location = New System.Drawing.Point(184, 96)
        Me.bSerialNumber.Name = "bSerialNumber"
        Me.bSerialNumber.ReadOnly = True
        Me.bSerialNumber.Size = New System.Drawing.Size(148, 26)
        Me.bSerialNumber.TabIndex = 39
        '
        'bPartNumber
        '
        Me.bPartNumber.BackColor = System.Drawing.SystemColors.Control
        Me.bPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPartNumber.Location = New System.Drawing.Point(184, 62)
        Me.bPartNumber.Name = "bPartNumber"
        Me.bPartNumber.ReadOnly = True
        Me.bPartNumber.Size = New System.Drawing.Size(148, 26)
        Me.bPartNumber.TabIndex = 38
        '
        'bSensorType
        '
        Me.bSensorType.BackColor = System.Drawing.SystemColors.Control
        Me.bSensorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSensorType.Location = New System.Drawing.Point(184, 28)
        Me.bSensorType.Name = "bSensorType"
        Me.bSensorType.ReadOnly = True
        Me.bSensorType.Size = New System.Drawing.Size(148, 26)
        Me.bSensorType.TabIndex = 37
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(18, 68)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(98, 20)
        Me.Label91.TabIndex = 2
        Me.Label91.Text = "Part Number"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(18, 102)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(109, 20)
        Me.Label93.TabIndex = 1
        Me.Label93.Text = "Serial Number"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(18, 34)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(98, 20)
        Me.Label94.TabIndex = 0
        Me.Label94.Text = "Sensor Type"
        '
        'ChASensorGroup
        '
        Me.ChASensorGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ChASensorGroup.Controls.Add(Me.aSerialNumber)
        Me.ChASensorGroup.Controls.Add(Me.aPartNumber)
        Me.ChASensorGroup.Controls.Add(Me.aSensorType)
        Me.ChASensorGroup.Controls.Add(Me.Label84)
        Me.ChASensorGroup.Controls.Add(Me.Label83)
        Me.ChASensorGroup.Controls.Add(Me.Label90)
        Me.ChASensorGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChASensorGroup.Location = New System.Drawing.Point(608, 35)
        Me.ChASensorGroup.Name = "ChASensorGroup"
        Me.ChASensorGroup.Size = New System.Drawing.Size(356, 148)
        Me.ChASensorGroup.TabIndex = 74
        Me.ChASensorGroup.TabStop = False
        Me.ChASensorGroup.Text = "Channel A ISM Sensor Information"
        '
        'aSerialNumber
        '
        Me.aSerialNumber.BackColor = System.Drawing.SystemColors.Control
        Me.aSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aSerialNumber.Location = New System.Drawing.Point(184, 95)
        Me.aSerialNumber.Name = "aSerialNumber"
        Me.aSerialNumber.ReadOnly = True
        Me.aSerialNumber.Size = New System.Drawing.Size(148, 26)
        Me.aSerialNumber.TabIndex = 36
        '
        'aPartNumber
        '
        Me.aPartNumber.BackColor = System.Drawing.SystemColors.Control
        Me.aPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aPartNumber.Location = New System.Drawing.Point(184, 60)
        Me.aPartNumber.Name = "aPartNumber"
        Me.aPartNumber.ReadOnly = True
        Me.aPartNumber.Size = New System.Drawing.Size(148, 26)
        Me.aPartNumber.TabIndex = 35
        '
        'aSensorType
        '
        Me.aSensorType.BackColor = System.Drawing.SystemColors.Control
        Me.aSensorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aSensorType.Location = New System.Drawing.Point(184, 25)
        Me.aSensorType.Name = "aSensorType"
        Me.aSensorType.ReadOnly = True
        Me.aSensorType.Size = New System.Drawing.Size(148, 26)
        Me.aSensorType.TabIndex = 34
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(18, 66)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(98, 20)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "Part Number"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(18, 101)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 20)
        Me.Label83.TabIndex = 1
        Me.Label83.Text = "Serial Number"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(18, 31)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(94, 20)
        Me.Label90.TabIndex = 0
        Me.Label90.Text = "SensorType"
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
        Me.GroupBox8.Location = New System.Drawing.Point(19, 34)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(575, 304)
        Me.GroupBox8.TabIndex = 40
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Measurements"
        '
        'LMeasure__b
        '
        Me.LMeasure__b.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure__b.Location = New System.Drawing.Point(106, 226)
        Me.LMeasure__b.Name = "LMeasure__b"
        Me.LMeasure__b.Size = New System.Drawing.Size(448, 72)
        Me.LMeasure__b.TabIndex = 12
        Me.LMeasure__b.Text = "0.00"
        Me.LMeasure__b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LMeasure_B
        '
        Me.LMeasure_B.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure_B.Location = New System.Drawing.Point(106, 153)
        Me.LMeasure_B.Name = "LMeasure_B"
        Me.LMeasure_B.Size = New System.Drawing.Size(448, 72)
        Me.LMeasure_B.TabIndex = 11
        Me.LMeasure_B.Text = "0.00"
        Me.LMeasure_B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LMeasure__a
        '
        Me.LMeasure__a.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure__a.Location = New System.Drawing.Point(106, 80)
        Me.LMeasure__a.Name = "LMeasure__a"
        Me.LMeasure__a.Size = New System.Drawing.Size(448, 72)
        Me.LMeasure__a.TabIndex = 10
        Me.LMeasure__a.Text = "0.00"
        Me.LMeasure__a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LMeasure_A
        '
        Me.LMeasure_A.Font = New System.Drawing.Font("Arial", 39.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMeasure_A.Location = New System.Drawing.Point(106, 7)
        Me.LMeasure_A.Name = "LMeasure_A"
        Me.LMeasure_A.Size = New System.Drawing.Size(448, 72)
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
        Me.GroupBox1.Location = New System.Drawing.Point(608, 344)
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
        Me.GroupBox7.Controls.Add(Me.msp1rs)
        Me.GroupBox7.Controls.Add(Me.Label451)
        Me.GroupBox7.Controls.Add(Me.Label453)
        Me.GroupBox7.Controls.Add(Me.Label454)
        Me.GroupBox7.Controls.Add(Me.Label455)
        Me.GroupBox7.Controls.Add(Me.Label456)
        Me.GroupBox7.Controls.Add(Me.Label457)
        Me.GroupBox7.Controls.Add(Me.Label458)
        Me.GroupBox7.Controls.Add(Me.Label459)
        Me.GroupBox7.Controls.Add(Me.msp1sig)
        Me.GroupBox7.Controls.Add(Me.msp4sig)
        Me.GroupBox7.Controls.Add(Me.msp2sig)
        Me.GroupBox7.Controls.Add(Me.msp3sig)
        Me.GroupBox7.Controls.Add(Me.msp1type)
        Me.GroupBox7.Controls.Add(Me.msp2type)
        Me.GroupBox7.Controls.Add(Me.msp3type)
        Me.GroupBox7.Controls.Add(Me.msp4type)
        Me.GroupBox7.Controls.Add(Me.sp1status)
        Me.GroupBox7.Controls.Add(Me.sp2status)
        Me.GroupBox7.Controls.Add(Me.sp3status)
        Me.GroupBox7.Controls.Add(Me.sp4status)
        Me.GroupBox7.Controls.Add(Me.msp1relay)
        Me.GroupBox7.Controls.Add(Me.msp2relay)
        Me.GroupBox7.Controls.Add(Me.msp3relay)
        Me.GroupBox7.Controls.Add(Me.msp4relay)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(20, 344)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(574, 191)
        Me.GroupBox7.TabIndex = 38
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Setpoint/Relay Status"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(32, 160)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(32, 20)
        Me.Label43.TabIndex = 111
        Me.Label43.Text = "6"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(32, 136)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(32, 20)
        Me.Label120.TabIndex = 110
        Me.Label120.Text = "5"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label146
        '
        Me.Label146.Location = New System.Drawing.Point(32, 113)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(32, 20)
        Me.Label146.TabIndex = 109
        Me.Label146.Text = "4"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label147
        '
        Me.Label147.Location = New System.Drawing.Point(32, 89)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(32, 20)
        Me.Label147.TabIndex = 108
        Me.Label147.Text = "3"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label204
        '
        Me.Label204.Location = New System.Drawing.Point(32, 65)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(32, 20)
        Me.Label204.TabIndex = 107
        Me.Label204.Text = "2"
        Me.Label204.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label206
        '
        Me.Label206.Location = New System.Drawing.Point(32, 40)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(32, 20)
        Me.Label206.TabIndex = 106
        Me.Label206.Text = "1"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label302
        '
        Me.Label302.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label302.Location = New System.Drawing.Point(32, 16)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(40, 20)
        Me.Label302.TabIndex = 105
        Me.Label302.Text = "SP"
        Me.Label302.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp6rs
        '
        Me.msp6rs.BackColor = System.Drawing.Color.White
        Me.msp6rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp6rs.Location = New System.Drawing.Point(392, 160)
        Me.msp6rs.Name = "msp6rs"
        Me.msp6rs.Size = New System.Drawing.Size(128, 21)
        Me.msp6rs.TabIndex = 102
        Me.msp6rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp5rs
        '
        Me.msp5rs.BackColor = System.Drawing.Color.White
        Me.msp5rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp5rs.Location = New System.Drawing.Point(392, 136)
        Me.msp5rs.Name = "msp5rs"
        Me.msp5rs.Size = New System.Drawing.Size(128, 21)
        Me.msp5rs.TabIndex = 101
        Me.msp5rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp5sig
        '
        Me.msp5sig.BackColor = System.Drawing.SystemColors.Window
        Me.msp5sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp5sig.Location = New System.Drawing.Point(72, 136)
        Me.msp5sig.Name = "msp5sig"
        Me.msp5sig.Size = New System.Drawing.Size(49, 21)
        Me.msp5sig.TabIndex = 77
        Me.msp5sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp6sig
        '
        Me.msp6sig.BackColor = System.Drawing.SystemColors.Window
        Me.msp6sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp6sig.Location = New System.Drawing.Point(72, 160)
        Me.msp6sig.Name = "msp6sig"
        Me.msp6sig.Size = New System.Drawing.Size(49, 21)
        Me.msp6sig.TabIndex = 83
        Me.msp6sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp5type
        '
        Me.msp5type.BackColor = System.Drawing.SystemColors.Window
        Me.msp5type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp5type.Location = New System.Drawing.Point(128, 136)
        Me.msp5type.Name = "msp5type"
        Me.msp5type.Size = New System.Drawing.Size(80, 21)
        Me.msp5type.TabIndex = 79
        Me.msp5type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp6type
        '
        Me.msp6type.BackColor = System.Drawing.SystemColors.Window
        Me.msp6type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp6type.Location = New System.Drawing.Point(128, 160)
        Me.msp6type.Name = "msp6type"
        Me.msp6type.Size = New System.Drawing.Size(80, 21)
        Me.msp6type.TabIndex = 84
        Me.msp6type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp5status
        '
        Me.sp5status.BackColor = System.Drawing.SystemColors.Window
        Me.sp5status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sp5status.Location = New System.Drawing.Point(216, 136)
        Me.sp5status.Name = "sp5status"
        Me.sp5status.Size = New System.Drawing.Size(80, 21)
        Me.sp5status.TabIndex = 97
        Me.sp5status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp6status
        '
        Me.sp6status.BackColor = System.Drawing.SystemColors.Window
        Me.sp6status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sp6status.Location = New System.Drawing.Point(216, 160)
        Me.sp6status.Name = "sp6status"
        Me.sp6status.Size = New System.Drawing.Size(80, 21)
        Me.sp6status.TabIndex = 98
        Me.sp6status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp5relay
        '
        Me.msp5relay.BackColor = System.Drawing.SystemColors.Window
        Me.msp5relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp5relay.Location = New System.Drawing.Point(304, 136)
        Me.msp5relay.Name = "msp5relay"
        Me.msp5relay.Size = New System.Drawing.Size(80, 21)
        Me.msp5relay.TabIndex = 81
        Me.msp5relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp6relay
        '
        Me.msp6relay.BackColor = System.Drawing.SystemColors.Window
        Me.msp6relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp6relay.Location = New System.Drawing.Point(304, 160)
        Me.msp6relay.Name = "msp6relay"
        Me.msp6relay.Size = New System.Drawing.Size(80, 21)
        Me.msp6relay.TabIndex = 86
        Me.msp6relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label445
        '
        Me.Label445.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label445.Location = New System.Drawing.Point(400, 16)
        Me.Label445.Name = "Label445"
        Me.Label445.Size = New System.Drawing.Size(112, 20)
        Me.Label445.TabIndex = 75
        Me.Label445.Text = "Relay State"
        Me.Label445.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label446
        '
        Me.Label446.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label446.Location = New System.Drawing.Point(216, 16)
        Me.Label446.Name = "Label446"
        Me.Label446.Size = New System.Drawing.Size(72, 20)
        Me.Label446.TabIndex = 74
        Me.Label446.Text = "SP Status"
        Me.Label446.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp4rs
        '
        Me.msp4rs.BackColor = System.Drawing.Color.White
        Me.msp4rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp4rs.Location = New System.Drawing.Point(392, 112)
        Me.msp4rs.Name = "msp4rs"
        Me.msp4rs.Size = New System.Drawing.Size(128, 21)
        Me.msp4rs.TabIndex = 73
        Me.msp4rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp3rs
        '
        Me.msp3rs.BackColor = System.Drawing.Color.White
        Me.msp3rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp3rs.Location = New System.Drawing.Point(392, 88)
        Me.msp3rs.Name = "msp3rs"
        Me.msp3rs.Size = New System.Drawing.Size(128, 21)
        Me.msp3rs.TabIndex = 72
        Me.msp3rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp2rs
        '
        Me.msp2rs.BackColor = System.Drawing.Color.White
        Me.msp2rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp2rs.Location = New System.Drawing.Point(392, 64)
        Me.msp2rs.Name = "msp2rs"
        Me.msp2rs.Size = New System.Drawing.Size(128, 21)
        Me.msp2rs.TabIndex = 71
        Me.msp2rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp1rs
        '
        Me.msp1rs.BackColor = System.Drawing.Color.White
        Me.msp1rs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp1rs.Location = New System.Drawing.Point(392, 40)
        Me.msp1rs.Name = "msp1rs"
        Me.msp1rs.Size = New System.Drawing.Size(128, 21)
        Me.msp1rs.TabIndex = 70
        Me.msp1rs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label451
        '
        Me.Label451.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label451.Location = New System.Drawing.Point(304, 16)
        Me.Label451.Name = "Label451"
        Me.Label451.Size = New System.Drawing.Size(80, 20)
        Me.Label451.TabIndex = 45
        Me.Label451.Text = "Relay"
        Me.Label451.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label453
        '
        Me.Label453.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label453.Location = New System.Drawing.Point(136, 16)
        Me.Label453.Name = "Label453"
        Me.Label453.Size = New System.Drawing.Size(64, 20)
        Me.Label453.TabIndex = 43
        Me.Label453.Text = "Type"
        Me.Label453.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label454
        '
        Me.Label454.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label454.Location = New System.Drawing.Point(72, 16)
        Me.Label454.Name = "Label454"
        Me.Label454.Size = New System.Drawing.Size(56, 20)
        Me.Label454.TabIndex = 42
        Me.Label454.Text = "Signal"
        Me.Label454.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label455
        '
        Me.Label455.Location = New System.Drawing.Point(-40, 128)
        Me.Label455.Name = "Label455"
        Me.Label455.Size = New System.Drawing.Size(40, 20)
        Me.Label455.TabIndex = 41
        Me.Label455.Text = "4"
        Me.Label455.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label456
        '
        Me.Label456.Location = New System.Drawing.Point(-40, 104)
        Me.Label456.Name = "Label456"
        Me.Label456.Size = New System.Drawing.Size(40, 20)
        Me.Label456.TabIndex = 40
        Me.Label456.Text = "3"
        Me.Label456.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label457
        '
        Me.Label457.Location = New System.Drawing.Point(-40, 72)
        Me.Label457.Name = "Label457"
        Me.Label457.Size = New System.Drawing.Size(40, 20)
        Me.Label457.TabIndex = 39
        Me.Label457.Text = "2"
        Me.Label457.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label458
        '
        Me.Label458.Location = New System.Drawing.Point(-40, 40)
        Me.Label458.Name = "Label458"
        Me.Label458.Size = New System.Drawing.Size(40, 20)
        Me.Label458.TabIndex = 38
        Me.Label458.Text = "1"
        Me.Label458.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label459
        '
        Me.Label459.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label459.Location = New System.Drawing.Point(-40, 16)
        Me.Label459.Name = "Label459"
        Me.Label459.Size = New System.Drawing.Size(40, 20)
        Me.Label459.TabIndex = 37
        Me.Label459.Text = "SP"
        Me.Label459.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp1sig
        '
        Me.msp1sig.BackColor = System.Drawing.SystemColors.Window
        Me.msp1sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp1sig.Location = New System.Drawing.Point(72, 40)
        Me.msp1sig.Name = "msp1sig"
        Me.msp1sig.Size = New System.Drawing.Size(49, 21)
        Me.msp1sig.TabIndex = 46
        Me.msp1sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp4sig
        '
        Me.msp4sig.BackColor = System.Drawing.SystemColors.Window
        Me.msp4sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp4sig.Location = New System.Drawing.Point(72, 112)
        Me.msp4sig.Name = "msp4sig"
        Me.msp4sig.Size = New System.Drawing.Size(49, 21)
        Me.msp4sig.TabIndex = 65
        Me.msp4sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp2sig
        '
        Me.msp2sig.BackColor = System.Drawing.SystemColors.Window
        Me.msp2sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp2sig.Location = New System.Drawing.Point(72, 64)
        Me.msp2sig.Name = "msp2sig"
        Me.msp2sig.Size = New System.Drawing.Size(49, 21)
        Me.msp2sig.TabIndex = 52
        Me.msp2sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp3sig
        '
        Me.msp3sig.BackColor = System.Drawing.SystemColors.Window
        Me.msp3sig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp3sig.Location = New System.Drawing.Point(72, 88)
        Me.msp3sig.Name = "msp3sig"
        Me.msp3sig.Size = New System.Drawing.Size(49, 21)
        Me.msp3sig.TabIndex = 60
        Me.msp3sig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp1type
        '
        Me.msp1type.BackColor = System.Drawing.SystemColors.Window
        Me.msp1type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp1type.Location = New System.Drawing.Point(128, 40)
        Me.msp1type.Name = "msp1type"
        Me.msp1type.Size = New System.Drawing.Size(80, 21)
        Me.msp1type.TabIndex = 48
        Me.msp1type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp2type
        '
        Me.msp2type.BackColor = System.Drawing.SystemColors.Window
        Me.msp2type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp2type.Location = New System.Drawing.Point(128, 64)
        Me.msp2type.Name = "msp2type"
        Me.msp2type.Size = New System.Drawing.Size(80, 21)
        Me.msp2type.TabIndex = 53
        Me.msp2type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp3type
        '
        Me.msp3type.BackColor = System.Drawing.SystemColors.Window
        Me.msp3type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp3type.Location = New System.Drawing.Point(128, 88)
        Me.msp3type.Name = "msp3type"
        Me.msp3type.Size = New System.Drawing.Size(80, 21)
        Me.msp3type.TabIndex = 59
        Me.msp3type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp4type
        '
        Me.msp4type.BackColor = System.Drawing.SystemColors.Window
        Me.msp4type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp4type.Location = New System.Drawing.Point(128, 112)
        Me.msp4type.Name = "msp4type"
        Me.msp4type.Size = New System.Drawing.Size(80, 21)
        Me.msp4type.TabIndex = 64
        Me.msp4type.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp1status
        '
        Me.sp1status.BackColor = System.Drawing.SystemColors.Window
        Me.sp1status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sp1status.Location = New System.Drawing.Point(216, 40)
        Me.sp1status.Name = "sp1status"
        Me.sp1status.Size = New System.Drawing.Size(80, 21)
        Me.sp1status.TabIndex = 66
        Me.sp1status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp2status
        '
        Me.sp2status.BackColor = System.Drawing.SystemColors.Window
        Me.sp2status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sp2status.Location = New System.Drawing.Point(216, 64)
        Me.sp2status.Name = "sp2status"
        Me.sp2status.Size = New System.Drawing.Size(80, 21)
        Me.sp2status.TabIndex = 67
        Me.sp2status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp3status
        '
        Me.sp3status.BackColor = System.Drawing.SystemColors.Window
        Me.sp3status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sp3status.Location = New System.Drawing.Point(216, 88)
        Me.sp3status.Name = "sp3status"
        Me.sp3status.Size = New System.Drawing.Size(80, 21)
        Me.sp3status.TabIndex = 68
        Me.sp3status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sp4status
        '
        Me.sp4status.BackColor = System.Drawing.SystemColors.Window
        Me.sp4status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.sp4status.Location = New System.Drawing.Point(216, 112)
        Me.sp4status.Name = "sp4status"
        Me.sp4status.Size = New System.Drawing.Size(80, 21)
        Me.sp4status.TabIndex = 69
        Me.sp4status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp1relay
        '
        Me.msp1relay.BackColor = System.Drawing.SystemColors.Window
        Me.msp1relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp1relay.Location = New System.Drawing.Point(304, 40)
        Me.msp1relay.Name = "msp1relay"
        Me.msp1relay.Size = New System.Drawing.Size(80, 21)
        Me.msp1relay.TabIndex = 50
        Me.msp1relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp2relay
        '
        Me.msp2relay.BackColor = System.Drawing.SystemColors.Window
        Me.msp2relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp2relay.Location = New System.Drawing.Point(304, 64)
        Me.msp2relay.Name = "msp2relay"
        Me.msp2relay.Size = New System.Drawing.Size(80, 21)
        Me.msp2relay.TabIndex = 55
        Me.msp2relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp3relay
        '
        Me.msp3relay.BackColor = System.Drawing.SystemColors.Window
        Me.msp3relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp3relay.Location = New System.Drawing.Point(304, 88)
        Me.msp3relay.Name = "msp3relay"
        Me.msp3relay.Size = New System.Drawing.Size(80, 21)
        Me.msp3relay.TabIndex = 56
        Me.msp3relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'msp4relay
        '
        Me.msp4relay.BackColor = System.Drawing.SystemColors.Window
        Me.msp4relay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.msp4relay.Location = New System.Drawing.Point(304, 112)
        Me.msp4relay.Name = "msp4relay"
        Me.msp4relay.Size = New System.Drawing.Size(80, 21)
        Me.msp4relay.TabIndex = 62
        Me.msp4relay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label_hello
        '
        Me.label_hello.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_hello.Location = New System.Drawing.Point(270, 6)
        Me.label_hello.Name = "label_hello"
        Me.label_hello.Size = New System.Drawing.Size(528, 24)
        Me.label_hello.TabIndex = 22
        Me.label_hello.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_model
        '
        Me.Label_model.BackColor = System.Drawing.Color.Transparent
        Me.Label_model.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_model.Location = New System.Drawing.Point(40, 5)
        Me.Label_model.Name = "Label_model"
    End Sub

End Class
