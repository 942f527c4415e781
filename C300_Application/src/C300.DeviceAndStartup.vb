' Finds the USB HID transmitter, opens handles to it, checks that it answers the identification
' command, and then sets the form's controls for the meter model. On load, Startup creates the HID
' helpers and calls FindTheHid, which scans HID interface paths and keeps the first one whose
' vendor and product IDs match the text boxes. Startup then sends "A" up to three times until a
' reply starts with "M-T", and fills the part, version and serial fields from fixed positions in
' that reply. OnDeviceChange follows the same path after releasing any held device. The methods
' share MyDeviceDetected, the three device handles, MyHID.Capabilities, sLastString and
' iMeterModelNumber, and the control-setup methods need iMeterModelNumber to be set before they
' run.
Imports System.Threading
Imports System.Math
Imports BitmapButton
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Public Class C300
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Re-runs detection when the device set changes. It releases the current device first so
    ''' FindTheHid can reopen it, then repeats the "A" handshake. A new device is accepted only if
    ''' its model matches the one the form is already set up for. The message argument is not read.
    ''' </summary>
    Friend Sub OnDeviceChange(ByVal m As System.Windows.Forms.Message)

        If MyDeviceDetected Then
            ' Closes the handles and unregisters notifications, but only when a device was held
            ' from an earlier detection.
            Shutdown()
        End If
        FindTheHid()
        ' t starts at 0, so the loop sends at most three times (t = 0, 1, 2). A reply starting
        ' "M-T" sets t to 3 and ends the loop. For example, two bad replies and then a good one
        ' take t from 0 to 1 to 2 to 3, with two 50 ms pauses.
        Dim t As Byte
        If MyDeviceDetected Then
            CommandText = "A"
            While t <= 2

                StatusBarPanel1.Text = "Send: " + CommandText
                SendandReadNew()
                If Mid(sLastString, 1, 3) = "M-T" Then
                    t = 3
                Else
                    t = t + 1
                    Thread.Sleep(50)
                End If
            End While
            StatusBarPanel1.Text = ""
            ' The test below reads bIsM300 and iMeterModelNumberTemp as they stand after this call
            ' and compares the model against the iMeterModelNumber already in use.
            CheckPartNumberOnly()

            If bIsM300 AndAlso iMeterModelNumberTemp = iMeterModelNumber Then
                label_hello.Text = sLastString
                partnumber.BackColor = Color.FromArgb(231, 231, 255)
                partnumber.Text = PARTNUMBERTEXT(iM300PartNumberIndex)
                ' Mid is 1-based. Version is 8 characters from position 14 and serial is 12
                ' characters from position 26 of the handshake reply. A shorter reply gives a
                ' shorter or empty string.
                version.Text = Mid(sLastString, 14, 8)
                serialnumber.Text = Mid(sLastString, 26, 12)

                LoadFormControls()
            Else
                partnumber.BackColor = Color.Red
                ' Clearing the flag makes the rest of the form treat a transmitter of a different
                ' model as disconnected.
                MyDeviceDetected = False
                StatusBarPanel3.Text = "M300 Disconnected."
                version.Text = ""
                serialnumber.Text = ""
                partnumber.Text = "Different Model Transmitter is connected"
            End If
        Else
            partnumber.BackColor = Color.FromArgb(231, 231, 255)
            partnumber.Text = ""
            version.Text = ""
            serialnumber.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Gets the HID class GUID, has MyDeviceManagement list the interface paths, and opens each
    ''' path only to read its attributes. It stops at the first vendor/product match, then registers
    ''' for notifications, reads capabilities and opens separate read and write handles. It returns
    ''' MyDeviceDetected; after an exception it shows a message and returns False.
    ''' </summary>
    Private Function FindTheHid() As Boolean
        Try
            Dim deviceFound As Boolean
            ' Holds 128 paths (indexes 0 to 127). FindDeviceFromGuid fills it, and the loop below
            ' scans it up to index 127.
            Dim DevicePathName(127) As String
            Dim myVendorID As Short
            Dim myProductID As Short
            Dim result As Boolean
            Dim SecurityAttributes As SECURITY_ATTRIBUTES

            Dim lastDevice As Boolean

            Dim GUIDString As String
            Dim hidGuid As System.Guid
            Dim i As Int32

            Dim Security As Boolean


            hidGuid = Guid.Empty
            lastDevice = False

            MyDeviceDetected = False
            SecurityAttributes.lpSecurityDescriptor = 0
            ' CInt(True) is -1 in VB, a nonzero value, so handles opened with these attributes are
            ' inheritable.
            SecurityAttributes.bInheritHandle = CInt(True)
            ' Len of the structure gives the byte size that the Win32 structure expects in
            ' nLength.
            SecurityAttributes.nLength = Len(SecurityAttributes)

            Call GetVendorAndProductIDsFromTextBoxes(myVendorID, myProductID)

            HidD_GetHidGuid(hidGuid)

            GUIDString = hidGuid.ToString

            deviceFound = MyDeviceManagement.FindDeviceFromGuid(hidGuid, DevicePathName)

            If deviceFound = True Then


                i = 0
                Do


                    ' Access 0 opens the device only to query it, so HID devices that other
                    ' programs hold for reading can still be inspected.
                    HIDHandle = CreateFile(DevicePathName(i), 0, FILE_SHARE_READ Or FILE_SHARE_WRITE, SecurityAttributes, OPEN_EXISTING, 0, 0)

                    If HIDHandle <> INVALID_HANDLE_VALUE Then


                        ' HidD_GetAttributes requires the Size field to be set to the structure
                        ' size before the call.
                        MyHID.DeviceAttributes.Size = Marshal.SizeOf(MyHID.DeviceAttributes)

                        Security = HidD_GetAttributes(HIDHandle, MyHID.DeviceAttributes)

                        If Security = True Then

                            ' Both IDs from the text boxes must match; a device with only one
                            ' matching ID is rejected and its handle is closed.
                            If MyHID.DeviceAttributes.VendorID = myVendorID And MyHID.DeviceAttributes.ProductID = myProductID Then
                                StatusBarPanel3.Text = "M300 Connected"
                                MyDeviceDetected = True
                                ' The matching handle stays open in HIDHandle and its path is kept
                                ' for the later CreateFile calls and notification registration.
                                MyDevicePathName = DevicePathName(i)
                            Else
                                MyDeviceDetected = False
                                ' Each non-matching handle is closed here, so at most one probe
                                ' handle remains open.
                                Security = CloseHandle(HIDHandle)
                            End If
                        Else
                            MyDeviceDetected = False
                            Security = CloseHandle(HIDHandle)
                        End If

                    End If
                    ' The loop ends at the first match or after index 127, whichever comes first.
                    i = i + 1

                Loop Until MyDeviceDetected = True Or i = UBound(DevicePathName) + 1

            End If

            If MyDeviceDetected = True Then
                ' Uses frmMy.Handle, so C300_Load must assign frmMy before Startup calls this
                ' method. The returned notification handle is stored for Shutdown and
                ' DeviceHasChanged to unregister later.
                result = MyDeviceManagement.RegisterForDeviceNotifications _
                (MyDevicePathName, frmMy.Handle, hidGuid, DeviceNotificationHandle)


                ' Capabilities are read through the probe handle. The report-exchange methods size
                ' their buffers from these lengths.
                MyHID.Capabilities = MyHID.GetDeviceCapabilities(HIDHandle)


                If result = True Then

                    HIDUsage = MyHID.GetHIDUsage(MyHID.Capabilities)


                    Call GetInputReportBufferSize()

                    ' The read handle is opened for overlapped I/O so that reads can be waited on
                    ' with a timeout instead of blocking the thread.
                    ReadHandle = CreateFile(MyDevicePathName, GENERIC_READ, FILE_SHARE_READ Or FILE_SHARE_WRITE, _
                      SecurityAttributes, OPEN_EXISTING, FILE_FLAG_OVERLAPPED, 0)

                    If ReadHandle = INVALID_HANDLE_VALUE Then

                        ' If the read handle cannot be opened, the device is marked as exclusively
                        ' held and no write handle is opened.
                        ExclusiveAccess = True
                    Else

                        WriteHandle = CreateFile _
                          (MyDevicePathName, GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, _
                          SecurityAttributes, OPEN_EXISTING, 0, 0)


                        ' Clears any input reports already queued, so the first read returns data
                        ' sent after the device was opened.
                        Call MyHID.FlushQueue(ReadHandle)

                    End If
                End If
            Else

                StatusBarPanel3.Text = "M300 Disconnected."
            End If

            Return MyDeviceDetected

        Catch except As Exception
            ' No Return is reached on this path, so the function returns False, the Boolean
            ' default.
            HandleException(Me.Name, except)
        End Try
    End Function


    ''' <summary>
    ''' Shared, so it can be called without a form instance. It shows the module name, the exception
    ''' text and the name of the method where the exception was raised.
    ''' </summary>
    Public Shared Sub HandleException _
  (ByVal moduleName As String, ByVal e As Exception)

        '  Simple error handling.

        Try

            Dim message As String
            Dim caption As String

            '  Create an error message.

            message = "Exception: " & e.Message & ControlChars.CrLf & _
              "Module: " & moduleName & ControlChars.CrLf & _
              "Method: " & e.TargetSite.Name

            caption = "Unexpected Exception"

            MessageBox.Show(message, caption, MessageBoxButtons.OK)


        Finally


        End Try

    End Sub
    ''' <summary>
    ''' Val reads the "&amp;h"-prefixed text as hexadecimal. For example, "1A2B" becomes &amp;h1A2B,
    ''' which is 6699. The result is narrowed into the ByRef Short arguments.
    ''' </summary>
    Private Sub GetVendorAndProductIDsFromTextBoxes _
(ByRef myVendorID As Short, ByRef myProductID As Short)

        '  Get the hex values from a textbox that shows the VendorID and ProductID.
        '  Convert them from Hex to Short

        Try

            '  Note: Use Val to convert the hex numbers from the textboxes to short values.

            myVendorID = Val("&h" & txtVendorID.Text)
            myProductID = Val("&h" & txtProductID.Text)

        Catch except As Exception

            HandleException(Me.Name, except)


        End Try

    End Sub
    ''' <summary>
    ''' Queries through MyHID the input-buffer count of the device that FindTheHid opened, so it
    ''' must run after HIDHandle is set.
    ''' </summary>
    Private Sub GetInputReportBufferSize()

        Dim numberOfInputBuffers As Int32

        Try

            Call MyHID.GetNumberOfInputBuffers(HIDHandle, numberOfInputBuffers)

        Catch except As Exception
            HandleException(Me.Name, except)


        End Try

    End Sub
    ''' <summary>
    ''' Runs detection on demand with the same logic as Startup, but without the handshake or the
    ''' control setup.
    ''' </summary>
    Private Sub cmdFindDevice_Click _
  (ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try


            Call FindTheHid()


        Catch except As Exception
            HandleException(Me.Name, except)


        End Try

    End Sub
    ''' <summary>
    ''' Unregisters device notifications only when a device was held, then marks the device as gone.
    ''' The open handles are left as they are.
    ''' </summary>
    Private Sub DeviceHasChanged()

        Try
            If MyDeviceDetected Then
                '  Stop receiving notifications about the device and
                '   close the device information set.
                Call MyDeviceManagement.StopReceivingDeviceNotifications(DeviceNotificationHandle)

            End If

            MyDeviceDetected = False

        Catch except As Exception
            HandleException(Me.Name, except)


        End Try

    End Sub
    ''' <summary>
    ''' Builds a Feature report of the length the device declares, writes it with report ID 0 and
    ''' all other bytes zero, then reads one back through the read and write handles. Nothing is
    ''' done when FeatureReportByteLength is 0.
    ''' </summary>
    Private Sub ExchangeFeatureReports()

        Dim FeaturePhrase As String
        Dim J As Integer

        Dim InFeatureBuffer() As Byte
        Dim OutFeatureBuffer() As Byte

        Dim Success As Boolean

        Dim myInFeatureReport As Hid.InFeatureReport
        Dim myOutFeatureReport As Hid.OutFeatureReport

        Try

            myInFeatureReport = New Hid.InFeatureReport
            myOutFeatureReport = New Hid.OutFeatureReport


            '  Note: The buffer size must be at least as large as the Feature report length
            '  in the HID's Feature report descriptor.

            If MyHID.Capabilities.FeatureReportByteLength > 0 Then


                '  The first byte is the report ID.
                ReDim OutFeatureBuffer(MyHID.Capabilities.FeatureReportByteLength - 1)
                ' Report ID 0 is used for devices that declare no report IDs.
                OutFeatureBuffer(0) = 0

                If UBound(OutFeatureBuffer) > 1 Then

                End If

                '  Write a Feature report.

                Success = myOutFeatureReport.Write(OutFeatureBuffer, HIDHandle)

                '  Display the results.

                If Success = True Then

                    '  Display the report data in hex values for easy comparison to a
                    '  byte-by-byte analysis in a USB protocol analyzer.

                    For J = 1 To UBound(OutFeatureBuffer)
                        If Len(Hex(OutFeatureBuffer(J))) < 2 Then
                            FeaturePhrase = "0" & Hex(OutFeatureBuffer(J))
                        Else
                            FeaturePhrase = Hex(OutFeatureBuffer(J))
                        End If

                    Next J


                End If

                '  Read a Feature report.


                If MyHID.Capabilities.FeatureReportByteLength > 0 Then

                    '  The first byte is the report ID.

                    ReDim InFeatureBuffer(MyHID.Capabilities.FeatureReportByteLength - 1)
                End If

                ' The read uses the same handles and detection flag as the input-report path, and
                ' Success signals whether the buffer holds data.
                myInFeatureReport.Read(ReadHandle, HIDHandle, WriteHandle, MyDeviceDetected, InFeatureBuffer, Success)

                If Success = True Then

                    '  Display the Feature report data in hex values for easy comparison to a
                    '  byte-by-byte analysis in a USB protocol analyzer.

                    For J = 1 To UBound(InFeatureBuffer)
                        If Len(Hex(InFeatureBuffer(J))) < 2 Then
                            FeaturePhrase = "0" & Hex(InFeatureBuffer(J))
                        Else
                            FeaturePhrase = Hex(InFeatureBuffer(J))
                        End If


                    Next J

                End If

            End If

        Catch except As Exception

            HandleException(Me.Name, except)

        End Try

    End Sub

    ''' <summary>
    ''' Runs only when both the read and write handles are valid. It prepares an output buffer, then
    ''' reads one input report. The read uses a control transfer when the device has no input button
    ''' caps, and otherwise an asynchronous interrupt read whose result arrives in
    ''' GetInputReportData.
    ''' </summary>
    Private Sub ExchangeInputAndOutputReports()

        '  Read Input reports either via interrupt transfers (if the HID supports them)
        '  or via control transfers.

        Dim InputPhrase As String
        Dim J As Integer

        ' These 4-byte buffers are replaced by ReDim whenever the device declares a nonzero report
        ' length.
        Dim InputBuffer(3) As Byte
        Dim OutputBuffer(3) As Byte

        Dim Success As Boolean


        Dim myInputReportViaControlTransfer As Hid.InputReportViaControlTransfer
        Dim myInputReportViaInterruptTransfer As Hid.InputReport
        Dim myReadInputReportDelegate As ReadInputReportDelegate
        Dim myAsyncResult As IAsyncResult
        '  Reading input reports can block execution.


        '  If a read handle and write handle exist successfully, prepare input and output reports.
        Try

            Success = False

            If (ReadHandle <> INVALID_HANDLE_VALUE) And (WriteHandle <> INVALID_HANDLE_VALUE) Then
                '  Note: The buffer size must be at least as large as the Output report length
                '  in the HID's Input report descriptor.
                If MyHID.Capabilities.OutputReportByteLength > 0 Then
                    '  The first byte is the report ID.
                    ReDim OutputBuffer(MyHID.Capabilities.OutputReportByteLength - 1)
                    OutputBuffer(0) = 0


                    ' The guard ensures index 5 exists, which means the output report must be at
                    ' least 6 bytes long before bytes 3 to 5 are filled.
                    If UBound(OutputBuffer) > 4 Then
                        OutputBuffer(3) = &H29
                        OutputBuffer(4) = &H2A
                        OutputBuffer(5) = &H2B
                    End If

                    If Success = True Then
                        For J = 1 To 2
                            If Len(Hex(OutputBuffer(J))) < 2 Then
                                InputPhrase = "0" & Hex(OutputBuffer(J))
                            Else
                                InputPhrase = Hex(OutputBuffer(J))
                            End If
                        Next J

                    End If
                End If
                '  Input report(s).
                Success = False
                '	If the HID supports Input reports, try reading one.
                If MyHID.Capabilities.InputReportByteLength > 0 Then
                    '  The first byte is the report ID.
                    ReDim InputBuffer(MyHID.Capabilities.InputReportByteLength - 1)

                    ' The choice between the control-transfer read and the interrupt read depends
                    ' only on NumberInputButtonCaps.
                    If MyHID.Capabilities.NumberInputButtonCaps < 1 Then
                        '  The HID has no Input report with a Report ID, so get the plain Input report
                        '  with a control transfer.
                        myInputReportViaControlTransfer = New Hid.InputReportViaControlTransfer
                        'Experimentally determine that reading Input reports can block a subsequent
                        'write to a device. So, set the Input report time out to a low value.

                        myInputReportViaControlTransfer.Read(ReadHandle, HIDHandle, WriteHandle, _
                            MyDeviceDetected, InputBuffer, Success)

                        '  Display the result.
                        If Success = True Then
                            ' The text box is rebuilt as space-separated two-digit hex, skipping
                            ' byte 0, the report ID. For example, bytes 00 0A FF display as " 0A
                            ' FF".
                            TextBox1.Text = ""

                            '  Display the report data in hex values for easy comparison to a
                            '  byte-by-byte analysis in a USB protocol analyzer.

                            For J = 1 To UBound(InputBuffer)
                                If Len(Hex(InputBuffer(J))) < 2 Then
                                    InputPhrase = "0" & Hex(InputBuffer(J))
                                Else
                                    InputPhrase = Hex(InputBuffer(J))
                                End If
                                TextBox1.Text = TextBox1.Text & " " & InputPhrase

                            Next J

                        End If
                    Else
                        '  Read a Input report via an interrupt transfer.

                        myInputReportViaInterruptTransfer = New Hid.InputReport


                        '  Use asynchronous reads so the process doesn't block execution.
                        '  The BeginInvoke calls the delegate's read method asynchronously.
                        '  A callback routine retrieves the method's output parameters when the data becomes available.

                        myReadInputReportDelegate = New ReadInputReportDelegate(AddressOf _
                         myInputReportViaInterruptTransfer.Read)
                        ' BeginInvoke returns at once, so InputBuffer and Success are not filled
                        ' when this method ends. The delegate is passed as the async state so the
                        ' callback can end the call and collect the ByRef results.
                        myAsyncResult = myReadInputReportDelegate.BeginInvoke(ReadHandle, HIDHandle, _
                            WriteHandle, MyDeviceDetected, InputBuffer, Success, _
                            New AsyncCallback(AddressOf GetInputReportData), myReadInputReportDelegate)

                    End If

                End If

            End If

        Catch except As Exception
            HandleException(Me.Name, except)

        End Try

    End Sub


    ''' <summary>
    ''' Only disables controls and never re-enables them, and more than one block can apply to the
    ''' same model. For example, model 3 disables the sp7/sp8 controls (it is not 5), passes the
    ''' pH/DO test, disables the large channel-B block, and then in the Select fixes sensor A and
    ''' disables the listed channel-B options.
    ''' </summary>
    Private Sub DisableControlsAccordingToModelNumber()
        If iMeterModelNumber <> 5 Then

            sp7sig.Enabled = False
            sp8sig.Enabled = False

            sp7tp.Enabled = False
            sp8tp.Enabled = False

            sp7r.Enabled = False
            sp8r.Enabled = False

            sp7error.Enabled = False
            sp8error.Enabled = False

            sp7v.Enabled = False
            sp8v.Enabled = False

            sp7v2.Enabled = False
            sp8v2.Enabled = False

            sp7_unit.Enabled = False
            sp8_unit.Enabled = False


        End If

        If iMeterModelNumber = 0 OrElse iMeterModelNumber = 6 OrElse iMeterModelNumber = 1 OrElse iMeterModelNumber = 7 Then
            phgroup.Enabled = False
            dogroup.Enabled = False
        End If

        If iMeterModelNumber = 0 OrElse iMeterModelNumber = 6 OrElse iMeterModelNumber = 3 OrElse iMeterModelNumber = 9 OrElse iMeterModelNumber = 12 OrElse iMeterModelNumber = 14 Then

            ' Index -1 clears the channel-B sensor selection before the list is disabled.
            chbsensortype.SelectedIndex = -1
            chbsensortype.Enabled = False
            bcellm.Enabled = False
            bcella.Enabled = False
            btempm.Enabled = False
            btempa.Enabled = False
            btempsource.Enabled = False
            btemp.Enabled = False
            ' Each channel selector is set to its first item before being disabled, so it keeps a
            ' defined value.
            achannel.SelectedIndex = 0
            bchannel.SelectedIndex = 0
            cchannel.SelectedIndex = 0
            dchannel.SelectedIndex = 0

            achannel.Enabled = False
            bchannel.Enabled = False
            cchannel.Enabled = False
            dchannel.Enabled = False

            a3sig.Enabled = False
            a4sig.Enabled = False
            a3err.Enabled = False
            a4err.Enabled = False

            a3type.Enabled = False
            a4type.Enabled = False
            a3range.Enabled = False
            a4range.Enabled = False
            a3decade.Enabled = False
            a4decade.Enabled = False
            a3hold.Enabled = False
            a4hold.Enabled = False
            a3_unit.Enabled = False
            a4_unit.Enabled = False

            a3fixedvalue.Enabled = False
            a4fixedvalue.Enabled = False
            a3min.Enabled = False
            a3max.Enabled = False

            a4min.Enabled = False
            a4max.Enabled = False
            a3mid.Enabled = False
            a4mid.Enabled = False

            sp5sig.Enabled = False
            sp6sig.Enabled = False
            sp7sig.Enabled = False
            sp8sig.Enabled = False

            sp5tp.Enabled = False
            sp6tp.Enabled = False
            sp7tp.Enabled = False
            sp8tp.Enabled = False

            sp5r.Enabled = False
            sp6r.Enabled = False
            sp7r.Enabled = False
            sp8r.Enabled = False

            sp5error.Enabled = False
            sp6error.Enabled = False
            sp7error.Enabled = False
            sp8error.Enabled = False

            sp5v.Enabled = False
            sp6v.Enabled = False
            sp7v.Enabled = False
            sp8v.Enabled = False

            sp5v2.Enabled = False
            sp6v2.Enabled = False
            sp7v2.Enabled = False
            sp8v2.Enabled = False

            sp5_unit.Enabled = False
            sp6_unit.Enabled = False
            sp7_unit.Enabled = False
            sp8_unit.Enabled = False

            r5delay.Enabled = False
            r6delay.Enabled = False

            r5h.Enabled = False
            r6h.Enabled = False

            r5state.Enabled = False
            r6state.Enabled = False

            r5hold.Enabled = False
            r6hold.Enabled = False


        End If

        Select Case iMeterModelNumber
            Case 3, 9
                ' For models 3 and 9, LoadSensorType puts only "pH/ORP" in this list, so index 0
                ' selects it. This is why Startup calls LoadSensorType first.
                chasensortype.SelectedIndex = 0
                chasensortype.Enabled = False
                dogroup.Enabled = False
                chbip.Enabled = False
                chbstc.Enabled = False
                chbphbuffer.Enabled = False
                chbdrift.Enabled = False
                chbphmt.Enabled = False
                chbpht.Enabled = False
            Case 12
                phgroup.Enabled = False
                chasensortype.Enabled = False
                chbsalinity.Enabled = False
                chbhumidity.Enabled = False
                btmpressure.Enabled = False
                batmunit.Enabled = False
                bpropressure.Enabled = False
                bprounit.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Fills both channel sensor lists with the same items for the current model. Any model not
    ''' listed in the Select, such as 4 or 5, gets two empty lists.
    ''' </summary>
    Private Sub LoadSensorType()

        chasensortype.Items.Clear()
        chbsensortype.Items.Clear()


        Select Case iMeterModelNumber
            Case 2
                chasensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2(I)", "O2(V)", "O3"})
                chbsensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2(I)", "O2(V)", "O3"})
            Case 8
                chasensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2(I)"})
                chbsensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2(I)"})
            Case 0, 1, 6, 7
                chasensortype.Items.AddRange(New Object() {"Cond(2)", "Cond(4)"})
                chbsensortype.Items.AddRange(New Object() {"Cond(2)", "Cond(4)"})
            Case 3, 9
                chasensortype.Items.AddRange(New Object() {"pH/ORP"})
                chbsensortype.Items.AddRange(New Object() {"pH/ORP"})
            Case 12
                chasensortype.Items.AddRange(New Object() {"O2(I)"})
                chbsensortype.Items.AddRange(New Object() {"O2(I)"})
            Case 14, 15
                chasensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2 hi", "O2 lo", "O3", "Auto", "pH/pNa"})
                chbsensortype.Items.AddRange(New Object() {"pH/ORP", "Cond(2)", "Cond(4)", "O2 hi", "O2 lo", "O3", "Auto", "pH/pNa"})
        End Select


    End Sub


    ''' <summary>
    ''' The order matters here: frmMy is assigned before Startup because FindTheHid registers
    ''' notifications with its window handle. getall_Click runs only after a device has been found.
    ''' The tab choice at the end overrides any tab that Startup selected.
    ''' </summary>
    Private Sub C300_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If LockStatus = 1 Then
            ' The lock check runs before and outside the Try, so it applies even if startup fails.
            DisableReadOnlyControls()
        End If

        Try

            frmMy = Me

            ClearControl()
            getOrsendALL = False


            Startup()


            If MyDeviceDetected = True Then
                ' Calls the click handler directly to read all settings from the transmitter that
                ' was just found.
                getall_Click(getall, New System.EventArgs)
            End If


        Catch except As Exception
            HandleException(Me.Name, except)
        End Try
        bReadFileError = False

        ' Models 4 and 5 open tab 6. Model 4 disables the flow reset buttons for channels 2 to 4,
        ' and model 5 enables them.
        If iMeterModelNumber = 5 Or iMeterModelNumber = 4 Then
            ' with flow
            TabC300.SelectedIndex = 6
            If iMeterModelNumber = 4 Then
                ButCh2FlowReset.Enabled = False
                ButCh3FlowReset.Enabled = False
                ButCh4FlowReset.Enabled = False
            Else
                ButCh2FlowReset.Enabled = True
                ButCh3FlowReset.Enabled = True
                ButCh4FlowReset.Enabled = True
            End If

        Else
            TabC300.SelectedIndex = 0
        End If
        ' Records the opening tab so later code knows which tab was active.
        bCurrentTab = TabC300.SelectedIndex
        sTextFromKeyBoard = ""
        fileNameLabel.Text = ""
        ismMeterChAConnected = 0
        ismMeterChBConnected = 0

    End Sub

    ''' <summary>
    ''' Closes each of the three handles that is not NULL_HANDLE, then always unregisters device
    ''' notifications.
    ''' </summary>
    Private Sub Shutdown()

        Try

            '  Do nothing if the program has not yet claimed the device.

            If HIDHandle <> NULL_HANDLE Then
                Call CloseHandle(HIDHandle)

            End If

            If ReadHandle <> NULL_HANDLE Then

                Call CloseHandle(ReadHandle)
            End If

            If WriteHandle <> NULL_HANDLE Then
                Call CloseHandle(WriteHandle)

            End If


            '  Stop receiving notifications about the device and
            '   close the device information set.
            Call MyDeviceManagement.StopReceivingDeviceNotifications(DeviceNotificationHandle)


        Catch except As Exception
            HandleException(Me.Name, except)
        End Try
    End Sub


    ''' <summary> 
    ''' Initialize the form. 
    ''' </summary> 

    Private Sub Startup()

        ' MyHID and MyDeviceManagement must exist before FindTheHid, which uses both of them.
        Try

            '  Create the Hid object.

            MyHID = New Hid
            MyDeviceManagement = New DeviceManagement

            '  Find the HID.

            FindTheHid()
            InitializeDisplay()

            If MyDeviceDetected = True Then
                CommandText = "A"
                Dim i As Byte
                While i <= 2

                    StatusBarPanel1.Text = "Send: " + CommandText
                    SendandReadNew()
                    If Mid(sLastString, 1, 3) = "M-T" Then
                        i = 3
                    Else
                        i = i + 1
                        Thread.Sleep(50)
                    End If
                End While
                StatusBarPanel1.Text = ""
                ' Unlike OnDeviceChange, no model comparison is made here; the device is accepted
                ' whenever bIsM300 is set.
                CheckPartNumber()

                If bIsM300 Then
                    label_hello.Text = sLastString
                    partnumber.Text = PARTNUMBERTEXT(iM300PartNumberIndex)
                    version.Text = Mid(sLastString, 14, 8)
                    serialnumber.Text = Mid(sLastString, 26, 12)

                    ' The flow tab shows the same part, version and serial values, taken from the
                    ' same reply positions.
                    flowPartNumber.Text = PARTNUMBERTEXT(iM300PartNumberIndex)
                    flowVersion.Text = Mid(sLastString, 14, 8)
                    flowSerialNumber.Text = Mid(sLastString, 26, 12)

                    LoadFormControls()
                Else
                    MyDeviceDetected = False
                    StatusBarPanel3.Text = "M300 Disconnected."

                End If

            Else
                'no device detected
                Select Case iM300PartNumberIndex

                    Case 0, 4
                        iMeterModelNumber = 0
                    Case 10, 14
                        iMeterModelNumber = 6 'Cond(2),Cond(4)
                    Case 1, 5
                        iMeterModelNumber = 3
                    Case 8, 12
                        iMeterModelNumber = 9
                    Case 2, 6
                        iMeterModelNumber = 1
                    Case 3, 7
                        iMeterModelNumber = 2
                    Case 11, 15
                        iMeterModelNumber = 8
                    Case 9, 13
                        iMeterModelNumber = 12
                    Case 16, 18
                        iMeterModelNumber = 4
                        TabC300.SelectedIndex = 6
                    Case 17, 19
                        iMeterModelNumber = 5
                        TabC300.SelectedIndex = 6 'flow tab is selected
                    Case 20, 22, 24, 26
                        iMeterModelNumber = 14
                    Case 21, 23, 25, 27
                        iMeterModelNumber = 15
                    Case Else
                        iMeterModelNumber = 2
                End Select
                partnumber.Text = PARTNUMBERTEXT(iM300PartNumberIndex)

            End If

            ' Runs on both the detected and undetected paths, after iMeterModelNumber is set.
            ' Sensor lists are loaded before controls are disabled because the disabling step
            ' selects list items.
            LoadSensorType()
            DisableControlsAccordingToModelNumber()


        Catch except As Exception
            HandleException(Me.Name, except)
        End Try

    End Sub

    ''' <summary>
    ''' Channel A setup always runs; the channel B, C and D setup runs only for model 5.
    ''' </summary>
    Private Sub BWLoadFlowChannelSetup()

        LoadFlowChannelASetup()
        If iMeterModelNumber = 5 Then
            LoadFlowChannelBCDSetup()
        End If


    End Sub
    ''' <summary>
    ''' Sends the "A" handshake, then reads five parameters in turn and reports a step count of 1 to
    ''' 5 through BWSendMode after each. A failed read or any parse error stores a fixed default
    ''' instead of stopping.
    ''' </summary>
    Private Sub LoadFlowChannelASetup()

        ' i starts at 0, so the handshake loop below makes at most three attempts. j counts the
        ' completed parameter reads.
        Dim j As Byte
        Dim i As Byte
        j = 0
        'instruct meter to stop sending 
        DisMeasurementFlag = True
        CommandText = "A"
        ' Unlike Startup, this loop keeps the first "M-T" reply in sCommandResponse and leaves the
        ' loop at once, without updating the status bar.
        While i <= 2
            SendandReadNew()

            If Mid(sLastString, 1, 3) = "M-T" Then
                sCommandResponse = sLastString
                Exit While
            End If
            i = i + 1
            Thread.Sleep(50)
        End While


        'sensor type
        CommandText = "G6500"
        ' A result of 0 is treated as success, after which the value is taken from sLastString.
        Dim z As Byte = GetParameterNew()
        j = j + 1
        BWSendMode.ReportProgress(j)
        If z = 0 Then
            Try
                ' The value is the single character at position 7. A non-digit makes
                ' Convert.ToByte throw, and a value above 2 is rejected; both cases fall back to
                ' 0.
                iSensorType(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                If iSensorType(0) < 0 Or iSensorType(0) > 2 Then Throw New Exception
            Catch ex As Exception
                iSensorType(0) = 0
            End Try
        Else
            iSensorType(0) = 0
        End If

        'cell multiplier
        CommandText = "G0600"
        z = GetParameterNew()
        j = j + 1
        BWSendMode.ReportProgress(j)
        If z = 0 Then
            dCellMultiplier(0) = ConvertStringToDouble(sLastString)
        Else
            dCellMultiplier(0) = 0
        End If

        'cell adder
        CommandText = "G0700"
        z = GetParameterNew()
        j = j + 1
        BWSendMode.ReportProgress(j)

        If z = 0 Then
            dCellAdder(0) = ConvertStringToDouble(sLastString)

        Else
            dCellAdder(0) = 0
        End If


        'pipe id
        CommandText = "G6600"
        z = GetParameterNew()

        Dim sTemp As String
        j = j + 1
        BWSendMode.ReportProgress(j)
        If z = 0 Then
            ' The pipe ID is 10 characters from position 7, parsed with en-US rules so "." is
            ' always the decimal point whatever the PC's locale; for example, "12.5" gives 12.5.
            ' If either the ID or the unit from position 17 fails to parse, both are reset to 1
            ' and 0.
            sTemp = Mid(sLastString, 7, 10)
            Try
                dPipeID(0) = Convert.ToDouble(sTemp, New System.Globalization.CultureInfo("en-US", False))
                dPipeIDUnit(0) = Convert.ToByte(Mid(sLastString, 17, 11))
            Catch ex As Exception
                dPipeID(0) = 1
                dPipeIDUnit(0) = 0
            End Try

        Else
            dPipeID(0) = 1
            dPipeIDUnit(0) = 0

        End If

        'ext reset type
        CommandText = "G6700"
        z = GetParameterNew()
        j = j + 1
        BWSendMode.ReportProgress(j)
        If z = 0 Then
            Try
                ' Two one-character flags are read from positions 7 and 8, and each must be 0 or
                ' 1. If either fails to parse or is out of range, both are reset to 0; for
                ' example, characters "1" and "2" leave both at 0.
                bExtResetType(0) = Convert.ToByte(Mid(sLastString, 7, 1))
                bExtReset(0) = Convert.ToByte(Mid(sLastString, 8, 1))
                If bExtResetType(0) < 0 Or bExtResetType(0) > 1 Then Throw New Exception
                If bExtReset(0) < 0 Or bExtReset(0) > 1 Then Throw New Exception


            Catch ex As Exception
                bExtResetType(0) = 0
                bExtReset(0) = 0

            End Try

        Else
            bExtResetType(0) = 0
            bExtReset(0) = 0

        End If


    End Sub

End Class
