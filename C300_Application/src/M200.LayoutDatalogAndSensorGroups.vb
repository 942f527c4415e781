Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Security.Permissions
Imports System.Drawing
Partial Public Class M200
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        GroupBox7.Controls.Add(msp1rs)
        GroupBox7.Controls.Add(Label451)
        GroupBox7.Controls.Add(Label453)
        GroupBox7.Controls.Add(Label454)
        GroupBox7.Controls.Add(Label455)
        GroupBox7.Controls.Add(Label456)
        GroupBox7.Controls.Add(Label457)
        GroupBox7.Controls.Add(Label458)
        GroupBox7.Controls.Add(Label459)
        GroupBox7.Controls.Add(msp1sig)
        GroupBox7.Controls.Add(msp4sig)
        GroupBox7.Controls.Add(msp2sig)
        GroupBox7.Controls.Add(msp3sig)
        GroupBox7.Controls.Add(msp1type)
        GroupBox7.Controls.Add(msp2type)
        GroupBox7.Controls.Add(msp3type)
        GroupBox7.Controls.Add(msp4type)
        GroupBox7.Controls.Add(sp1status)
        GroupBox7.Controls.Add(sp2status)
        GroupBox7.Controls.Add(sp3status)
        GroupBox7.Controls.Add(sp4status)
        GroupBox7.Controls.Add(msp1relay)
        GroupBox7.Controls.Add(msp2relay)
        GroupBox7.Controls.Add(msp3relay)
        GroupBox7.Controls.Add(msp4relay)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(32, 344)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(556, 191)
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
        Me.Label_model.Size = New System.Drawing.Size(224, 24)
        Me.Label_model.TabIndex = 21
        Me.Label_model.Text = "Transmitter Model:"
        '
        'Datalog
        '
        Me.Datalog.BackColor = System.Drawing.Color.White
        Me.Datalog.Controls.Add(TextBox1)
        Me.Datalog.Controls.Add(GroupBox11)
        Me.Datalog.Controls.Add(GroupBox10)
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
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(18, 72)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(957, 365)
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
        Me.interval.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.interval.Location = New System.Drawing.Point(256, 21)
        Me.interval.MaxLength = 3
        Me.interval.Name = "interval"
        Me.interval.Size = New System.Drawing.Size(72, 29)
        Me.interval.TabIndex = 100
        Me.interval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label92
        '
        Me.Label92.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(18, 16)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(232, 40)
        Me.Label92.TabIndex = 40
        Me.Label92.Text = "Output Interval   (second)"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbSaveComments
        '
        Me.cbSaveComments.BackColor = System.Drawing.SystemColors.Control
        Me.cbSaveComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSaveComments.Location = New System.Drawing.Point(683, 16)
        Me.cbSaveComments.Name = "cbSaveComments"
        Me.cbSaveComments.Size = New System.Drawing.Size(139, 40)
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
        Me.datasaved.Size = New System.Drawing.Size(210, 40)
        Me.datasaved.TabIndex = 102
        Me.datasaved.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(344, 16)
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
        Me.datalogbutton.Location = New System.Drawing.Point(836, 16)
        Me.datalogbutton.Name = "datalogbutton"
        Me.datalogbutton.Size = New System.Drawing.Size(139, 40)
        Me.datalogbutton.TabIndex = 104
        Me.datalogbutton.Text = "Datalog"
        Me.datalogbutton.UseVisualStyleBackColor = False
        '
        'Service
        '
        Me.Service.BackColor = System.Drawing.Color.White
        Me.Service.Controls.Add(Me.ChBSensorGroup)
        Me.Service.Controls.Add(Me.ChASensorGroup)
        Me.Service.Controls.Add(Me.butPrintCal)
        Me.Service.Controls.Add(Me.ButSysReset)
        Me.Service.Controls.Add(Me.GroupBox6)
        Me.Service.Controls.Add(Me.fraDeviceIdentifiers)
        Me.Service.Controls.Add(Me.GroupBox21)
        Me.Service.Controls.Add(Me.aoutcalreset)
        Me.Service.Controls.Add(Me.metercalreset)
        Me.Service.Location = New System.Drawing.Point(4, 23)
        Me.Service.Name = "Service"
        Me.Service.Size = New System.Drawing.Size(993, 542)
        Me.Service.TabIndex = 4
        Me.Service.Text = "Service"
        Me.Service.UseVisualStyleBackColor = True
        '
        'ChBSensorGroup
        '
        Me.ChBSensorGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ChBSensorGroup.Controls.Add(Me.bSerialNumber)
        Me.ChBSensorGroup.Controls.Add(Me.bPartNumber)
        Me.ChBSensorGroup.Controls.Add(Me.bSensorType)
        Me.ChBSensorGroup.Controls.Add(Me.Label155)
        Me.ChBSensorGroup.Controls.Add(Me.Label156)
        Me.ChBSensorGroup.Controls.Add(Me.Label157)
        Me.ChBSensorGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChBSensorGroup.Location = New System.Drawing.Point(384, 16)
        Me.ChBSensorGroup.Name = "ChBSensorGroup"
        Me.ChBSensorGroup.Size = New System.Drawing.Size(329, 285)
        Me.ChBSensorGroup.TabIndex = 74
        Me.ChBSensorGroup.TabStop = False
        Me.ChBSensorGroup.Text = "Channel B Sensor Information"
        '
        'bSerialNumber
        '
        Me.bSerialNumber.BackColor = System.Drawing.SystemColors.Control
        Me.bSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSerialNumber.Location = New System.Drawing.Point(153, 193)
        Me.bSerialNumber.Name = "bSerialNumber"
        Me.bSerialNumber.ReadOnly = True
        Me.bSerialNumber.Size = New System.Drawing.Size(148, 26)
        Me.bSerialNumber.TabIndex = 39
        '
        'bPartNumber
        '
        Me.bPartNumber.BackColor = System.Drawing.SystemColors.Control
        Me.bPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bPartNumber.Location = New System.Drawing.Point(153, 117)
        Me.bPartNumber.Name = "bPartNumber"
        Me.bPartNumber.ReadOnly = True
        Me.bPartNumber.Size = New System.Drawing.Size(148, 26)
        Me.bPartNumber.TabIndex = 38
        '
        'bSensorType
        '
        Me.bSensorType.BackColor = System.Drawing.SystemColors.Control
        Me.bSensorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bSensorType.Location = New System.Drawing.Point(153, 41)
        Me.bSensorType.Name = "bSensorType"
        Me.bSensorType.ReadOnly = True
        Me.bSensorType.Size = New System.Drawing.Size(148, 26)
        Me.bSensorType.TabIndex = 37
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.Location = New System.Drawing.Point(18, 123)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(98, 20)
        Me.Label155.TabIndex = 2
        Me.Label155.Text = "Part Number"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(18, 199)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(109, 20)
        Me.Label156.TabIndex = 1
        Me.Label156.Text = "Serial Number"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.Location = New System.Drawing.Point(18, 47)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(98, 20)
        Me.Label157.TabIndex = 0
        Me.Label157.Text = "Sensor Type"
        '
        'ChASensorGroup
        '
        Me.ChASensorGroup.BackColor = System.Drawing.SystemColors.Control
        Me.ChASensorGroup.Controls.Add(Me.aSerialNumber)
        Me.ChASensorGroup.Controls.Add(Me.aPartNumber)
        Me.ChASensorGroup.Controls.Add(Me.aSensorType)
        Me.ChASensorGroup.Controls.Add(Me.Label84)
        Me.ChASensorGroup.Controls.Add(Me.Label83)
        Me.ChASensorGroup.Controls.Add(Me.Label80)
        Me.ChASensorGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChASensorGroup.Location = New System.Drawing.Point(25, 16)
        Me.ChASensorGroup.Name = "ChASensorGroup"
        Me.ChASensorGroup.Size = New System.Drawing.Size(329, 285)
        Me.ChASensorGroup.TabIndex = 73
        Me.ChASensorGroup.TabStop = False
        Me.ChASensorGroup.Text = "Channel A Sensor Information"
        '
        'aSerialNumber
        '
        Me.aSerialNumber.BackColor = System.Drawing.SystemColors.Control
        Me.aSerialNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aSerialNumber.Location = New System.Drawing.Point(157, 193)
        Me.aSerialNumber.Name = "aSerialNumber"
        Me.aSerialNumber.ReadOnly = True
        Me.aSerialNumber.Size = New System.Drawing.Size(148, 26)
        Me.aSerialNumber.TabIndex = 36
        '
        'aPartNumber
        '
        Me.aPartNumber.BackColor = System.Drawing.SystemColors.Control
        Me.aPartNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aPartNumber.Location = New System.Drawing.Point(157, 117)
        Me.aPartNumber.Name = "aPartNumber"
        Me.aPartNumber.ReadOnly = True
        Me.aPartNumber.Size = New System.Drawing.Size(148, 26)
        Me.aPartNumber.TabIndex = 35
        '
        'aSensorType
        '
        Me.aSensorType.BackColor = System.Drawing.SystemColors.Control
        Me.aSensorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aSensorType.Location = New System.Drawing.Point(157, 47)
        Me.aSensorType.Name = "aSensorType"
        Me.aSensorType.ReadOnly = True
        Me.aSensorType.Size = New System.Drawing.Size(148, 26)
        Me.aSensorType.TabIndex = 34
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(14, 123)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(98, 20)
        Me.Label84.TabIndex = 2
        Me.Label84.Text = "Part Number"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(18, 199)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 20)
        Me.Label83.TabIndex = 1
        Me.Label83.Text = "Serial Number"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(18, 47)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(94, 20)
        Me.Label80.TabIndex = 0
        Me.Label80.Text = "SensorType"
        '
        'butPrintCal
        '
        Me.butPrintCal.BackColor = System.Drawing.SystemColors.Control
        Me.butPrintCal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butPrintCal.Location = New System.Drawing.Point(744, 268)
        Me.butPrintCal.Name = "butPrintCal"
        Me.butPrintCal.Size = New System.Drawing.Size(216, 33)
        Me.butPrintCal.TabIndex = 72
        Me.butPrintCal.Text = "Print Calibration"
        Me.butPrintCal.UseVisualStyleBackColor = False
        '
        'ButSysReset
        '
        Me.ButSysReset.BackColor = System.Drawing.SystemColors.Control
        Me.ButSysReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSysReset.Location = New System.Drawing.Point(744, 178)
        Me.ButSysReset.Name = "ButSysReset"
        Me.ButSysReset.Size = New System.Drawing.Size(216, 33)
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
        Me.GroupBox6.Location = New System.Drawing.Point(24, 310)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(936, 221)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Message"
        '
        'ButSendCommand
        '
        Me.ButSendCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButSendCommand.Location = New System.Drawing.Point(797, 15)
        Me.ButSendCommand.Name = "ButSendCommand"
        Me.ButSendCommand.Size = New System.Drawing.Size(124, 34)
        Me.ButSendCommand.TabIndex = 77
        Me.ButSendCommand.Text = "Send Command"
        Me.ButSendCommand.UseVisualStyleBackColor = True
        '
        'messages
        '
        Me.messages.BackColor = System.Drawing.Color.White
        Me.messages.Location = New System.Drawing.Point(22, 15)
        Me.messages.Multiline = True
        Me.messages.Name = "messages"
        Me.messages.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.messages.Size = New System.Drawing.Size(759, 195)
        Me.messages.TabIndex = 74
        '
        'clearmessage
        '
        Me.clearmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.clearmessage.Location = New System.Drawing.Point(797, 175)
        Me.clearmessage.Name = "clearmessage"
        Me.clearmessage.Size = New System.Drawing.Size(124, 34)
        Me.clearmessage.TabIndex = 76
        Me.clearmessage.Text = "Clear Message"
        '
        'readmessage
        '
        Me.readmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.readmessage.Location = New System.Drawing.Point(797, 95)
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
        Me.GroupBox21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox21.Location = New System.Drawing.Point(744, 16)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(216, 152)
        Me.GroupBox21.TabIndex = 7
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Analog Output Calibration "
        '
        'aout4o
        '
        Me.aout4o.Location = New System.Drawing.Point(121, 108)
        Me.aout4o.Name = "aout4o"
        Me.aout4o.ReadOnly = True
        Me.aout4o.Size = New System.Drawing.Size(72, 21)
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
        Me.aout4s.Location = New System.Drawing.Point(45, 108)
        Me.aout4s.Name = "aout4s"
        Me.aout4s.ReadOnly = True
        Me.aout4s.Size = New System.Drawing.Size(72, 21)
        Me.aout4s.TabIndex = 63
        '
        'aout3o
        '
        Me.aout3o.Location = New System.Drawing.Point(121, 84)
        Me.aout3o.Name = "aout3o"
        Me.aout3o.ReadOnly = True
        Me.aout3o.Size = New System.Drawing.Size(72, 21)
        Me.aout3o.TabIndex = 62
        '
        'aout3s
        '
        Me.aout3s.Location = New System.Drawing.Point(45, 84)
        Me.aout3s.Name = "aout3s"
        Me.aout3s.ReadOnly = True
        Me.aout3s.Size = New System.Drawing.Size(72, 21)
        Me.aout3s.TabIndex = 61
        '
        'aout2o
        '
        Me.aout2o.Location = New System.Drawing.Point(121, 60)
        Me.aout2o.Name = "aout2o"
        Me.aout2o.ReadOnly = True
        Me.aout2o.Size = New System.Drawing.Size(72, 21)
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
        Me.aout2s.Location = New System.Drawing.Point(45, 60)
        Me.aout2s.Name = "aout2s"
        Me.aout2s.ReadOnly = True
        Me.aout2s.Size = New System.Drawing.Size(72, 21)
        Me.aout2s.TabIndex = 59
        '
        'aout1o
        '
        Me.aout1o.Location = New System.Drawing.Point(121, 36)
        Me.aout1o.Name = "aout1o"
        Me.aout1o.ReadOnly = True
        Me.aout1o.Size = New System.Drawing.Size(72, 21)
        Me.aout1o.TabIndex = 58
        '
        'aout1s
        '
        Me.aout1s.Location = New System.Drawing.Point(45, 36)
        Me.aout1s.Name = "aout1s"
        Me.aout1s.ReadOnly = True
        Me.aout1s.Size = New System.Drawing.Size(72, 21)
        Me.aout1s.TabIndex = 57
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(125, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(68, 16)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "Offset"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(49, 16)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(68, 16)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = " Slope"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'aoutcalreset
        '
        Me.aoutcalreset.BackColor = System.Drawing.SystemColors.Control
    End Sub

#End Region

End Class
