Option Strict Off
Option Explicit On
Partial Public Class M200
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TabC300 = New System.Windows.Forms.TabControl
        Me.Meter_Setup = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.fileNameLabel = New System.Windows.Forms.Label
        Me.fName = New System.Windows.Forms.Label
        Me.version = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.serialnumber = New System.Windows.Forms.TextBox
        Me.sendserialnumber = New System.Windows.Forms.Label
        Me.partnumber = New System.Windows.Forms.TextBox
        Me.sendpartnumber = New System.Windows.Forms.Label
        Me.alarmgroup = New System.Windows.Forms.GroupBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.cellsf = New System.Windows.Forms.ComboBox
        Me.cellof = New System.Windows.Forms.ComboBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.rralarmf = New System.Windows.Forms.ComboBox
        Me.Label107 = New System.Windows.Forms.Label
        Me.rgalarmf = New System.Windows.Forms.ComboBox
        Me.Softwaref = New System.Windows.Forms.ComboBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.powerf = New System.Windows.Forms.ComboBox
        Me.alarmrelay = New System.Windows.Forms.ComboBox
        Me.alarmget = New System.Windows.Forms.Button
        Me.alarmsend = New System.Windows.Forms.Button
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.cleanrelay = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cleaninterval = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.cleanint = New System.Windows.Forms.TextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.cleantime = New System.Windows.Forms.TextBox
        Me.phgroup = New System.Windows.Forms.GroupBox
        Me.chbpht = New System.Windows.Forms.TextBox
        Me.chbphmt = New System.Windows.Forms.ComboBox
        Me.chapht = New System.Windows.Forms.TextBox
        Me.chaphmt = New System.Windows.Forms.ComboBox
        Me.Label207 = New System.Windows.Forms.Label
        Me.Label208 = New System.Windows.Forms.Label
        Me.phget = New System.Windows.Forms.Button
        Me.phsend = New System.Windows.Forms.Button
        Me.Label272 = New System.Windows.Forms.Label
        Me.Label273 = New System.Windows.Forms.Label
        Me.Label184 = New System.Windows.Forms.Label
        Me.chbphbuffer = New System.Windows.Forms.ComboBox
        Me.Label185 = New System.Windows.Forms.Label
        Me.Label180 = New System.Windows.Forms.Label
        Me.chaip = New System.Windows.Forms.TextBox
        Me.chbip = New System.Windows.Forms.TextBox
        Me.Label181 = New System.Windows.Forms.Label
        Me.chastc = New System.Windows.Forms.TextBox
        Me.chbstc = New System.Windows.Forms.TextBox
        Me.chaphbuffer = New System.Windows.Forms.ComboBox
        Me.chbdrift = New System.Windows.Forms.ComboBox
        Me.chadrift = New System.Windows.Forms.ComboBox
        Me.dogroup = New System.Windows.Forms.GroupBox
        Me.batmunit = New System.Windows.Forms.ComboBox
        Me.aatmunit = New System.Windows.Forms.ComboBox
        Me.bprounit = New System.Windows.Forms.ComboBox
        Me.aprounit = New System.Windows.Forms.ComboBox
        Me.bpropressure = New System.Windows.Forms.TextBox
        Me.btmpressure = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.doget = New System.Windows.Forms.Button
        Me.dosend = New System.Windows.Forms.Button
        Me.Label172 = New System.Windows.Forms.Label
        Me.atmpressure = New System.Windows.Forms.TextBox
        Me.Label173 = New System.Windows.Forms.Label
        Me.propressure = New System.Windows.Forms.TextBox
        Me.chahumidity = New System.Windows.Forms.TextBox
        Me.Label183 = New System.Windows.Forms.Label
        Me.chbsalinity = New System.Windows.Forms.TextBox
        Me.chasalinity = New System.Windows.Forms.TextBox
        Me.Label182 = New System.Windows.Forms.Label
        Me.chbhumidity = New System.Windows.Forms.TextBox
        Me.displaygroup = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label117 = New System.Windows.Forms.Label
        Me.name1 = New System.Windows.Forms.TextBox
        Me.Label118 = New System.Windows.Forms.Label
        Me.name2 = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.line1sig = New System.Windows.Forms.ComboBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.line2sig = New System.Windows.Forms.ComboBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.line3sig = New System.Windows.Forms.ComboBox
        Me.line4sig = New System.Windows.Forms.ComboBox
        Me.errordisplay = New System.Windows.Forms.ComboBox
        Me.Label260 = New System.Windows.Forms.Label
        Me.dispget = New System.Windows.Forms.Button
        Me.dispsend = New System.Windows.Forms.Button
        Me.backlight = New System.Windows.Forms.ComboBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.channelgroup = New System.Windows.Forms.GroupBox
        Me.atemp = New System.Windows.Forms.TextBox
        Me.chbsensortype = New System.Windows.Forms.ComboBox
        Me.chasensortype = New System.Windows.Forms.ComboBox
        Me.Label122 = New System.Windows.Forms.Label
        Me.btemp = New System.Windows.Forms.TextBox
        Me.btempsource = New System.Windows.Forms.ComboBox
        Me.btempa = New System.Windows.Forms.TextBox
        Me.btempm = New System.Windows.Forms.TextBox
        Me.bcella = New System.Windows.Forms.TextBox
        Me.bcellm = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.atempsource = New System.Windows.Forms.ComboBox
        Me.atempa = New System.Windows.Forms.TextBox
        Me.atempm = New System.Windows.Forms.TextBox
        Me.acella = New System.Windows.Forms.TextBox
        Me.acellm = New System.Windows.Forms.TextBox
        Me.channel_get = New System.Windows.Forms.Button
        Me.channel_send = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cella = New System.Windows.Forms.Label
        Me.cellm = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.measurementgroup = New System.Windows.Forms.GroupBox
        Me.dchannel = New System.Windows.Forms.ComboBox
        Me.cchannel = New System.Windows.Forms.ComboBox
        Me.bchannel = New System.Windows.Forms.ComboBox
        Me.achannel = New System.Windows.Forms.ComboBox
        Me.Label121 = New System.Windows.Forms.Label
        Me.dlinear = New System.Windows.Forms.TextBox
        Me.clinear = New System.Windows.Forms.TextBox
        Me.blinear = New System.Windows.Forms.TextBox
        Me.alinear = New System.Windows.Forms.TextBox
        Me.daverage = New System.Windows.Forms.ComboBox
        Me.dcomp = New System.Windows.Forms.ComboBox
        Me.drange = New System.Windows.Forms.ComboBox
        Me.dmode = New System.Windows.Forms.ComboBox
        Me.caverage = New System.Windows.Forms.ComboBox
        Me.ccomp = New System.Windows.Forms.ComboBox
        Me.crange = New System.Windows.Forms.ComboBox
        Me.cmode = New System.Windows.Forms.ComboBox
        Me.baverage = New System.Windows.Forms.ComboBox
        Me.bcomp = New System.Windows.Forms.ComboBox
        Me.brange = New System.Windows.Forms.ComboBox
        Me.bmode = New System.Windows.Forms.ComboBox
        Me.mget = New System.Windows.Forms.Button
        Me.msend = New System.Windows.Forms.Button
        Me.aaverage = New System.Windows.Forms.ComboBox
        Me.acomp = New System.Windows.Forms.ComboBox
        Me.arange = New System.Windows.Forms.ComboBox
        Me.amode = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.line1resolution = New System.Windows.Forms.ComboBox
        Me.Label116 = New System.Windows.Forms.Label
        Me.line4resolution = New System.Windows.Forms.ComboBox
        Me.line3resolution = New System.Windows.Forms.ComboBox
        Me.line2resolution = New System.Windows.Forms.ComboBox
        Me.Aout_Sp_Relay = New System.Windows.Forms.TabPage
        Me.relaygroup = New System.Windows.Forms.GroupBox
        Me.r6hold = New System.Windows.Forms.ComboBox
        Me.r5hold = New System.Windows.Forms.ComboBox
        Me.Label270 = New System.Windows.Forms.Label
        Me.Label271 = New System.Windows.Forms.Label
        Me.r6state = New System.Windows.Forms.ComboBox
        Me.r5state = New System.Windows.Forms.ComboBox
        Me.r6h = New System.Windows.Forms.TextBox
        Me.r5h = New System.Windows.Forms.TextBox
        Me.r6delay = New System.Windows.Forms.TextBox
        Me.r5delay = New System.Windows.Forms.TextBox
        Me.r4hold = New System.Windows.Forms.ComboBox
        Me.r3hold = New System.Windows.Forms.ComboBox
        Me.r2hold = New System.Windows.Forms.ComboBox
        Me.relayget = New System.Windows.Forms.Button
        Me.relaysend = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.r4state = New System.Windows.Forms.ComboBox
        Me.r3state = New System.Windows.Forms.ComboBox
        Me.r2state = New System.Windows.Forms.ComboBox
        Me.r1state = New System.Windows.Forms.ComboBox
        Me.r4h = New System.Windows.Forms.TextBox
        Me.r3h = New System.Windows.Forms.TextBox
        Me.r2h = New System.Windows.Forms.TextBox
        Me.r1h = New System.Windows.Forms.TextBox
        Me.r4delay = New System.Windows.Forms.TextBox
        Me.r3delay = New System.Windows.Forms.TextBox
        Me.r2delay = New System.Windows.Forms.TextBox
        Me.r1delay = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.re = New System.Windows.Forms.Label
        Me.Label178 = New System.Windows.Forms.Label
        Me.r1hold = New System.Windows.Forms.ComboBox
        Me.setpointgroup = New System.Windows.Forms.GroupBox
        Me.sp8v2 = New System.Windows.Forms.TextBox
        Me.sp7v2 = New System.Windows.Forms.TextBox
        Me.sp6v2 = New System.Windows.Forms.TextBox
        Me.sp5v2 = New System.Windows.Forms.TextBox
        Me.sp5_unit = New System.Windows.Forms.ComboBox
        Me.sp8_unit = New System.Windows.Forms.ComboBox
        Me.sp7_unit = New System.Windows.Forms.ComboBox
        Me.sp6_unit = New System.Windows.Forms.ComboBox
        Me.sp8error = New System.Windows.Forms.ComboBox
        Me.sp7error = New System.Windows.Forms.ComboBox
        Me.sp6error = New System.Windows.Forms.ComboBox
        Me.sp5error = New System.Windows.Forms.ComboBox
        Me.sp8r = New System.Windows.Forms.ComboBox
        Me.sp7r = New System.Windows.Forms.ComboBox
        Me.sp6r = New System.Windows.Forms.ComboBox
        Me.sp5r = New System.Windows.Forms.ComboBox
        Me.sp8v = New System.Windows.Forms.TextBox
        Me.sp7v = New System.Windows.Forms.TextBox
        Me.sp6v = New System.Windows.Forms.TextBox
        Me.sp5v = New System.Windows.Forms.TextBox
        Me.sp8tp = New System.Windows.Forms.ComboBox
        Me.sp7tp = New System.Windows.Forms.ComboBox
        Me.sp6tp = New System.Windows.Forms.ComboBox
        Me.sp5tp = New System.Windows.Forms.ComboBox
        Me.sp8sig = New System.Windows.Forms.ComboBox
        Me.sp7sig = New System.Windows.Forms.ComboBox
        Me.sp6sig = New System.Windows.Forms.ComboBox
        Me.sp5sig = New System.Windows.Forms.ComboBox
        Me.Label266 = New System.Windows.Forms.Label
        Me.Label267 = New System.Windows.Forms.Label
        Me.Label268 = New System.Windows.Forms.Label
        Me.Label269 = New System.Windows.Forms.Label
        Me.SPGet = New System.Windows.Forms.Button
        Me.SPSend = New System.Windows.Forms.Button
        Me.sp4v2 = New System.Windows.Forms.TextBox
        Me.sp3v2 = New System.Windows.Forms.TextBox
        Me.sp2v2 = New System.Windows.Forms.TextBox
        Me.sp1v2 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.sp1_unit = New System.Windows.Forms.ComboBox
        Me.sp4_unit = New System.Windows.Forms.ComboBox
        Me.sp3_unit = New System.Windows.Forms.ComboBox
        Me.sp2_unit = New System.Windows.Forms.ComboBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.sp4error = New System.Windows.Forms.ComboBox
        Me.sp3error = New System.Windows.Forms.ComboBox
        Me.sp2error = New System.Windows.Forms.ComboBox
        Me.sp1error = New System.Windows.Forms.ComboBox
        Me.sp4r = New System.Windows.Forms.ComboBox
        Me.sp3r = New System.Windows.Forms.ComboBox
        Me.sp2r = New System.Windows.Forms.ComboBox
        Me.sp1r = New System.Windows.Forms.ComboBox
        Me.sp4v = New System.Windows.Forms.TextBox
        Me.sp3v = New System.Windows.Forms.TextBox
        Me.sp2v = New System.Windows.Forms.TextBox
        Me.sp1v = New System.Windows.Forms.TextBox
        Me.sp4tp = New System.Windows.Forms.ComboBox
        Me.sp3tp = New System.Windows.Forms.ComboBox
        Me.sp2tp = New System.Windows.Forms.ComboBox
        Me.sp1tp = New System.Windows.Forms.ComboBox
        Me.sp4sig = New System.Windows.Forms.ComboBox
        Me.sp3sig = New System.Windows.Forms.ComboBox
        Me.sp2sig = New System.Windows.Forms.ComboBox
        Me.sp1sig = New System.Windows.Forms.ComboBox
        Me.OV = New System.Windows.Forms.Label
        Me.relay = New System.Windows.Forms.Label
        Me.value = New System.Windows.Forms.Label
        Me.type = New System.Windows.Forms.Label
        Me.signal = New System.Windows.Forms.Label
        Me.r4 = New System.Windows.Forms.Label
        Me.r3 = New System.Windows.Forms.Label
        Me.r2 = New System.Windows.Forms.Label
        Me.r1 = New System.Windows.Forms.Label
        Me.aoutgroup = New System.Windows.Forms.GroupBox
        Me.a4fixedvalue = New System.Windows.Forms.TextBox
        Me.a3fixedvalue = New System.Windows.Forms.TextBox
        Me.a4hold = New System.Windows.Forms.ComboBox
        Me.a3hold = New System.Windows.Forms.ComboBox
        Me.a4decade = New System.Windows.Forms.ComboBox
        Me.a3decade = New System.Windows.Forms.ComboBox
        Me.a4max = New System.Windows.Forms.TextBox
        Me.a4mid = New System.Windows.Forms.TextBox
        Me.a4min = New System.Windows.Forms.TextBox
        Me.a3max = New System.Windows.Forms.TextBox
        Me.a3mid = New System.Windows.Forms.TextBox
        Me.a3min = New System.Windows.Forms.TextBox
        Me.a4_unit = New System.Windows.Forms.ComboBox
        Me.a4range = New System.Windows.Forms.ComboBox
        Me.a4type = New System.Windows.Forms.ComboBox
        Me.a4err = New System.Windows.Forms.ComboBox
        Me.a4sig = New System.Windows.Forms.ComboBox
        Me.a3_unit = New System.Windows.Forms.ComboBox
        Me.a3range = New System.Windows.Forms.ComboBox
        Me.a3type = New System.Windows.Forms.ComboBox
        Me.a3err = New System.Windows.Forms.ComboBox
        Me.a3sig = New System.Windows.Forms.ComboBox
        Me.Label265 = New System.Windows.Forms.Label
        Me.Label264 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.a2fixedvalue = New System.Windows.Forms.TextBox
        Me.a1fixedvalue = New System.Windows.Forms.TextBox
        Me.a2hold = New System.Windows.Forms.ComboBox
        Me.a1hold = New System.Windows.Forms.ComboBox
        Me.Label123 = New System.Windows.Forms.Label
        Me.Decade = New System.Windows.Forms.Label
        Me.a2decade = New System.Windows.Forms.ComboBox
        Me.a1decade = New System.Windows.Forms.ComboBox
        Me.a2max = New System.Windows.Forms.TextBox
        Me.a2mid = New System.Windows.Forms.TextBox
        Me.a2min = New System.Windows.Forms.TextBox
        Me.a1max = New System.Windows.Forms.TextBox
        Me.a1mid = New System.Windows.Forms.TextBox
        Me.a1min = New System.Windows.Forms.TextBox
        Me.aoutget = New System.Windows.Forms.Button
        Me.aoutsend = New System.Windows.Forms.Button
        Me.a2_unit = New System.Windows.Forms.ComboBox
        Me.a2range = New System.Windows.Forms.ComboBox
        Me.a2type = New System.Windows.Forms.ComboBox
        Me.a2err = New System.Windows.Forms.ComboBox
        Me.a2sig = New System.Windows.Forms.ComboBox
        Me.a1_unit = New System.Windows.Forms.ComboBox
        Me.a1range = New System.Windows.Forms.ComboBox
        Me.a1type = New System.Windows.Forms.ComboBox
        Me.a1err = New System.Windows.Forms.ComboBox
        Me.a1sig = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.tabSystem = New System.Windows.Forms.TabPage
        Me.pidgroup = New System.Windows.Forms.GroupBox
        Me.pidget = New System.Windows.Forms.Button
        Me.pidsend = New System.Windows.Forms.Button
        Me.pidmodegroup = New System.Windows.Forms.GroupBox
        Me.pidmoderelay = New System.Windows.Forms.GroupBox
        Me.pidrelayHold = New System.Windows.Forms.ComboBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.relaymode = New System.Windows.Forms.ComboBox
        Me.Label154 = New System.Windows.Forms.Label
        Me.pulsefrequency = New System.Windows.Forms.TextBox
        Me.Label153 = New System.Windows.Forms.Label
        Me.pulselength = New System.Windows.Forms.TextBox
        Me.Label145 = New System.Windows.Forms.Label
        Me.secondrelay = New System.Windows.Forms.ComboBox
        Me.Label144 = New System.Windows.Forms.Label
        Me.firstrelay = New System.Windows.Forms.ComboBox
        Me.Label143 = New System.Windows.Forms.Label
        Me.pidmodeanalog = New System.Windows.Forms.GroupBox
        Me.pidaHold = New System.Windows.Forms.ComboBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.secondaout = New System.Windows.Forms.ComboBox
        Me.Label141 = New System.Windows.Forms.Label
        Me.firstaout = New System.Windows.Forms.ComboBox
        Me.Label139 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.pidmode = New System.Windows.Forms.ComboBox
        Me.pidturngroup = New System.Windows.Forms.GroupBox
        Me.Label133 = New System.Windows.Forms.Label
        Me.pidspunit = New System.Windows.Forms.ComboBox
        Me.Label132 = New System.Windows.Forms.Label
        Me.pidsig = New System.Windows.Forms.ComboBox
        Me.Label131 = New System.Windows.Forms.Label
        Me.pidgain = New System.Windows.Forms.TextBox
        Me.pidtr = New System.Windows.Forms.TextBox
        Me.pidtd = New System.Windows.Forms.TextBox
        Me.pidspvalue = New System.Windows.Forms.TextBox
        Me.piddeadband = New System.Windows.Forms.TextBox
        Me.pidproplow = New System.Windows.Forms.TextBox
        Me.pidprophigh = New System.Windows.Forms.TextBox
        Me.pidconerlowy = New System.Windows.Forms.TextBox
        Me.pidconerlowx = New System.Windows.Forms.TextBox
        Me.pidconerhighy = New System.Windows.Forms.TextBox
        Me.pidconerhighx = New System.Windows.Forms.TextBox
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label134 = New System.Windows.Forms.Label
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.piddisplaygroup = New System.Windows.Forms.GroupBox
        Me.piddisplay = New System.Windows.Forms.ComboBox
        Me.Label300 = New System.Windows.Forms.Label
        Me.Label301 = New System.Windows.Forms.Label
        Me.autoormanual = New System.Windows.Forms.ComboBox
        Me.holdgroup = New System.Windows.Forms.GroupBox
        Me.holdget = New System.Windows.Forms.Button
        Me.holdsend = New System.Windows.Forms.Button
        Me.calhold = New System.Windows.Forms.ComboBox
        Me.Label179 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.usb = New System.Windows.Forms.ComboBox
        Me.digitline2 = New System.Windows.Forms.ComboBox
        Me.digitline1 = New System.Windows.Forms.ComboBox
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label205 = New System.Windows.Forms.Label
        Me.systemgroup = New System.Windows.Forms.GroupBox
        Me.configoperator = New System.Windows.Forms.GroupBox
        Me.pidmenu = New System.Windows.Forms.CheckBox
        Me.servicemenu = New System.Windows.Forms.CheckBox
        Me.systemmenu = New System.Windows.Forms.CheckBox
        Me.quicksetup = New System.Windows.Forms.CheckBox
        Me.configmenu = New System.Windows.Forms.CheckBox
        Me.calkey = New System.Windows.Forms.CheckBox
        Me.caloffon = New System.Windows.Forms.ComboBox
        Me.Label125 = New System.Windows.Forms.Label
        Me.sysget = New System.Windows.Forms.Button
        Me.syssend = New System.Windows.Forms.Button
        Me.lockout = New System.Windows.Forms.ComboBox
        Me.Label104 = New System.Windows.Forms.Label
        Me.userpass = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.masterpass = New System.Windows.Forms.TextBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.language = New System.Windows.Forms.ComboBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Measurements = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.LMeasure__b = New System.Windows.Forms.Label
        Me.LMeasure_B = New System.Windows.Forms.Label
        Me.LMeasure__a = New System.Windows.Forms.Label
        Me.LMeasure_A = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.LabelB = New System.Windows.Forms.Label
        Me.Lable_a = New System.Windows.Forms.Label
        Me.LA = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ma4current = New System.Windows.Forms.Label
        Me.ma3current = New System.Windows.Forms.Label
        Me.ma3sig = New System.Windows.Forms.Label
        Me.ma4sig = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.ma2current = New System.Windows.Forms.Label
        Me.ma1current = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.ma1sig = New System.Windows.Forms.Label
        Me.ma2sig = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label146 = New System.Windows.Forms.Label
        Me.Label147 = New System.Windows.Forms.Label
        Me.Label204 = New System.Windows.Forms.Label
        Me.Label206 = New System.Windows.Forms.Label
        Me.Label302 = New System.Windows.Forms.Label
        Me.msp6rs = New System.Windows.Forms.Label
        Me.msp5rs = New System.Windows.Forms.Label
        Me.msp5sig = New System.Windows.Forms.Label
        Me.msp6sig = New System.Windows.Forms.Label
        Me.msp5type = New System.Windows.Forms.Label
        Me.msp6type = New System.Windows.Forms.Label
        Me.sp5status = New System.Windows.Forms.Label
        Me.sp6status = New System.Windows.Forms.Label
        Me.msp5relay = New System.Windows.Forms.Label
        Me.msp6relay = New System.Windows.Forms.Label
        Me.Label445 = New System.Windows.Forms.Label
        Me.Label446 = New System.Windows.Forms.Label
        Me.msp4rs = New System.Windows.Forms.Label
        Me.msp3rs = New System.Windows.Forms.Label
        Me.msp2rs = New System.Windows.Forms.Label
        Me.msp1rs = New System.Windows.Forms.Label
        Me.Label451 = New System.Windows.Forms.Label
        Me.Label453 = New System.Windows.Forms.Label
        Me.Label454 = New System.Windows.Forms.Label
        Me.Label455 = New System.Windows.Forms.Label
        Me.Label456 = New System.Windows.Forms.Label
        Me.Label457 = New System.Windows.Forms.Label
        Me.Label458 = New System.Windows.Forms.Label
        Me.Label459 = New System.Windows.Forms.Label
        Me.msp1sig = New System.Windows.Forms.Label
        Me.msp4sig = New System.Windows.Forms.Label
        Me.msp2sig = New System.Windows.Forms.Label
        Me.msp3sig = New System.Windows.Forms.Label
        Me.msp1type = New System.Windows.Forms.Label
        Me.msp2type = New System.Windows.Forms.Label
        Me.msp3type = New System.Windows.Forms.Label
        Me.msp4type = New System.Windows.Forms.Label
        Me.sp1status = New System.Windows.Forms.Label
        Me.sp2status = New System.Windows.Forms.Label
        Me.sp3status = New System.Windows.Forms.Label
        Me.sp4status = New System.Windows.Forms.Label
        Me.msp1relay = New System.Windows.Forms.Label
        Me.msp2relay = New System.Windows.Forms.Label
        Me.msp3relay = New System.Windows.Forms.Label
        Me.msp4relay = New System.Windows.Forms.Label
        Me.label_hello = New System.Windows.Forms.Label
        Me.Label_model = New System.Windows.Forms.Label
        Me.Datalog = New System.Windows.Forms.TabPage
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.comments = New System.Windows.Forms.TextBox
        Me.savecomments = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.command = New System.Windows.Forms.TextBox
        Me.SendButton = New System.Windows.Forms.Button
        Me.interval = New System.Windows.Forms.TextBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.cbSaveComments = New System.Windows.Forms.Button
        Me.datasaved = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.datalogbutton = New System.Windows.Forms.Button
        Me.Service = New System.Windows.Forms.TabPage
        Me.ChBSensorGroup = New System.Windows.Forms.GroupBox
        Me.bSerialNumber = New System.Windows.Forms.TextBox
        Me.bPartNumber = New System.Windows.Forms.TextBox
        Me.bSensorType = New System.Windows.Forms.TextBox
        Me.Label155 = New System.Windows.Forms.Label
        Me.Label156 = New System.Windows.Forms.Label
        Me.Label157 = New System.Windows.Forms.Label
        Me.ChASensorGroup = New System.Windows.Forms.GroupBox
        Me.aSerialNumber = New System.Windows.Forms.TextBox
        Me.aPartNumber = New System.Windows.Forms.TextBox
        Me.aSensorType = New System.Windows.Forms.TextBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.butPrintCal = New System.Windows.Forms.Button
        Me.ButSysReset = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ButSendCommand = New System.Windows.Forms.Button
        Me.messages = New System.Windows.Forms.TextBox
        Me.clearmessage = New System.Windows.Forms.Button
        Me.readmessage = New System.Windows.Forms.Button
        Me.fraDeviceIdentifiers = New System.Windows.Forms.GroupBox
        Me.txtProductID = New System.Windows.Forms.TextBox
        Me.lblProductID = New System.Windows.Forms.Label
        Me.txtVendorID = New System.Windows.Forms.TextBox
        Me.lblVendorID = New System.Windows.Forms.Label
        Me.cmdFindDevice = New System.Windows.Forms.Button
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.aout4o = New System.Windows.Forms.TextBox
        Me.Label209 = New System.Windows.Forms.Label
        Me.Label210 = New System.Windows.Forms.Label
        Me.aout4s = New System.Windows.Forms.TextBox
        Me.aout3o = New System.Windows.Forms.TextBox
        Me.aout3s = New System.Windows.Forms.TextBox
        Me.aout2o = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.aout2s = New System.Windows.Forms.TextBox
        Me.aout1o = New System.Windows.Forms.TextBox
        Me.aout1s = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.aoutcalreset = New System.Windows.Forms.Button
        Me.metercalreset = New System.Windows.Forms.Button
        Me.datalogtimer = New System.Timers.Timer
        Me.tmrDelay = New System.Timers.Timer
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.about = New BitmapButton.BitmapButton
        Me.butPrint = New BitmapButton.BitmapButton
        Me.readFile = New BitmapButton.BitmapButton
        Me.getall = New BitmapButton.BitmapButton
        Me.sendall = New BitmapButton.BitmapButton
        Me.saveFile = New BitmapButton.BitmapButton
        Me.exitbutton = New BitmapButton.BitmapButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SystemTimer = New System.Timers.Timer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label343 = New System.Windows.Forms.Label
        Me.Label344 = New System.Windows.Forms.Label
        Me.Label354 = New System.Windows.Forms.Label
        Me.Label350 = New System.Windows.Forms.Label
        Me.Label351 = New System.Windows.Forms.Label
        Me.Label352 = New System.Windows.Forms.Label
        Me.Label353 = New System.Windows.Forms.Label
        Me.Label339 = New System.Windows.Forms.Label
        Me.Label340 = New System.Windows.Forms.Label
        Me.Label341 = New System.Windows.Forms.Label
        Me.Label342 = New System.Windows.Forms.Label
        Me.Label345 = New System.Windows.Forms.Label
        Me.Label346 = New System.Windows.Forms.Label
        Me.Label347 = New System.Windows.Forms.Label
        Me.Label348 = New System.Windows.Forms.Label
        Me.Label349 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label243 = New System.Windows.Forms.Label
        Me.Label244 = New System.Windows.Forms.Label
        Me.Label245 = New System.Windows.Forms.Label
        Me.Label246 = New System.Windows.Forms.Label
        Me.Label247 = New System.Windows.Forms.Label
        Me.Label248 = New System.Windows.Forms.Label
        Me.Label249 = New System.Windows.Forms.Label
        Me.Label250 = New System.Windows.Forms.Label
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusBarPanel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.NewProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.StatusBarPanel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusBarPanel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.BWSendMode = New System.ComponentModel.BackgroundWorker
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.TabC300.SuspendLayout()
        Me.Meter_Setup.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.alarmgroup.SuspendLayout()
        Me.phgroup.SuspendLayout()
        Me.dogroup.SuspendLayout()
        Me.displaygroup.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.channelgroup.SuspendLayout()
        Me.measurementgroup.SuspendLayout()
        Me.Aout_Sp_Relay.SuspendLayout()
        Me.relaygroup.SuspendLayout()
        Me.setpointgroup.SuspendLayout()
        Me.aoutgroup.SuspendLayout()
        Me.tabSystem.SuspendLayout()
        Me.pidgroup.SuspendLayout()
        Me.pidmodegroup.SuspendLayout()
        Me.pidmoderelay.SuspendLayout()
        Me.pidmodeanalog.SuspendLayout()
        Me.pidturngroup.SuspendLayout()
        Me.piddisplaygroup.SuspendLayout()
        Me.holdgroup.SuspendLayout()
        Me.systemgroup.SuspendLayout()
        Me.configoperator.SuspendLayout()
        Me.Measurements.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Datalog.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Service.SuspendLayout()
        Me.ChBSensorGroup.SuspendLayout()
        Me.ChASensorGroup.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.fraDeviceIdentifiers.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.datalogtimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmrDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        Me.TabC300.Controls.Add(Me.Meter_Setup)
        Me.TabC300.Controls.Add(Me.Aout_Sp_Relay)
        Me.TabC300.Controls.Add(Me.tabSystem)
        Me.TabC300.Controls.Add(Me.Measurements)
        Me.TabC300.Controls.Add(Me.Datalog)
        Me.TabC300.Controls.Add(Me.Service)
        Me.TabC300.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabC300.ItemSize = New System.Drawing.Size(160, 19)
        Me.TabC300.Location = New System.Drawing.Point(5, 94)
        Me.TabC300.Multiline = True
        Me.TabC300.Name = "TabC300"
        Me.TabC300.SelectedIndex = 0
        Me.TabC300.Size = New System.Drawing.Size(1001, 569)
        Me.TabC300.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabC300.TabIndex = 0
        Me.Meter_Setup.BackColor = System.Drawing.Color.White
        Me.Meter_Setup.Controls.Add(Me.GroupBox14)
        Me.Meter_Setup.Controls.Add(Me.alarmgroup)
        Me.Meter_Setup.Controls.Add(Me.phgroup)
        Me.Meter_Setup.Controls.Add(Me.dogroup)
        Me.Meter_Setup.Controls.Add(Me.displaygroup)
        Me.Meter_Setup.Controls.Add(Me.channelgroup)
        Me.Meter_Setup.Controls.Add(Me.measurementgroup)
        Me.Meter_Setup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Meter_Setup.Location = New System.Drawing.Point(4, 23)
        Me.Meter_Setup.Name = "Meter_Setup"
        Me.Meter_Setup.Size = New System.Drawing.Size(993, 542)
        Me.Meter_Setup.TabIndex = 0
        Me.Meter_Setup.Text = "Measurement/Alarm"
        Me.Meter_Setup.UseVisualStyleBackColor = True
        Me.GroupBox14.BackColor = System.Drawing.Color.FromArgb(231, 231, 255)
        Me.GroupBox14.Controls.Add(Me.fileNameLabel)
        Me.GroupBox14.Controls.Add(Me.fName)
        Me.GroupBox14.Controls.Add(Me.version)
        Me.GroupBox14.Controls.Add(Me.Label61)
        Me.GroupBox14.Controls.Add(Me.serialnumber)
        Me.GroupBox14.Controls.Add(Me.sendserialnumber)
        Me.GroupBox14.Controls.Add(Me.partnumber)
        Me.GroupBox14.Controls.Add(Me.sendpartnumber)
        Me.GroupBox14.Location = New System.Drawing.Point(659, 17)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(324, 101)
        Me.GroupBox14.TabIndex = 18
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Transmitter Model"
        Me.fileNameLabel.Location = New System.Drawing.Point(102, 82)
        Me.fileNameLabel.Name = "fileNameLabel"
        Me.fileNameLabel.Size = New System.Drawing.Size(207, 13)
        Me.fileNameLabel.TabIndex = 79
        Me.fileNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.fName.AutoSize = True
        Me.fName.Location = New System.Drawing.Point(6, 82)
        Me.fName.Name = "fName"
        Me.fName.Size = New System.Drawing.Size(88, 13)
        Me.fName.TabIndex = 78
        Me.fName.Text = "Configuration File"
        Me.version.BackColor = System.Drawing.Color.FromArgb(231, 231, 255)
        Me.version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.version.Location = New System.Drawing.Point(102, 60)
        Me.version.Name = "version"
        Me.version.Size = New System.Drawing.Size(190, 13)
        Me.version.TabIndex = 77
        Me.version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(6, 60)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(100, 13)
        Me.Label61.TabIndex = 76
        Me.Label61.Text = "Firmware Version"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.serialnumber.BackColor = System.Drawing.Color.FromArgb(231, 231, 255)
        Me.serialnumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.serialnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.serialnumber.Location = New System.Drawing.Point(102, 37)
        Me.serialnumber.MaxLength = 11
        Me.serialnumber.Name = "serialnumber"
        Me.serialnumber.ReadOnly = True
        Me.serialnumber.Size = New System.Drawing.Size(162, 14)
        Me.serialnumber.TabIndex = 75
        Me.sendserialnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sendserialnumber.Location = New System.Drawing.Point(6, 38)
        Me.sendserialnumber.Name = "sendserialnumber"
        Me.sendserialnumber.Size = New System.Drawing.Size(100, 13)
        Me.sendserialnumber.TabIndex = 74
        Me.sendserialnumber.Text = "Serial Number"
        Me.sendserialnumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.partnumber.BackColor = System.Drawing.Color.FromArgb(231, 231, 255)
        Me.partnumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.partnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.partnumber.Location = New System.Drawing.Point(102, 16)
        Me.partnumber.MaxLength = 8
        Me.partnumber.Name = "partnumber"
        Me.partnumber.ReadOnly = True
        Me.partnumber.Size = New System.Drawing.Size(218, 14)
        Me.partnumber.TabIndex = 73
        Me.sendpartnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sendpartnumber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sendpartnumber.Location = New System.Drawing.Point(6, 16)
        Me.sendpartnumber.Name = "sendpartnumber"
        Me.sendpartnumber.Size = New System.Drawing.Size(100, 13)
        Me.sendpartnumber.TabIndex = 72
        Me.sendpartnumber.Text = "Part Number"
        Me.sendpartnumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.alarmgroup.BackColor = System.Drawing.SystemColors.Control
        Me.alarmgroup.Controls.Add(Me.Label73)
        Me.alarmgroup.Controls.Add(Me.cellsf)
        Me.alarmgroup.Controls.Add(Me.cellof)
        Me.alarmgroup.Controls.Add(Me.Label63)
        Me.alarmgroup.Controls.Add(Me.Label65)
        Me.alarmgroup.Controls.Add(Me.rralarmf)
        Me.alarmgroup.Controls.Add(Me.Label107)
        Me.alarmgroup.Controls.Add(Me.rgalarmf)
        Me.alarmgroup.Controls.Add(Me.Softwaref)
        Me.alarmgroup.Controls.Add(Me.Label105)
        Me.alarmgroup.Controls.Add(Me.powerf)
        Me.alarmgroup.Controls.Add(Me.alarmrelay)
        Me.alarmgroup.Controls.Add(Me.alarmget)
        Me.alarmgroup.Controls.Add(Me.alarmsend)
        Me.alarmgroup.Controls.Add(Me.Label106)
        Me.alarmgroup.Controls.Add(Me.Label67)
        Me.alarmgroup.Controls.Add(Me.Label108)
        Me.alarmgroup.Controls.Add(Me.Label44)
        Me.alarmgroup.Controls.Add(Me.cleanrelay)
        Me.alarmgroup.Controls.Add(Me.Label46)
        Me.alarmgroup.Controls.Add(Me.cleaninterval)
        Me.alarmgroup.Controls.Add(Me.Label66)
        Me.alarmgroup.Controls.Add(Me.cleanint)
        Me.alarmgroup.Controls.Add(Me.Label110)
        Me.alarmgroup.Controls.Add(Me.cleantime)
        Me.alarmgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.alarmgroup.Location = New System.Drawing.Point(659, 128)
        Me.alarmgroup.Name = "alarmgroup"
        Me.alarmgroup.Size = New System.Drawing.Size(324, 199)
        Me.alarmgroup.TabIndex = 17
        Me.alarmgroup.TabStop = False
        Me.alarmgroup.Text = "Alarm/Clean"
        Me.Label73.Location = New System.Drawing.Point(166, 81)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(79, 16)
        Me.Label73.TabIndex = 285
        Me.Label73.Text = "(hour)  "
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cellsf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cellsf.Items.AddRange(New Object() {"No", "Yes"})
        Me.cellsf.Location = New System.Drawing.Point(111, 166)
        Me.cellsf.Name = "cellsf"
        Me.cellsf.Size = New System.Drawing.Size(51, 23)
        Me.cellsf.TabIndex = 284
        Me.cellof.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cellof.Items.AddRange(New Object() {"No", "Yes"})
        Me.cellof.Location = New System.Drawing.Point(111, 136)
        Me.cellof.Name = "cellof"
        Me.cellof.Size = New System.Drawing.Size(51, 23)
        Me.cellof.TabIndex = 283
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(6, 170)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(108, 16)
        Me.Label63.TabIndex = 282
        Me.Label63.Text = "ChB Disconnected"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label65.Location = New System.Drawing.Point(6, 138)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(108, 16)
        Me.Label65.TabIndex = 281
        Me.Label65.Text = "ChA Disconnected"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rralarmf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.rralarmf.Items.AddRange(New Object() {"No", "Yes"})
        Me.rralarmf.Location = New System.Drawing.Point(260, 141)
        Me.rralarmf.Name = "rralarmf"
        Me.rralarmf.Size = New System.Drawing.Size(51, 23)
        Me.rralarmf.TabIndex = 275
        Me.rralarmf.Visible = False
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(6, 80)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(96, 16)
        Me.Label107.TabIndex = 2
        Me.Label107.Text = "Software Failure"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rgalarmf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.rgalarmf.Items.AddRange(New Object() {"No", "Yes"})
        Me.rgalarmf.Location = New System.Drawing.Point(111, 106)
        Me.rgalarmf.Name = "rgalarmf"
        Me.rgalarmf.Size = New System.Drawing.Size(51, 23)
        Me.rgalarmf.TabIndex = 274
        Me.Softwaref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Softwaref.Items.AddRange(New Object() {"No", "Yes"})
        Me.Softwaref.Location = New System.Drawing.Point(111, 76)
        Me.Softwaref.Name = "Softwaref"
        Me.Softwaref.Size = New System.Drawing.Size(51, 23)
        Me.Softwaref.TabIndex = 273
        Me.Label105.Location = New System.Drawing.Point(6, 20)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(96, 16)
        Me.Label105.TabIndex = 0
        Me.Label105.Text = "Alarm Relay"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.powerf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.powerf.Items.AddRange(New Object() {"No", "Yes"})
        Me.powerf.Location = New System.Drawing.Point(111, 46)
        Me.powerf.Name = "powerf"
        Me.powerf.Size = New System.Drawing.Size(51, 23)
        Me.powerf.TabIndex = 272
        Me.alarmrelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.alarmrelay.Items.AddRange(New Object() {"", "1", "2", ""})
        Me.alarmrelay.Location = New System.Drawing.Point(111, 16)
        Me.alarmrelay.Name = "alarmrelay"
        Me.alarmrelay.Size = New System.Drawing.Size(51, 23)
        Me.alarmrelay.TabIndex = 271
        Me.alarmget.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.alarmget.Location = New System.Drawing.Point(271, 165)
        Me.alarmget.Name = "alarmget"
        Me.alarmget.Size = New System.Drawing.Size(40, 24)
        Me.alarmget.TabIndex = 280
        Me.alarmget.Text = "Get"
        Me.alarmsend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.alarmsend.Location = New System.Drawing.Point(181, 164)
        Me.alarmsend.Name = "alarmsend"
        Me.alarmsend.Size = New System.Drawing.Size(40, 24)
        Me.alarmsend.TabIndex = 279
        Me.alarmsend.Text = "Send"
        Me.Label106.Location = New System.Drawing.Point(6, 48)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(96, 16)
        Me.Label106.TabIndex = 1
        Me.Label106.Text = "Power Failure"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label67.Location = New System.Drawing.Point(166, 26)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(84, 16)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Clean Relay"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label108.Location = New System.Drawing.Point(166, 26)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(84, 16)
        Me.Label108.TabIndex = 0
        Me.Label108.Text = "Clean Relay"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(168, 145)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(96, 16)
        Me.Label44.TabIndex = 11
        Me.Label44.Text = "Rr Diagnostics"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label44.Visible = False
        Me.cleanrelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cleanrelay.Items.AddRange(New Object() {"", "1", "2", ""})
        Me.cleanrelay.Location = New System.Drawing.Point(251, 24)
        Me.cleanrelay.Name = "cleanrelay"
        Me.cleanrelay.Size = New System.Drawing.Size(60, 23)
        Me.cleanrelay.TabIndex = 276
        Me.Label46.Location = New System.Drawing.Point(6, 108)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(96, 16)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "Rg Diagnostics"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cleaninterval.Location = New System.Drawing.Point(166, 66)
        Me.cleaninterval.Name = "cleaninterval"
        Me.cleaninterval.Size = New System.Drawing.Size(84, 16)
        Me.cleaninterval.TabIndex = 1
        Me.cleaninterval.Text = "Clean Interval"
        Me.cleaninterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label66.Location = New System.Drawing.Point(166, 112)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(84, 16)
        Me.Label66.TabIndex = 2
        Me.Label66.Text = "Clean Time"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cleanint.Location = New System.Drawing.Point(251, 70)
        Me.cleanint.Name = "cleanint"
        Me.cleanint.Size = New System.Drawing.Size(60, 21)
        Me.cleanint.TabIndex = 277
        Me.Label110.Location = New System.Drawing.Point(166, 127)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(79, 16)
        Me.Label110.TabIndex = 2
        Me.Label110.Text = "(second)"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cleantime.Location = New System.Drawing.Point(251, 118)
        Me.cleantime.Name = "cleantime"
        Me.cleantime.Size = New System.Drawing.Size(60, 21)
        Me.cleantime.TabIndex = 278
        Me.phgroup.BackColor = System.Drawing.SystemColors.Control
        Me.phgroup.Controls.Add(Me.chbpht)
        Me.phgroup.Controls.Add(Me.chbphmt)
        Me.phgroup.Controls.Add(Me.chapht)
        Me.phgroup.Controls.Add(Me.chaphmt)
        Me.phgroup.Controls.Add(Me.Label207)
        Me.phgroup.Controls.Add(Me.Label208)
        Me.phgroup.Controls.Add(Me.phget)
        Me.phgroup.Controls.Add(Me.phsend)
        Me.phgroup.Controls.Add(Me.Label272)
        Me.phgroup.Controls.Add(Me.Label273)
        Me.phgroup.Controls.Add(Me.Label184)
        Me.phgroup.Controls.Add(Me.chbphbuffer)
        Me.phgroup.Controls.Add(Me.Label185)
        Me.phgroup.Controls.Add(Me.Label180)
        Me.phgroup.Controls.Add(Me.chaip)
        Me.phgroup.Controls.Add(Me.chbip)
        Me.phgroup.Controls.Add(Me.Label181)
        Me.phgroup.Controls.Add(Me.chastc)
        Me.phgroup.Controls.Add(Me.chbstc)
        Me.phgroup.Controls.Add(Me.chaphbuffer)
        Me.phgroup.Controls.Add(Me.chbdrift)
        Me.phgroup.Controls.Add(Me.chadrift)
        Me.phgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.phgroup.Location = New System.Drawing.Point(17, 128)
        Me.phgroup.Name = "phgroup"
        Me.phgroup.Size = New System.Drawing.Size(632, 91)
        Me.phgroup.TabIndex = 8
        Me.phgroup.TabStop = False
        Me.phgroup.Text = "pH"
        Me.chbpht.Location = New System.Drawing.Point(500, 60)
        Me.chbpht.Name = "chbpht"
        Me.chbpht.Size = New System.Drawing.Size(64, 20)
        Me.chbpht.TabIndex = 230
        Me.chbphmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.chbphmt.Items.AddRange(New Object() {"No", "Yes"})
        Me.chbphmt.Location = New System.Drawing.Point(404, 59)
        Me.chbphmt.Name = "chbphmt"
        Me.chbphmt.Size = New System.Drawing.Size(88, 21)
        Me.chbphmt.TabIndex = 229
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub
End Class
