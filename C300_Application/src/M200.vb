' Declares the controls, constants and state fields of the M200 Windows Forms window, with tab
' pages for meter setup, outputs, setpoints and relays, data logging, service, measurements and
' system settings. Each settings area has its own send/get button pair, and the BW* codes pair up
' the same way for the one BackgroundWorker. Typed scalar fields and parallel arrays sit beside
' the controls to hold the same settings, and the arrays are sized by the MAX_* upper-bound
' constants. Two families of Byte tables, the *Converttable set and the PC*ToMeter set, hold mode
' and range codes for the C300 models. Three System.Timers.Timer fields raise Elapsed on pool
' threads unless SynchronizingObject is set, so this state can be reached from more than one
' thread. Option Strict On is in force, so every narrowing conversion into the many Byte and SByte
' fields must use CByte or CSByte, and these throw OverflowException when the value is out of
' range.
Option Explicit On
Option Strict On
Imports System.IO.Ports
Imports BitmapButton
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Timers

Partial Public Class M200
    Inherits System.Windows.Forms.Form

#Region "Controls"
    ''' <summary>
    ''' Container for non-visual components. Disposing it disposes each component that was added to
    ''' it, so anything never registered with it is not released by that call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents on every control field lets methods bind to its events with Handles clauses.
    ''' Assigning a different instance to such a field moves those bindings to the new object, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    ''' <summary>
    ''' The a-prefixed controls from here on, and the b, c and d sets that follow, repeat one layout
    ''' per channel. The four mode, range, comp and average combo sets (a through d) match the four
    ''' slots that MAX_CHANNELS = 3 gives when used as an array upper bound.
    ''' </summary>
    Friend WithEvents acellm As TextBox
    Friend WithEvents acella As TextBox
    Friend WithEvents atempm As TextBox
    Friend WithEvents atempa As TextBox
    Friend WithEvents atempsource As ComboBox
    Friend WithEvents amode As ComboBox
    Friend WithEvents arange As ComboBox
    Friend WithEvents acomp As ComboBox
    Friend WithEvents aaverage As ComboBox
    ''' <summary>
    ''' First of the send/get button pairs. The other areas have their own pairs (channel, display,
    ''' DO, relay, setpoint, analog out, pH, system, hold, alarm, PID), and the BW* constants hold
    ''' one SEND and one GET code for each of these areas.
    ''' </summary>
    Friend WithEvents msend As Button
    Friend WithEvents mget As Button
    Friend WithEvents bmode As ComboBox
    Friend WithEvents brange As ComboBox
    Friend WithEvents bcomp As ComboBox
    Friend WithEvents baverage As ComboBox
    Friend WithEvents cmode As ComboBox
    Friend WithEvents crange As ComboBox
    Friend WithEvents ccomp As ComboBox
    Friend WithEvents caverage As ComboBox
    Friend WithEvents Label56 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents label_hello As Label
    Friend WithEvents Label_model As Label
    Friend WithEvents LMeasure__b As Label
    Friend WithEvents LMeasure_B As Label
    Friend WithEvents LMeasure__a As Label
    Friend WithEvents LMeasure_A As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents LabelB As Label
    Friend WithEvents Lable_a As Label
    Friend WithEvents LA As Label
    Friend WithEvents SendButton As Button
    Friend WithEvents interval As TextBox
    Friend WithEvents Label92 As Label
    Friend WithEvents cbSaveComments As Button
    Friend WithEvents datasaved As Label
    Friend WithEvents Label97 As Label
    Friend WithEvents savecomments As Button
    Friend WithEvents datalogbutton As Button
    Friend WithEvents comments As TextBox
    Friend WithEvents daverage As ComboBox
    Friend WithEvents dcomp As ComboBox
    Friend WithEvents drange As ComboBox
    Friend WithEvents dmode As ComboBox
    Friend WithEvents btemp As TextBox
    Friend WithEvents btempa As TextBox
    Friend WithEvents btempm As TextBox
    Friend WithEvents bcella As TextBox
    Friend WithEvents bcellm As TextBox
    Friend WithEvents Label99 As Label
    Friend WithEvents Label111 As Label
    Friend WithEvents Label112 As Label
    Friend WithEvents Label113 As Label
    Friend WithEvents Label114 As Label
    Friend WithEvents Label116 As Label
    Friend WithEvents Label117 As Label
    Friend WithEvents Label118 As Label
    Friend WithEvents Label119 As Label
    Friend WithEvents name1 As TextBox
    Friend WithEvents name2 As TextBox
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents GroupBox11 As GroupBox
    ''' <summary>
    ''' Written as System.Timers.Timer because System.Timers and System.Threading are both imported
    ''' and each defines a Timer, so a bare Timer would be ambiguous. Elapsed runs on a thread-pool
    ''' thread unless SynchronizingObject is set, so controls must be touched through Invoke from
    ''' there.
    ''' </summary>
    Friend WithEvents datalogtimer As System.Timers.Timer
    ''' <summary>
    ''' AutoReset defaults to True, so this timer keeps firing every Interval milliseconds until it
    ''' is stopped or AutoReset is set to False. Setting Interval to zero or less throws
    ''' ArgumentException.
    ''' </summary>
    Friend WithEvents tmrDelay As System.Timers.Timer
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms. On Cancel, FileName keeps
    ''' its earlier value, so the result must be checked before the name is used.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents command As TextBox
    Friend WithEvents TextBox1 As TextBox
    ''' <summary>
    ''' Third pool-thread timer. Its Elapsed handler shares all of the plain fields below with the
    ''' UI thread, and none of those fields carries a lock of its own.
    ''' </summary>
    Friend WithEvents SystemTimer As System.Timers.Timer
    Friend WithEvents channel_send As Button
    Friend WithEvents channel_get As Button
    Friend WithEvents btempsource As ComboBox
    ''' <summary>
    ''' Holds the tab pages declared below (Meter_Setup, Aout_Sp_Relay, Datalog, Service,
    ''' Measurements, tabSystem). SelectedIndex is zero-based, follows the order in which pages are
    ''' added to TabPages rather than declaration order, and is -1 when no page is selected.
    ''' </summary>
    Friend WithEvents TabC300 As TabControl
    Friend WithEvents alinear As TextBox
    Friend WithEvents blinear As TextBox
    Friend WithEvents clinear As TextBox
    Friend WithEvents dlinear As TextBox
    Friend WithEvents Label121 As Label
    Friend WithEvents achannel As ComboBox
    Friend WithEvents bchannel As ComboBox
    Friend WithEvents cchannel As ComboBox
    Friend WithEvents dchannel As ComboBox
    Friend WithEvents Label122 As Label
    Friend WithEvents chbsensortype As ComboBox
    Friend WithEvents chasensortype As ComboBox
    Friend WithEvents backlight As ComboBox
    ''' <summary>
    ''' Each of the four display lines gets a signal combo and a resolution combo. By name, their
    ''' typed counterparts are the Byte arrays iDisplayOnMeasurement and iDisplayResolution.
    ''' </summary>
    Friend WithEvents line4resolution As ComboBox
    Friend WithEvents line4sig As ComboBox
    Friend WithEvents line3resolution As ComboBox
    Friend WithEvents line3sig As ComboBox
    Friend WithEvents line2resolution As ComboBox
    Friend WithEvents line2sig As ComboBox
    Friend WithEvents line1resolution As ComboBox
    Friend WithEvents line1sig As ComboBox
    Friend WithEvents dispget As Button
    Friend WithEvents dispsend As Button
    Friend WithEvents GroupBox21 As GroupBox
    ''' <summary>
    ''' The aout*s and aout*o boxes for outputs 1 to 4 match, four pairs for four pairs, the string
    ''' fields sA1Slope through sA4Offset declared further down.
    ''' </summary>
    Friend WithEvents aout2o As TextBox
    Friend WithEvents aout2s As TextBox
    Friend WithEvents aout1o As TextBox
    Friend WithEvents aout1s As TextBox
    Friend WithEvents Label172 As Label
    Friend WithEvents Label173 As Label
    ''' <summary>
    ''' Pressure boxes come in atmospheric and process forms for channels a and b, each with a unit
    ''' combo (aatmunit, aprounit, batmunit, bprounit). By name they match dAtmPressure,
    ''' dProPressure, iAtmUnit and iProUnit.
    ''' </summary>
    Friend WithEvents atmpressure As TextBox
    Friend WithEvents propressure As TextBox
    Friend WithEvents doget As Button
    Friend WithEvents dosend As Button
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents ComboBox15 As ComboBox
    Friend WithEvents ComboBox16 As ComboBox
    Friend WithEvents Label260 As Label
    Friend WithEvents errordisplay As ComboBox
    Friend WithEvents Label124 As Label
    ''' <summary>
    ''' Analog outputs 1 to 4 each have fixed value, hold, decade, min/mid/max, unit, range, type,
    ''' err and sig controls. That makes four sets, matching the four slots that MAX_ANALOG_OUTS = 3
    ''' gives as an upper bound for dAoutMin, dAoutMax and the related arrays.
    ''' </summary>
    Friend WithEvents a2fixedvalue As TextBox
    Friend WithEvents a1fixedvalue As TextBox
    Friend WithEvents a2hold As ComboBox
    Friend WithEvents a1hold As ComboBox
    Friend WithEvents Label123 As Label
    Friend WithEvents Decade As Label
    Friend WithEvents a2decade As ComboBox
    Friend WithEvents a1decade As ComboBox
    Friend WithEvents a2max As TextBox
    Friend WithEvents a2mid As TextBox
    Friend WithEvents a2min As TextBox
    Friend WithEvents a1max As TextBox
    Friend WithEvents a1mid As TextBox
    Friend WithEvents a1min As TextBox
    Friend WithEvents a2_unit As ComboBox
    Friend WithEvents a2range As ComboBox
    Friend WithEvents a2type As ComboBox
    Friend WithEvents a2err As ComboBox
    Friend WithEvents a2sig As ComboBox
    Friend WithEvents a1_unit As ComboBox
    Friend WithEvents a1range As ComboBox
    Friend WithEvents a1type As ComboBox
    Friend WithEvents a1err As ComboBox
    Friend WithEvents a1sig As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    ''' <summary>
    ''' Setpoint rows sp1 to sp8 each carry sig, tp, v, v2, r, error and unit controls. That makes
    ''' eight rows, which is the slot count given by MAX_SETPOINTS = 7 as an upper bound.
    ''' </summary>
    Friend WithEvents SPGet As Button
    Friend WithEvents SPSend As Button
    Friend WithEvents sp4v2 As TextBox
    Friend WithEvents sp3v2 As TextBox
    Friend WithEvents sp2v2 As TextBox
    Friend WithEvents sp1v2 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents sp1_unit As ComboBox
    Friend WithEvents sp4_unit As ComboBox
    Friend WithEvents sp3_unit As ComboBox
    Friend WithEvents sp2_unit As ComboBox
    Friend WithEvents Label62 As Label
    Friend WithEvents sp4error As ComboBox
    Friend WithEvents sp3error As ComboBox
    Friend WithEvents sp2error As ComboBox
    Friend WithEvents sp1error As ComboBox
    Friend WithEvents sp4r As ComboBox
    Friend WithEvents sp3r As ComboBox
    Friend WithEvents sp2r As ComboBox
    Friend WithEvents sp1r As ComboBox
    Friend WithEvents sp4v As TextBox
    Friend WithEvents sp3v As TextBox
    Friend WithEvents sp2v As TextBox
    Friend WithEvents sp1v As TextBox
    Friend WithEvents sp4tp As ComboBox
    Friend WithEvents sp3tp As ComboBox
    Friend WithEvents sp2tp As ComboBox
    Friend WithEvents sp1tp As ComboBox
    Friend WithEvents sp4sig As ComboBox
    Friend WithEvents sp3sig As ComboBox
    Friend WithEvents sp2sig As ComboBox
    Friend WithEvents sp1sig As ComboBox
    Friend WithEvents OV As Label
    Friend WithEvents relay As Label
    Friend WithEvents value As Label
    ''' <summary>
    ''' Brackets are needed because Type is a reserved word in Visual Basic. Code still refers to
    ''' this control as [type] or Me.type.
    ''' </summary>
    Friend WithEvents [type] As Label
    Friend WithEvents signal As Label
    ''' <summary>
    ''' Relay rows r1 to r6 each have hold, state, h and delay controls. That makes six rows, the
    ''' slot count given by MAX_RELAYS = 5 as an upper bound.
    ''' </summary>
    Friend WithEvents r4 As Label
    Friend WithEvents r3 As Label
    Friend WithEvents r2 As Label
    Friend WithEvents r1 As Label
    Friend WithEvents r4hold As ComboBox
    Friend WithEvents r3hold As ComboBox
    Friend WithEvents r2hold As ComboBox
    Friend WithEvents relayget As Button
    Friend WithEvents relaysend As Button
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents r4state As ComboBox
    Friend WithEvents r3state As ComboBox
    Friend WithEvents r2state As ComboBox
    Friend WithEvents r1state As ComboBox
    Friend WithEvents r4h As TextBox
    Friend WithEvents r3h As TextBox
    Friend WithEvents r2h As TextBox
    Friend WithEvents r1h As TextBox
    Friend WithEvents r4delay As TextBox
    Friend WithEvents r3delay As TextBox
    Friend WithEvents r2delay As TextBox
    Friend WithEvents r1delay As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents re As Label
    Friend WithEvents Label178 As Label
    Friend WithEvents r1hold As ComboBox
    Friend WithEvents Label264 As Label
    Friend WithEvents Label265 As Label
    Friend WithEvents Label266 As Label
    Friend WithEvents Label267 As Label
    Friend WithEvents Label268 As Label
    Friend WithEvents Label269 As Label
    Friend WithEvents Label270 As Label
    Friend WithEvents Label271 As Label
    Friend WithEvents Label184 As Label
    ''' <summary>
    ''' The pH controls come per channel (buffer, drift, stc, ip, salinity, humidity, pht, phmt). By
    ''' name they pair with iPHBuffer, iPHDrift, dSTC, dIP, dSalinity and dHumidity.
    ''' </summary>
    Friend WithEvents chbphbuffer As ComboBox
    Friend WithEvents Label185 As Label
    Friend WithEvents chbhumidity As TextBox
    Friend WithEvents chahumidity As TextBox
    Friend WithEvents Label183 As Label
    Friend WithEvents chbsalinity As TextBox
    Friend WithEvents chasalinity As TextBox
    Friend WithEvents Label182 As Label
    Friend WithEvents Label180 As Label
    Friend WithEvents chaip As TextBox
    Friend WithEvents chbip As TextBox
    Friend WithEvents Label181 As Label
    Friend WithEvents chastc As TextBox
    Friend WithEvents chbstc As TextBox
    Friend WithEvents chaphbuffer As ComboBox
    Friend WithEvents chbdrift As ComboBox
    Friend WithEvents chadrift As ComboBox
    Friend WithEvents Label272 As Label
    Friend WithEvents Label273 As Label
    Friend WithEvents phget As Button
    Friend WithEvents phsend As Button
    Friend WithEvents r6hold As ComboBox
    Friend WithEvents r5hold As ComboBox
    Friend WithEvents r6state As ComboBox
    Friend WithEvents r5state As ComboBox
    Friend WithEvents r6h As TextBox
    Friend WithEvents r5h As TextBox
    Friend WithEvents r6delay As TextBox
    Friend WithEvents r5delay As TextBox
    Friend WithEvents sp8v2 As TextBox
    Friend WithEvents sp7v2 As TextBox
    Friend WithEvents sp6v2 As TextBox
    Friend WithEvents sp5v2 As TextBox
    Friend WithEvents sp5_unit As ComboBox
    Friend WithEvents sp8_unit As ComboBox
    Friend WithEvents sp7_unit As ComboBox
    Friend WithEvents sp6_unit As ComboBox
    Friend WithEvents sp8error As ComboBox
    Friend WithEvents sp7error As ComboBox
    Friend WithEvents sp6error As ComboBox
    Friend WithEvents sp5error As ComboBox
    Friend WithEvents sp8r As ComboBox
    Friend WithEvents sp7r As ComboBox
    Friend WithEvents sp6r As ComboBox
    Friend WithEvents sp5r As ComboBox
    Friend WithEvents sp8v As TextBox
    Friend WithEvents sp7v As TextBox
    Friend WithEvents sp6v As TextBox
    Friend WithEvents sp5v As TextBox
    Friend WithEvents sp8tp As ComboBox
    Friend WithEvents sp7tp As ComboBox
    Friend WithEvents sp6tp As ComboBox
    Friend WithEvents sp5tp As ComboBox
    Friend WithEvents sp8sig As ComboBox
    Friend WithEvents sp7sig As ComboBox
    Friend WithEvents sp6sig As ComboBox
    Friend WithEvents sp5sig As ComboBox
    Friend WithEvents a4fixedvalue As TextBox
    Friend WithEvents a3fixedvalue As TextBox
    Friend WithEvents a4hold As ComboBox
    Friend WithEvents a3hold As ComboBox
    Friend WithEvents a4decade As ComboBox
    Friend WithEvents a3decade As ComboBox
    Friend WithEvents a4max As TextBox
    Friend WithEvents a4mid As TextBox
    Friend WithEvents a4min As TextBox
    Friend WithEvents a3max As TextBox
    Friend WithEvents a3mid As TextBox
    Friend WithEvents a3min As TextBox
    Friend WithEvents a4_unit As ComboBox
    Friend WithEvents a4range As ComboBox
    Friend WithEvents a4type As ComboBox
    Friend WithEvents a4err As ComboBox
    Friend WithEvents a4sig As ComboBox
    Friend WithEvents a3_unit As ComboBox
    Friend WithEvents a3range As ComboBox
    Friend WithEvents a3type As ComboBox
    Friend WithEvents a3err As ComboBox
    Friend WithEvents a3sig As ComboBox
    Friend WithEvents aoutget As Button
    Friend WithEvents aoutsend As Button
    ''' <summary>
    ''' Each settings area lives in its own GroupBox. Setting a GroupBox's Enabled to False disables
    ''' every child control inside it as a whole.
    ''' </summary>
    Friend WithEvents aoutgroup As GroupBox
    Friend WithEvents channelgroup As GroupBox
    Friend WithEvents relaygroup As GroupBox
    Friend WithEvents setpointgroup As GroupBox
    Friend WithEvents phgroup As GroupBox
    Friend WithEvents dogroup As GroupBox
    Friend WithEvents displaygroup As GroupBox
    Friend WithEvents measurementgroup As GroupBox
    Friend WithEvents chbpht As TextBox
    Friend WithEvents chbphmt As ComboBox
    Friend WithEvents chapht As TextBox
    Friend WithEvents chaphmt As ComboBox
    Friend WithEvents Label208 As Label
    Friend WithEvents aout4o As TextBox
    Friend WithEvents Label209 As Label
    Friend WithEvents Label210 As Label
    Friend WithEvents aout4s As TextBox
    Friend WithEvents aout3o As TextBox
    Friend WithEvents aout3s As TextBox
    Friend WithEvents Meter_Setup As TabPage
    Friend WithEvents Aout_Sp_Relay As TabPage
    Friend WithEvents Datalog As TabPage
    Friend WithEvents Service As TabPage
    Friend WithEvents Measurements As TabPage
    Friend WithEvents Label250 As Label
    Friend WithEvents Label249 As Label
    Friend WithEvents Label248 As Label
    Friend WithEvents Label247 As Label
    Friend WithEvents Label246 As Label
    Friend WithEvents Label245 As Label
    Friend WithEvents Label244 As Label
    Friend WithEvents Label243 As Label
    Friend WithEvents Label344 As Label
    Friend WithEvents Label343 As Label
    Friend WithEvents Label349 As Label
    Friend WithEvents Label348 As Label
    Friend WithEvents Label347 As Label
    Friend WithEvents Label346 As Label
    Friend WithEvents Label345 As Label
    Friend WithEvents Label342 As Label
    Friend WithEvents Label341 As Label
    Friend WithEvents Label340 As Label
    Friend WithEvents Label339 As Label
    Friend WithEvents Label353 As Label
    Friend WithEvents Label352 As Label
    Friend WithEvents Label351 As Label
    Friend WithEvents Label350 As Label
    Friend WithEvents Label354 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label75 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents Label85 As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label120 As Label
    Friend WithEvents Label146 As Label
    Friend WithEvents Label147 As Label
    Friend WithEvents Label204 As Label
    Friend WithEvents Label206 As Label
    Friend WithEvents Label302 As Label
    Friend WithEvents Label445 As Label
    Friend WithEvents Label446 As Label
    Friend WithEvents Label451 As Label
    Friend WithEvents Label453 As Label
    Friend WithEvents Label454 As Label
    Friend WithEvents Label455 As Label
    Friend WithEvents Label456 As Label
    Friend WithEvents Label457 As Label
    Friend WithEvents Label458 As Label
    Friend WithEvents Label459 As Label
    Friend WithEvents cmdFindDevice As Button
    Friend WithEvents fraDeviceIdentifiers As GroupBox
    Friend WithEvents txtProductID As TextBox
    Friend WithEvents lblProductID As Label
    Friend WithEvents txtVendorID As TextBox
    Friend WithEvents lblVendorID As Label
    Friend WithEvents Label207 As Label
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Label43 As Label
    ''' <summary>
    ''' Measurement-tab labels for six setpoints (sig, type, rs, relay and sp1status to sp6status).
    ''' This matches the six Byte fields bSp1Status to bSp6Status declared below, not the eight
    ''' setpoint rows.
    ''' </summary>
    Friend WithEvents msp5sig As Label
    Friend WithEvents msp6sig As Label
    Friend WithEvents msp1sig As Label
    Friend WithEvents msp4sig As Label
    Friend WithEvents msp2sig As Label
    Friend WithEvents msp3sig As Label
    Friend WithEvents msp5type As Label
    Friend WithEvents msp6type As Label
    Friend WithEvents msp1type As Label
    Friend WithEvents msp2type As Label
    Friend WithEvents msp3type As Label
    Friend WithEvents msp4type As Label
    Friend WithEvents sp5status As Label
    Friend WithEvents sp6status As Label
    Friend WithEvents sp1status As Label
    Friend WithEvents sp2status As Label
    Friend WithEvents sp3status As Label
    Friend WithEvents sp4status As Label
    Friend WithEvents msp6rs As Label
    Friend WithEvents msp5rs As Label
    Friend WithEvents msp5relay As Label
    Friend WithEvents msp6relay As Label
    Friend WithEvents msp4rs As Label
    Friend WithEvents msp3rs As Label
    Friend WithEvents msp2rs As Label
    Friend WithEvents msp1rs As Label
    Friend WithEvents msp1relay As Label
    Friend WithEvents msp2relay As Label
    Friend WithEvents msp3relay As Label
    Friend WithEvents msp4relay As Label
    ''' <summary>
    ''' Four current labels, one per analog output, matching the four Double fields dA1Current to
    ''' dA4Current.
    ''' </summary>
    Friend WithEvents ma4current As Label
    Friend WithEvents ma3current As Label
    Friend WithEvents ma3sig As Label
    Friend WithEvents ma4sig As Label
    Friend WithEvents ma2current As Label
    Friend WithEvents ma1current As Label
    Friend WithEvents ma1sig As Label
    Friend WithEvents ma2sig As Label
    Friend WithEvents cella As Label
    Friend WithEvents cellm As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btmpressure As TextBox
    Friend WithEvents bpropressure As TextBox
    Friend WithEvents aprounit As ComboBox
    Friend WithEvents bprounit As ComboBox
    Friend WithEvents batmunit As ComboBox
    Friend WithEvents aatmunit As ComboBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents readmessage As Button
    Friend WithEvents clearmessage As Button
    Friend WithEvents messages As TextBox
    ''' <summary>
    ''' Calling Print raises PrintPage once per page, and the handler must set e.HasMorePages to
    ''' True to get another page. PrintDocument2 keeps its own page sequence, separate from this
    ''' one.
    ''' </summary>
    Friend WithEvents PrintDocument1 As PrintDocument
    ''' <summary>
    ''' The preview builds its pages by running the same PrintPage handlers as a real print of
    ''' whichever document its Document property points to.
    ''' </summary>
    Friend WithEvents PPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents aoutcalreset As Button
    Friend WithEvents metercalreset As Button
    ''' <summary>
    ''' The type is qualified as BitmapButton.BitmapButton because the imported namespace and the
    ''' class share a name.
    ''' </summary>
    Friend WithEvents exitbutton As BitmapButton.BitmapButton
    Friend WithEvents about As BitmapButton.BitmapButton
    Friend WithEvents butPrint As BitmapButton.BitmapButton
    Friend WithEvents tabSystem As TabPage
    Friend WithEvents systemgroup As GroupBox
    Friend WithEvents configoperator As GroupBox
    ''' <summary>
    ''' The six menu check boxes match, by name, the six Byte flags bCalKey through bServiceMenu.
    ''' Checked is a Boolean, and CByte(True) gives 255 rather than 1 in Visual Basic, so a 0/1 flag
    ''' needs an explicit If.
    ''' </summary>
    Friend WithEvents pidmenu As CheckBox
    Friend WithEvents servicemenu As CheckBox
    Friend WithEvents systemmenu As CheckBox
    Friend WithEvents quicksetup As CheckBox
    Friend WithEvents configmenu As CheckBox
    Friend WithEvents calkey As CheckBox
    Friend WithEvents caloffon As ComboBox
    Friend WithEvents Label125 As Label
    Friend WithEvents sysget As Button
    Friend WithEvents syssend As Button
    Friend WithEvents lockout As ComboBox
    Friend WithEvents Label104 As Label
    ''' <summary>
    ''' Password entries arrive as text. Converting them into the Int32 fields iPassword and
    ''' iPassword_1 throws OverflowException for values beyond ±2147483647, e.g. an 11-digit entry.
    ''' </summary>
    Friend WithEvents userpass As TextBox
    Friend WithEvents Label102 As Label
    Friend WithEvents masterpass As TextBox
    Friend WithEvents Label101 As Label
    Friend WithEvents language As ComboBox
    Friend WithEvents Label100 As Label
    Friend WithEvents holdgroup As GroupBox
    Friend WithEvents holdget As Button
    Friend WithEvents holdsend As Button
    Friend WithEvents calhold As ComboBox
    Friend WithEvents Label179 As Label
    Friend WithEvents Label103 As Label
    Friend WithEvents usb As ComboBox
    Friend WithEvents digitline2 As ComboBox
    Friend WithEvents digitline1 As ComboBox
    Friend WithEvents Label126 As Label
    Friend WithEvents Label205 As Label
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents GroupBox13 As GroupBox
    ''' <summary>
    ''' The getall and sendall buttons correspond to the BWGETALL and BWSENDALL codes and to the
    ''' getOrsendALL flag.
    ''' </summary>
    Friend WithEvents getall As BitmapButton.BitmapButton
    Friend WithEvents sendall As BitmapButton.BitmapButton
    Friend WithEvents saveFile As BitmapButton.BitmapButton
    Friend WithEvents readFile As BitmapButton.BitmapButton
    Friend WithEvents alarmgroup As GroupBox
    Friend WithEvents rralarmf As ComboBox
    Friend WithEvents rgalarmf As ComboBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents alarmget As Button
    Friend WithEvents alarmsend As Button
    Friend WithEvents Softwaref As ComboBox
    Friend WithEvents powerf As ComboBox
    Friend WithEvents alarmrelay As ComboBox
    Friend WithEvents Label107 As Label
    Friend WithEvents Label106 As Label
    Friend WithEvents Label105 As Label
    Friend WithEvents Label108 As Label
    Friend WithEvents cleanrelay As ComboBox
    Friend WithEvents cleaninterval As Label
    Friend WithEvents cleanint As TextBox
    Friend WithEvents Label110 As Label
    Friend WithEvents cleantime As TextBox
    Friend WithEvents pidgroup As GroupBox
    Friend WithEvents pidget As Button
    Friend WithEvents pidsend As Button
    Friend WithEvents pidmodegroup As GroupBox
    Friend WithEvents pidmoderelay As GroupBox
    Friend WithEvents relaymode As ComboBox
    Friend WithEvents Label154 As Label
    Friend WithEvents pulsefrequency As TextBox
    Friend WithEvents Label153 As Label
    Friend WithEvents pulselength As TextBox
    Friend WithEvents Label145 As Label
    Friend WithEvents secondrelay As ComboBox
    Friend WithEvents Label144 As Label
    Friend WithEvents firstrelay As ComboBox
    Friend WithEvents Label143 As Label
    Friend WithEvents pidmodeanalog As GroupBox
    Friend WithEvents secondaout As ComboBox
    Friend WithEvents Label141 As Label
    Friend WithEvents firstaout As ComboBox
    Friend WithEvents Label139 As Label
    Friend WithEvents Label138 As Label
    Friend WithEvents pidmode As ComboBox
    Friend WithEvents pidturngroup As GroupBox
    Friend WithEvents Label133 As Label
    Friend WithEvents pidspunit As ComboBox
    Friend WithEvents Label132 As Label
    Friend WithEvents pidsig As ComboBox
    Friend WithEvents Label131 As Label
    Friend WithEvents pidgain As TextBox
    Friend WithEvents pidtr As TextBox
    Friend WithEvents pidtd As TextBox
    Friend WithEvents pidspvalue As TextBox
    Friend WithEvents piddeadband As TextBox
    Friend WithEvents pidproplow As TextBox
    Friend WithEvents pidprophigh As TextBox
    Friend WithEvents pidconerlowy As TextBox
    Friend WithEvents pidconerlowx As TextBox
    Friend WithEvents pidconerhighy As TextBox
    Friend WithEvents pidconerhighx As TextBox
    Friend WithEvents Label130 As Label
    Friend WithEvents Label129 As Label
    Friend WithEvents Label128 As Label
    Friend WithEvents Label127 As Label
    Friend WithEvents Label134 As Label
    Friend WithEvents Label135 As Label
    Friend WithEvents Label136 As Label
    Friend WithEvents Label137 As Label
    Friend WithEvents piddisplaygroup As GroupBox
    Friend WithEvents piddisplay As ComboBox
    Friend WithEvents Label300 As Label
    Friend WithEvents Label301 As Label
    Friend WithEvents autoormanual As ComboBox
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents version As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents serialnumber As TextBox
    Friend WithEvents sendserialnumber As Label
    Friend WithEvents partnumber As TextBox
    Friend WithEvents sendpartnumber As Label
    Friend WithEvents atemp As TextBox
    Friend WithEvents cellsf As ComboBox
    Friend WithEvents cellof As ComboBox
    Friend WithEvents Label63 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label74 As Label
    Friend WithEvents pidrelayHold As ComboBox
    Friend WithEvents pidaHold As ComboBox
    Friend WithEvents Label79 As Label
    Friend WithEvents ButSysReset As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents StatusStrip1 As StatusStrip
    ''' <summary>
    ''' Value must stay between Minimum and Maximum, otherwise setting it throws
    ''' ArgumentOutOfRangeException. A step count must therefore be scaled into that range first.
    ''' </summary>
    Friend WithEvents NewProgressBar As ToolStripProgressBar
    Friend WithEvents StatusBarPanel1 As ToolStripStatusLabel
    Friend WithEvents StatusBarPanel2 As ToolStripStatusLabel
    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException while IsBusy is True, so this single worker
    ''' runs one job at a time, and BWID can describe only that one job. ReportProgress also throws
    ''' unless WorkerReportsProgress is True.
    ''' </summary>
    Friend WithEvents BWSendMode As BackgroundWorker
    Friend WithEvents StatusBarPanel3 As ToolStripStatusLabel
    Friend WithEvents butPrintCal As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ButSendCommand As Button
    Friend WithEvents ChASensorGroup As GroupBox
    Friend WithEvents Label84 As Label
    Friend WithEvents Label83 As Label
    Friend WithEvents Label80 As Label
    ''' <summary>
    ''' Sensor identity boxes for channels a and b match the string fields sASensorType through
    ''' sBSerialNumber.
    ''' </summary>
    Friend WithEvents aSerialNumber As TextBox
    Friend WithEvents aPartNumber As TextBox
    Friend WithEvents aSensorType As TextBox
    Friend WithEvents ChBSensorGroup As GroupBox
    Friend WithEvents bSerialNumber As TextBox
    Friend WithEvents bPartNumber As TextBox
    Friend WithEvents bSensorType As TextBox
    Friend WithEvents Label155 As Label
    Friend WithEvents Label156 As Label
    Friend WithEvents Label157 As Label
    Friend WithEvents fName As Label
    Friend WithEvents fileNameLabel As Label
    Friend WithEvents PrintDocument2 As PrintDocument
#End Region

#Region "Variables"
    ''' <summary>
    ''' Const members are implicitly Shared, so they can be read as M200.MAX_SIGNALS without a form
    ''' instance. Used as an upper bound, 7 gives eight slots (0 to 7).
    ''' </summary>
    Public Const MAX_SIGNALS As Byte = 7
    ''' <summary>
    ''' Used as an array upper bound, 7 yields eight slots, 0 to 7, one per sp1 to sp8 row above.
    ''' </summary>
    Public Const MAX_SETPOINTS As Byte = 7 'changed from 8 to 7 thursday jan 15,2015 because renumbering to relay 5 and 6 to Aout 3 and 4
    ''' <summary>
    ''' Used as an upper bound, 5 gives six slots, indices 0 to 5, one for each relay row r1 to r6.
    ''' </summary>
    Public Const MAX_RELAYS As Byte = 5
    ''' <summary>
    ''' Used as an upper bound, 7 gives eight slots, in line with the eight-slot note on
    ''' dCellConstants.
    ''' </summary>
    Public Const MAX_CELL_CONST As Byte = 7 'chaned from 5 to 7 Tuesday jan 13,2015 to match new code
    ''' <summary>
    ''' Used as an upper bound, 3 gives four slots, indices 0 to 3, one each for channels a, b, c
    ''' and d.
    ''' </summary>
    Public Const MAX_CHANNELS As Byte = 3
    ''' <summary>
    ''' Used as an upper bound, 3 gives four slots, one each for analog outputs 1 to 4.
    ''' </summary>
    Public Const MAX_ANALOG_OUTS As Byte = 3
    ''' <summary>
    ''' Used as an upper bound, 7 gives eight slots, indices 0 to 7.
    ''' </summary>
    Public Const MAX_MEASUREMENT As Byte = 7
    ''' <summary>
    ''' Scale factors are applied by multiplication, e.g. 2.5 * MEGA = 2500000 and 2.5 * KILLO =
    ''' 2500.
    ''' </summary>
    Public Const MEGA As Double = 1000000
    Public Const KILLO As Double = 1000
    Public Const HUNDRED As Double = 100
    ''' <summary>
    ''' 0.001 and the smaller factors have no exact binary form. For example, 2.5 * MILLI gives
    ''' roughly 0.0025 as a Double, so results should be compared with a tolerance, not with =.
    ''' </summary>
    Public Const MILLI As Double = 0.001
    Public Const MICRO As Double = 0.000001
    Public Const NANO As Double = 0.000000001
    ''' <summary>
    ''' PPB has the same value as MILLI, and PPK the same as KILLO, so using one in place of its
    ''' twin changes no result.
    ''' </summary>
    Public Const PPB As Double = 0.001
    Public Const PPK As Double = 1000
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until an array is assigned or ReDim runs.
    ''' Indexing one before that throws NullReferenceException.
    ''' </summary>
    Private iSensorConnected As Byte()
    Private iSensorType As Int32()
    Private iModes As Int32()
    Private iRanges As Int32()
    Private iSpSignal As Int32()
    Private iSpType() As Integer 'this paramter is set point control 0 == OFF 1 ====HI 2======Lo

    ''' <summary>
    ''' Paired by name with dSpValue_2, as the sp*v and sp*v2 text boxes are paired per setpoint
    ''' row.
    ''' </summary>
    Private dSpValue As Double() 'dim as integer spvalue dependes
    Private dSpValue_2 As Double()
    Private iSpUnit As Int32()
    Private bSpIgnorOver As Byte() 'Ignore overrange 0 == off 1 == on
    Private iSpRelay As Int32()
    Private iRDelay As Int32()
    Private iRHyster As Int32()
    Private iRelayHold As Integer()
    ''' <summary>
    ''' Parentheses after the name mean the same as Byte() after the type, so this is still an
    ''' unbounded array that starts as Nothing.
    ''' </summary>
    Private iRNormal() As Byte
    Private dCellConstants As Double() '8 slot
    Private dMeterCal As Double()
    Private dMeterCalLowRange As Double()
    Private iAvgMode As Int32()
    Private iCompMode As Int32()

    Private dManTemp As Double() 'this is the value manual set temperature
    ''' <summary>
    ''' Byte flag paired by name with dManTemp.
    ''' </summary>
    Private bManTempState As Byte()

    ''' <summary>
    ''' Int32 limits a stored password to -2147483648 through 2147483647.
    ''' </summary>
    Private iPassword As Int32
    Private iPassword_1 As Int32

    Private iLanguage As Int32 'Language 0 == English 1 == French
    Private iBaud As Int32
    Private iParity As Int32 'parity 0 == Even 1 == Odd 2 == None
    ''' <summary>
    ''' Byte holds only 0 to 255, and a CByte of 256 throws OverflowException.
    ''' </summary>
    Private iFreq As Byte
    Private iCalMenuOffOn As Byte 'caMenu Off or On 0 == Off 1 == On
    Private iDisplayMode As Int32 'Display Mode Comp or Meas 0 == Measr 1 ==== Comp
    Private iUSB As Byte 'USB
    Private iCalHold As Byte                     'Hold on 1 == on , 0 == off
    Private iHold As Byte                                'Screen hold
    Private iDigitalLine1 As Byte
    Private iDigitalLine2 As Byte
    Private iLockoutStates As Byte
    ''' <summary>
    ''' The menu flags are Bytes, not Booleans, so any nonzero value counts as True in an If, and
    ''' CByte(True) stores 255.
    ''' </summary>
    Private bCalKey As Byte
    Private bQuickSetup As Byte
    Private bConfigMenu As Byte
    Private bSystemMenu As Byte
    Private bPIDMenu As Byte
    Private bServiceMenu As Byte

    Private iAoutSignal As Int32() 'temporary 0 == pH, 1 == ORP Later on 0 == pH 1 == A 2 == B etc
    Private dAoutMin As Double()
    Private dAoutMax As Double()
    Private dAoutMid As Double()

    ''' <summary>
    ''' One slot per analog output, beside the a*fixedvalue text boxes.
    ''' </summary>
    Private dAoutHoldOnFixedValue As Double()

    Private iAoutUnit As Int32() '0 == PPq 1 == fixedvalue
    ''' <summary>
    ''' Companion arrays to dAoutMin and dAoutMax, each Nothing until assigned.
    ''' </summary>
    Private dAoutMin_1 As Double()
    Private dAoutMax_1 As Double()
    Private bAoutErr As Byte()
    Private bAoutType As Byte()
    Private bAoutRange As Byte()
    Private bAoutDecade As Byte()
    Private bAoutHoldType As Byte()

    Private iOutputTimer As Int32 'this paramter is temp and will receve the last stable reading when error 0 == off 1 ===on
    Private bOutputOn As Byte
    Private bScrollOn As Byte
    Private b2MeasPerLine As Byte
    Private dCompLinearValue As Double() 'this is the Linear value to be displayed so in order to save to l500 file!
    ''' <summary>
    ''' Calibration arrays per analog output and per cell. They have no bounds until allocated, like
    ''' every array here.
    ''' </summary>
    Private dAoutCalOffset As Double()
    Private dAoutCalSlope As Double()
    Private dCellMultiplier As Double()
    Private dCellAdder As Double()
    Private dCellTempMultipliter As Double()
    Private dCellTempAdder As Double()
    ''' <summary>
    ''' Element types differ within this group (Int32 here, Byte for the two display arrays), so
    ''' copying between them under Option Strict needs explicit conversions.
    ''' </summary>
    Private iMeasurementOnChannel As Int32()
    Private iDisplayOnMeasurement As Byte()
    Private iDisplayResolution As Byte()

    Private iBackLihgt As Byte

    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. Concatenation with &amp; treats
    ''' Nothing as empty, but calling a member such as Length on Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Private sName As String
    Private sName_1 As String
    Private sName_2 As String
    Private sName_3 As String
    Private iErrorDisplay As Byte

    ''' <summary>
    ''' Alarm and failure settings stored as Bytes. By name, alarmrelay, powerf, Softwaref, rgalarmf
    ''' and rralarmf are their combo boxes.
    ''' </summary>
    Private iAlarmRelay As Byte
    Private iPowerFailure As Byte
    Private iSoftwareFailure As Byte
    Private iRgDiagFailure As Byte
    Private iRrDiagFailure As Byte
    Private iCellOpenFailure As Byte
    Private iCellShortFailure As Byte

    ''' <summary>
    ''' Matched by name with the cleanrelay, cleanint and cleantime controls. The interval and time
    ''' are Doubles, so text from the boxes needs an explicit parse.
    ''' </summary>
    Private iCleanRelay As Byte
    Private dCleanInterval As Double
    Private dCleanTime As Double

    ''' <summary>
    ''' Scalar PID settings. By name they match the pidsig, pidgain, pidtr, pidtd, pidspvalue,
    ''' piddeadband, pidproplow, pidprophigh and pidconer* controls one for one.
    ''' </summary>
    Private iPIDSig As Byte
    Private dPIDGain As Double
    Private dPIDTr As Double
    Private dPIDTd As Double
    Private dPIDSPValue As Double
    Private dPIDDeadBand As Double
    Private dPIDPorgLow As Double
    Private dPIDPorgHigh As Double
    Private dPIDCornerLowx As Double
    Private dPIDCornerLowy As Double
    Private dPIDCornerHighx As Double
    Private dPIDCornerHighy As Double
    Private iPIDMode As Byte
    Private iPIDFirstRelay As Byte
    Private iPIDSecondRelay As Byte
    Private iPIDRelayMode As Byte  '1; pwm, 0; frequency
    Private iPIDPulseLength As Int32
    Private iPIDPulseFrequency As Int32
    Private iPIDFirstAout As Byte
    Private iPIDSecondAout As Byte
    Private iPIDFirstAoutRange As Byte
    Private iPIDSecondAoutRange As Byte
    Private iPIDAutoOrManual As Byte
    Private iPIDDisplay As Byte '0 is sample and 1 is full
    Private iPIDUnit As Byte ' 0----- ph, 1 -------ph1 0 - off, 1 - on
    Private iPIDRelayHold As Byte ' 0 - off, 1 - on
    Private iPIDAoutHold As Byte ' 0 - off 1 - on ( 1 is hold 4mA)
    ''' <summary>
    ''' Per-channel pH and pressure arrays, aligned by index with the a/b channel controls.
    ''' </summary>
    Private dIP As Double()
    Private dSTC As Double()
    Private dSalinity As Double()
    Private dHumidity As Double()
    Private iPHBuffer As Byte()
    Private iPHDrift As Byte()
    Private iPHManualTState As Byte()
    Private dIPManualTemp As Double()
    Private dAtmPressure As Double()
    Private dProPressure As Double()
    Private iAtmUnit As Byte()
    Private iProUnit As Byte()
    ''' <summary>
    ''' These task numbers overlap the BW* constants only in places. Here 21 has its own meaning
    ''' while BWSYSTEMGET is also 21, so the two sets of codes are not interchangeable.
    ''' </summary>
    Private iTaskNumber As Byte  '0 == Meas Send 1 == Meas Get 2= = Send All 3 == getall 4 == ChSend 5 == ChGet 6 == PHsend 7 PHget 8 = DOsend 9 = DOget 21 == getalllasttime
    ''' <summary>
    ''' Dim at class level declares a Private field, the same as Private.
    ''' </summary>
    Dim bLoadingAndSending As Boolean
    Private dPipeID As Double()
    Private dPipeIDUnit As Byte()
    Private bExtReset As Byte()
    Private bExtResetType As Byte()

    ''' <summary>
    ''' Six K/F pairs of per-channel arrays, plus dFlowType2M, each Nothing until allocated.
    ''' </summary>
    Private dFlowK1 As Double()
    Private dFlowF1 As Double()
    Private dFlowK2 As Double()
    Private dFlowF2 As Double()
    Private dFlowK3 As Double()
    Private dFlowF3 As Double()
    Private dFlowK4 As Double()
    Private dFlowF4 As Double()
    Private dFlowK5 As Double()
    Private dFlowF5 As Double()
    Private dFlowK6 As Double()
    Private dFlowF6 As Double()
    Private dFlowType2M As Double()

    ''' <summary>
    ''' IntPtr fields default to IntPtr.Zero, and the Int32 handle fields below default to 0.
    ''' </summary>
    Private DeviceNotificationHandle As IntPtr
    Private ExclusiveAccess As Boolean
    Private HIDHandle As Int32
    Private HIDUsage As String
    Private MyDeviceDetected As Boolean
    Private MyDevicePathName As String
    Private MyHID As Hid
    Private ReadHandle As Int32
    Private WriteHandle As Int32
    Private counter As Integer
    Private MyDebugging As Debugging
    Private MyDeviceManagement As DeviceManagement

    ''' <summary>
    ''' Class-level Dim makes these Private fields that keep their values between calls.
    ''' </summary>
    Dim result As Integer
    Dim result_1 As Integer
    Dim count_1 As Integer

    'Declare variables
    Private Lcount As Integer
    ''' <summary>
    ''' File-reading state fields that keep their values between calls, Int32 counters and a String
    ''' that starts as Nothing.
    ''' </summary>
    Private fileLength As Integer
    Private lengthOfLine As Integer
    Private byteRead As Integer
    Private oneLineOfFile As String
    ''' <summary>
    ''' The StreamReader keeps the file open until Close or Dispose is called. FileInfo caches
    ''' attributes such as Length when they are first read and needs Refresh to see later changes.
    ''' </summary>
    Private C300hexfile As StreamReader
    Private C300hexfileinfo As FileInfo
    Private U1orU2 As Boolean 'U1 is true U2 is FALSE
    ''' <summary>
    ''' Private by class-level Dim, and 0 until set.
    ''' </summary>
    Dim download_satus As Integer
    Dim download_pause As Integer
    Private IsWindowsXP As Boolean
    ''' <summary>
    ''' Public fields are writable from anywhere that holds a form reference, with no validation on
    ''' assignment.
    ''' </summary>
    Public fileName As String
    Public AppendFlag As Boolean
    Public getmetermodel As Boolean
    Public cbDatalogFlag As Boolean
    Public DisMeasurementFlag As Boolean
    Public UseString As String
    Public fileNameInit As String
    Public filenameplus As String
    Public setCount As Integer
    Public fileCount As Integer
    Public MaxDataSet As Integer
    ''' <summary>
    ''' Text buffers held as plain Strings. Strings are immutable, so each append builds a new
    ''' string.
    ''' </summary>
    Public InBuff As String
    Public WriteString As String
    Private iDataSaved As Integer
    Private sLastString As String
    Public OutputData As String
    Private CommandText As String
    Public GetCommandString As String
    Public CorrectString As String
    ''' <summary>
    ''' Byte arrays for setpoint errors, Nothing until allocated.
    ''' </summary>
    Private measurementSPError As Byte()
    Private spErrorFlag As Byte()
    ''' <summary>
    ''' Four value/flag pairs (ap, as, bp, bs). Each Boolean flag starts False, so a value reads as
    ''' good until a flag is set.
    ''' </summary>
    Private apvalue As Double
    Private asvalue As Double
    Private bpvalue As Double
    Private bsvalue As Double
    Private apBadFlag As Boolean
    Private asBadFlag As Boolean
    Private bpBadFlag As Boolean
    Private bsBadFlag As Boolean
    Private badDataFlag As Boolean
    ''' <summary>
    ''' Parallel arrays whose lengths are not tied together by their declarations. Code indexing
    ''' them together must allocate them with matching bounds.
    ''' </summary>
    Private errorFlag As Boolean()
    Private newMeasurement As Double()
    Private unit As String()
    Private unitValue As Double()
    ''' <summary>
    ''' Meter setup and calibration text held in separate page strings, each Nothing until assigned.
    ''' </summary>
    Private sMeterSetup As String
    Private sMeterSetup_Page2 As String
    Private sMeterCal As String
    Private sMeterCal_page1 As String
    Private sMeterCal_Page2 As String
    ''' <summary>
    ''' Tab codes 3, 4, 6 and 7 are Byte constants. Comparing them with the Integer SelectedIndex
    ''' widens the Byte, so no explicit conversion is needed.
    ''' </summary>
    Public Const MEATAB As Byte = 3
    Public Const DATALOGTAB As Byte = 4
    Public Const FLOWSETUPTAB As Byte = 6
    Public Const FLOWMEATAB As Byte = 7
    ''' <summary>
    ''' Same Byte type as the tab constants, so direct comparison needs no conversion.
    ''' </summary>
    Private bCurrentTab As Byte

    ''' <summary>
    ''' Per-channel mode and range Bytes for channels a to d. Note the lowercase b in dModeb.
    ''' </summary>
    Private aModeB As Byte
    Private bModeB As Byte
    Private cModeB As Byte
    Private dModeb As Byte
    Private aRangeB As Byte
    Private bRangeB As Byte
    Private cRangeB As Byte
    Private dRangeB As Byte

    'Indentify what kind of ID
    Private BWID As Byte
    ''' <summary>
    ''' Twenty-nine distinct codes from 0 to 28, which are the values the BWID field takes. From 0
    ''' to 25 each SEND is even and its GET is the next odd number (e.g. BWPIDSEND = 24, BWPIDGET =
    ''' 25). Codes 26, 27 and 28 stand alone.
    ''' </summary>
    Public Const BWMEASURESEND As Byte = 0
    Public Const BWMEASUREGET As Byte = 1
    Public Const BWSENDALL As Byte = 2
    Public Const BWGETALL As Byte = 3
    Public Const BWCHSEND As Byte = 4
    Public Const BWCHGET As Byte = 5
    Public Const BWPHSEND As Byte = 6
    Public Const BWPHGET As Byte = 7
    Public Const BWDOSEND As Byte = 8
    Public Const BWDOGET As Byte = 9
    Public Const BWALARMSEND As Byte = 10
    Public Const BWALARMGET As Byte = 11
    Public Const BWDISPLAYSEND As Byte = 12
    Public Const BWDISPLAYGET As Byte = 13
    Public Const BWANALOGSEND As Byte = 14
    Public Const BWANALOGGET As Byte = 15
    Public Const BWRELAYSEND As Byte = 16
    Public Const BWRELAYGET As Byte = 17
    Public Const BWSETPOINTSEND As Byte = 18
    Public Const BWSETPOINTGET As Byte = 19
    Public Const BWSYSTEMSEND As Byte = 20
    Public Const BWSYSTEMGET As Byte = 21
    Public Const BWHOLDSEND As Byte = 22
    Public Const BWHOLDGET As Byte = 23
    Public Const BWPIDSEND As Byte = 24
    Public Const BWPIDGET As Byte = 25
    Public Const BWCALDATAGET As Byte = 26
    Public Const BWMETERSTATUS As Byte = 27
    Public Const BWDATALOGING As Byte = 28

    ''' <summary>
    ''' Boolean that starts False, named for the get-all and send-all pair.
    ''' </summary>
    Private getOrsendALL As Boolean

    ''' <summary>
    ''' Four slope/offset string pairs for analog outputs 1 to 4, kept as text rather than as
    ''' Doubles.
    ''' </summary>
    Private sA1Slope As String
    Private sA2Slope As String
    Private sA1Offset As String
    Private sA2Offset As String
    Private sA3Slope As String
    Private sA4Slope As String
    Private sA3Offset As String
    Private sA4Offset As String


    ''' <summary>
    ''' Slope and offset strings for channels A to D, four pairs in all.
    ''' </summary>
    Private sFlowChASlope As String
    Private sFlowChBSlope As String
    Private sFlowChCSlope As String
    Private sFlowChDSlope As String
    Private sFlowChAOffset As String
    Private sFlowChBOffset As String
    Private sFlowChCOffset As String
    Private sFlowChDOffset As String

    ''' <summary>
    ''' Channel A's 21 strings (R1 to R5 m/a, Ta to Tc, and Vs/Va, Is/Ia, RRCs/RRCa, Rgs/Rga) are
    ''' mirrored name for name by channel B's 21 below.
    ''' </summary>
    Private sChAR1m As String
    Private sChAR1a As String
    Private sChAR2m As String
    Private sChAR2a As String
    Private sChAR3m As String
    Private sChAR3a As String
    Private sChAR4m As String
    Private sChAR4a As String
    Private sChAR5m As String
    Private sChAR5a As String
    Private sChATa As String
    Private sChATb As String
    Private sChATc As String
    Private sChAVs As String
    Private sChAVa As String
    Private sChAIs As String
    Private sChAIa As String
    Private sChARRCs As String
    Private sChARRCa As String
    Private sChARgs As String
    Private sChARga As String

    Private sChBR1m As String
    Private sChBR1a As String
    Private sChBR2m As String
    Private sChBR2a As String
    Private sChBR3m As String
    Private sChBR3a As String
    Private sChBR4m As String
    Private sChBR4a As String
    Private sChBR5m As String
    Private sChBR5a As String
    Private sChBTa As String
    Private sChBTb As String
    Private sChBTc As String
    Private sChBVs As String
    Private sChBVa As String
    Private sChBIs As String
    Private sChBIa As String
    Private sChBRRCs As String
    Private sChBRRCa As String
    Private sChBRgs As String
    Private sChBRga As String

    ''' <summary>
    ''' Identity strings for channels A and B, matching the aSensorType, aPartNumber, aSerialNumber
    ''' and b* text boxes.
    ''' </summary>
    Private sASensorType As String
    Private sAPartNumber As String
    Private sASerialNumber As String
    Private sBSensorType As String
    Private sBPartNumber As String
    Private sBSerialNumber As String
    Private sMessage As String
    Private sCommandResponse As String
    
    ''' <summary>
    ''' Six separate status Bytes rather than an array, so code must name each one, e.g. bSp3Status
    ''' for setpoint 3.
    ''' </summary>
    Private bSp1Status As Byte
    Private bSp2Status As Byte
    Private bSp3Status As Byte
    Private bSp4Status As Byte
    Private bSp5Status As Byte
    Private bSp6Status As Byte
    ''' <summary>
    ''' Array form for relay status, Nothing until allocated.
    ''' </summary>
    Private bRelayStatus As Byte()

    ''' <summary>
    ''' Four currents, one per ma*current label.
    ''' </summary>
    Private dA1Current As Double
    Private dA2Current As Double
    Private dA3Current As Double
    Private dA4Current As Double
    Private bReadFileError As Boolean
    Private sTextFromKeyBoard As String
    Private b2ChannelM200 As Boolean
    ''' <summary>
    ''' SByte ranges from -128 to 127, so it can hold a negative value such as -1 while the other
    ''' selectors here are unsigned.
    ''' </summary>
    Private iChaSensorSelected As SByte
    Private iChbSensorSelected As SByte
    Private bIsM200 As Boolean

    'For C300 model 1 and model 2 converting 

    Private bModel1SensorType As Byte()
    ''' <summary>
    ''' Byte lookup tables: each entry fits in 0 to 255, and an index at or past the array's length
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private bModel1RangeConverttable As Byte()
    Private bModel1RangePCtoMeterTable As Byte()
    Private bModel1ModeConverttable As Byte()
    Private bModel1ModePCtoMeterTable As Byte()

    ''' <summary>
    ''' One mode table per channel, a to d, plus a single bModePCtoMeterTable.
    ''' </summary>
    Private bModeConverttable_a As Byte()
    Private bModeConverttable_b As Byte()
    Private bModeConverttable_c As Byte()
    Private bModeConverttable_d As Byte()
    Private bModePCtoMeterTable As Byte()

    ''' <summary>
    ''' One range table per channel, a to d, followed by mode tables per sensor family.
    ''' </summary>
    Private bRangeConverttable_a As Byte()
    Private bRangeConverttable_b As Byte()
    Private bRangeConverttable_c As Byte()
    Private bRangeConverttable_d As Byte()
    Private bPHModeConverttable As Byte()
    Private bAandCModeConverttable As Byte()
    Private bCONDModeConverttable As Byte()
    Private bCONDModeConverttable_Model1 As Byte()
    Private bO2IModeConverttable As Byte()
    Private bO2VModeConverttable As Byte()
    Private bO3ModeConverttable As Byte()
    Private bNoSensorModeConverttable As Byte()
    Private bORPModeConverttable As Byte()

    'setup a table  
    Private bResRangeConverttable As Byte()
    ''' <summary>
    ''' Range tables per measurement kind, all Byte arrays that are Nothing until filled.
    ''' </summary>
    Private bCondRangeConvertTable As Byte()
    Private bTDSRangeConvertTable As Byte()
    Private bVoltPHConvertTable As Byte()
    Private bglO2RangeConvertTable As Byte()
    Private bO2RangeConverTtable As Byte()
    Private bO3RangeConvertTable As Byte()
    Private bORPRangeConvertTable As Byte()

    'Table are for PCToMeter
    Private bPCPHToMeterMode As Byte()
    ''' <summary>
    ''' PC-to-meter mode tables. The _Model1 and _Ingold variants sit beside their base tables.
    ''' </summary>
    Private bPCCONDToMeterMode As Byte()
    Private bPCCONDToMeterMode_Model1 As Byte()
    Private bPCCONDacToMeterMode As Byte()
    Private bPCO2IToMeterMode As Byte()
    Private bPCO2IToMeterMode_Ingold As Byte()
    Private bPCO2VToMeterMode As Byte()
    Private bPCO3ToMeterMode As Byte()
    Private bPCORPToMeterMode As Byte()
    Private bPCAutoToMeterMode As Byte()

    'setup a table  
    Private bPCResRangeToMeter As Byte()
    ''' <summary>
    ''' PC-to-meter range tables, paired by kind with the range tables above.
    ''' </summary>
    Private bPCCondRangeToMeter As Byte()
    Private bPCTDSRangeToMeter As Byte()
    Private bPCPHVoltToMeter As Byte()
    Private bPCglO2RangeToMeter As Byte()
    Private bPCO2RangeToMeter As Byte()
    Private bPCO3RangToMeter As Byte()
    Private bPCORPRangToMeter As Byte()
    ' setup all measurement errors
    ' A1 ----> msp1
    ' A2 ----> msp2
    ' B1 ----> msp3
    ' B2 ----> msp4
    'Measurement 1 ms1 
    ' Measurement 2 ----> ms2 etc....
    Friend frmMy As M200
#End Region
End Class
