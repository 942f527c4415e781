Imports C300_Application
Imports System.IO

''' <summary>The M200 window against the stand-in meter: one test per job of the window.</summary>
Public Class M200WindowTests
    Implements IDisposable

    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "m200tests")

    ''' <summary>
    ''' All file tests write into this temp folder; UseUiThread and LockStatus are set per test,
    ''' before any window is shown.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(dir)
        TestUi.UseUiThread()
        constants.LockStatus = 0
    End Sub

    ''' <summary>
    ''' MeterStandIn's memory and log are shared fields, so this reset keeps values set by one test
    ''' out of the next; Open here does not reset.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestUi.CloseAll()
        MeterStandIn.Reset()
    End Sub

    ''' <summary>Opens the window with that meter (Nothing: none) and waits for its first get all.</summary>
    Private Shared Function Open(part As String) As M200
        ' Attach and Detach both clear pending replies and raise the meter's Generation.
        If part Is Nothing Then MeterStandIn.Detach() Else MeterStandIn.Attach(part)
        Dim f = TestUi.Show(New M200())
        ' Waits up to 30 s for the first get all; a timeout fails the test.
        Assert.True(TestUi.WaitIdle(f, 30000))
        Return f
    End Function

    Private Shared Sub ClickAndWait(f As M200, target As Control)
        TestUi.Click(target)
        ' The clicked control's name goes into the failure message, so a stalled button can be
        ' told apart.
        Assert.True(TestUi.WaitIdle(f, 30000), target.Name)
    End Sub

    ''' <summary>The commands the meter received since n commands.</summary>
    Private Shared Function Since(n As Integer) As String()
        ' The log only grows until Reset, so counting before an action and skipping that many
        ' gives exactly the commands the action sent.
        Return MeterStandIn.Commands().Skip(n).ToArray()
    End Function

    <Fact>
    Public Sub OpensOnOneAndTwoChannelMetersAndGetAllFillsTheForm()
        ' Set before opening, so get all reads 4F00 as 2, shown as line1sig index 2 on both parts.
        MeterStandIn.SetValue("4F00", "2")
        For Each part In {"52121554", "52121556"}
            Dim f = Open(part)
            Assert.Equal(part, f.partnumber.Text)
            Assert.Equal("V1.00.00", f.version.Text)
            Assert.Equal("000000000001", f.serialnumber.Text)
            Assert.Equal(2, f.line1sig.SelectedIndex)
            Assert.Equal(0, f.chasensortype.SelectedIndex)
            ' The second channel's sensor type is enabled only on the two-channel part 52121556.
            Assert.Equal(part = "52121556", f.chbsensortype.Enabled)
            f.dchannel.SelectedIndex = 2
            Assert.Contains("G4F00", MeterStandIn.Commands())
            TestUi.CloseAll()
        Next
    End Sub

    <Fact>
    Public Sub SendAllGetAllRoundTripAndEachSectionSendsAndGets()
        MeterStandIn.SetValue("0201", "3")
        MeterStandIn.SetValue("4F00", "2")
        Dim f = Open("52121556")
        ' The dialog count after opening; the only dialog expected from here on is the one sendall
        ' raises.
        Dim shown = TestUi.DialogTexts.Count
        ' Key 0201 set to 3 shows as index 3 of chbsensortype.
        Assert.Equal(3, f.chbsensortype.SelectedIndex)
        f.line1sig.SelectedIndex = 1
        TestUi.Answer(DialogResult.OK)
        ClickAndWait(f, f.sendall)
        ' line1sig index 1 is stored as 4F00=1, while 0201 keeps 3 because its control was not
        ' changed.
        Assert.Equal("1", MeterStandIn.GetValue("4F00"))
        Assert.Equal("3", MeterStandIn.GetValue("0201"))
        f.line1sig.SelectedIndex = 3
        ' Index 3 is set just before get all, so reading 1 back proves the value came from the
        ' meter.
        ClickAndWait(f, f.getall)
        Assert.Equal(1, f.line1sig.SelectedIndex)

        Dim sections = New Button(,) {{f.channel_send, f.channel_get}, {f.phsend, f.phget}, {f.dosend, f.doget}, {f.msend, f.mget},
            {f.alarmsend, f.alarmget}, {f.dispsend, f.dispget}, {f.aoutsend, f.aoutget}, {f.SPSend, f.SPGet},
            {f.relaysend, f.relayget}, {f.syssend, f.sysget}, {f.holdsend, f.holdget}, {f.pidsend, f.pidget}}
        ' Each section's buttons are clicked in turn; a send must log at least one S command and a
        ' get at least one G command after the count taken before the click.
        For i = 0 To sections.GetLength(0) - 1
            For j = 0 To 1
                Dim n = MeterStandIn.Commands().Length
                ClickAndWait(f, sections(i, j))
                Assert.True(Since(n).Any(Function(c) c.StartsWith(If(j = 0, "S", "G"))), sections(i, j).Name)
            Next
        Next
        ' shown + 1 counts only the sendall dialog, so any section button that showed a dialog
        ' would break this count.
        Assert.Equal(shown + 1, TestUi.DialogTexts.Count)
        f.relaymode.SelectedIndex = 1
        ClickAndWait(f, f.pidsend)
        ' relaymode index 1 reaches key 6100 through pidsend.
        Assert.Equal("1", MeterStandIn.GetValue("6100"))
    End Sub

    <Fact>
    Public Sub OfflineFromSelectMeterWithATwoChannelPartShowsThatPartAndBothChannels()
        ' With no meter attached the window is opened from SelectMeter, so its part comes from the
        ' chooser: M200 entry 3 gives 52121557.
        MeterStandIn.Detach()
        Dim chooser = TestUi.Show(New SelectMeter())
        chooser.M200Button.Checked = True
        chooser.ComboM200.SelectedIndex = 3
        TestUi.Click(chooser.ButtonOK)
        Dim f = TestUi.Find(Of M200)()
        Assert.Equal("52121557", f.partnumber.Text)
        ' b2ChannelM200 is private and read by reflection; with it set the second channel's sensor
        ' type is enabled.
        Assert.True(CBool(TestUi.Field(f, "b2ChannelM200")))
        Assert.Equal(1, constants.iMeterModelNumber)
        Assert.True(f.chbsensortype.Enabled)
    End Sub

    <Fact>
    Public Sub SaveToFileAndReadBackAndAFileForTheOtherChannelCountIsRefused()
        ' Deleted first, so the save has to create it.
        Dim file = Path.Combine(dir, "two.dat")
        IO.File.Delete(file)
        MeterStandIn.SetValue("4F00", "2")
        Dim f = Open("52121556")
        TestUi.Answer(DialogResult.OK, file)
        TestUi.Click(f.saveFile)
        ' The status is checked right after the click, so the save completes within the click.
        Assert.Equal("File Saved", f.fName.Text)
        ' As on save: the 100000-byte file must be replaced, and the .txt and MeterCal.txt files
        ' sit next to it with the same base name, two.
        IO.File.WriteAllBytes(file, New Byte(99999) {})
        TestUi.CallMethod(f, "SaveDatFile", file)
        Assert.True(New FileInfo(file).Length < 100000)
        Assert.True(IO.File.Exists(Path.Combine(dir, "two.txt")) AndAlso IO.File.Exists(Path.Combine(dir, "twoMeterCal.txt")))
        ' line1sig is changed so the read must restore index 2.
        f.line1sig.SelectedIndex = 0
        TestUi.Answer(DialogResult.OK, file)
        TestUi.Click(f.readFile)
        Assert.Equal("File Read", f.fName.Text)
        Assert.Equal(2, f.line1sig.SelectedIndex)
        TestUi.CloseAll()

        ' The one-channel part refuses the two-channel file; the file name is answered first, then
        ' OK for the refusal.
        f = Open("52121554")
        TestUi.Answer(DialogResult.OK, file)
        TestUi.Answer(DialogResult.OK)
        TestUi.Click(f.readFile)
        Assert.Contains("The file is not for the selected transmitter", TestUi.DialogTexts)
    End Sub

    <Fact>
    Public Sub AboutOpensItsBoxAndExitAsksToSave()
        Dim f = Open("52121554")
        Dim seen As Form = Nothing
        ' The timer looks for the about form every 300 ms and closes it, so the click can return;
        ' seen not being Nothing proves the box opened.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    seen = Application.OpenForms.OfType(Of about)().FirstOrDefault()
                                    If seen IsNot Nothing Then closer.Stop() : seen.Close()
                                End Sub
        closer.Start()
        TestUi.Click(f.about)
        Assert.NotNull(seen)

        ' Cancel keeps the window and its message starts with DO NOT FORGET TO SAVE; the OK to the
        ' second click closes it.
        TestUi.Answer(DialogResult.Cancel)
        TestUi.Click(f.exitbutton)
        Assert.False(f.IsDisposed)
        Assert.Contains(TestUi.DialogTexts, Function(t) t.StartsWith("DO NOT FORGET TO SAVE"))
        TestUi.Answer(DialogResult.OK)
        TestUi.Click(f.exitbutton)
        Assert.True(TestUi.PumpUntil(Function() f.IsDisposed))
    End Sub

    <Fact>
    Public Sub TheMeasurementsTabShowsTheMetersDataRefreshedByTheTimer()
        ' Record 0 of the D reply shows on tab 3; changing MV00 while that tab is open must reach
        ' the label on a later poll.
        MeterStandIn.SetValue("MV00", "+7.1234")
        MeterStandIn.SetValue("MU00", "pH")
        Dim f = Open("52121556")
        f.TabC300.SelectedIndex = 3
        Assert.True(TestUi.PumpUntil(Function() f.LMeasure_A.Text.Contains("7.1234")))
        MeterStandIn.SetValue("MV00", "+6.5000")
        Assert.True(TestUi.PumpUntil(Function() f.LMeasure_A.Text.Contains("6.5000")))
        ' Back on tab 0 the window must settle before the test ends.
        f.TabC300.SelectedIndex = 0
        Assert.True(TestUi.WaitIdle(f, 30000))
    End Sub

    <Fact>
    Public Sub DatalogWritesHeaderAndRecordsRefusesABadIntervalAndAppendsAComment()
        Dim file = Path.Combine(dir, "log.csv")
        IO.File.Delete(file)
        MeterStandIn.SetValue("MV00", "+7.1234")
        Dim f = Open("52121554")
        ' -1 is refused with Interval error and the button keeps its Datalog caption; the file
        ' name and OK are queued for the dialogs.
        f.interval.Text = "-1"
        TestUi.Answer(DialogResult.OK, file)
        TestUi.Answer(DialogResult.OK)
        TestUi.Click(f.datalogbutton)
        Assert.Contains("Interval error", TestUi.DialogTexts)
        Assert.Equal("Datalog", f.datalogbutton.Text)
        f.interval.Text = "1"
        TestUi.Click(f.datalogbutton)
        ' Once two records are saved the log is stopped and the window left to settle, so no
        ' record can land after the comment.
        Assert.True(TestUi.PumpUntil(Function() f.datasaved.Text = "2"))
        TestUi.Click(f.datalogbutton)
        Assert.True(TestUi.WaitIdle(f, 30000))
        f.comments.Text = "a comment"
        TestUi.Click(f.savecomments)

        Dim text = IO.File.ReadAllText(file)
        ' The header carries the model line and the column names; records carry 7.1234 from record
        ' 0.
        Assert.Contains(vbCrLf & "M200 Data Collection" & vbCrLf & "Date, Time, a Value, a Units,", text)
        ' Records, counted by splitting on carriage returns, must equal the count the window
        ' shows.
        Assert.Equal(CInt(f.datasaved.Text), text.Split(vbCr(0)).Count(Function(r) r.Contains(", 7.1234,")))
        Assert.EndsWith(vbCrLf & "a comment" & vbCrLf, text)
    End Sub

    <Fact>
    Public Sub RawCommandsOnTheDatalogAndServiceTabsReachTheMeter()
        ' 4F01 is set to 3, so G4F01 is answered G4F01=3.
        MeterStandIn.SetValue("4F01", "3")
        Dim f = Open("52121554")
        f.command.Text = "G4F01"
        TestUi.Click(f.SendButton)
        Assert.Contains("G4F01=3", f.TextBox1.Text)
        ' X1 is rejected before sending: the log check at the end shows it never reached the
        ' meter.
        f.command.Text = "X1"
        TestUi.Click(f.SendButton)
        Assert.Contains("Invalid Command", f.TextBox1.Text)

        ' Each typed command ends with a carriage-return key press before ButSendCommand; Z
        ' produces Invalid Command.
        For Each typed In {"G4F01", "Z"}
            For Each c In typed & vbCr
                TestUi.Raise(f.messages, "OnKeyPress", New KeyPressEventArgs(c))
            Next
            TestUi.Click(f.ButSendCommand)
        Next
        Assert.Contains("G4F01=3", f.messages.Text)
        Assert.Contains("Invalid Command", f.messages.Text)
        Assert.DoesNotContain("X1", MeterStandIn.Commands())
    End Sub

    <Fact>
    Public Sub ReadMessagesAndClearMessages()
        MeterStandIn.SetValue("FM00", "Sensor A fault")
        Dim f = Open("52121554")
        ClickAndWait(f, f.holdget)
        ' F0 answers the FM00 text and F1 the default message.
        Assert.Equal("Sensor A fault" & vbCrLf & "No problems reported" & vbCrLf, f.messages.Text)
        Dim n = MeterStandIn.Commands().Length
        TestUi.Click(f.readmessage)
        Assert.StartsWith(vbCrLf & "Sensor A fault" & vbCrLf & "No problems reported", f.messages.Text)
        ' Reading messages sends exactly F0 then F1.
        Assert.Equal({"F0", "F1"}, Since(n))
        TestUi.Click(f.clearmessage)
        Assert.Equal("", f.messages.Text)
        ' Fc gets OK from the meter, since c is not a digit.
        Assert.Contains("Fc", MeterStandIn.Commands())
    End Sub

    <Fact>
    Public Sub ServiceResetsAndPartAndSerialNumberReachTheMeter()
        Dim f = Open("52121556")
        TestUi.Answer(DialogResult.OK)
        TestUi.Click(f.aoutcalreset)
        ' n is taken after aoutcalreset, so Since(n) starts at the system reset.
        Dim n = MeterStandIn.Commands().Length
        TestUi.Answer(DialogResult.OK)
        ClickAndWait(f, f.ButSysReset)
        Assert.Equal("R*S", Since(n)(0))
        ' The system reset is followed by a get all, seen as G4F00.
        Assert.Contains("G4F00", Since(n))
        f.partnumber.Text = "52121557"
        TestUi.Click(f.sendpartnumber)
        f.serialnumber.Text = "SN0042"
        ' The serial goes out as typed, Y02=SN0042, and the meter answers OK.
        TestUi.Click(f.sendserialnumber)
        Assert.Contains("R*A", MeterStandIn.Commands())
        Assert.Contains("Y04=52121557", MeterStandIn.Commands())
        Assert.Contains("Y02=SN0042", MeterStandIn.Commands())
    End Sub

    <Fact>
    Public Sub PrintSetupAndPrintCalibrationPreviewsDrawTheirPages()
        Dim f = Open("52121556")
        Dim pages As New List(Of String)
        AddHandler f.PrintDocument1.PrintPage, Sub(s, e) pages.Add("setup")
        AddHandler f.PrintDocument2.PrintPage, Sub(s, e) pages.Add("cal")
        For Each b In New Control() {f.butPrint, f.butPrintCal}
            TestUi.Answer(DialogResult.OK)
            TestUi.Click(b)
        Next
        Assert.Contains("Line1", CStr(TestUi.Field(f, "sMeterSetup")))
        Assert.Contains("Analog Output 4", CStr(TestUi.Field(f, "sMeterCal")))
        ' The setup PrintPage handler runs twice and the calibration one once, in button order.
        Assert.Equal({"setup", "setup", "cal"}, pages)
    End Sub

    <Fact>
    Public Sub DetachingShowsDisconnectedAttachingReconnectsAndAnotherFamilyIsRefused()
        Dim f = Open("52121556")
        ' The message with id &H219 is passed to WndProc here instead of OnDeviceChange.
        Dim deviceChange = Message.Create(f.Handle, &H219, IntPtr.Zero, IntPtr.Zero)
        MeterStandIn.Detach()
        TestUi.CallMethod(f, "WndProc", deviceChange)
        Assert.False(CBool(TestUi.Field(f, "MyDeviceDetected")))
        Assert.Equal("", f.partnumber.Text)
        MeterStandIn.Attach("52121556")
        TestUi.CallMethod(f, "WndProc", deviceChange)
        Assert.True(CBool(TestUi.Field(f, "MyDeviceDetected")))
        Assert.Equal("52121556", f.partnumber.Text)
        ' A part of the other family, the C300's 58001316, is refused by the M200 window.
        MeterStandIn.Attach("58001316")
        TestUi.CallMethod(f, "WndProc", deviceChange)
        Assert.False(CBool(TestUi.Field(f, "MyDeviceDetected")))
        Assert.Equal("Different Model Transmitter is connected", f.partnumber.Text)
    End Sub

End Class
