Imports C300_Application

''' <summary>
''' The C300 window against the stand-in meter: opening, the get/send-all chains, each section,
''' files, closing and live data, datalog, commands, messages, service, printing, device changes
''' and flow reset.
''' </summary>
Public Class C300WindowTests
    Implements IDisposable

    ''' <summary>
    ''' Runs after every test, so windows a test opened do not stay open into the next one; the
    ''' meter memory is cleared by Open, not here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestUi.CloseAll()
    End Sub

    ''' <summary>Opens the window on a meter with the preset memory and waits for its get all.</summary>
    Private Shared Function Open(part As String, ParamArray preset() As String) As C300
        ' MeterStandIn keeps its memory and command log in shared fields, so Reset clears them and
        ' reloads METER_PRESET before each window opens. Preset entries use that file's xxyy=value
        ' form: "0100=01234" stores "01234" under key 0100.
        MeterStandIn.Reset()
        For Each p In preset
            MeterStandIn.SetValue(Left(p, 4), Mid(p, 6))
        Next
        ' Attach comes after the memory is filled, so the window's first get all already reads the
        ' preset values.
        MeterStandIn.Attach(part)
        Dim f = TestUi.Show(New C300)
        ' Open returns only once the window's opening get all has finished, so a test can read the
        ' form's fields straight away.
        Idle(f)
        Return f
    End Function

    ''' <summary>Pumps until no job runs and no chain is pending.</summary>
    Private Shared Sub Idle(f As C300, Optional ms As Integer = 60000)
        Assert.True(TestUi.WaitIdle(f, ms))
    End Sub

    ''' <summary>
    ''' Find also searches nested containers such as tab pages; taking element 0 throws when no
    ''' control has that name, which fails the test instead of returning Nothing.
    ''' </summary>
    Private Shared Function C(f As Form, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Press(f As C300, name As String)
        TestUi.Click(C(f, name))
        Idle(f)
    End Sub

    <Theory>
    <InlineData("58001316", "58001316 THO Multi 2CH 1/2DIN")>
    <InlineData("58001305", "58001305 THO Flow 4CH  1/4DIN")>
    <InlineData("58000312", "58000312 M300 ISM 2CH 1/2DIN")>
    Public Sub OpensOnTheMeterAndGetsAll(part As String, text As String)
        Dim f = Open(part, "0100=01234", "5200=TANK")
        ' Only the flow part 58001305 uses the controls prefixed with flow or f; the two other
        ' parts share one set of names.
        Dim flow = part = "58001305"
        ' The number comes from the meter's A reply, where Fixed pads or cuts the part to the 8
        ' characters at columns 5-12; the window adds its description of that model.
        Assert.Equal(text, C(f, If(flow, "flowPartNumber", "partnumber")).Text)
        ' Version and serial are fixed fields of the A reply, V1.00.00 at 14-21 and 000000000001
        ' at 26-37.
        Assert.Equal("V1.00.00", C(f, If(flow, "flowVersion", "version")).Text)
        Assert.Equal("000000000001", C(f, If(flow, "flowSerialNumber", "serialnumber")).Text)
        Assert.Equal("01234", C(f, "masterpass").Text)
        Assert.Equal("TANK", C(f, If(flow, "fname1", "name1")).Text.Trim())
        ' G0100 in the log shows the password was read from the meter during the get all.
        Assert.Contains("G0100", MeterStandIn.Commands())
    End Sub

    Private Shared Function Shown(ctl As Control) As String
        ' Combo boxes compare by index and all other controls by text without trailing spaces, so
        ' a name stored padded as "TANK1    " still compares equal to "TANK1".
        Return If(TypeOf ctl Is ComboBox, CType(ctl, ComboBox).SelectedIndex.ToString(), ctl.Text.TrimEnd())
    End Function

    ''' <summary>Enters control/value pairs: a combo gets the index, any other control the text.</summary>
    Private Shared Sub Enter(f As C300, pairs() As String)
        ' Pairs arrive flattened as name, value, name, value, so the array length must be even.
        For i = 0 To pairs.Length - 1 Step 2
            Dim ctl = C(f, pairs(i))
            If TypeOf ctl Is ComboBox Then CType(ctl, ComboBox).SelectedIndex = CInt(pairs(i + 1)) Else ctl.Text = pairs(i + 1)
        Next
    End Sub

    Private Shared Function ShownAll(f As C300, pairs() As String) As List(Of String)
        Return Enumerable.Range(0, pairs.Length \ 2).Select(Function(i) Shown(C(f, pairs(2 * i)))).ToList()
    End Function

    ''' <summary>
    ''' Each row gives the part, the section's send and get buttons, the key the send must write and
    ''' its exact stored text, then control/value pairs. The stored text shows the window's
    ''' formatting: masterpass 4321 is stored as 04321, and 1.5 in chasalinity as 1.5000.
    ''' </summary>
    <Theory>
    <InlineData("58001316", "channel_send", "channel_get", "0600", "1.2345", "acellm", "1.2345")>
    <InlineData("58001316", "phsend", "phget", "0F00", "7.123", "chaip", "7.123")>
    <InlineData("58001316", "dosend", "doget", "4000", "1.5000", "chasalinity", "1.5")>
    <InlineData("58001316", "msend", "mget", "0400", "1511", "amode", "3", "arange", "1")>
    <InlineData("58001316", "alarmsend", "alarmget", "4600", "2.5", "cleanint", "2.5")>
    <InlineData("58001316", "dispsend", "dispget", "5200", "TANK1    ", "name1", "TANK1")>
    <InlineData("58001316", "aoutsend", "aoutget", "1E00", "4m", "a1min", "4", "a1_unit", "1")>
    <InlineData("58001316", "SPSend", "SPGet", "1400", "5m", "sp1v", "5", "sp1_unit", "1")>
    <InlineData("58001316", "relaysend", "relayget", "1700", "007", "r1delay", "7")>
    <InlineData("58001316", "syssend", "sysget", "0100", "04321", "masterpass", "4321")>
    <InlineData("58001316", "holdsend", "holdget", "7000", "1", "calhold", "1")>
    <InlineData("58001316", "pidsend", "pidget", "5500", "2.5", "pidgain", "2.5")>
    <InlineData("58001305", "fchannelsend", "fchannelget", "0600", "1.2345", "fam", "1.2345")>
    <InlineData("58001305", "kfsend", "kfget", "7700", "2.5000", "ak1", "2.5")>
    <InlineData("58001305", "fmoderangesend", "fmoderangeget", "0400", "10", "fapmode", "1")>
    <InlineData("58001305", "fdisplaysend", "fdisplayget", "5200", "TANK", "fname1", "TANK")>
    <InlineData("58001305", "falarmsend", "falarmget", "4A00", "1", "falarmrelay", "1")>
    Public Sub SendsAndGetsEachSection(part As String, send As String, [get] As String, key As String, stored As String, ParamArray pairs() As String)
        Dim f = Open(part)
        Enter(f, pairs)
        Press(f, send)
        ' GetValue reads the meter's memory directly, upper-casing the key, so this checks exactly
        ' what the S command wrote after its "=".
        Assert.Equal(stored, MeterStandIn.GetValue(key))
        ' The expected values are read after the send, so reformatting that the send applies to
        ' the controls is not counted; the get must then reproduce those values exactly.
        Dim before = ShownAll(f, pairs)
        Press(f, [get])
        Assert.Equal(before, ShownAll(f, pairs))
    End Sub

    ''' <summary>
    ''' Each row gives two key/stored pairs to check after send all, then controls to fill; master
    ''' password 777 is added to every row and is stored padded as 00777.
    ''' </summary>
    <Theory>
    <InlineData("58001316", "5200", "TANK2    ", "1701", "009", "name1", "TANK2", "r2delay", "9")>
    <InlineData("58001305", "5200", "TNK3", "7700", "3.5000", "fname1", "TNK3", "ak1", "3.5")>
    Public Sub SendsAllThenGetsAllBack(part As String, k1 As String, s1 As String, k2 As String, s2 As String, ParamArray pairs() As String)
        Dim f = Open(part)
        Enter(f, pairs.Concat({"masterpass", "777"}).ToArray())
        ' The OK is queued before the click for the dialog that sendall raises.
        TestUi.Answer(DialogResult.OK)
        TestUi.Click(C(f, "sendall"))
        Idle(f)
        Assert.Equal(s1, MeterStandIn.GetValue(k1))
        Assert.Equal(s2, MeterStandIn.GetValue(k2))
        Assert.Equal("00777", MeterStandIn.GetValue("0100"))
        Dim before = ShownAll(f, pairs)
        Press(f, "getall")
        Assert.Equal(before, ShownAll(f, pairs))
        ' After get all the password box shows the meter's padded text 00777, not the 777 that was
        ' typed.
        Assert.Equal("00777", C(f, "masterpass").Text)
    End Sub

    <Fact>
    Public Sub SavesAndReadsTheFileAndRefusesAnotherModel()
        ' The file sits in the temp folder and is deleted first, so the save has to create it.
        Dim dat = IO.Path.Combine(IO.Path.GetTempPath(), "c300test.dat")
        IO.File.Delete(dat)
        Dim f = Open("58001316", "5200=SAVED")
        ' This answer carries the file name for the save dialog.
        TestUi.Answer(DialogResult.OK, dat)
        TestUi.Click(C(f, "saveFile"))
        ' The save is awaited by pumping messages until the fName status label reads File Saved.
        Assert.True(TestUi.PumpUntil(Function() C(f, "fName").Text = "File Saved"))
        ' Filling the file with 100000 zero bytes and saving again checks that SaveDatFile
        ' replaces the old content: a shorter result means nothing of the larger file remains. The
        ' save also writes a .txt beside it and a calibration text whose name replaces .dat, so
        ' c300test.dat gives c300testMeterCal.txt.
        IO.File.WriteAllBytes(dat, New Byte(99999) {})
        TestUi.CallMethod(f, "SaveDatFile", dat)
        Assert.True(New IO.FileInfo(dat).Length < 100000)
        Assert.True(IO.File.Exists(IO.Path.ChangeExtension(dat, "txt")))
        Assert.Contains("Analog Output Calibration Data", IO.File.ReadAllText(dat.Replace(".dat", "MeterCal.txt")))
        ' The name is changed after the save, so only reading the file can bring SAVED back.
        C(f, "name1").Text = "OTHER"
        TestUi.Answer(DialogResult.OK, dat)
        TestUi.Click(C(f, "readFile"))
        Assert.True(TestUi.PumpUntil(Function() C(f, "fName").Text = "File Read"))
        Assert.Equal("SAVED", C(f, "name1").Text.Trim())
        TestUi.CloseAll()
        ' A flow-model window now reads the file saved by the 58001316 window: the file name is
        ' answered first, then OK for the refusal, and the wait ends once both answers are used.
        Dim g = Open("58001305")
        TestUi.Answer(DialogResult.OK, dat)
        TestUi.Answer(DialogResult.OK)
        TestUi.Click(C(g, "readFile"))
        Assert.True(TestUi.PumpUntil(Function() TestUi.Unanswered = 0))
        Assert.Contains("The file is not for the selected transmitter", TestUi.DialogTexts.Last())
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAndCancelKeepsTheWindow()
        Dim f = Open("58001316")
        ' Cancel to the save reminder keeps the window open; the OK given later lets the second
        ' exit close it.
        TestUi.Answer(DialogResult.Cancel)
        TestUi.Click(C(f, "exitbutton"))
        Assert.True(TestUi.PumpUntil(Function() TestUi.Unanswered = 0))
        Assert.Contains("DO NOT FORGET TO SAVE", TestUi.DialogTexts.Last())
        Assert.False(f.IsDisposed)
        TestUi.Answer(DialogResult.OK)
        TestUi.Click(C(f, "exitbutton"))
        Assert.True(TestUi.PumpUntil(Function() f.IsDisposed))
    End Sub

    ''' <summary>
    ''' Each row gives the tab index of that part's measurement page, the label for reading 0 and
    ''' the value expected from the D reply.
    ''' </summary>
    <Theory>
    <InlineData("58001316", 3, "LMeasure_A", "7.0000")>
    <InlineData("58001305", 7, "apmeasurement", "7.0000")>
    Public Sub TheMeasurementTabsShowTheMetersData(part As String, tab As Integer, label As String, value As String)
        ' MV00 and MU00 fill record 0 of the D reply, padded to 7 and 5 characters as " +7.0000 pH
        ' ".
        Dim f = Open(part, "MV00=+7.0000", "MU00=pH")
        CType(C(f, "TabC300"), TabControl).SelectedIndex = tab
        ' The reading appears only after the page has sent D and shown the reply, so the test
        ' pumps for up to 15 s.
        Assert.True(TestUi.PumpUntil(Function() C(f, label).Text.Contains(value), 15000))
        Assert.Contains("D", MeterStandIn.Commands())
    End Sub

    <Fact>
    Public Sub DatalogWritesTheHeaderAndARecordPerPollAndComments()
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "c300log.csv")
        IO.File.Delete(csv)
        Dim f = Open("58001316", "MV00=+7.0000", "MU00=pH")
        TestUi.Answer(DialogResult.OK)
        TestUi.Answer(DialogResult.OK)
        ' The interval box drops the comma and stays empty before 0 is tried.
        C(f, "interval").Text = ","
        Assert.Equal("", C(f, "interval").Text)
        C(f, "interval").Text = "0"
        TestUi.Answer(DialogResult.OK, csv)
        TestUi.Answer(DialogResult.OK)
        ' With interval 0 the click ends on the Interval error message and the button keeps its
        ' Datalog caption, so no log is running; the wait lasts until every answer queued above
        ' has been used.
        TestUi.Click(C(f, "datalogbutton"))
        Assert.True(TestUi.PumpUntil(Function() TestUi.Unanswered = 0))
        Assert.Equal("Interval error", TestUi.DialogTexts.Last())
        Assert.Equal("Datalog", C(f, "datalogbutton").Text)
        C(f, "interval").Text = "1"
        TestUi.Click(C(f, "datalogbutton"))
        ' With interval 1 records are written until datasaved counts 2; the next click stops the
        ' log before the comment is appended.
        Assert.True(TestUi.PumpUntil(Function() C(f, "datasaved").Text = "2", 15000))
        TestUi.Click(C(f, "datalogbutton"))
        C(f, "comments").Text = "a comment"
        TestUi.Click(C(f, "savecomments"))
        Dim text = IO.File.ReadAllText(csv)
        Assert.StartsWith(f.Text & vbCrLf & "M300 Data Collection" & vbCrLf, text)
        ' Lines are counted by splitting on carriage returns; each record carries the value and
        ' unit of record 0, so exactly two matches means the stop came before a third record.
        Assert.Equal(2, text.Split(vbCr(0)).Count(Function(l) l.Contains(", 7.0000,pH")))
        Assert.EndsWith(vbCrLf & "a comment" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub RawCommandsAreSentAndRepliesShown()
        Dim f = Open("58001316", "0100=01234")
        ' The reply from memory comes back as G0100=01234 in TextBox1.
        C(f, "command").Text = "G0100"
        TestUi.Click(C(f, "SendButton"))
        Assert.Contains("G0100=01234", C(f, "TextBox1").Text)
        ' MeterStandIn answers OK to X, so the Invalid Command text comes from the window itself.
        C(f, "command").Text = "X"
        TestUi.Click(C(f, "SendButton"))
        Assert.Contains("Invalid Command", C(f, "TextBox1").Text)
        ' On this tab the command is built from key presses in the messages box and sent by
        ' ButSendCommand.
        For Each ch In "G0100"
            TestUi.Raise(C(f, "messages"), "OnKeyPress", New KeyPressEventArgs(ch))
        Next
        TestUi.Click(C(f, "ButSendCommand"))
        Assert.Contains("G0100=01234", C(f, "messages").Text)
        TestUi.Raise(C(f, "messages"), "OnKeyPress", New KeyPressEventArgs("x"c))
        TestUi.Click(C(f, "ButSendCommand"))
        Assert.Contains("Invalid Command", C(f, "messages").Text)
    End Sub

    <Fact>
    Public Sub ReadsAndClearsTheMetersMessages()
        Dim f As C300 = Nothing
        ' Both parts run the same checks; f keeps the last window for the steps after the loop.
        For Each part In {"58000312", "58001316"}
            TestUi.CloseAll()
            ' Only FM00 is set, so F0 answers Sensor fault and F1 the default No problems
            ' reported.
            f = Open(part, "FM00=Sensor fault")
            Press(f, "holdget")
            ' holdget leaves exactly the two messages, each followed by a line break.
            Assert.Equal("Sensor fault" & vbCrLf & "No problems reported" & vbCrLf, C(f, "messages").Text)
        Next
        TestUi.Click(C(f, "readmessage"))
        Assert.Contains("Sensor fault", C(f, "messages").Text)
        Assert.Contains("No problems reported", C(f, "messages").Text)
        ' No F2 in the log shows the window reads only messages 0 and 1.
        Assert.DoesNotContain("F2", MeterStandIn.Commands())
        TestUi.Click(C(f, "clearmessage"))
        Assert.Equal("", C(f, "messages").Text)
        ' Fc has length 2 but c is not a digit, so the meter answers OK; the empty box is the
        ' window's own doing.
        Assert.Contains("Fc", MeterStandIn.Commands())
    End Sub

    <Fact>
    Public Sub ServiceResetsAndPartAndSerialNumberReachTheMeter()
        Dim f = Open("58001316")
        ' Each reset asks first, so an OK is queued per button, and Idle waits for whatever the
        ' reset starts.
        For Each b In {"metercalreset", "aoutcalreset", "ButSysReset"}
            TestUi.Answer(DialogResult.OK)
            TestUi.Click(C(f, b))
            Idle(f)
        Next
        Assert.Equal({"R*C", "R*A", "R*S"}, MeterStandIn.Commands().Where(Function(x) x.StartsWith("R*")).ToArray())
        ' A G0100 after R*S shows the system reset is followed by a fresh get all.
        Assert.Contains("G0100", MeterStandIn.Commands().SkipWhile(Function(x) x <> "R*S"))
        C(f, "partnumber").Text = "58001316"
        TestUi.Click(C(f, "sendpartnumber"))
        C(f, "serialnumber").Text = "123456789012"
        TestUi.Click(C(f, "sendserialnumber"))
        ' Part and serial go out as Y04= and Y02= commands; the meter answers OK and its A reply
        ' keeps the attached part.
        Assert.Contains("Y04=58001316", MeterStandIn.Commands())
        Assert.Contains("Y02=123456789012", MeterStandIn.Commands())
    End Sub

    <Fact>
    Public Sub PrintSetupAndCalibrationPreviewTheirPages()
        Dim f = Open("58001316", "5200=PRINTED")
        Dim pages As New List(Of String)
        For Each d In {"PrintDocument1", "PrintDocument2"}
            Dim name = d
            ' The print documents are reached through their backing fields; each handler records
            ' which document drew a page.
            AddHandler CType(TestUi.Field(f, "_" & d), Drawing.Printing.PrintDocument).PrintPage, Sub(s, e) pages.Add(name)
        Next
        For Each b In {"butPrint", "butPrintCal"}
            ' The OK is queued for each button's dialog before its click.
            TestUi.Answer(DialogResult.OK)
            TestUi.Click(C(f, b))
        Next
        Assert.Contains("PrintDocument1", pages)
        Assert.Contains("PrintDocument2", pages)
        ' The setup text includes the display name read from the meter, PRINTED from key 5200.
        Assert.Contains("PRINTED", CStr(TestUi.Field(f, "sMeterSetup")))
        Assert.Contains("Analog Output Calibration Data", CStr(TestUi.Field(f, "sMeterCal")))
    End Sub

    <Fact>
    Public Sub DetachAndAttachReconnectAndAnotherModelIsRefused()
        Dim f = Open("58001316")
        ' The message with id &H219 has zero parameters, so the window's reaction depends only on
        ' what MeterStandIn reports.
        Dim change = Message.Create(f.Handle, &H219, IntPtr.Zero, IntPtr.Zero)
        ' Detach raises AttachCount, which the HID layer reads as Generation, and drops any
        ' pending reply before the window is told.
        MeterStandIn.Detach()
        TestUi.CallMethod(f, "OnDeviceChange", change)
        Assert.Equal("", C(f, "partnumber").Text)
        Assert.False(CBool(TestUi.Field(f, "MyDeviceDetected")))
        MeterStandIn.Attach("58001316")
        TestUi.CallMethod(f, "OnDeviceChange", change)
        Assert.Equal("58001316 THO Multi 2CH 1/2DIN", C(f, "partnumber").Text)
        Assert.True(CBool(TestUi.Field(f, "MyDeviceDetected")))
        ' A flow part attached under the 58001316 window is refused with a message in the part
        ' box.
        MeterStandIn.Attach("58001305")
        TestUi.CallMethod(f, "OnDeviceChange", change)
        Assert.Equal("Different Model Transmitter is connected", C(f, "partnumber").Text)
        Assert.False(CBool(TestUi.Field(f, "MyDeviceDetected")))
    End Sub

    <Fact>
    Public Sub FlowTotalResetOfAChannelReachesTheMeter()
        Dim f = Open("58001305")
        TestUi.Answer(DialogResult.OK)
        ' After the confirmation, channel 2's flow total reset sends R*2.
        TestUi.Click(C(f, "ButCh2FlowReset"))
        Assert.Contains("R*2", MeterStandIn.Commands())
    End Sub

End Class
