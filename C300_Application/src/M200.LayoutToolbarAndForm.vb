Partial Public Class M200
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(M200))
        aoutcalreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aoutcalreset.Location = New System.Drawing.Point(744, 223)
        Me.aoutcalreset.Name = "aoutcalreset"
        Me.aoutcalreset.Size = New System.Drawing.Size(216, 33)
        Me.aoutcalreset.TabIndex = 70
        Me.aoutcalreset.Text = "Reset Analog Cal"
        Me.aoutcalreset.UseVisualStyleBackColor = False
        metercalreset.BackColor = System.Drawing.SystemColors.Control
        metercalreset.Enabled = False
        metercalreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.metercalreset.Location = New System.Drawing.Point(24, 310)
        Me.metercalreset.Name = "metercalreset"
        Me.metercalreset.Size = New System.Drawing.Size(216, 33)
        Me.metercalreset.TabIndex = 69
        Me.metercalreset.Text = "Reset Meter Cal"
        Me.metercalreset.UseVisualStyleBackColor = False
        Me.metercalreset.Visible = False
        Me.datalogtimer.Interval = 1000
        Me.datalogtimer.SynchronizingObject = Me
        Me.tmrDelay.Interval = 1
        Me.tmrDelay.SynchronizingObject = Me
        Me.about.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.about.BackgroundImageValue = My.Resources.Resources.INFO
        Me.about.Cursor = System.Windows.Forms.Cursors.Hand
        Me.about.hoverImageValue = My.Resources.Resources.INFO_pressed
        Me.about.Location = New System.Drawing.Point(844, 3)
        Me.about.Name = "about"
        Me.about.PressedImageValue = My.Resources.Resources.INFO1
        Me.about.Size = New System.Drawing.Size(74, 69)
        Me.about.TabIndex = 321
        Me.ToolTip1.SetToolTip(Me.about, "Information")
        butPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        butPrint.BackgroundImageValue = My.Resources.Resources.Printer
        butPrint.Cursor = System.Windows.Forms.Cursors.Hand
        butPrint.hoverImageValue = My.Resources.Resources.Printer_pressed
        butPrint.Location = New System.Drawing.Point(764, 3)
        butPrint.Name = "butPrint"
        butPrint.PressedImageValue = My.Resources.Resources.Printer1
        butPrint.Size = New System.Drawing.Size(74, 69)
        butPrint.TabIndex = 320
        Me.ToolTip1.SetToolTip(butPrint, "Print the Configuration ")
        readFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        readFile.BackgroundImageValue = My.Resources.Resources.File_OUT
        readFile.Cursor = System.Windows.Forms.Cursors.Hand
        readFile.hoverImageValue = My.Resources.Resources.File_OUT_pressed
        readFile.Location = New System.Drawing.Point(524, 3)
        readFile.Name = "readFile"
        readFile.PressedImageValue = My.Resources.Resources.File_OUT1
        readFile.Size = New System.Drawing.Size(74, 69)
        readFile.TabIndex = 325
        Me.ToolTip1.SetToolTip(readFile, "Open a Setup File")
        getall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        getall.BackgroundImageValue = My.Resources.Resources.M300_OUT
        getall.Cursor = System.Windows.Forms.Cursors.Hand
        getall.hoverImageValue = My.Resources.Resources.M300_OUT_pressed
        getall.Location = New System.Drawing.Point(684, 3)
        getall.Name = "getall"
        getall.PressedImageValue = My.Resources.Resources.M300_OUT1
        getall.Size = New System.Drawing.Size(74, 69)
        getall.TabIndex = 323
        Me.ToolTip1.SetToolTip(getall, "Get All Transmitter Setup")
        sendall.BackgroundImageValue = My.Resources.Resources.M300_IN2
        sendall.Cursor = System.Windows.Forms.Cursors.Hand
        sendall.hoverImageValue = My.Resources.Resources.M300_IN_pressed
        sendall.Location = New System.Drawing.Point(604, 3)
        sendall.Name = "sendall"
        sendall.PressedImageValue = My.Resources.Resources.M300_IN1
        sendall.Size = New System.Drawing.Size(74, 69)
        sendall.TabIndex = 324
        Me.ToolTip1.SetToolTip(sendall, "Send All Transmitter Setup ")
        saveFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        saveFile.BackgroundImageValue = My.Resources.Resources.File_IN
        saveFile.Cursor = System.Windows.Forms.Cursors.Hand
        saveFile.hoverImageValue = My.Resources.Resources.File_IN_pressed
        saveFile.Location = New System.Drawing.Point(444, 3)
        saveFile.Name = "saveFile"
        saveFile.PressedImageValue = My.Resources.Resources.File_IN1
        saveFile.Size = New System.Drawing.Size(74, 69)
        saveFile.TabIndex = 326
        Me.ToolTip1.SetToolTip(saveFile, "Save Transmitter Setup to a File")
        exitbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        exitbutton.BackgroundImageValue = My.Resources.Resources._Exit
        exitbutton.Cursor = System.Windows.Forms.Cursors.Hand
        exitbutton.hoverImageValue = My.Resources.Resources.Exit_pressed
        exitbutton.Location = New System.Drawing.Point(924, 3)
        exitbutton.Name = "exitbutton"
        exitbutton.PressedImageValue = My.Resources.Resources.Exit1
        exitbutton.Size = New System.Drawing.Size(74, 69)
        exitbutton.TabIndex = 322
        Me.ToolTip1.SetToolTip(exitbutton, "Exit the program")
        PictureBox1.BackgroundImage = My.Resources.Resources.trans_conf_LOGO
        PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(355, 70)
        Me.PictureBox1.TabIndex = 327
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "http://www.transmitter-tools.example/pro")
        Me.SystemTimer.Interval = 1500
        Me.SystemTimer.SynchronizingObject = Me
        GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        GroupBox2.Controls.Add(Me.Label343)
        GroupBox2.Controls.Add(Me.Label344)
        GroupBox2.Controls.Add(Me.Label354)
        GroupBox2.Controls.Add(Me.Label350)
        GroupBox2.Controls.Add(Me.Label351)
        GroupBox2.Controls.Add(Me.Label352)
        GroupBox2.Controls.Add(Me.Label353)
        GroupBox2.Controls.Add(Me.Label339)
        GroupBox2.Controls.Add(Me.Label340)
        GroupBox2.Controls.Add(Me.Label341)
        GroupBox2.Controls.Add(Me.Label342)
        GroupBox2.Controls.Add(Me.Label345)
        GroupBox2.Controls.Add(Me.Label346)
        GroupBox2.Controls.Add(Me.Label347)
        GroupBox2.Controls.Add(Me.Label348)
        GroupBox2.Controls.Add(Me.Label349)
        GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox2.Location = New System.Drawing.Point(24, 48)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(520, 320)
        GroupBox2.TabIndex = 40
        GroupBox2.TabStop = False
        GroupBox2.Text = "Measurements"
        Me.Label343.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label343.Location = New System.Drawing.Point(40, 120)
        Me.Label343.Name = "Label343"
        Me.Label343.Size = New System.Drawing.Size(32, 32)
        Me.Label343.TabIndex = 33
        Me.Label343.Text = "D"
        Me.Label344.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label344.Location = New System.Drawing.Point(40, 88)
        Me.Label344.Name = "Label344"
        Me.Label344.Size = New System.Drawing.Size(32, 32)
        Me.Label344.TabIndex = 32
        Me.Label344.Text = "C"
        Me.Label354.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label354.Location = New System.Drawing.Point(120, 284)
        Me.Label354.Name = "Label354"
        Me.Label354.Size = New System.Drawing.Size(360, 32)
        Me.Label354.TabIndex = 31
        Me.Label354.Text = "0.00"
        Me.Label350.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label350.Location = New System.Drawing.Point(40, 284)
        Me.Label350.Name = "Label350"
        Me.Label350.Size = New System.Drawing.Size(32, 32)
        Me.Label350.TabIndex = 30
        Me.Label350.Text = "d"
        Me.Label351.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label351.Location = New System.Drawing.Point(40, 248)
        Me.Label351.Name = "Label351"
        Me.Label351.Size = New System.Drawing.Size(32, 32)
        Me.Label351.TabIndex = 29
        Me.Label351.Text = "c"
        Me.Label352.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label352.Location = New System.Drawing.Point(40, 214)
        Me.Label352.Name = "Label352"
        Me.Label352.Size = New System.Drawing.Size(32, 32)
        Me.Label352.TabIndex = 28
        Me.Label352.Text = "b"
        Me.Label353.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label353.Location = New System.Drawing.Point(40, 180)
        Me.Label353.Name = "Label353"
        Me.Label353.Size = New System.Drawing.Size(32, 32)
        Me.Label353.TabIndex = 27
        Me.Label353.Text = "a"
        Me.Label339.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label339.Location = New System.Drawing.Point(120, 214)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(360, 32)
        Me.Label339.TabIndex = 26
        Me.Label339.Text = "0.00"
        Me.Label339.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label340.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label340.Location = New System.Drawing.Point(120, 130)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(360, 32)
        Me.Label340.TabIndex = 24
        Me.Label340.Text = "0.00"
        Me.Label340.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label341.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label341.Location = New System.Drawing.Point(120, 62)
        Me.Label341.Name = "Label341"
        Me.Label341.Size = New System.Drawing.Size(360, 32)
        Me.Label341.TabIndex = 21
        Me.Label341.Text = "0.00"
        Me.Label341.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label342.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label342.Location = New System.Drawing.Point(120, 28)
        Me.Label342.Name = "Label342"
        Me.Label342.Size = New System.Drawing.Size(360, 32)
        Me.Label342.TabIndex = 20
        Me.Label342.Text = "0.00"
        Me.Label342.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label345.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label345.Location = New System.Drawing.Point(40, 60)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(32, 32)
        Me.Label345.TabIndex = 19
        Me.Label345.Text = "B"
        Me.Label346.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label346.Location = New System.Drawing.Point(40, 28)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(32, 32)
        Me.Label346.TabIndex = 18
        Me.Label346.Text = "A"
        Me.Label347.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label347.Location = New System.Drawing.Point(120, 96)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(360, 32)
        Me.Label347.TabIndex = 22
        Me.Label347.Text = "0.00"
        Me.Label348.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label348.Location = New System.Drawing.Point(120, 180)
        Me.Label348.Name = "Label348"
        Me.Label348.Size = New System.Drawing.Size(360, 32)
        Me.Label348.TabIndex = 23
        Me.Label348.Text = "0.00"
        Me.Label349.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label349.Location = New System.Drawing.Point(120, 248)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(360, 32)
        Me.Label349.TabIndex = 25
        Me.Label349.Text = "0.00"
        GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        GroupBox3.Controls.Add(Me.Label243)
        GroupBox3.Controls.Add(Me.Label244)
        GroupBox3.Controls.Add(Me.Label245)
        GroupBox3.Controls.Add(Me.Label246)
        GroupBox3.Controls.Add(Me.Label247)
        GroupBox3.Controls.Add(Me.Label248)
        GroupBox3.Controls.Add(Me.Label249)
        GroupBox3.Controls.Add(Me.Label250)
        GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox3.Location = New System.Drawing.Point(560, 40)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(408, 328)
        GroupBox3.TabIndex = 41
        GroupBox3.TabStop = False
        GroupBox3.Text = "Total Flows"
        Me.Label243.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(136, 262)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(248, 32)
        Me.Label243.TabIndex = 15
        Me.Label244.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.Location = New System.Drawing.Point(136, 188)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(248, 32)
        Me.Label244.TabIndex = 14
        Me.Label245.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label245.Location = New System.Drawing.Point(136, 114)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(248, 32)
        Me.Label245.TabIndex = 13
        Me.Label246.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label246.Location = New System.Drawing.Point(136, 40)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(248, 32)
        Me.Label246.TabIndex = 12
        Me.Label247.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.Location = New System.Drawing.Point(24, 262)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(96, 32)
        Me.Label247.TabIndex = 11
        Me.Label247.Text = "CHD"
        Me.Label247.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label248.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label248.Location = New System.Drawing.Point(24, 188)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(96, 32)
        Me.Label248.TabIndex = 10
        Me.Label248.Text = "CHC"
        Me.Label248.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label249.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.Location = New System.Drawing.Point(24, 114)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(96, 32)
        Me.Label249.TabIndex = 9
        Me.Label249.Text = "CHB"
        Me.Label249.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label250.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.Location = New System.Drawing.Point(24, 40)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(96, 32)
        Me.Label250.TabIndex = 8
        Me.Label250.Text = "CHA"
        Me.Label250.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        PPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        PPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        PPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        PPreviewDialog1.Enabled = True
        PPreviewDialog1.Icon = CType(resources.GetObject("PPreviewDialog1.Icon"), System.Drawing.Icon)
        PPreviewDialog1.Name = "PPreviewDialog1"
        PPreviewDialog1.Visible = False
        TableLayoutPanel1.BackColor = System.Drawing.Color.White
        TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        TableLayoutPanel1.ColumnCount = 10
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 361.0!))
        TableLayoutPanel1.Controls.Add(Me.about, 2, 0)
        TableLayoutPanel1.Controls.Add(butPrint, 3, 0)
        TableLayoutPanel1.Controls.Add(readFile, 6, 0)
        TableLayoutPanel1.Controls.Add(getall, 4, 0)
        TableLayoutPanel1.Controls.Add(sendall, 5, 0)
        TableLayoutPanel1.Controls.Add(saveFile, 7, 0)
        TableLayoutPanel1.Controls.Add(exitbutton, 1, 0)
        TableLayoutPanel1.Controls.Add(Me.PictureBox1, 9, 0)
        TableLayoutPanel1.Location = New System.Drawing.Point(5, 4)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        TableLayoutPanel1.RowCount = 1
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(1001, 76)
        TableLayoutPanel1.TabIndex = 327
        StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {StatusBarPanel1, NewProgressBar, StatusBarPanel2, StatusBarPanel3})
        StatusStrip1.Location = New System.Drawing.Point(0, 673)
        StatusStrip1.Name = "StatusStrip1"
        StatusStrip1.Size = New System.Drawing.Size(1015, 22)
        StatusStrip1.TabIndex = 328
        StatusStrip1.Text = "StatusStrip1"
        StatusBarPanel1.AutoSize = False
        StatusBarPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        StatusBarPanel1.Name = "StatusBarPanel1"
        StatusBarPanel1.Size = New System.Drawing.Size(200, 17)
        StatusBarPanel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        NewProgressBar.AutoSize = False
        NewProgressBar.BackColor = System.Drawing.SystemColors.Control
        NewProgressBar.Name = "NewProgressBar"
        NewProgressBar.Size = New System.Drawing.Size(200, 16)
        NewProgressBar.Visible = False
        StatusBarPanel2.AutoSize = False
        StatusBarPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        StatusBarPanel2.Name = "StatusBarPanel2"
        StatusBarPanel2.Size = New System.Drawing.Size(400, 17)
        StatusBarPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        StatusBarPanel3.Name = "StatusBarPanel3"
        StatusBarPanel3.Size = New System.Drawing.Size(400, 17)
        StatusBarPanel3.Spring = True
        StatusBarPanel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        BWSendMode.WorkerReportsProgress = True
        BWSendMode.WorkerSupportsCancellation = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1015, 695)
        Me.Controls.Add(StatusStrip1)
        Me.Controls.Add(TableLayoutPanel1)
        Me.Controls.Add(Me.TabC300)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "M200"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SYNEREX TOLEDO M200"
        Me.ToolTip1.SetToolTip(Me, "M200 Configuration Tool")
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
        Me.ChBSensorGroup.ResumeLayout(False)
        Me.ChBSensorGroup.PerformLayout()
        Me.ChASensorGroup.ResumeLayout(False)
        Me.ChASensorGroup.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.fraDeviceIdentifiers.ResumeLayout(False)
        Me.fraDeviceIdentifiers.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(datalogtimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(tmrDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemTimer, System.ComponentModel.ISupportInitialize).EndInit()
        GroupBox2.ResumeLayout(False)
        GroupBox3.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        StatusStrip1.ResumeLayout(False)
        StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
