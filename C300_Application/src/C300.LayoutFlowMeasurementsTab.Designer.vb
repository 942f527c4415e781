Partial Class C300
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(C300))
        '
        'flowmeasurements
        '
        Me.flowmeasurements.TabIndex = 34
        Me.flowmeasurements.TabStop = False
        Me.flowmeasurements.Text = "Flow Meaurements"
        '
        'dsmeasurement
        '
        Me.dsmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dsmeasurement.Location = New System.Drawing.Point(76, 245)
        Me.dsmeasurement.Name = "dsmeasurement"
        Me.dsmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.dsmeasurement.TabIndex = 24
        Me.dsmeasurement.Text = "0.00"
        '
        'csmeasurement
        '
        Me.csmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csmeasurement.Location = New System.Drawing.Point(76, 213)
        Me.csmeasurement.Name = "csmeasurement"
        Me.csmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.csmeasurement.TabIndex = 23
        Me.csmeasurement.Text = "0.00"
        '
        'bsmeasurement
        '
        Me.bsmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bsmeasurement.Location = New System.Drawing.Point(76, 181)
        Me.bsmeasurement.Name = "bsmeasurement"
        Me.bsmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.bsmeasurement.TabIndex = 22
        Me.bsmeasurement.Text = "0.00"
        '
        'asmeasurement
        '
        Me.asmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.asmeasurement.Location = New System.Drawing.Point(76, 149)
        Me.asmeasurement.Name = "asmeasurement"
        Me.asmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.asmeasurement.TabIndex = 21
        Me.asmeasurement.Text = "0.00"
        '
        'Label284
        '
        Me.Label284.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label284.Location = New System.Drawing.Point(24, 245)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(32, 32)
        Me.Label284.TabIndex = 20
        Me.Label284.Text = "d"
        '
        'Label285
        '
        Me.Label285.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label285.Location = New System.Drawing.Point(24, 213)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(32, 32)
        Me.Label285.TabIndex = 19
        Me.Label285.Text = "c"
        '
        'Label286
        '
        Me.Label286.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label286.Location = New System.Drawing.Point(24, 181)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(32, 32)
        Me.Label286.TabIndex = 18
        Me.Label286.Text = "b"
        '
        'Label287
        '
        Me.Label287.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label287.Location = New System.Drawing.Point(24, 149)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(32, 32)
        Me.Label287.TabIndex = 17
        Me.Label287.Text = "a"
        '
        'dpmeasurement
        '
        Me.dpmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpmeasurement.Location = New System.Drawing.Point(76, 112)
        Me.dpmeasurement.Name = "dpmeasurement"
        Me.dpmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.dpmeasurement.TabIndex = 16
        Me.dpmeasurement.Text = "0.00"
        '
        'cpmeasurement
        '
        Me.cpmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cpmeasurement.Location = New System.Drawing.Point(76, 80)
        Me.cpmeasurement.Name = "cpmeasurement"
        Me.cpmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.cpmeasurement.TabIndex = 15
        Me.cpmeasurement.Text = "0.00"
        '
        'bpmeasurement
        '
        Me.bpmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bpmeasurement.Location = New System.Drawing.Point(76, 48)
        Me.bpmeasurement.Name = "bpmeasurement"
        Me.bpmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.bpmeasurement.TabIndex = 14
        Me.bpmeasurement.Text = "0.00"
        '
        'apmeasurement
        '
        Me.apmeasurement.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.apmeasurement.Location = New System.Drawing.Point(76, 16)
        Me.apmeasurement.Name = "apmeasurement"
        Me.apmeasurement.Size = New System.Drawing.Size(336, 32)
        Me.apmeasurement.TabIndex = 13
        Me.apmeasurement.Text = "0.00"
        '
        'Label288
        '
        Me.Label288.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label288.Location = New System.Drawing.Point(24, 112)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(32, 32)
        Me.Label288.TabIndex = 12
        Me.Label288.Text = "D"
        '
        'Label289
        '
        Me.Label289.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label289.Location = New System.Drawing.Point(24, 80)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(32, 32)
        Me.Label289.TabIndex = 11
        Me.Label289.Text = "C"
        '
        'Label290
        '
        Me.Label290.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label290.Location = New System.Drawing.Point(24, 48)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(32, 32)
        Me.Label290.TabIndex = 10
        Me.Label290.Text = "B"
        '
        'Label291
        '
        Me.Label291.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label291.Location = New System.Drawing.Point(24, 16)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(32, 32)
        Me.Label291.TabIndex = 9
        Me.Label291.Text = "A"
        '
        'datalogtimer
        '
        Me.datalogtimer.Interval = 1000
        Me.datalogtimer.SynchronizingObject = Me
        '
        'tmrDelay
        '
        Me.tmrDelay.Interval = 1
        Me.tmrDelay.SynchronizingObject = Me
        '
        'about
        '
        Me.about.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.about.BackgroundImageValue = My.Resources.Resources.INFO
        Me.about.Cursor = System.Windows.Forms.Cursors.Hand
        Me.about.hoverImageValue = My.Resources.Resources.INFO_pressed
        Me.about.Location = New System.Drawing.Point(844, 3)
        Me.about.Name = "about"
        Me.about.PressedImageValue = My.Resources.Resources.INFO1
        Me.about.Size = New System.Drawing.Size(74, 69)
        Me.about.TabIndex = 321
        ToolTip1.SetToolTip(Me.about, "Information")
        '
        'butPrint
        '
        Me.butPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.butPrint.BackgroundImageValue = My.Resources.Resources.Printer
        Me.butPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butPrint.hoverImageValue = My.Resources.Resources.Printer_pressed
        Me.butPrint.Location = New System.Drawing.Point(764, 3)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.PressedImageValue = My.Resources.Resources.Printer1
        Me.butPrint.Size = New System.Drawing.Size(74, 69)
        Me.butPrint.TabIndex = 320
        ToolTip1.SetToolTip(Me.butPrint, "Print the Configuration ")
        '
        'readFile
        '
        Me.readFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.readFile.BackgroundImageValue = My.Resources.Resources.File_OUT
        Me.readFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.readFile.hoverImageValue = My.Resources.Resources.File_OUT_pressed
        Me.readFile.Location = New System.Drawing.Point(524, 3)
        Me.readFile.Name = "readFile"
        Me.readFile.PressedImageValue = My.Resources.Resources.File_OUT1
        Me.readFile.Size = New System.Drawing.Size(74, 69)
        Me.readFile.TabIndex = 325
        ToolTip1.SetToolTip(Me.readFile, "Open a Setup File")
        '
        'getall
        '
        Me.getall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.getall.BackgroundImageValue = My.Resources.Resources.M300_OUT
        Me.getall.Cursor = System.Windows.Forms.Cursors.Hand
        Me.getall.hoverImageValue = My.Resources.Resources.M300_OUT_pressed
        Me.getall.Location = New System.Drawing.Point(684, 3)
        Me.getall.Name = "getall"
        Me.getall.PressedImageValue = My.Resources.Resources.M300_OUT1
        Me.getall.Size = New System.Drawing.Size(74, 69)
        Me.getall.TabIndex = 323
        ToolTip1.SetToolTip(Me.getall, "Get All Transmitter Setup")
        '
        'sendall
        '
        Me.sendall.BackgroundImageValue = My.Resources.Resources.M300_IN2
        Me.sendall.Cursor = System.Windows.Forms.Cursors.Hand
        Me.sendall.hoverImageValue = My.Resources.Resources.M300_IN_pressed
        Me.sendall.Location = New System.Drawing.Point(604, 3)
        Me.sendall.Name = "sendall"
        Me.sendall.PressedImageValue = My.Resources.Resources.M300_IN1
        Me.sendall.Size = New System.Drawing.Size(74, 69)
        Me.sendall.TabIndex = 324
        ToolTip1.SetToolTip(Me.sendall, "Send All Transmitter Setup ")
        '
        'saveFile
        '
        Me.saveFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.saveFile.BackgroundImageValue = My.Resources.Resources.File_IN
        Me.saveFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.saveFile.hoverImageValue = My.Resources.Resources.File_IN_pressed
        Me.saveFile.Location = New System.Drawing.Point(444, 3)
        Me.saveFile.Name = "saveFile"
        Me.saveFile.PressedImageValue = My.Resources.Resources.File_IN1
        Me.saveFile.Size = New System.Drawing.Size(74, 69)
        Me.saveFile.TabIndex = 326
        ToolTip1.SetToolTip(Me.saveFile, "Save Transmitter Setup to a File")
        '
        'exitbutton
        '
        Me.exitbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.exitbutton.BackgroundImageValue = My.Resources.Resources._Exit
        Me.exitbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.exitbutton.hoverImageValue = My.Resources.Resources.Exit_pressed
        Me.exitbutton.Location = New System.Drawing.Point(924, 3)
        Me.exitbutton.Name = "exitbutton"
        Me.exitbutton.PressedImageValue = My.Resources.Resources.Exit1
        Me.exitbutton.Size = New System.Drawing.Size(74, 69)
        Me.exitbutton.TabIndex = 322
        ToolTip1.SetToolTip(Me.exitbutton, "Exit the program")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.trans_conf_LOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(355, 70)
        Me.PictureBox1.TabIndex = 327
        Me.PictureBox1.TabStop = False
        ToolTip1.SetToolTip(Me.PictureBox1, "Visit http://www.instruments.example/pro")
        '
        'SystemTimer
        '
        Me.SystemTimer.Interval = 1500
        Me.SystemTimer.SynchronizingObject = Me
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.Label343)
        Me.GroupBox2.Controls.Add(Me.Label344)
        Me.GroupBox2.Controls.Add(Me.Label354)
        Me.GroupBox2.Controls.Add(Me.Label350)
        Me.GroupBox2.Controls.Add(Me.Label351)
        Me.GroupBox2.Controls.Add(Me.Label352)
        Me.GroupBox2.Controls.Add(Me.Label353)
        Me.GroupBox2.Controls.Add(Me.Label339)
        Me.GroupBox2.Controls.Add(Me.Label340)
        Me.GroupBox2.Controls.Add(Me.Label341)
        Me.GroupBox2.Controls.Add(Me.Label342)
        Me.GroupBox2.Controls.Add(Me.Label345)
        Me.GroupBox2.Controls.Add(Me.Label346)
        Me.GroupBox2.Controls.Add(Me.Label347)
        Me.GroupBox2.Controls.Add(Me.Label348)
        Me.GroupBox2.Controls.Add(Me.Label349)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(24, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(520, 320)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Measurements"
        '
        'Label343
        '
        Me.Label343.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label343.Location = New System.Drawing.Point(40, 120)
        Me.Label343.Name = "Label343"
        Me.Label343.Size = New System.Drawing.Size(32, 32)
        Me.Label343.TabIndex = 33
        Me.Label343.Text = "D"
        '
        'Label344
        '
        Me.Label344.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label344.Location = New System.Drawing.Point(40, 88)
        Me.Label344.Name = "Label344"
        Me.Label344.Size = New System.Drawing.Size(32, 32)
        Me.Label344.TabIndex = 32
        Me.Label344.Text = "C"
        '
        'Label354
        '
        Me.Label354.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label354.Location = New System.Drawing.Point(120, 284)
        Me.Label354.Name = "Label354"
        Me.Label354.Size = New System.Drawing.Size(360, 32)
        Me.Label354.TabIndex = 31
        Me.Label354.Text = "0.00"
        '
        'Label350
        '
        Me.Label350.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label350.Location = New System.Drawing.Point(40, 284)
        Me.Label350.Name = "Label350"
        Me.Label350.Size = New System.Drawing.Size(32, 32)
        Me.Label350.TabIndex = 30
        Me.Label350.Text = "d"
        '
        'Label351
        '
        Me.Label351.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label351.Location = New System.Drawing.Point(40, 248)
        Me.Label351.Name = "Label351"
        Me.Label351.Size = New System.Drawing.Size(32, 32)
        Me.Label351.TabIndex = 29
        Me.Label351.Text = "c"
        '
        'Label352
        '
        Me.Label352.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label352.Location = New System.Drawing.Point(40, 214)
        Me.Label352.Name = "Label352"
        Me.Label352.Size = New System.Drawing.Size(32, 32)
        Me.Label352.TabIndex = 28
        Me.Label352.Text = "b"
        '
        'Label353
        '
        Me.Label353.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label353.Location = New System.Drawing.Point(40, 180)
        Me.Label353.Name = "Label353"
        Me.Label353.Size = New System.Drawing.Size(32, 32)
        Me.Label353.TabIndex = 27
        Me.Label353.Text = "a"
        '
        'Label339
        '
        Me.Label339.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label339.Location = New System.Drawing.Point(120, 214)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(360, 32)
        Me.Label339.TabIndex = 26
        Me.Label339.Text = "0.00"
        Me.Label339.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label340
        '
        Me.Label340.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label340.Location = New System.Drawing.Point(120, 130)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(360, 32)
        Me.Label340.TabIndex = 24
        Me.Label340.Text = "0.00"
        Me.Label340.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label341
        '
        Me.Label341.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label341.Location = New System.Drawing.Point(120, 62)
        Me.Label341.Name = "Label341"
        Me.Label341.Size = New System.Drawing.Size(360, 32)
        Me.Label341.TabIndex = 21
        Me.Label341.Text = "0.00"
        Me.Label341.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label342
        '
        Me.Label342.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label342.Location = New System.Drawing.Point(120, 28)
        Me.Label342.Name = "Label342"
        Me.Label342.Size = New System.Drawing.Size(360, 32)
        Me.Label342.TabIndex = 20
        Me.Label342.Text = "0.00"
        Me.Label342.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label345
        '
        Me.Label345.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label345.Location = New System.Drawing.Point(40, 60)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(32, 32)
        Me.Label345.TabIndex = 19
        Me.Label345.Text = "B"
        '
        'Label346
        '
        Me.Label346.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label346.Location = New System.Drawing.Point(40, 28)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(32, 32)
        Me.Label346.TabIndex = 18
        Me.Label346.Text = "A"
        '
        'Label347
        '
        Me.Label347.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label347.Location = New System.Drawing.Point(120, 96)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(360, 32)
        Me.Label347.TabIndex = 22
        Me.Label347.Text = "0.00"
        '
        'Label348
        '
        Me.Label348.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label348.Location = New System.Drawing.Point(120, 180)
        Me.Label348.Name = "Label348"
        Me.Label348.Size = New System.Drawing.Size(360, 32)
        Me.Label348.TabIndex = 23
        Me.Label348.Text = "0.00"
        '
        'Label349
        '
        Me.Label349.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label349.Location = New System.Drawing.Point(120, 248)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(360, 32)
        Me.Label349.TabIndex = 25
        Me.Label349.Text = "0.00"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.Label243)
        Me.GroupBox3.Controls.Add(Me.Label244)
        Me.GroupBox3.Controls.Add(Me.Label245)
        Me.GroupBox3.Controls.Add(Me.Label246)
        Me.GroupBox3.Controls.Add(Me.Label247)
        Me.GroupBox3.Controls.Add(Me.Label248)
        Me.GroupBox3.Controls.Add(Me.Label249)
        Me.GroupBox3.Controls.Add(Me.Label250)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(560, 40)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(408, 328)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Total Flows"
        '
        'Label243
        '
        Me.Label243.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(136, 262)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(248, 32)
        Me.Label243.TabIndex = 15
        '
        'Label244
        '
        Me.Label244.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.Location = New System.Drawing.Point(136, 188)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(248, 32)
        Me.Label244.TabIndex = 14
        '
        'Label245
        '
        Me.Label245.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label245.Location = New System.Drawing.Point(136, 114)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(248, 32)
        Me.Label245.TabIndex = 13
        '
        'Label246
        '
        Me.Label246.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label246.Location = New System.Drawing.Point(136, 40)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(248, 32)
        Me.Label246.TabIndex = 12
        '
        'Label247
        '
        Me.Label247.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.Location = New System.Drawing.Point(24, 262)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(96, 32)
        Me.Label247.TabIndex = 11
        Me.Label247.Text = "CHD"
        Me.Label247.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label248
        '
        Me.Label248.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label248.Location = New System.Drawing.Point(24, 188)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(96, 32)
        Me.Label248.TabIndex = 10
        Me.Label248.Text = "CHC"
        Me.Label248.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label249
        '
        Me.Label249.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.Location = New System.Drawing.Point(24, 114)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(96, 32)
        Me.Label249.TabIndex = 9
        Me.Label249.Text = "CHB"
        Me.Label249.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label250
        '
        Me.Label250.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.Location = New System.Drawing.Point(24, 40)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(96, 32)
        Me.Label250.TabIndex = 8
        Me.Label250.Text = "CHA"
        Me.Label250.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PPreviewDialog1
        '
        Me.PPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PPreviewDialog1.Enabled = True
        Me.PPreviewDialog1.Icon = CType(resources.GetObject("PPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PPreviewDialog1.Name = "PPreviewDialog1"
        Me.PPreviewDialog1.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 361.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.about, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.butPrint, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.readFile, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.getall, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.sendall, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.saveFile, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.exitbutton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 9, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1001, 76)
        Me.TableLayoutPanel1.TabIndex = 327
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarPanel1, Me.NewProgressBar, Me.StatusBarPanel2, Me.StatusBarPanel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 673)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1015, 22)
        Me.StatusStrip1.TabIndex = 328
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = False
        Me.StatusBarPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Size = New System.Drawing.Size(200, 17)
        Me.StatusBarPanel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NewProgressBar
        '
        Me.NewProgressBar.AutoSize = False
        Me.NewProgressBar.BackColor = System.Drawing.SystemColors.Control
        Me.NewProgressBar.Name = "NewProgressBar"
        Me.NewProgressBar.Size = New System.Drawing.Size(200, 16)
        Me.NewProgressBar.Visible = False
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.AutoSize = False
        Me.StatusBarPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Size = New System.Drawing.Size(400, 17)
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Size = New System.Drawing.Size(400, 17)
        Me.StatusBarPanel3.Spring = True
        Me.StatusBarPanel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BWSendMode
        '
        Me.BWSendMode.WorkerReportsProgress = True
        Me.BWSendMode.WorkerSupportsCancellation = True
        '
        'C300
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1015, 695)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TabC300)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "C300"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NORTHWIND INSTRUMENTS M300/M300ISM"
        ToolTip1.SetToolTip(Me, "M300 Configuration Tool")
        Me.TabC300.ResumeLayout(False)
        Me.Meter_Setup.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.alarmgroup.ResumeLayout(False)
        Me.alarmgroup.PerformLayout()
        Me.phgroup.ResumeLayout(False)
        Me.phgroup.PerformLayout()
        Me.dogroup.ResumeLayout(False)
        Me.dogroup.PerformLayout()
        Me.displaygroup.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.channelgroup.ResumeLayout(False)
        Me.channelgroup.PerformLayout()
        Me.measurementgroup.ResumeLayout(False)
        Me.measurementgroup.PerformLayout()
        Me.Aout_Sp_Relay.ResumeLayout(False)
        Me.relaygroup.ResumeLayout(False)
        Me.relaygroup.PerformLayout()
        Me.setpointgroup.ResumeLayout(False)
        Me.setpointgroup.PerformLayout()
        Me.aoutgroup.ResumeLayout(False)
        Me.aoutgroup.PerformLayout()
        Me.tabSystem.ResumeLayout(False)
        Me.pidgroup.ResumeLayout(False)
        Me.pidmodegroup.ResumeLayout(False)
        Me.pidmoderelay.ResumeLayout(False)
        Me.pidmoderelay.PerformLayout()
        Me.pidmodeanalog.ResumeLayout(False)
        Me.pidmodeanalog.PerformLayout()
        Me.pidturngroup.ResumeLayout(False)
        Me.pidturngroup.PerformLayout()
        Me.piddisplaygroup.ResumeLayout(False)
        Me.holdgroup.ResumeLayout(False)
        Me.systemgroup.ResumeLayout(False)
        Me.systemgroup.PerformLayout()
        Me.configoperator.ResumeLayout(False)
        Me.Measurements.ResumeLayout(False)
        Me.ChBSensorGroup.ResumeLayout(False)
        Me.ChBSensorGroup.PerformLayout()
        Me.ChASensorGroup.ResumeLayout(False)
        Me.ChASensorGroup.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Datalog.ResumeLayout(False)
        Me.Datalog.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Service.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.fraDeviceIdentifiers.ResumeLayout(False)
        Me.fraDeviceIdentifiers.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.Flow_Parameter.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.totalflowgroup.ResumeLayout(False)
        Me.kfgroup.ResumeLayout(False)
        Me.kfgroup.PerformLayout()
        Me.falarmgroup.ResumeLayout(False)
        Me.flowdisplaygroup.ResumeLayout(False)
        Me.flowdisplaygroup.PerformLayout()
        Me.flowmeasuregroup.ResumeLayout(False)
        Me.flowchannelgroup.ResumeLayout(False)
        Me.flowchannelgroup.PerformLayout()
        Me.Flow_Measurements.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.totalflow.ResumeLayout(False)
        Me.flowmeasurements.ResumeLayout(False)
        CType(Me.datalogtimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmrDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
