Partial Class C300
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'Label_model
        '
        Me.Label_model.Size = New System.Drawing.Size(224, 24)
        Me.Label_model.TabIndex = 21
        Me.Label_model.Text = "Transmitter Model:"
        '
        'Datalog
        '
        Me.Datalog.BackColor = System.Drawing.Color.White
        Me.Datalog.Controls.Add(Me.flowdatalogtype)
        Me.Datalog.Controls.Add(Me.Label155)
        Me.Datalog.Controls.Add(Me.TextBox1)
        Me.Datalog.Controls.Add(Me.GroupBox11)
        Me.Datalog.Controls.Add(Me.GroupBox10)
        Me.Datalog.Controls.Add(Me.interval)
        Me.Datalog.Controls.Add(Me.Label92)
        Me.Datalog.Controls.Add(Me.cbSaveComments)
        Me.Datalog.Controls.Add(Me.datasaved)
        Me.Datalog.Controls.Add(Me.Label97)
        Me.Datalog.Controls.Add(Me.datalogbutton)
        Me.Datalog.Location = New System.Drawing.Point(4, 23)
        Me.Datalog.Name = "Datalog"
        Me.Datalog.Size = New System.Drawing.Size(993, 542)
        Me.Datalog.TabIndex = 3
        Me.Datalog.Text = "Datalog"
        Me.Datalog.UseVisualStyleBackColor = True
        '
        'flowdatalogtype
        '
        Me.flowdatalogtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.flowdatalogtype.Items.AddRange(New Object() {"Primary", "Secondary"})
        Me.flowdatalogtype.Location = New System.Drawing.Point(232, 58)
        Me.flowdatalogtype.Name = "flowdatalogtype"
        Me.flowdatalogtype.Size = New System.Drawing.Size(96, 21)
        Me.flowdatalogtype.TabIndex = 101
        '
        'Label155
        '
        Me.Label155.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.Location = New System.Drawing.Point(21, 59)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(208, 20)
        Me.Label155.TabIndex = 47
        Me.Label155.Text = "Model 2 Flow Meter Datalog Type (P/S)"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(18, 91)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(957, 346)
        Me.TextBox1.TabIndex = 46104
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox11.Controls.Add(Me.comments)
        Me.GroupBox11.Controls.Add(Me.savecomments)
        Me.GroupBox11.Location = New System.Drawing.Point(18, 449)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(957, 81)
        Me.GroupBox11.TabIndex = 44
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Comments"
        '
        'comments
        '
        Me.comments.Location = New System.Drawing.Point(16, 16)
        Me.comments.Multiline = True
        Me.comments.Name = "comments"
        Me.comments.Size = New System.Drawing.Size(704, 54)
        Me.comments.TabIndex = 105
        '
        'savecomments
        '
        Me.savecomments.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.savecomments.Location = New System.Drawing.Point(768, 14)
        Me.savecomments.Name = "savecomments"
        Me.savecomments.Size = New System.Drawing.Size(152, 54)
        Me.savecomments.TabIndex = 106
        Me.savecomments.Text = "Save Comment"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox10.Controls.Add(Me.command)
        Me.GroupBox10.Controls.Add(Me.SendButton)
        Me.GroupBox10.Location = New System.Drawing.Point(18, 145)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(957, 68)
        Me.GroupBox10.TabIndex = 43
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Command"
        '
        'command
        '
        Me.command.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.command.Location = New System.Drawing.Point(16, 24)
        Me.command.MaxLength = 57
        Me.command.Name = "command"
        Me.command.Size = New System.Drawing.Size(648, 26)
        Me.command.TabIndex = 102
        '
        'SendButton
        '
        Me.SendButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SendButton.Location = New System.Drawing.Point(689, 16)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(240, 40)
        Me.SendButton.TabIndex = 103
        Me.SendButton.Text = "Send Command"
        '
        'interval
        '
        Me.interval.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.interval.Location = New System.Drawing.Point(232, 19)
        Me.interval.MaxLength = 3
        Me.interval.Name = "interval"
        Me.interval.Size = New System.Drawing.Size(96, 26)
        Me.interval.TabIndex = 100
        Me.interval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label92
        '
        Me.Label92.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(18, 16)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(208, 33)
        Me.Label92.TabIndex = 40
        Me.Label92.Text = "Output Interval   (second)"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbSaveComments
        '
        Me.cbSaveComments.BackColor = System.Drawing.SystemColors.Control
        Me.cbSaveComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSaveComments.Location = New System.Drawing.Point(680, 16)
        Me.cbSaveComments.Name = "cbSaveComments"
        Me.cbSaveComments.Size = New System.Drawing.Size(136, 56)
        Me.cbSaveComments.TabIndex = 103
        Me.cbSaveComments.Text = "Save File"
        Me.cbSaveComments.UseVisualStyleBackColor = False
        '
        'datasaved
        '
        Me.datasaved.BackColor = System.Drawing.Color.White
        Me.datasaved.Enabled = False
        Me.datasaved.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datasaved.Location = New System.Drawing.Point(464, 16)
        Me.datasaved.Name = "datasaved"
        Me.datasaved.Size = New System.Drawing.Size(195, 56)
        Me.datasaved.TabIndex = 102
        Me.datasaved.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(344, 24)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(120, 40)
        Me.Label97.TabIndex = 37
        Me.Label97.Text = "Data Saved"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'datalogbutton
        '
        Me.datalogbutton.BackColor = System.Drawing.SystemColors.Control
        Me.datalogbutton.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datalogbutton.Location = New System.Drawing.Point(839, 16)
        Me.datalogbutton.Name = "datalogbutton"
        Me.datalogbutton.Size = New System.Drawing.Size(136, 56)
        Me.datalogbutton.TabIndex = 104
        Me.datalogbutton.Text = "Datalog"
        Me.datalogbutton.UseVisualStyleBackColor = False
        '
        'Service
        '
        Me.Service.BackColor = System.Drawing.Color.White
        Me.Service.Controls.Add(Me.butPrintCal)
        Me.Service.Controls.Add(Me.ButSysReset)
        Me.Service.Controls.Add(Me.GroupBox6)
        Me.Service.Controls.Add(Me.fraDeviceIdentifiers)
        Me.Service.Controls.Add(Me.GroupBox28)
        Me.Service.Controls.Add(Me.GroupBox27)
        Me.Service.Controls.Add(Me.GroupBox26)
        Me.Service.Controls.Add(Me.GroupBox22)
        Me.Service.Controls.Add(Me.GroupBox21)
        Me.Service.Controls.Add(Me.GroupBox20)
        Me.Service.Controls.Add(Me.GroupBox19)
        Me.Service.Controls.Add(Me.GroupBox18)
        Me.Service.Controls.Add(Me.aoutcalreset)
        Me.Service.Controls.Add(Me.metercalreset)
        Me.Service.Location = New System.Drawing.Point(4, 23)
        Me.Service.Name = "Service"
        Me.Service.Size = New System.Drawing.Size(993, 542)
        Me.Service.TabIndex = 4
        Me.Service.Text = "Service"
        Me.Service.UseVisualStyleBackColor = True
        '
        'butPrintCal
        '
        Me.butPrintCal.BackColor = System.Drawing.SystemColors.Control
        Me.butPrintCal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPrintCal.Location = New System.Drawing.Point(752, 316)
        Me.butPrintCal.Name = "butPrintCal"
        Me.butPrintCal.Size = New System.Drawing.Size(208, 30)
        Me.butPrintCal.TabIndex = 72
        Me.butPrintCal.Text = "Print Calibration"
        Me.butPrintCal.UseVisualStyleBackColor = False
        '
        'ButSysReset
        '
        Me.ButSysReset.BackColor = System.Drawing.SystemColors.Control
        Me.ButSysReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSysReset.Location = New System.Drawing.Point(752, 211)
        Me.ButSysReset.Name = "ButSysReset"
        Me.ButSysReset.Size = New System.Drawing.Size(208, 30)
        Me.ButSysReset.TabIndex = 71
        Me.ButSysReset.Text = "Reset System"
        Me.ButSysReset.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.ButSendCommand)
        Me.GroupBox6.Controls.Add(Me.messages)
        Me.GroupBox6.Controls.Add(Me.clearmessage)
        Me.GroupBox6.Controls.Add(Me.readmessage)
        Me.GroupBox6.Location = New System.Drawing.Point(24, 359)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(936, 172)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Message"
        '
        'ButSendCommand
        '
        Me.ButSendCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSendCommand.Location = New System.Drawing.Point(797, 16)
        Me.ButSendCommand.Name = "ButSendCommand"
        Me.ButSendCommand.Size = New System.Drawing.Size(124, 34)
        Me.ButSendCommand.TabIndex = 77
        Me.ButSendCommand.Text = "Send Command"
        Me.ButSendCommand.UseVisualStyleBackColor = True
        '
        'messages
        '
        Me.messages.BackColor = System.Drawing.Color.White
        Me.messages.Location = New System.Drawing.Point(24, 16)
        Me.messages.Multiline = True
        Me.messages.Name = "messages"
        Me.messages.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.messages.Size = New System.Drawing.Size(759, 146)
        Me.messages.TabIndex = 74
        '
        'clearmessage
        '
        Me.clearmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearmessage.Location = New System.Drawing.Point(797, 128)
        Me.clearmessage.Name = "clearmessage"
        Me.clearmessage.Size = New System.Drawing.Size(124, 34)
        Me.clearmessage.TabIndex = 76
        Me.clearmessage.Text = "Clear Message"
        '
        'readmessage
        '
        Me.readmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readmessage.Location = New System.Drawing.Point(797, 72)
        Me.readmessage.Name = "readmessage"
        Me.readmessage.Size = New System.Drawing.Size(124, 34)
        Me.readmessage.TabIndex = 75
        Me.readmessage.Text = "Read Message"
        '
        'fraDeviceIdentifiers
        '
        Me.fraDeviceIdentifiers.Controls.Add(Me.txtProductID)
        Me.fraDeviceIdentifiers.Controls.Add(Me.lblProductID)
        Me.fraDeviceIdentifiers.Controls.Add(Me.txtVendorID)
        Me.fraDeviceIdentifiers.Controls.Add(Me.lblVendorID)
        Me.fraDeviceIdentifiers.Controls.Add(Me.cmdFindDevice)
        Me.fraDeviceIdentifiers.Enabled = False
        Me.fraDeviceIdentifiers.Location = New System.Drawing.Point(24, 371)
        Me.fraDeviceIdentifiers.Name = "fraDeviceIdentifiers"
        Me.fraDeviceIdentifiers.Size = New System.Drawing.Size(268, 76)
        Me.fraDeviceIdentifiers.TabIndex = 48
        Me.fraDeviceIdentifiers.TabStop = False
        Me.fraDeviceIdentifiers.Text = "M300 Identifiers"
        Me.fraDeviceIdentifiers.Visible = False
        '
        'txtProductID
        '
        Me.txtProductID.Location = New System.Drawing.Point(112, 48)
        Me.txtProductID.Name = "txtProductID"
        Me.txtProductID.Size = New System.Drawing.Size(60, 20)
        Me.txtProductID.TabIndex = 3
        Me.txtProductID.Text = "C300"
        '
        'lblProductID
        '
        Me.lblProductID.Location = New System.Drawing.Point(8, 48)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(94, 18)
        Me.lblProductID.TabIndex = 2
        Me.lblProductID.Text = "Product ID (hex):"
        '
        'txtVendorID
        '
        Me.txtVendorID.Location = New System.Drawing.Point(112, 24)
        Me.txtVendorID.Name = "txtVendorID"
        Me.txtVendorID.Size = New System.Drawing.Size(60, 20)
        Me.txtVendorID.TabIndex = 1
        Me.txtVendorID.Text = "1730"
        '
        'lblVendorID
        '
        Me.lblVendorID.Location = New System.Drawing.Point(13, 24)
        Me.lblVendorID.Name = "lblVendorID"
        Me.lblVendorID.Size = New System.Drawing.Size(94, 18)
        Me.lblVendorID.TabIndex = 0
        Me.lblVendorID.Text = "Vendor ID (hex):"
        '
        'cmdFindDevice
        '
        Me.cmdFindDevice.Enabled = False
        Me.cmdFindDevice.Location = New System.Drawing.Point(186, 30)
        Me.cmdFindDevice.Name = "cmdFindDevice"
        Me.cmdFindDevice.Size = New System.Drawing.Size(72, 40)
        Me.cmdFindDevice.TabIndex = 49
        Me.cmdFindDevice.Text = "Find M300"
        Me.cmdFindDevice.Visible = False
        '
        'GroupBox28
        '
        Me.GroupBox28.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox28.Controls.Add(Me.Label164)
        Me.GroupBox28.Controls.Add(Me.Label165)
        Me.GroupBox28.Controls.Add(Me.chbrga)
        Me.GroupBox28.Controls.Add(Me.charga)
        Me.GroupBox28.Controls.Add(Me.chbrgs)
        Me.GroupBox28.Controls.Add(Me.chargs)
        Me.GroupBox28.Controls.Add(Me.Label166)
        Me.GroupBox28.Controls.Add(Me.Label167)
        Me.GroupBox28.Location = New System.Drawing.Point(752, 112)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(208, 88)
        Me.GroupBox28.TabIndex = 5
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Meter RG Calibration (Read Only)"
        '
        'Label164
        '
        Me.Label164.Location = New System.Drawing.Point(132, 20)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(60, 16)
        Me.Label164.TabIndex = 31
        Me.Label164.Text = "Offset"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label165
        '
        Me.Label165.Location = New System.Drawing.Point(52, 20)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(64, 16)
        Me.Label165.TabIndex = 30
        Me.Label165.Text = "Slope"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbrga
        '
        Me.chbrga.Location = New System.Drawing.Point(124, 60)
        Me.chbrga.Name = "chbrga"
        Me.chbrga.ReadOnly = True
        Me.chbrga.Size = New System.Drawing.Size(72, 20)
        Me.chbrga.TabIndex = 48
        '
        'charga
        '
        Me.charga.Location = New System.Drawing.Point(124, 36)
        Me.charga.Name = "charga"
        Me.charga.ReadOnly = True
        Me.charga.Size = New System.Drawing.Size(72, 20)
        Me.charga.TabIndex = 46
        '
        'chbrgs
        '
        Me.chbrgs.Location = New System.Drawing.Point(44, 60)
        Me.chbrgs.Name = "chbrgs"
        Me.chbrgs.ReadOnly = True
        Me.chbrgs.Size = New System.Drawing.Size(72, 20)
        Me.chbrgs.TabIndex = 47
        '
        'chargs
        '
        Me.chargs.Location = New System.Drawing.Point(44, 36)
        Me.chargs.Name = "chargs"
        Me.chargs.ReadOnly = True
        Me.chargs.Size = New System.Drawing.Size(72, 20)
        Me.chargs.TabIndex = 45
        '
        'Label166
        '
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.Location = New System.Drawing.Point(4, 60)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(32, 20)
        Me.Label166.TabIndex = 25
        Me.Label166.Text = "CHB"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label167
        '
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.Location = New System.Drawing.Point(4, 36)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(32, 20)
        Me.Label167.TabIndex = 24
        Me.Label167.Text = "CHA"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox27
        '
        Me.GroupBox27.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox27.Controls.Add(Me.Label160)
        Me.GroupBox27.Controls.Add(Me.Label161)
        Me.GroupBox27.Controls.Add(Me.chbrrca)
        Me.GroupBox27.Controls.Add(Me.charrca)
        Me.GroupBox27.Controls.Add(Me.chbrrcs)
        Me.GroupBox27.Controls.Add(Me.charrcs)
        Me.GroupBox27.Controls.Add(Me.Label162)
        Me.GroupBox27.Controls.Add(Me.Label163)
        Me.GroupBox27.Location = New System.Drawing.Point(536, 211)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(208, 136)
        Me.GroupBox27.TabIndex = 8
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Meter RRC Calibration (Read Only)"
        '
        'Label160
        '
        Me.Label160.Location = New System.Drawing.Point(128, 32)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(60, 16)
        Me.Label160.TabIndex = 23
        Me.Label160.Text = "Offset"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label161
        '
        Me.Label161.Location = New System.Drawing.Point(48, 32)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(64, 16)
        Me.Label161.TabIndex = 22
        Me.Label161.Text = "Slope"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbrrca
        '
        Me.chbrrca.Location = New System.Drawing.Point(124, 88)
        Me.chbrrca.Name = "chbrrca"
        Me.chbrrca.ReadOnly = True
        Me.chbrrca.Size = New System.Drawing.Size(72, 20)
        Me.chbrrca.TabIndex = 68
        '
        'charrca
        '
        Me.charrca.Location = New System.Drawing.Point(124, 48)
        Me.charrca.Name = "charrca"
        Me.charrca.ReadOnly = True
        Me.charrca.Size = New System.Drawing.Size(72, 20)
        Me.charrca.TabIndex = 66
        '
        'chbrrcs
        '
        Me.chbrrcs.Location = New System.Drawing.Point(48, 88)
        Me.chbrrcs.Name = "chbrrcs"
        Me.chbrrcs.ReadOnly = True
        Me.chbrrcs.Size = New System.Drawing.Size(72, 20)
        Me.chbrrcs.TabIndex = 67
        '
        'charrcs
        '
        Me.charrcs.Location = New System.Drawing.Point(48, 48)
        Me.charrcs.Name = "charrcs"
        Me.charrcs.ReadOnly = True
        Me.charrcs.Size = New System.Drawing.Size(72, 20)
        Me.charrcs.TabIndex = 65
        '
        'Label162
        '
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.Location = New System.Drawing.Point(8, 88)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(32, 20)
        Me.Label162.TabIndex = 17
        Me.Label162.Text = "CHB"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label163
        '
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.Location = New System.Drawing.Point(8, 48)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(32, 20)
        Me.Label163.TabIndex = 16
        Me.Label163.Text = "CHA"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox26.Controls.Add(Me.flowchda)
        Me.GroupBox26.Controls.Add(Me.flowchca)
        Me.GroupBox26.Controls.Add(Me.flowchds)
        Me.GroupBox26.Controls.Add(Me.flowchcs)
        Me.GroupBox26.Controls.Add(Me.Label170)
        Me.GroupBox26.Controls.Add(Me.Label171)
        Me.GroupBox26.Controls.Add(Me.Label156)
        Me.GroupBox26.Controls.Add(Me.Label157)
        Me.GroupBox26.Controls.Add(Me.flowchba)
        Me.GroupBox26.Controls.Add(Me.flowchaa)
        Me.GroupBox26.Controls.Add(Me.flowchbs)
        Me.GroupBox26.Controls.Add(Me.flowchas)
        Me.GroupBox26.Controls.Add(Me.Label158)
        Me.GroupBox26.Controls.Add(Me.Label159)
        Me.GroupBox26.Location = New System.Drawing.Point(24, 211)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(272, 136)
        Me.GroupBox26.TabIndex = 6
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Flow Calibration (Read only)"
        '
        'flowchda
        '
        Me.flowchda.Location = New System.Drawing.Point(164, 104)
        Me.flowchda.Name = "flowchda"
        Me.flowchda.ReadOnly = True
        Me.flowchda.Size = New System.Drawing.Size(88, 20)
        Me.flowchda.TabIndex = 56
        '
        'flowchca
        '
        Me.flowchca.Location = New System.Drawing.Point(164, 80)
        Me.flowchca.Name = "flowchca"
        Me.flowchca.ReadOnly = True
        Me.flowchca.Size = New System.Drawing.Size(88, 20)
        Me.flowchca.TabIndex = 54
        '
        'flowchds
        '
        Me.flowchds.Location = New System.Drawing.Point(52, 104)
        Me.flowchds.Name = "flowchds"
        Me.flowchds.ReadOnly = True
        Me.flowchds.Size = New System.Drawing.Size(88, 20)
        Me.flowchds.TabIndex = 55
        '
        'flowchcs
        '
        Me.flowchcs.Location = New System.Drawing.Point(52, 80)
        Me.flowchcs.Name = "flowchcs"
        Me.flowchcs.ReadOnly = True
        Me.flowchcs.Size = New System.Drawing.Size(88, 20)
        Me.flowchcs.TabIndex = 53
        '
        'Label170
        '
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.Location = New System.Drawing.Point(12, 104)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(34, 20)
        Me.Label170.TabIndex = 25
        Me.Label170.Text = "CHD"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label171
        '
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.Location = New System.Drawing.Point(12, 80)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(32, 20)
        Me.Label171.TabIndex = 24
        Me.Label171.Text = "CHC"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label156
        '
        Me.Label156.Location = New System.Drawing.Point(172, 16)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(60, 16)
        Me.Label156.TabIndex = 23
        Me.Label156.Text = "Offset"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label157
        '
        Me.Label157.Location = New System.Drawing.Point(56, 16)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(64, 16)
        Me.Label157.TabIndex = 22
        Me.Label157.Text = "Slope"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flowchba
        '
        Me.flowchba.Location = New System.Drawing.Point(164, 56)
        Me.flowchba.Name = "flowchba"
        Me.flowchba.ReadOnly = True
        Me.flowchba.Size = New System.Drawing.Size(88, 20)
        Me.flowchba.TabIndex = 52
        '
        'flowchaa
        '
        Me.flowchaa.Location = New System.Drawing.Point(164, 32)
        Me.flowchaa.Name = "flowchaa"
        Me.flowchaa.ReadOnly = True
        Me.flowchaa.Size = New System.Drawing.Size(88, 20)
        Me.flowchaa.TabIndex = 50
        '
        'flowchbs
        '
        Me.flowchbs.Location = New System.Drawing.Point(52, 56)
        Me.flowchbs.Name = "flowchbs"
        Me.flowchbs.ReadOnly = True
        Me.flowchbs.Size = New System.Drawing.Size(88, 20)
        Me.flowchbs.TabIndex = 51
        '
        'flowchas
        '
        Me.flowchas.Location = New System.Drawing.Point(52, 32)
        Me.flowchas.Name = "flowchas"
        Me.flowchas.ReadOnly = True
        Me.flowchas.Size = New System.Drawing.Size(88, 20)
        Me.flowchas.TabIndex = 49
        '
        'Label158
        '
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.Location = New System.Drawing.Point(12, 56)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(32, 20)
        Me.Label158.TabIndex = 17
        Me.Label158.Text = "CHB"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label159
        '
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(12, 32)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(32, 20)
        Me.Label159.TabIndex = 16
        Me.Label159.Text = "CHA"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox22.Controls.Add(Me.Label149)
        Me.GroupBox22.Controls.Add(Me.Label150)
        Me.GroupBox22.Controls.Add(Me.chbio)
        Me.GroupBox22.Controls.Add(Me.chaio)
        Me.GroupBox22.Controls.Add(Me.chbis)
        Me.GroupBox22.Controls.Add(Me.chais)
        Me.GroupBox22.Controls.Add(Me.Label151)
        Me.GroupBox22.Controls.Add(Me.Label152)
        Me.GroupBox22.Location = New System.Drawing.Point(536, 112)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(208, 88)
        Me.GroupBox22.TabIndex = 4
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Meter Current Calibration (Read Only)"
        '
        'Label149
        '
        Me.Label149.Location = New System.Drawing.Point(132, 20)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(60, 16)
        Me.Label149.TabIndex = 23
        Me.Label149.Text = "Offset"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(52, 20)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(64, 16)
        Me.Label150.TabIndex = 22
        Me.Label150.Text = "Slope"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbio
        '
        Me.chbio.Location = New System.Drawing.Point(124, 60)
        Me.chbio.Name = "chbio"
        Me.chbio.ReadOnly = True
        Me.chbio.Size = New System.Drawing.Size(72, 20)
        Me.chbio.TabIndex = 44
        '
        'chaio
        '
        Me.chaio.Location = New System.Drawing.Point(124, 36)
        Me.chaio.Name = "chaio"
        Me.chaio.ReadOnly = True
        Me.chaio.Size = New System.Drawing.Size(72, 20)
        Me.chaio.TabIndex = 42
        '
        'chbis
        '
        Me.chbis.Location = New System.Drawing.Point(48, 60)
        Me.chbis.Name = "chbis"
        Me.chbis.ReadOnly = True
        Me.chbis.Size = New System.Drawing.Size(72, 20)
        Me.chbis.TabIndex = 43
        '
        'chais
        '
        Me.chais.Location = New System.Drawing.Point(48, 36)
        Me.chais.Name = "chais"
        Me.chais.ReadOnly = True
        Me.chais.Size = New System.Drawing.Size(72, 20)
        Me.chais.TabIndex = 41
        '
        'Label151
        '
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(8, 60)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(32, 20)
        Me.Label151.TabIndex = 17
        Me.Label151.Text = "CHB"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label152
        '
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.Location = New System.Drawing.Point(8, 36)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(32, 20)
        Me.Label152.TabIndex = 16
        Me.Label152.Text = "CHA"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox21.Controls.Add(Me.aout4o)
        Me.GroupBox21.Controls.Add(Me.Label209)
        Me.GroupBox21.Controls.Add(Me.Label210)
        Me.GroupBox21.Controls.Add(Me.aout4s)
        Me.GroupBox21.Controls.Add(Me.aout3o)
        Me.GroupBox21.Controls.Add(Me.aout3s)
        Me.GroupBox21.Controls.Add(Me.aout2o)
        Me.GroupBox21.Controls.Add(Me.Label56)
        Me.GroupBox21.Controls.Add(Me.Label57)
        Me.GroupBox21.Controls.Add(Me.Label58)
        Me.GroupBox21.Controls.Add(Me.aout2s)
        Me.GroupBox21.Controls.Add(Me.aout1o)
        Me.GroupBox21.Controls.Add(Me.aout1s)
        Me.GroupBox21.Controls.Add(Me.Label59)
        Me.GroupBox21.Controls.Add(Me.Label60)
        Me.GroupBox21.Location = New System.Drawing.Point(308, 211)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(216, 136)
        Me.GroupBox21.TabIndex = 7
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Analog Output Calibration (Read Only)"
        '
        'aout4o
        '
        Me.aout4o.Location = New System.Drawing.Point(128, 108)
        Me.aout4o.Name = "aout4o"
        Me.aout4o.ReadOnly = True
        Me.aout4o.Size = New System.Drawing.Size(72, 20)
        Me.aout4o.TabIndex = 64
        '
        'Label209
        '
        Me.Label209.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.Location = New System.Drawing.Point(4, 108)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(36, 20)
        Me.Label209.TabIndex = 15
        Me.Label209.Text = "4"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label210
        '
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(4, 84)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(36, 20)
        Me.Label210.TabIndex = 14
        Me.Label210.Text = "3"
        Me.Label210.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'aout4s
        '
        Me.aout4s.Location = New System.Drawing.Point(52, 108)
        Me.aout4s.Name = "aout4s"
        Me.aout4s.ReadOnly = True
        Me.aout4s.Size = New System.Drawing.Size(72, 20)
        Me.aout4s.TabIndex = 63
        '
        'aout3o
        '
        Me.aout3o.Location = New System.Drawing.Point(128, 84)
        Me.aout3o.Name = "aout3o"
        Me.aout3o.ReadOnly = True
        Me.aout3o.Size = New System.Drawing.Size(72, 20)
        Me.aout3o.TabIndex = 62
        '
        'aout3s
        '
        Me.aout3s.Location = New System.Drawing.Point(52, 84)
        Me.aout3s.Name = "aout3s"
        Me.aout3s.ReadOnly = True
        Me.aout3s.Size = New System.Drawing.Size(72, 20)
        Me.aout3s.TabIndex = 61
        '
        'aout2o
        '
        Me.aout2o.Location = New System.Drawing.Point(128, 60)
        Me.aout2o.Name = "aout2o"
        Me.aout2o.ReadOnly = True
        Me.aout2o.Size = New System.Drawing.Size(72, 20)
        Me.aout2o.TabIndex = 60
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(4, 60)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(36, 20)
        Me.Label56.TabIndex = 8
        Me.Label56.Text = "2"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(4, 36)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(36, 20)
        Me.Label57.TabIndex = 7
        Me.Label57.Text = "1"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(4, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(40, 16)
        Me.Label58.TabIndex = 6
        Me.Label58.Text = "Aout"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'aout2s
        '
        Me.aout2s.Location = New System.Drawing.Point(52, 60)
        Me.aout2s.Name = "aout2s"
        Me.aout2s.ReadOnly = True
        Me.aout2s.Size = New System.Drawing.Size(72, 20)
        Me.aout2s.TabIndex = 59
        '
        'aout1o
        '
        Me.aout1o.Location = New System.Drawing.Point(128, 36)
        Me.aout1o.Name = "aout1o"
        Me.aout1o.ReadOnly = True
        Me.aout1o.Size = New System.Drawing.Size(72, 20)
        Me.aout1o.TabIndex = 58
        '
        'aout1s
        '
        Me.aout1s.Location = New System.Drawing.Point(52, 36)
        Me.aout1s.Name = "aout1s"
        Me.aout1s.ReadOnly = True
        Me.aout1s.Size = New System.Drawing.Size(72, 20)
        Me.aout1s.TabIndex = 57
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(132, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(68, 16)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "Offset"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(56, 16)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(68, 16)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = " Slope"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox20.Controls.Add(Me.chbtc)
        Me.GroupBox20.Controls.Add(Me.chatc)
        Me.GroupBox20.Controls.Add(Me.chbtb)
        Me.GroupBox20.Controls.Add(Me.chatb)
        Me.GroupBox20.Controls.Add(Me.chbta)
        Me.GroupBox20.Controls.Add(Me.chata)
        Me.GroupBox20.Controls.Add(Me.Label68)
        Me.GroupBox20.Controls.Add(Me.Label69)
        Me.GroupBox20.Controls.Add(Me.Label70)
        Me.GroupBox20.Controls.Add(Me.Label71)
        Me.GroupBox20.Controls.Add(Me.Label72)
        Me.GroupBox20.Location = New System.Drawing.Point(24, 112)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(272, 88)
        Me.GroupBox20.TabIndex = 2
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Meter Temperature Calibration (Read Only)"
        '
        'chbtc
        '
        Me.chbtc.Location = New System.Drawing.Point(192, 60)
        Me.chbtc.Name = "chbtc"
        Me.chbtc.ReadOnly = True
        Me.chbtc.Size = New System.Drawing.Size(72, 20)
        Me.chbtc.TabIndex = 36
        '
        'chatc
        '
        Me.chatc.Location = New System.Drawing.Point(192, 36)
        Me.chatc.Name = "chatc"
        Me.chatc.ReadOnly = True
        Me.chatc.Size = New System.Drawing.Size(72, 20)
        Me.chatc.TabIndex = 33
        '
        'chbtb
        '
        Me.chbtb.Location = New System.Drawing.Point(116, 60)
        Me.chbtb.Name = "chbtb"
        Me.chbtb.ReadOnly = True
        Me.chbtb.Size = New System.Drawing.Size(72, 20)
        Me.chbtb.TabIndex = 35
        '
        'chatb
        '
        Me.chatb.Location = New System.Drawing.Point(116, 36)
        Me.chatb.Name = "chatb"
        Me.chatb.ReadOnly = True
        Me.chatb.Size = New System.Drawing.Size(72, 20)
        Me.chatb.TabIndex = 32
        '
        'chbta
        '
        Me.chbta.Location = New System.Drawing.Point(40, 60)
        Me.chbta.Name = "chbta"
        Me.chbta.ReadOnly = True
        Me.chbta.Size = New System.Drawing.Size(72, 20)
        Me.chbta.TabIndex = 34
        '
        'chata
        '
        Me.chata.Location = New System.Drawing.Point(40, 36)
        Me.chata.Name = "chata"
        Me.chata.ReadOnly = True
        Me.chata.Size = New System.Drawing.Size(72, 20)
        Me.chata.TabIndex = 31
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(200, 20)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(58, 16)
        Me.Label68.TabIndex = 4
        Me.Label68.Text = "RTD C"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(128, 20)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(58, 16)
        Me.Label69.TabIndex = 3
        Me.Label69.Text = "RTD B"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(48, 20)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(58, 16)
        Me.Label70.TabIndex = 2
        Me.Label70.Text = "RTD A"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label71
        '
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(4, 60)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(32, 20)
        Me.Label71.TabIndex = 1
        Me.Label71.Text = "CHB"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label72
        '
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(4, 32)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(32, 20)
        Me.Label72.TabIndex = 0
        Me.Label72.Text = "CHA"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox19.Controls.Add(Me.char3a)
        Me.GroupBox19.Controls.Add(Me.char4a)
        Me.GroupBox19.Controls.Add(Me.chbr1m)
        Me.GroupBox19.Controls.Add(Me.char1m)
        Me.GroupBox19.Controls.Add(Me.Label49)
        Me.GroupBox19.Controls.Add(Me.Label50)
        Me.GroupBox19.Controls.Add(Me.Label51)
        Me.GroupBox19.Controls.Add(Me.chbr5a)
        Me.GroupBox19.Controls.Add(Me.Label53)
        Me.GroupBox19.Controls.Add(Me.Label54)
        Me.GroupBox19.Controls.Add(Me.chbr5m)
        Me.GroupBox19.Controls.Add(Me.char5a)
        Me.GroupBox19.Controls.Add(Me.Label52)
        Me.GroupBox19.Controls.Add(Me.char5m)
        Me.GroupBox19.Controls.Add(Me.Label39)
        Me.GroupBox19.Controls.Add(Me.Label40)
        Me.GroupBox19.Controls.Add(Me.chbr4a)
        Me.GroupBox19.Controls.Add(Me.chbr4m)
        Me.GroupBox19.Controls.Add(Me.chbr1a)
        Me.GroupBox19.Controls.Add(Me.char4m)
        Me.GroupBox19.Controls.Add(Me.char1a)
        Me.GroupBox19.Controls.Add(Me.Label41)
        Me.GroupBox19.Controls.Add(Me.Label42)
        Me.GroupBox19.Controls.Add(Me.chbr3a)
        Me.GroupBox19.Controls.Add(Me.char3m)
        Me.GroupBox19.Controls.Add(Me.Label47)
        Me.GroupBox19.Controls.Add(Me.Label48)
        Me.GroupBox19.Controls.Add(Me.chbr2a)
        Me.GroupBox19.Controls.Add(Me.chbr2m)
        Me.GroupBox19.Controls.Add(Me.char2a)
        Me.GroupBox19.Controls.Add(Me.char2m)
        Me.GroupBox19.Controls.Add(Me.chbr3m)
        Me.GroupBox19.Location = New System.Drawing.Point(24, 16)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(936, 88)
        Me.GroupBox19.TabIndex = 1
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Meter Resistance Calibration (Read Only)"
        '
        'char3a
        '
        Me.char3a.Location = New System.Drawing.Point(488, 36)
        Me.char3a.Name = "char3a"
        Me.char3a.ReadOnly = True
        Me.char3a.Size = New System.Drawing.Size(80, 20)
        Me.char3a.TabIndex = 16
        '
        'char4a
        '
        Me.char4a.Location = New System.Drawing.Point(664, 36)
        Me.char4a.Name = "char4a"
        Me.char4a.ReadOnly = True
        Me.char4a.Size = New System.Drawing.Size(80, 20)
        Me.char4a.TabIndex = 18
        '
        'chbr1m
        '
        Me.chbr1m.Location = New System.Drawing.Point(48, 60)
        Me.chbr1m.Name = "chbr1m"
        Me.chbr1m.ReadOnly = True
        Me.chbr1m.Size = New System.Drawing.Size(80, 20)
        Me.chbr1m.TabIndex = 21
        '
        'char1m
        '
        Me.char1m.Location = New System.Drawing.Point(48, 36)
        Me.char1m.Name = "char1m"
        Me.char1m.ReadOnly = True
        Me.char1m.Size = New System.Drawing.Size(80, 20)
        Me.char1m.TabIndex = 11
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(316, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(80, 16)
        Me.Label49.TabIndex = 5
        Me.Label49.Text = "R2A"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(224, 16)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(80, 16)
        Me.Label50.TabIndex = 4
        Me.Label50.Text = "R2M"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(140, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(80, 16)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "R1A"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbr5a
        '
        Me.chbr5a.Location = New System.Drawing.Point(840, 60)
        Me.chbr5a.Name = "chbr5a"
        Me.chbr5a.ReadOnly = True
        Me.chbr5a.Size = New System.Drawing.Size(80, 20)
        Me.chbr5a.TabIndex = 30
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(12, 60)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(32, 20)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "CHB"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(12, 36)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(32, 20)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "CHA"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chbr5m
        '
        Me.chbr5m.Location = New System.Drawing.Point(752, 60)
        Me.chbr5m.Name = "chbr5m"
        Me.chbr5m.ReadOnly = True
        Me.chbr5m.Size = New System.Drawing.Size(80, 20)
        Me.chbr5m.TabIndex = 29
        '
        'char5a
        '
        Me.char5a.Location = New System.Drawing.Point(840, 36)
    End Sub
End Class
